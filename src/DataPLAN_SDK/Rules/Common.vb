Imports DataPLAN_SDK.Rules.DataAccess

Namespace Rules.Common
    ''' <summary>Hands notices to the menu's assistant, once the program has set it.</summary>
    Public Module Assistant
        ''' <summary>
        ''' Stays Nothing until SetAssistant is called, and Add_Notify checks it, so any notice sent
        ''' before then is dropped rather than queued.
        ''' </summary>
        Private m_Assistant As xPlanToolkit.Windows.Form.Forms.Menu.Assistant

        ''' <summary>
        ''' Replaces any assistant set before; passing Nothing turns notices off again.
        ''' </summary>
        Public Sub SetAssistant(ByVal assistant As xPlanToolkit.Windows.Form.Forms.Menu.Assistant)
            m_Assistant = assistant
        End Sub

        Public Sub Add_Notify(ByVal text As String)
            If Not IsNothing(m_Assistant) Then m_Assistant.Add_Notify(text)
        End Sub
    End Module
End Namespace

Namespace Rules.Common
    ''' <summary>The archive's records, named by entity, sub-entity type and Id.</summary>
    Public Module Entity
        ''' <summary>The record tables of the options entity.</summary>
        Public Enum SubEntity
            ''' <summary>
            ''' These numbers are the subEntityType values stored in trash, deadline and history
            ''' rows. TableName turns them back into these names, which ReadRecords also uses as the
            ''' XML file names, so renaming or renumbering a member breaks stored data.
            ''' </summary>
            Feature = 1
            Bank = 2
        End Enum

        ''' <summary>
        ''' Accepts only the options entity with a defined SubEntity value. For example,
        ''' (Entity_Options, 2) gives "Bank", while any other entity name or a sub-entity of 3
        ''' throws ArgumentException.
        ''' </summary>
        Friend Function TableName(ByVal entityName As String, ByVal subEntityType As Integer) As String
            If entityName <> Security.Entity_Options OrElse Not [Enum].IsDefined(GetType(SubEntity), subEntityType) Then Throw New ArgumentException("Entità sconosciuta: " & entityName & " " & subEntityType)
            Return [Enum].GetName(GetType(SubEntity), subEntityType)
        End Function

        ''' <summary>The name a record table is shown by in the trash, deadlines and history.</summary>
        Friend Function SubEntityDescription(ByVal entityName As String, ByVal subEntityType As Integer) As String
            ' Goes through TableName, so an unknown pair throws here instead of falling through to
            ' "Banca".
            If TableName(entityName, subEntityType) = "Feature" Then Return "Caratteristica"
            Return "Banca"
        End Function

        ''' <summary>The name a record is shown by: its Description, else its Name.</summary>
        Friend Function RecordName(ByVal row As DataRow) As String
            ' Feature rows carry a Description column and bank rows a Name column, so this check
            ' picks whichever one the row's table has.
            If row.Table.Columns.Contains("Description") Then Return row("Description").ToString
            Return row("Name").ToString
        End Function

        ''' <summary>
        ''' Reads the table's file from the archive folder on every call, using the schema stored in
        ''' it; a missing file throws. Trashed rows are not removed here, unlike Feature.GetList and
        ''' Bank.GetList.
        ''' </summary>
        Friend Function ReadRecords(ByVal entityName As String, ByVal subEntityType As Integer) As DataTable
            Dim ds As New DataSet
            ds.ReadXml(IO.Path.Combine(Archives.ArchiveFolder, TableName(entityName, subEntityType) & ".xml"), XmlReadMode.ReadSchema)
            Return ds.Tables(0)
        End Function

        ''' <summary>Opens the record's single-record form, frm(Table)_Single, modally; a bank in the bank window's input box.</summary>
        Public Sub EntityModify(ByVal entityName As String, ByVal subEntityType As Integer, ByVal id As Long)
            ' Built before the bank branch, so an invalid pair throws before anything else; for a
            ' feature this gives "frmFeature_Single".
            Dim formName As String = "frm" & TableName(entityName, subEntityType) & "_Single"
            ' Banks have no such form: a bank is modified as the bank window does it.
            If subEntityType = SubEntity.Bank Then
                ' Looks the bank up by Id among all rows, trashed ones included; the (0) index
                ' throws when no row has that Id.
                Forms.Options.Bank.frmDataPLAN_Bank.Modify(id, RecordName(ReadRecords(entityName, subEntityType).Select("Id=" & id)(0)))
                Exit Sub
            End If
            ' Scans every loaded assembly for a Form type with exactly this short name, and the
            ' first match wins.
            For Each asm As Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
                Dim types() As Type
                Try
                    types = asm.GetTypes()
                Catch ex As Reflection.ReflectionTypeLoadException
                    ' An assembly whose types only partly load still offers the ones that did
                    ' load; the Nothing entries are dropped.
                    types = ex.Types.Where(Function(t) Not IsNothing(t)).ToArray
                End Try
                For Each type As Type In types
                    If type.Name = formName AndAlso GetType(Form).IsAssignableFrom(type) Then
                        ' Activator passes id as a Long, so the form needs a constructor that
                        ' takes it; Using disposes the form once the modal dialog closes.
                        Using frm As Form = CType(Activator.CreateInstance(type, id), Form)
                            frm.ShowDialog()
                        End Using
                        Exit Sub
                    End If
                Next
            Next
            ' Reached only when no loaded assembly has a matching form type.
            Throw New InvalidOperationException("Nessuna maschera di modifica per " & formName)
        End Sub

        ''' <summary>Moves the record into the trash, once, and writes it in the history.</summary>
        Public Sub EntityDelete(ByVal entityName As String, ByVal subEntityType As Integer, ByVal id As Long)
            Dim records As DataTable = ReadRecords(entityName, subEntityType)
            ' Stops a second delete from adding a duplicate trash row or a second history entry.
            If IsTrashed(entityName, subEntityType, id) Then Exit Sub
            For Each row As DataRow In records.Select("Id=" & id)
                ' The trash is read and written back once per matching row, so each row's trash
                ' entry is on disk before its history line is added.
                Dim trash As Data.Common.TrashDataTable = Rules.Common.Trash.GetList()
                ' Values follow the TrashDataTable column order: Id, a Nothing value, the entity,
                ' the fixed area "Opzioni", the sub-entity number, its shown name and the record's
                ' name.
                trash.Rows.Add(id, Nothing, entityName, "Opzioni", subEntityType, SubEntityDescription(entityName, subEntityType), RecordName(row))
                Write(trash, Archives.ArchiveFolder)
                ' Needs a signed-in user, because Security_UserAction.Add reads the current user's
                ' Username.
                Security.Security_UserAction.Add("Eliminazione", entityName, subEntityType, id, RecordName(row))
            Next
        End Sub

        Friend Function IsTrashed(ByVal entityName As String, ByVal subEntityType As Integer, ByVal id As Long) As Boolean
            ' Quotes in the entity name are doubled for the Select filter. All three keys must
            ' match, so the same Id in the other record table is unaffected. The trash file is
            ' read on every call.
            Return Trash.GetList().Select("EntityName='" & Replace(entityName, "'", "''") & "' AND SubEntityType=" & subEntityType & " AND Id=" & id).Length > 0
        End Function

        ''' <summary>Removes the trashed rows from a record table.</summary>
        Friend Sub RemoveTrashed(ByVal records As DataTable, ByVal subEntityType As SubEntity)
            ' Walks backwards so that RemoveAt does not shift rows not yet checked; each row costs
            ' one read of the trash file.
            For i As Integer = records.Rows.Count - 1 To 0 Step -1
                If IsTrashed(Security.Entity_Options, subEntityType, CLng(records.Rows(i)("Id"))) Then records.Rows.RemoveAt(i)
            Next
            ' Commits the table, so callers see every remaining row as Unchanged.
            records.AcceptChanges()
        End Sub
    End Module

    ''' <summary>
    ''' A single trash store serves all options records, keyed by entity name, sub-entity number and
    ''' Id. Having a row here is what hides a record, while the record's own file keeps the row
    ''' until Delete.
    ''' </summary>
    Public Module Trash
        Public Function GetList() As Data.Common.TrashDataTable
            ' Returns an empty table when the trash file does not exist yet, because XmlStore.Read
            ' then skips loading.
            Return Read(New Data.Common.TrashDataTable, Archives.ArchiveFolder)
        End Function

        ''' <summary>Takes the record out of the trash, back into its list.</summary>
        Public Sub Undo(ByVal entityName As String, ByVal subEntityType As Integer, ByVal id As Long)
            Dim trash As Data.Common.TrashDataTable = GetList()
            ' Removes every matching trash row; when there is none, the file is still rewritten
            ' unchanged.
            trash.Select("EntityName='" & Replace(entityName, "'", "''") & "' AND SubEntityType=" & subEntityType & " AND Id=" & id).ToList.ForEach(Sub(r) r.Delete())
            Write(trash, Archives.ArchiveFolder)
        End Sub

        ''' <summary>Removes the record for good, with its deadlines and the list values of a feature.</summary>
        Public Sub Delete(ByVal entityName As String, ByVal subEntityType As Integer, ByVal id As Long)
            ' Write calls AcceptChanges before saving, so the rows marked Deleted are dropped from
            ' the file.
            Dim records As DataTable = Entity.ReadRecords(entityName, subEntityType)
            records.Select("Id=" & id).ToList.ForEach(Sub(r) r.Delete())
            Write(records, Archives.ArchiveFolder)
            ' Only features own list values, which are linked to them by IdFeature.
            If subEntityType = Entity.SubEntity.Feature Then
                Dim values As Data.Setting.Feature_List_ValueDataTable = Read(New Data.Setting.Feature_List_ValueDataTable, Archives.ArchiveFolder)
                values.Select("IdFeature=" & id).ToList.ForEach(Sub(r) r.Delete())
                Write(values, Archives.ArchiveFolder)
            End If
            Dim deadlines As Data.Common.DeadlineDataTable = Read(New Data.Common.DeadlineDataTable, Archives.ArchiveFolder)
            deadlines.Select("EntityName='" & Replace(entityName, "'", "''") & "' AND SubEntityType=" & subEntityType & " AND Id=" & id).ToList.ForEach(Sub(r) r.Delete())
            Write(deadlines, Archives.ArchiveFolder)
            ' The trash row is removed last, so if an earlier step throws, the record stays in the
            ' trash and stays hidden.
            Undo(entityName, subEntityType, id)
        End Sub
    End Module

    Public Module Deadline
        ''' <summary>The deadlines whose date has come and whose record is not trashed.</summary>
        Public Function GetList() As Data.Common.DeadlineDataTable
            Dim table As Data.Common.DeadlineDataTable = Read(New Data.Common.DeadlineDataTable, Archives.ArchiveFolder)
            For i As Integer = table.Rows.Count - 1 To 0 Step -1
                Dim row As DataRow = table.Rows(i)
                ' Keeps a row only when its DeadlineDate is now or earlier and its record is not
                ' trashed; a deadline due an hour from now is dropped until that time comes.
                If CDate(row("DeadlineDate")) > Now OrElse Entity.IsTrashed(row("EntityName"), row("SubEntityType"), row("Id")) Then table.Rows.RemoveAt(i)
            Next
            table.AcceptChanges()
            Return table
        End Function
    End Module
End Namespace
