' Stand-in for an entity module: a plug-in that the program loads from its Library folder. None
' ships with these files; this one shows an address book entity with two entries.

''' <summary>The module's entity and its menu: tree node, group, two entries and the library entry.</summary>
Public Class Rubrica
    Implements DataPLAN_SDK.Common.ILibrary

    Public Const EntityName As String = "Rubrica"

    Public Function GetEntityName() As String Implements DataPLAN_SDK.Common.ILibrary.GetEntityName
        Return EntityName
    End Function

    Public Function GetEntityDescription() As String Implements DataPLAN_SDK.Common.ILibrary.GetEntityDescription
        Return "Rubrica"
    End Function

    Public Function GetMenuItemList(ByVal version As Version) As List(Of DataPLAN_SDK.Common.ListViewItem) Implements DataPLAN_SDK.Common.ILibrary.GetMenuItemList
        Dim list As New List(Of DataPLAN_SDK.Common.ListViewItem)
        list.Add(NewItem("Rubrica", Nothing))
        list(0).IsTreeNode = True

        Dim group As DataPLAN_SDK.Common.ListViewItem = NewItem("Contatti", Nothing)
        group.IsGroup = True
        group.Group = New ListViewGroup("Contatti")
        list.Add(group)

        list.Add(NewItem("Elenco contatti", GetType(frmContactList)))
        list.Add(NewItem("Nuovo contatto", GetType(frmContactNew)))

        Dim library As DataPLAN_SDK.Common.ListViewItem = NewItem(GetEntityDescription(), Nothing)
        library.IsLibrary = True
        library.Version = version
        library.DBVersion = "1.0"
        list.Add(library)
        Return list
    End Function

    ''' <summary>An entry of the entity; with a form type it is a list entry that opens that form.</summary>
    Private Function NewItem(ByVal text As String, ByVal formType As Type) As DataPLAN_SDK.Common.ListViewItem
        Dim item As New DataPLAN_SDK.Common.ListViewItem
        item.Text = text
        item.EntityName = EntityName
        item.EntityDescription = text
        item.LibraryMng = Me
        item.Image = New Bitmap(32, 32)
        item.FormType = formType
        item.IsListViewItem = Not IsNothing(formType)
        Return item
    End Function
End Class
