Namespace Data
    ''' <summary>The archive's settings: features and their list values, banks and the quick bar.</summary>
    Public Class Setting
        Inherits DataSet

        ''' <summary>
        ''' Three tables are added. Feature_Type and Bank are declared below but not added, so this
        ''' set has no property for them.
        ''' </summary>
        Public Sub New()
            DataSetName = "Setting"
            Tables.AddRange(New DataTable() {New FeatureDataTable, New Feature_List_ValueDataTable, New Quick_BarDataTable})
        End Sub

        Public ReadOnly Property Feature() As FeatureDataTable
            Get
                ' This is found by the name in FeatureDataTable's constructor and narrowed to the
                ' typed class. It is Nothing if the table is absent.
                Return Tables("Feature")
            End Get
        End Property

        Public ReadOnly Property Feature_List_Value() As Feature_List_ValueDataTable
            Get
                Return Tables("Feature_List_Value")
            End Get
        End Property

        Public ReadOnly Property Quick_Bar() As Quick_BarDataTable
            Get
                Return Tables("Quick_Bar")
            End Get
        End Property

#Region " Feature "
        Public Class FeatureDataTable
            Inherits TypedTable(Of FeatureRow)

            Public Sub New()
                ' IdType is an Integer like Feature_Type's Id, and Type is a String beside it. No
                ' relation joins Feature to Feature_Type.
                MyBase.New("Feature", "Id", GetType(Long), "Description", GetType(String), "IdType", GetType(Integer), "Type", GetType(String))
            End Sub
        End Class

        Public Class FeatureRow
            Inherits TypedRow

            Friend Sub New(ByVal builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub

            Public Property Description() As String
                Get
                    Return GetValue("Description")
                End Get
                Set(ByVal value As String)
                    Me("Description") = value
                End Set
            End Property

            ''' <summary>
            ''' A null IdType reads as 0 through GetValue and the conversion to Integer.
            ''' </summary>
            Public Property IdType() As Integer
                Get
                    Return GetValue("IdType")
                End Get
                Set(ByVal value As Integer)
                    Me("IdType") = value
                End Set
            End Property
        End Class

        Public Class Feature_TypeDataTable
            Inherits TypedTable(Of Feature_TypeRow)

            Public Sub New()
                ' The table has two columns, Id and Name. Archives.Create writes no store for this
                ' table when it builds a new archive.
                MyBase.New("Feature_Type", "Id", GetType(Integer), "Name", GetType(String))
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

        Public Class Feature_TypeRow
            Inherits TypedRow

            Friend Sub New(ByVal builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub
        End Class

        Public Class Feature_List_ValueDataTable
            Inherits TypedTable(Of Feature_List_ValueRow)

            Public Sub New()
                ' IdFeature is a Long like Feature's Id. Nothing declared here links the two, so a
                ' value with no matching feature is accepted.
                MyBase.New("Feature_List_Value", "Id", GetType(Long), "IdFeature", GetType(Long), "ListValue", GetType(String))
            End Sub
        End Class

        Public Class Feature_List_ValueRow
            Inherits TypedRow

            Friend Sub New(ByVal builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub
        End Class
#End Region

#Region " Quick_Bar "
        Public Class Quick_BarDataTable
            Inherits TypedTable(Of Quick_BarRow)

            Public Sub New()
                ' Name and Description are Strings and no key is declared, so two entries may
                ' share a Name.
                MyBase.New("Quick_Bar", "Name", GetType(String), "Description", GetType(String))
            End Sub

            Public ReadOnly Property NameColumn() As DataColumn
                Get
                    Return Columns("Name")
                End Get
            End Property
        End Class

        Public Class Quick_BarRow
            Inherits TypedRow

            Friend Sub New(ByVal builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub
        End Class
#End Region

#Region " Bank "
        Public Class BankDataTable
            Inherits TypedTable(Of BankRow)

            Public Sub New()
                ' Its columns, Id and Name, carry the names the bank window's grid binds to by
                ' DataPropertyName. Archives.Create writes an empty store of this table into each
                ' new archive.
                MyBase.New("Bank", "Id", GetType(Long), "Name", GetType(String))
            End Sub
        End Class

        Public Class BankRow
            Inherits TypedRow

            Friend Sub New(ByVal builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub
        End Class
#End Region
    End Class
End Namespace
