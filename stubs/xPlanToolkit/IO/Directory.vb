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
            Dim sourceDir As New System.IO.DirectoryInfo(source)
            If Not sourceDir.Exists Then Throw New System.IO.DirectoryNotFoundException("Cartella non trovata: " & source)
            System.IO.Directory.CreateDirectory(target)
            For Each f As System.IO.FileInfo In sourceDir.GetFiles()
                f.CopyTo(System.IO.Path.Combine(target, f.Name), overwrite)
            Next
            For Each d As System.IO.DirectoryInfo In sourceDir.GetDirectories()
                Copy(d.FullName, System.IO.Path.Combine(target, d.Name), overwrite)
            Next
        End Sub
    End Class

End Namespace
