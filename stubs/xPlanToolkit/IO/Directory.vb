' Part of the stand-in for the maker's xPlanToolkit UI toolkit.
Namespace IO

    ''' <summary>Folder helpers.</summary>
    Public NotInheritable Class Directory

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Copies the folder source, with all its files and subfolders, into target (created when
        ''' missing). Existing files are replaced only when overwrite is True; otherwise copying
        ''' over one fails.
        ''' </summary>
        Public Shared Sub Copy(ByVal source As String, ByVal target As String, ByVal overwrite As Boolean)
            Microsoft.VisualBasic.FileIO.FileSystem.CopyDirectory(source, target, overwrite)
        End Sub
    End Class

End Namespace
