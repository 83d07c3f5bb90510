' Part of the stand-in for the maker's xPlanToolkit UI toolkit.
Namespace IO

    ''' <summary>File name helpers.</summary>
    Public NotInheritable Class File

        ''' <summary>Characters Windows refuses in a file name, plus those of this system.</summary>
        Private Shared ReadOnly InvalidChars As Char() = _
            ("<>:""/\|?*" & New String(System.IO.Path.GetInvalidFileNameChars())).ToCharArray()

        Private Sub New()
        End Sub

        ''' <summary>
        ''' True when the name can be used as a single file or folder name: not empty, none of the
        ''' forbidden characters (nor control characters), and not "." or "..".
        ''' </summary>
        Public Shared Function IsValidFileName(ByVal name As String) As Boolean
            If String.IsNullOrEmpty(name) OrElse name.Trim().Length = 0 Then Return False
            If name = "." OrElse name = ".." Then Return False
            For Each c As Char In name
                If Char.IsControl(c) OrElse Array.IndexOf(InvalidChars, c) >= 0 Then Return False
            Next
            Return True
        End Function
    End Class

End Namespace
