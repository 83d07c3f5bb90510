' Stand-in for an entity module's forms: plain windows that the module's entries open.

''' <summary>A plain window that shows its title.</summary>
Public MustInherit Class frmEntry
    Inherits Form

    Protected Sub New(ByVal title As String)
        Text = title
        Controls.Add(New Label With {.Text = title, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
    End Sub
End Class

Public Class frmContactList
    Inherits frmEntry

    Public Sub New()
        MyBase.New("Elenco contatti")
    End Sub
End Class

Public Class frmContactNew
    Inherits frmEntry

    Public Sub New()
        MyBase.New("Nuovo contatto")
    End Sub
End Class
