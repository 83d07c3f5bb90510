Namespace Common
    ''' <summary>An entity module: the program loads each type implementing this from its Library folder.</summary>
    Public Interface ILibrary
        Function GetEntityName() As String
        Function GetEntityDescription() As String
        Function GetMenuItemList(ByVal version As Version) As List(Of ListViewItem)
    End Interface

    ''' <summary>A module's library entry, as the installed-entities window uses it.</summary>
    Public Interface IListViewItem
        Function LicenseGetNumber() As String
        Function LicenseCheck(ByVal activate As Boolean) As Boolean
    End Interface

    ''' <summary>A module type found in the Library folder.</summary>
    Public Class LibraryInfo
        Private ReadOnly m_Type As Type

        Public Sub New(ByVal type As Type)
            m_Type = type
        End Sub

        Public ReadOnly Property Version() As Version
            Get
                Return m_Type.Assembly.GetName.Version
            End Get
        End Property

        Public Function CreateInstance() As ILibrary
            Return CType(Activator.CreateInstance(m_Type), ILibrary)
        End Function
    End Class

    ''' <summary>
    ''' An entry of a module's menu: its tree node, a group header, a list entry that opens a form,
    ''' or the module's library entry with its version and licence.
    ''' </summary>
    Public Class ListViewItem
        Inherits xPlanToolkit.Windows.Form.ListViewItem
        Implements IListViewItem

        Public Property IsTreeNode As Boolean
        Public Property IsGroup As Boolean
        Public Property IsListViewItem As Boolean
        Public Property IsLibrary As Boolean
        Public Property Image As Image
        Public Property EntityName As String
        Public Property EntityDescription As String
        Public Property LibraryMng As ILibrary
        Public Property Version As Version
        Public Property DBVersion As String
        ''' <summary>The form a list entry opens.</summary>
        Public Property FormType As Type

        Public Function Invoke_Click() As System.Windows.Forms.Form
            Return CType(Activator.CreateInstance(FormType), System.Windows.Forms.Form)
        End Function

        Public Function LicenseGetNumber() As String Implements IListViewItem.LicenseGetNumber
            Return Rules.Security.Security_Entity.GetLicense(EntityName)
        End Function

        ''' <summary>Asks the licence server whether the stored number activates the entity.</summary>
        Public Function LicenseCheck(ByVal activate As Boolean) As Boolean Implements IListViewItem.LicenseCheck
            Return LicenseServer.Server.Check(EntityName, LicenseGetNumber(), activate)
        End Function

        Public Function LicenseSetValue(ByVal entityName As String, ByVal number As String) As Boolean
            Rules.Security.Security_Entity.SetLicense(entityName, number)
            Return Rules.Security.Security_Entity.GetLicense(entityName) = number
        End Function
    End Class
End Namespace
