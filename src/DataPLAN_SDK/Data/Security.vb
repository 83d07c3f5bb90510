Namespace Data
    ''' <summary>Holds the Security_UserLog table property, since Security names its nested type so.</summary>
    Public MustInherit Class SecurityTables
        Inherits DataSet

        ''' <summary>
        ''' This is found by the name the Security_UserLogDataTable constructor gives. Security's
        ''' constructor adds that table, so on a newly built Security this returns it rather than
        ''' Nothing.
        ''' </summary>
        Public ReadOnly Property Security_UserLog() As Security.Security_UserLogDataTable
            Get
                Return Tables("Security_UserLog")
            End Get
        End Property
    End Class

    ''' <summary>The users, their permissions, their sign-in log and their actions.</summary>
    Public Class Security
        Inherits SecurityTables

        ''' <summary>
        ''' Only four of the six table classes declared below are added. Security_Entity and
        ''' PermitionType are not, so this set has no property for them.
        ''' </summary>
        Public Sub New()
            DataSetName = "Security"
            Tables.AddRange(New DataTable() {New Security_UserDataTable, New Security_UserLogDataTable, New Security_UserPermitionDataTable, New Security_UserActionDataTable})
        End Sub

        Public ReadOnly Property Security_User() As Security_UserDataTable
            Get
                ' The name must match the one passed to TypedTable in the table's constructor. The
                ' returned DataTable is narrowed to the typed class, and a table that is not
                ' present gives Nothing.
                Return Tables("Security_User")
            End Get
        End Property

        Public ReadOnly Property Security_UserPermition() As Security_UserPermitionDataTable
            Get
                Return Tables("Security_UserPermition")
            End Get
        End Property

        Public ReadOnly Property Security_UserAction() As Security_UserActionDataTable
            Get
                Return Tables("Security_UserAction")
            End Get
        End Property

        ''' <summary>
        ''' This class only nests LogAction. Its members are numbered from 1, so the enum's default
        ''' value 0 matches no member.
        ''' </summary>
        Public Class Security_UserLog
            Public Enum LogAction
                Start = 1
                Close = 2
            End Enum
        End Class

#Region " Security_User "
        Public Class Security_UserDataTable
            Inherits TypedTable(Of Security_UserRow)

            Public Sub New()
                ' Six columns are given as name/type pairs. No primary key is declared, so nothing
                ' here stops two rows from sharing an Id or a Username.
                MyBase.New("Security_User", "Id", GetType(Long), "Username", GetType(String), "Name", GetType(String), "Pwd", GetType(String), "Question", GetType(String), "Response", GetType(String))
            End Sub

            ''' <summary>
            ''' Columns(name) gives Nothing rather than throwing when the column is absent, so these
            ''' accessors rely on the names in the constructor staying as they are.
            ''' </summary>
            Public ReadOnly Property IdColumn() As DataColumn
                Get
                    Return Columns("Id")
                End Get
            End Property

            Public ReadOnly Property NameColumn() As DataColumn
                Get
                    Return Columns("Name")
                End Get
            End Property

            Public ReadOnly Property UsernameColumn() As DataColumn
                Get
                    Return Columns("Username")
                End Get
            End Property
        End Class

        Public Class Security_UserRow
            Inherits TypedRow

            ''' <summary>
            ''' Friend keeps rows from being built outside this assembly. The table's
            ''' NewRowFromBuilder still reaches this constructor by reflection, because it binds
            ''' non-public members.
            ''' </summary>
            Friend Sub New(ByVal builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub

            ''' <summary>
            ''' A DBNull Id reads back as 0: GetValue returns Nothing, and the implicit conversion
            ''' to Long turns it into 0. A new row read before its Id is set shows this.
            ''' </summary>
            Public Property Id() As Long
                Get
                    Return GetValue("Id")
                End Get
                Set(ByVal value As Long)
                    ' The value is written through the DataRow indexer, so the column's Long type
                    ' is checked and the edit is tracked in the row's state like any other DataRow
                    ' change.
                    Me("Id") = value
                End Set
            End Property

            Public Property Username() As String
                Get
                    ' An empty Username reads as Nothing, not as an empty string. VB's = still
                    ' treats Nothing as equal to String.Empty, so comparisons with "" match.
                    Return GetValue("Username")
                End Get
                Set(ByVal value As String)
                    Me("Username") = value
                End Set
            End Property

            Public Property Name() As String
                Get
                    Return GetValue("Name")
                End Get
                Set(ByVal value As String)
                    Me("Name") = value
                End Set
            End Property

            Public Property Pwd() As String
                Get
                    Return GetValue("Pwd")
                End Get
                Set(ByVal value As String)
                    Me("Pwd") = value
                End Set
            End Property

            Public Property Question() As String
                Get
                    Return GetValue("Question")
                End Get
                Set(ByVal value As String)
                    Me("Question") = value
                End Set
            End Property

            Public Property Response() As String
                Get
                    Return GetValue("Response")
                End Get
                Set(ByVal value As String)
                    Me("Response") = value
                End Set
            End Property
        End Class
#End Region

#Region " Security_UserLog "
        Public Class Security_UserLogDataTable
            Inherits TypedTable(Of Security_UserLogRow)

            Public Sub New()
                ' IdLogAction is an Integer and LogDate a Date. The table also carries a LogAction
                ' String beside the number, and the row class has no property for it.
                MyBase.New("Security_UserLog", "Id", GetType(Long), "IdUser", GetType(Long), "IdLogAction", GetType(Integer), "LogDate", GetType(Date), "LogAction", GetType(String))
            End Sub
        End Class

        Public Class Security_UserLogRow
            Inherits TypedRow

            Friend Sub New(ByVal builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub

            ''' <summary>
            ''' A null IdUser reads as 0, the same value GetValue gives for a null Id on the user
            ''' row.
            ''' </summary>
            Public Property IdUser() As Long
                Get
                    Return GetValue("IdUser")
                End Get
                Set(ByVal value As Long)
                    Me("IdUser") = value
                End Set
            End Property

            Public Property IdLogAction() As Integer
                Get
                    Return GetValue("IdLogAction")
                End Get
                Set(ByVal value As Integer)
                    Me("IdLogAction") = value
                End Set
            End Property

            Public Property LogDate() As Date
                Get
                    ' A null LogDate reads as Date.MinValue, midnight of 1 January of year 1, the
                    ' value the Nothing-to-Date conversion yields.
                    Return GetValue("LogDate")
                End Get
                Set(ByVal value As Date)
                    Me("LogDate") = value
                End Set
            End Property
        End Class
#End Region

#Region " Security_UserPermition "
        Public Class Security_UserPermitionDataTable
            Inherits TypedTable(Of Security_UserPermitionRow)

            Public Sub New()
                ' IdUser is a Long like Security_User's Id. No DataRelation or constraint links
                ' the two tables, so any value is accepted.
                MyBase.New("Security_UserPermition", "Id", GetType(Long), "IdUser", GetType(Long), "EntityName", GetType(String), "IdPermitionType", GetType(Integer), "EntityDescription", GetType(String), "PermitionType", GetType(String))
            End Sub

            ''' <summary>
            ''' Only EntityName gets a column accessor on this table; the other columns are reached
            ''' by name.
            ''' </summary>
            Public ReadOnly Property EntityNameColumn() As DataColumn
                Get
                    Return Columns("EntityName")
                End Get
            End Property
        End Class

        Public Class Security_UserPermitionRow
            Inherits TypedRow

            Friend Sub New(ByVal builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub

            Public Property IdUser() As Long
                Get
                    Return GetValue("IdUser")
                End Get
                Set(ByVal value As Long)
                    Me("IdUser") = value
                End Set
            End Property

            Public Property EntityName() As String
                Get
                    Return GetValue("EntityName")
                End Get
                Set(ByVal value As String)
                    Me("EntityName") = value
                End Set
            End Property

            Public Property IdPermitionType() As Integer
                Get
                    ' A null permission type reads as 0 through GetValue and the conversion to
                    ' Integer.
                    Return GetValue("IdPermitionType")
                End Get
                Set(ByVal value As Integer)
                    Me("IdPermitionType") = value
                End Set
            End Property
        End Class
#End Region

#Region " Security_Entity "
        Public Class Security_EntityDataTable
            Inherits TypedTable(Of Security_EntityRow)

            Public Sub New()
                ' All three columns are Strings and none is declared a key, so two rows may share
                ' a Name.
                MyBase.New("Security_Entity", "Name", GetType(String), "Description", GetType(String), "License", GetType(String))
            End Sub

            Public ReadOnly Property NameColumn() As DataColumn
                Get
                    Return Columns("Name")
                End Get
            End Property

            Public ReadOnly Property DescriptionColumn() As DataColumn
                Get
                    Return Columns("Description")
                End Get
            End Property

            Public ReadOnly Property LicenseColumn() As DataColumn
                Get
                    Return Columns("License")
                End Get
            End Property
        End Class

        Public Class Security_EntityRow
            Inherits TypedRow

            Friend Sub New(ByVal builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub

            Public Property Name() As String
                Get
                    Return GetValue("Name")
                End Get
                Set(ByVal value As String)
                    Me("Name") = value
                End Set
            End Property

            Public Property Description() As String
                Get
                    Return GetValue("Description")
                End Get
                Set(ByVal value As String)
                    Me("Description") = value
                End Set
            End Property

            ''' <summary>
            ''' An empty License reads as Nothing, which VB's = treats as equal to String.Empty.
            ''' </summary>
            Public Property License() As String
                Get
                    Return GetValue("License")
                End Get
                Set(ByVal value As String)
                    Me("License") = value
                End Set
            End Property
        End Class
#End Region

#Region " PermitionType "
        Public Class PermitionTypeDataTable
            Inherits TypedTable(Of PermitionTypeRow)

            Public Sub New()
                ' Id is an Integer here, the same type as the permission table's IdPermitionType
                ' column.
                MyBase.New("PermitionType", "Id", GetType(Integer), "Name", GetType(String))
            End Sub

            Public ReadOnly Property IdColumn() As DataColumn
                Get
                    Return Columns("Id")
                End Get
            End Property

            Public ReadOnly Property NameColumn() As DataColumn
                Get
                    Return Columns("Name")
                End Get
            End Property
        End Class

        Public Class PermitionTypeRow
            Inherits TypedRow

            Friend Sub New(ByVal builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub
        End Class
#End Region

#Region " Security_UserAction "
        Public Class Security_UserActionDataTable
            Inherits TypedTable(Of Security_UserActionRow)

            Public Sub New()
                ' There are eleven columns. Image takes TypedTable's blank PNG default. IsTrashed
                ' is a Boolean with no default, so it stays DBNull on a new row until it is set.
                MyBase.New("Security_UserAction", "Id", GetType(Long), "Image", GetType(Byte()), "HistoryAction", GetType(String), "HistoryUser", GetType(String), "HistoryDate", GetType(Date), "EntityName", GetType(String), "EntityDescription", GetType(String), "SubEntityType", GetType(Integer), "SubEntityDescription", GetType(String), "Name", GetType(String), "IsTrashed", GetType(Boolean))
            End Sub
        End Class

        Public Class Security_UserActionRow
            Inherits TypedRow

            ''' <summary>
            ''' No typed properties are declared, so this row's cells are reached through the
            ''' DataRow indexer, where empty cells are DBNull rather than defaults.
            ''' </summary>
            Friend Sub New(ByVal builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub
        End Class
#End Region
    End Class
End Namespace
