' Stand-in for the maker's licence server, which cannot be had here. It always refuses: no
' number activates an entity, and no key or key format is known to it.
Public Class Server
    Public Shared Function Check(ByVal entityName As String, ByVal number As String, ByVal activate As Boolean) As Boolean
        Return False
    End Function
End Class
