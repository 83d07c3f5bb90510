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
        list.Add(NewItem("Rubrica", Color.SteelBlue, Nothing))
        list(0).IsTreeNode = True

        Dim group As DataPLAN_SDK.Common.ListViewItem = NewItem("Contatti", Color.SteelBlue, Nothing)
        group.IsGroup = True
        group.Group = New ListViewGroup("Contatti")
        list.Add(group)

        list.Add(NewItem("Elenco contatti", Color.SeaGreen, GetType(frmContactList)))
        list.Add(NewItem("Nuovo contatto", Color.DarkOrange, GetType(frmContactNew)))

        Dim library As DataPLAN_SDK.Common.ListViewItem = NewItem(GetEntityDescription(), Color.SteelBlue, Nothing)
        library.IsLibrary = True
        library.Version = version
        library.DBVersion = "1.0"
        list.Add(library)
        Return list
    End Function

    ''' <summary>An entry of the entity; with a form type it is a list entry that opens that form.</summary>
    Private Function NewItem(ByVal text As String, ByVal colour As Color, ByVal formType As Type) As DataPLAN_SDK.Common.ListViewItem
        Dim item As New DataPLAN_SDK.Common.ListViewItem
        item.Text = text
        item.EntityName = EntityName
        item.EntityDescription = text
        item.LibraryMng = Me
        item.Image = Picture(text, colour)
        item.FormType = formType
        item.IsListViewItem = Not IsNothing(formType)
        Return item
    End Function

    ''' <summary>A 32x32 square of the colour with the text's first letter.</summary>
    Private Shared Function Picture(ByVal text As String, ByVal colour As Color) As Image
        Dim bmp As New Bitmap(32, 32)
        Using g As Graphics = Graphics.FromImage(bmp), b As New SolidBrush(colour), f As New Font(FontFamily.GenericSansSerif, 14, FontStyle.Bold)
            g.FillRectangle(b, 2, 2, 28, 28)
            g.DrawString(text.Substring(0, 1), f, Brushes.White, 6, 5)
        End Using
        Return bmp
    End Function
End Class
