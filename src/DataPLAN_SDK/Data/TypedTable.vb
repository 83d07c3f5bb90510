Imports System.Reflection

Namespace Data
    ''' <summary>
    ''' Base of the typed tables: builds the columns from name/type pairs and makes rows of the
    ''' table's own row class.
    ''' </summary>
    Public MustInherit Class TypedTable(Of TRow As DataRow)
        Inherits TypedTableBase(Of TRow)

        Protected Sub New(ByVal name As String, ByVal ParamArray columns() As Object)
            TableName = name
            For i As Integer = 0 To columns.Length - 1 Step 2
                Me.Columns.Add(CStr(columns(i)), CType(columns(i + 1), Type))
            Next
            ' A grid's image column cannot show an empty value under Mono: a row with no image of
            ' its own gets a blank one.
            If Me.Columns.Contains("Image") Then Me.Columns("Image").DefaultValue = BlankImage()
        End Sub

        Private Shared Function BlankImage() As Byte()
            Using bmp As New Bitmap(16, 16), stream As New IO.MemoryStream
                bmp.Save(stream, Imaging.ImageFormat.Png)
                Return stream.ToArray
            End Using
        End Function

        Default Public ReadOnly Property Item(ByVal index As Integer) As TRow
            Get
                Return CType(Rows(index), TRow)
            End Get
        End Property

        Protected Overrides Function GetRowType() As Type
            Return GetType(TRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return CType(Activator.CreateInstance(GetType(TRow), BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, New Object() {builder}, Nothing), DataRow)
        End Function
    End Class

    ''' <summary>Base of the typed rows: reads a missing value as the type's default.</summary>
    Public MustInherit Class TypedRow
        Inherits DataRow

        Protected Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Protected Function GetValue(ByVal column As String) As Object
            If IsNull(column) Then Return Nothing
            Return Me(column)
        End Function
    End Class
End Namespace
