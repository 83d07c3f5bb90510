Namespace Rules
    ''' <summary>Loads each assembly of a folder and keeps the types that implement the named interface.</summary>
    Public Class Library
        Public ReadOnly Property LoadedLibrarys As New List(Of DataPLAN_SDK.Common.LibraryInfo)

        Public Sub New(ByVal folder As String, ByVal interfaceName As String)
            If Not IO.Directory.Exists(folder) Then Exit Sub
            For Each file As String In IO.Directory.GetFiles(folder, "*.dll")
                For Each type As Type In Reflection.Assembly.LoadFrom(file).GetExportedTypes()
                    If type.IsClass AndAlso Not type.IsAbstract AndAlso Not IsNothing(type.GetInterface(interfaceName)) Then
                        LoadedLibrarys.Add(New DataPLAN_SDK.Common.LibraryInfo(type))
                    End If
                Next
            Next
        End Sub
    End Class
End Namespace
