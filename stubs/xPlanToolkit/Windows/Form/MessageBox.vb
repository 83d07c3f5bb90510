' Part of the stand-in for the maker's xPlanToolkit UI toolkit.
Namespace Windows.Form.MessageBox

    ''' <summary>Message boxes shown by the program, over the standard Windows Forms message box.</summary>
    Public NotInheritable Class Dialog

        ''' <summary>The icons the program asks for.</summary>
        Public Enum Icon
            Information
            Question
            Warning
            Exclamation
            [Error]
            Critical
        End Enum

        Private Sub New()
        End Sub

        ''' <summary>Shows the error's message.</summary>
        Public Shared Sub Show(ByVal ex As Exception)
            System.Windows.Forms.MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        ''' <summary>Shows the text and returns the button the user chose.</summary>
        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As Icon) As System.Windows.Forms.DialogResult
            Return System.Windows.Forms.MessageBox.Show(text, caption, buttons, ToMessageBoxIcon(icon))
        End Function

        Private Shared Function ToMessageBoxIcon(ByVal icon As Icon) As MessageBoxIcon
            Select Case icon
                Case Dialog.Icon.Information : Return MessageBoxIcon.Information
                Case Dialog.Icon.Question : Return MessageBoxIcon.Question
                Case Dialog.Icon.Warning : Return MessageBoxIcon.Warning
                Case Dialog.Icon.Exclamation : Return MessageBoxIcon.Exclamation
                Case Dialog.Icon.Error : Return MessageBoxIcon.Error
                Case Dialog.Icon.Critical : Return MessageBoxIcon.Stop
                Case Else : Return MessageBoxIcon.None
            End Select
        End Function
    End Class

End Namespace
