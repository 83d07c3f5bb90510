Namespace Rules.DataAccess
    ''' <summary>
    ''' Each store is a table kept as an XML file, with its schema, named after the table in its
    ''' folder, and read back on each call.
    ''' </summary>
    Public Module XmlStore
        Public Function Read(Of T As DataTable)(ByVal table As T, ByVal folder As String) As T
            Dim file As String = IO.Path.Combine(folder, table.TableName & ".xml")
            If IO.File.Exists(file) Then
                Dim ds As New DataSet
                ds.Tables.Add(table)
                ds.ReadXml(file, XmlReadMode.IgnoreSchema)
                table.AcceptChanges()
            End If
            Return table
        End Function

        Public Sub Write(ByVal table As DataTable, ByVal folder As String)
            IO.Directory.CreateDirectory(folder)
            table.AcceptChanges()
            table.WriteXml(IO.Path.Combine(folder, table.TableName & ".xml"), XmlWriteMode.WriteSchema)
        End Sub

        ''' <summary>The Id that follows the highest one in the table.</summary>
        Public Function NextId(ByVal table As DataTable) As Long
            Dim max As Object = table.Compute("Max(Id)", String.Empty)
            If IsDBNull(max) Then Return 1
            Return CLng(max) + 1
        End Function

        ''' <summary>Adds the rows that are new in data to the stored table, each with the next Id.</summary>
        Public Sub AddRows(Of T As DataTable)(ByVal data As DataTable, ByVal stored As T, ByVal folder As String)
            For Each row As DataRow In data.Rows
                If row.RowState = DataRowState.Added Then
                    row("Id") = NextId(stored)
                    stored.ImportRow(row)
                End If
            Next
            data.AcceptChanges()
            Write(stored, folder)
        End Sub
    End Module
End Namespace
