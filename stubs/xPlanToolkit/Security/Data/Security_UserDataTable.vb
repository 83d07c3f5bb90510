' Part of the stand-in for the maker's xPlanToolkit UI toolkit.
Namespace Security.Data

    ''' <summary>The users listed in the sign-in dialog: Id and Username.</summary>
    Public Class Security_UserDataTable
        Inherits DataTable

        Private ReadOnly m_idColumn As DataColumn
        Private ReadOnly m_usernameColumn As DataColumn

        Public Sub New()
            MyBase.New("Security_User")
            m_idColumn = Me.Columns.Add("Id", GetType(Long))
            m_usernameColumn = Me.Columns.Add("Username", GetType(String))
        End Sub

        Public ReadOnly Property IdColumn() As DataColumn
            Get
                Return m_idColumn
            End Get
        End Property

        Public ReadOnly Property UsernameColumn() As DataColumn
            Get
                Return m_usernameColumn
            End Get
        End Property
    End Class

End Namespace
