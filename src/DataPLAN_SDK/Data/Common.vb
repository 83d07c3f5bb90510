Namespace Data
    ''' <summary>The archive's trash and deadlines.</summary>
    Public Class Common
        Inherits DataSet

        ''' <summary>
        ''' Both tables are added here, so the Trash and Deadline properties below find them by the
        ''' names their constructors give. Each table has an Image column, which TypedTable gives a
        ''' blank 16×16 PNG as its default value.
        ''' </summary>
        Public Sub New()
            DataSetName = "Common"
            Tables.AddRange(New DataTable() {New TrashDataTable, New DeadlineDataTable})
        End Sub

        Public ReadOnly Property Trash() As TrashDataTable
            Get
                ' Tables(name) returns a plain DataTable, which is narrowed to the typed class on
                ' return. A table missing under this name gives Nothing.
                Return Tables("Trash")
            End Get
        End Property

        Public ReadOnly Property Deadline() As DeadlineDataTable
            Get
                Return Tables("Deadline")
            End Get
        End Property

        Public Class TrashDataTable
            Inherits TypedTable(Of TrashRow)

            Public Sub New()
                MyBase.New("Trash", "Id", GetType(Long), "Image", GetType(Byte()), "EntityName", GetType(String), "EntityDescription", GetType(String), "SubEntityType", GetType(Integer), "SubEntityDescription", GetType(String), "EntityInfo", GetType(String))
            End Sub
        End Class

        Public Class TrashRow
            Inherits TypedRow

            Friend Sub New(ByVal builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub
        End Class

        Public Class DeadlineDataTable
            Inherits TypedTable(Of DeadlineRow)

            Public Sub New()
                ' DeadlineDate is a Date column. DeadlineRow declares no typed properties, so
                ' GetValue's null-to-default reading does not apply to it, and an empty cell read
                ' through the row indexer is DBNull.
                MyBase.New("Deadline", "Id", GetType(Long), "Image", GetType(Byte()), "Reason", GetType(String), "DeadlineDate", GetType(Date), "EntityName", GetType(String), "EntityDescription", GetType(String), "SubEntityType", GetType(Integer), "SubEntityDescription", GetType(String), "EntityInfo", GetType(String))
            End Sub
        End Class

        Public Class DeadlineRow
            Inherits TypedRow

            Friend Sub New(ByVal builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub
        End Class
    End Class
End Namespace
