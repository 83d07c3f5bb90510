Namespace Rules
    ''' <summary>Loads each assembly of a folder and keeps the types that implement the named interface.
    ''' An entity seen for the first time is stored and granted to user 1, the administrator.</summary>
    Public Class Library
        Public ReadOnly Property LoadedLibrarys As New List(Of DataPLAN_SDK.Common.LibraryInfo)

        Public Sub New(ByVal folder As String, ByVal interfaceName As String)
            If Not IO.Directory.Exists(folder) Then Exit Sub
            For Each file As String In IO.Directory.GetFiles(folder, "*.dll")
                For Each type As Type In Reflection.Assembly.LoadFrom(file).GetExportedTypes()
                    If type.IsClass AndAlso Not type.IsAbstract AndAlso Not IsNothing(type.GetInterface(interfaceName)) Then
                        Dim info As New DataPLAN_SDK.Common.LibraryInfo(type)
                        LoadedLibrarys.Add(info)
                        Dim mng As DataPLAN_SDK.Common.ILibrary = info.CreateInstance()
                        Security.Security_Entity.FirstSeen(mng.GetEntityName, mng.GetEntityDescription)
                    End If
                Next
            Next
        End Sub
    End Class
End Namespace
