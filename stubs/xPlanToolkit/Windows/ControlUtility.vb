' Part of the stand-in for the maker's xPlanToolkit UI toolkit.
Imports System.ComponentModel

Namespace Windows.ControlUtility

    ''' <summary>Helpers for combo boxes.</summary>
    Public NotInheritable Class ComboBox

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Selects the item of the bound combo whose value (its ValueMember) reads as the given
        ''' text. The selection is left as it is when no item matches.
        ''' </summary>
        Public Shared Sub FindByValue(ByVal combo As System.Windows.Forms.ComboBox, ByVal value As String)
            For i As Integer = 0 To combo.Items.Count - 1
                Dim item As Object = combo.Items(i)
                If Convert.ToString(TypeDescriptor.GetProperties(item).Find(combo.ValueMember, True).GetValue(item)) = value Then
                    combo.SelectedIndex = i
                    Exit Sub
                End If
            Next
        End Sub
    End Class

    ''' <summary>Helpers for list views.</summary>
    Public NotInheritable Class ListView

        Private Sub New()
        End Sub

        ''' <summary>Returns the list view's group whose header is the given text, or Nothing.</summary>
        Public Shared Function FindGroupByText(ByVal lv As System.Windows.Forms.ListView, ByVal text As String) As ListViewGroup
            For Each group As ListViewGroup In lv.Groups
                If group.Header = text Then Return group
            Next
            Return Nothing
        End Function
    End Class

End Namespace
