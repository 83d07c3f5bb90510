Namespace Rules.Setting
    Public Module SettingArchive
        ''' <summary>The name of the open archive.</summary>
        Public Property ArchiveCurrent As String

        ''' <summary>The shared data folder: users, permissions, log, licences and the archives.</summary>
        Public Property ServerPath() As String
            Get
                ' When no ServerPath value is stored, this falls back to the Data folder under
                ' Setup.DataPLAN_DirectoryPath.
                Dim path As Object = Setup.SettingKey.GetValue("ServerPath")
                If IsNothing(path) Then Return IO.Path.Combine(Setup.DataPLAN_DirectoryPath, "Data")
                ' Trailing slashes are trimmed, so "X:\Data\" becomes "X:\Data" and Path.Combine
                ' adds exactly one separator.
                Return CStr(path).TrimEnd("\"c, "/"c)
            End Get
            Set(ByVal value As String)
                ' The value is stored as given; trimming happens only when it is read.
                Setup.SettingKey(True).SetValue("ServerPath", value)
            End Set
        End Property
    End Module

    Public Module Common
        ''' <summary>The casing that the program's text boxes apply.</summary>
        Public Property CharacterCasing() As CharacterCasing
            Get
                ' A missing value defaults to 0, which is CharacterCasing.Normal.
                Return CType(CInt(Setup.SettingKey.GetValue("CharacterCasing", 0)), CharacterCasing)
            End Get
            Set(ByVal value As CharacterCasing)
                Setup.SettingKey(True).SetValue("CharacterCasing", CInt(value))
            End Set
        End Property
    End Module
End Namespace

Namespace Rules.Setting
    ''' <summary>The entities on the archive's quick bar.</summary>
    Public Module Quick_Bar
        Public Function GetList(ByVal transaction As Object) As Data.Setting.Quick_BarDataTable
            ' Read fresh from the open archive's folder on every call; a missing file gives an
            ' empty table.
            Return DataAccess.Read(New Data.Setting.Quick_BarDataTable, Archives.ArchiveFolder)
        End Function

        Public Function IsPresent(ByVal name As String, ByVal transaction As Object) As Boolean
            Dim table As Data.Setting.Quick_BarDataTable = GetList(transaction)
            ' Matches the Name column by exact text, with quotes doubled.
            Return table.Select(table.NameColumn.Caption & "='" & Replace(name, "'", "''") & "'").Length > 0
        End Function

        Public Sub AddNew(ByVal name As String, ByVal description As String)
            Dim table As Data.Setting.Quick_BarDataTable = GetList(Nothing)
            ' Adds the entry even when the name is already present; IsPresent is the check for
            ' that.
            table.Rows.Add(name, description)
            DataAccess.Write(table, Archives.ArchiveFolder)
        End Sub

        Public Sub Delete(ByVal name As String)
            Dim table As Data.Setting.Quick_BarDataTable = GetList(Nothing)
            ' Removes every row with that name, duplicates included.
            table.Select(table.NameColumn.Caption & "='" & Replace(name, "'", "''") & "'").ToList.ForEach(Sub(r) r.Delete())
            DataAccess.Write(table, Archives.ArchiveFolder)
        End Sub
    End Module

    ''' <summary>The archive's common features; a deleted one goes to the trash.</summary>
    Public Module Feature
        Private Function Read() As Data.Setting.FeatureDataTable
            ' Returns the raw file contents, trashed rows included; GetList is the filtered view.
            Return DataAccess.Read(New Data.Setting.FeatureDataTable, Archives.ArchiveFolder)
        End Function

        ''' <summary>The features not in the trash, each with its type's name.</summary>
        Public Function GetList() As Data.Setting.FeatureDataTable
            Dim table As Data.Setting.FeatureDataTable = Read()
            ' Trashed features are removed before the type names are filled in.
            Rules.Common.Entity.RemoveTrashed(table, Rules.Common.Entity.SubEntity.Feature)
            For Each row As Data.Setting.FeatureRow In table
                ' The Type text is the toolkit Value enum's name for IdType; an IdType that the
                ' enum does not define gives Nothing.
                row("Type") = [Enum].GetName(GetType(xPlanToolkit.Drawing.Format.Common.Value), row.IdType)
            Next
            table.AcceptChanges()
            Return table
        End Function

        Public Function GetSingle(ByVal id As Long) As Data.Setting.FeatureDataTable
            ' Goes through GetList, so a trashed feature gives an empty table.
            Dim table As Data.Setting.FeatureDataTable = GetList()
            For i As Integer = table.Rows.Count - 1 To 0 Step -1
                If CLng(table(i)("Id")) <> id Then table.Rows.RemoveAt(i)
            Next
            Return table
        End Function

        ''' <summary>The value types a feature can have.</summary>
        Public Function GetFeature_Type() As Data.Setting.Feature_TypeDataTable
            Dim table As New Data.Setting.Feature_TypeDataTable
            For Each value As Integer In [Enum].GetValues(GetType(xPlanToolkit.Drawing.Format.Common.Value))
                ' Adds one row per value of the toolkit's Value enum, with its name as the shown
                ' text.
                table.Rows.Add(value, [Enum].GetName(GetType(xPlanToolkit.Drawing.Format.Common.Value), value))
            Next
            Return table
        End Function

        Public Sub AddNew(ByVal description As String, ByVal idType As Integer)
            Dim table As Data.Setting.FeatureDataTable = Read()
            ' NextId reads the raw table, trashed rows included, so a trashed feature's Id is not
            ' reused while its row is still on file.
            Dim id As Long = DataAccess.NextId(table)
            table.Rows.Add(id, description, idType)
            DataAccess.Write(table, Archives.ArchiveFolder)
            ' Logged after the write, with the new Id.
            Security.Security_UserAction.Add("Inserimento", Security.Entity_Options, Rules.Common.Entity.SubEntity.Feature, id, description)
        End Sub

        Public Sub Modify(ByVal description As String, ByVal idType As Integer, ByVal id As Long)
            Dim table As Data.Setting.FeatureDataTable = Read()
            ' Read does not filter, so a trashed feature can still be changed here.
            For Each row As Data.Setting.FeatureRow In table.Select("Id=" & id)
                row.Description = description
                row.IdType = idType
            Next
            DataAccess.Write(table, Archives.ArchiveFolder)
            ' The history line is added whether or not any row had that Id.
            Security.Security_UserAction.Add("Modifica", Security.Entity_Options, Rules.Common.Entity.SubEntity.Feature, id, description)
        End Sub

        Public Sub Delete(ByVal id As Integer)
            ' Only moves the feature to the trash; its list values and deadlines stay until
            ' Trash.Delete removes it for good.
            Rules.Common.Entity.EntityDelete(Security.Entity_Options, Rules.Common.Entity.SubEntity.Feature, id)
        End Sub
    End Module

    ''' <summary>The values of a feature of type List.</summary>
    Public Module Feature_List_Value
        Private Function Read() As Data.Setting.Feature_List_ValueDataTable
            Return DataAccess.Read(New Data.Setting.Feature_List_ValueDataTable, Archives.ArchiveFolder)
        End Function

        Public Function GetListFromFeature(ByVal idFeature As Long) As Data.Setting.Feature_List_ValueDataTable
            Dim table As Data.Setting.Feature_List_ValueDataTable = Read()
            For i As Integer = table.Rows.Count - 1 To 0 Step -1
                ' Keeps the values of one feature only; whether that feature is trashed is not
                ' checked.
                If CLng(table(i)("IdFeature")) <> idFeature Then table.Rows.RemoveAt(i)
            Next
            table.AcceptChanges()
            Return table
        End Function

        Public Sub AddNew(ByVal idFeature As Long, ByVal value As String)
            Dim table As Data.Setting.Feature_List_ValueDataTable = Read()
            ' Ids are unique across the values of all features, since they are taken from the
            ' whole file.
            table.Rows.Add(DataAccess.NextId(table), idFeature, value)
            DataAccess.Write(table, Archives.ArchiveFolder)
        End Sub

        Public Sub Modify(ByVal idFeature As Long, ByVal value As String, ByVal id As Long)
            Dim table As Data.Setting.Feature_List_ValueDataTable = Read()
            ' Both Id and IdFeature must match, so a value cannot be edited through the wrong
            ' feature.
            For Each row As DataRow In table.Select("Id=" & id & " AND IdFeature=" & idFeature)
                row("ListValue") = value
            Next
            DataAccess.Write(table, Archives.ArchiveFolder)
        End Sub

        Public Sub Delete(ByVal id As Integer)
            Dim table As Data.Setting.Feature_List_ValueDataTable = Read()
            ' Removed for good at once: list values have no trash and leave no history line.
            table.Select("Id=" & id).ToList.ForEach(Sub(r) r.Delete())
            DataAccess.Write(table, Archives.ArchiveFolder)
        End Sub
    End Module

    ''' <summary>The archive's banks; a deleted one goes to the trash.</summary>
    Public Module Bank
        Private Function Read() As Data.Setting.BankDataTable
            Return DataAccess.Read(New Data.Setting.BankDataTable, Archives.ArchiveFolder)
        End Function

        Public Function GetList() As Data.Setting.BankDataTable
            Dim table As Data.Setting.BankDataTable = Read()
            ' Banks have no extra columns to fill, so only the trashed rows are removed.
            Rules.Common.Entity.RemoveTrashed(table, Rules.Common.Entity.SubEntity.Bank)
            Return table
        End Function

        Public Sub AddNew(ByVal name As String)
            Dim table As Data.Setting.BankDataTable = Read()
            ' As for features, the Id comes from the raw file, trashed banks included.
            Dim id As Long = DataAccess.NextId(table)
            table.Rows.Add(id, name)
            DataAccess.Write(table, Archives.ArchiveFolder)
            Security.Security_UserAction.Add("Inserimento", Security.Entity_Options, Rules.Common.Entity.SubEntity.Bank, id, name)
        End Sub

        Public Sub Modify(ByVal name As String, ByVal id As Long)
            Dim table As Data.Setting.BankDataTable = Read()
            For Each row As DataRow In table.Select("Id=" & id)
                row("Name") = name
            Next
            DataAccess.Write(table, Archives.ArchiveFolder)
            ' Logged after the write, even when no row had that Id.
            Security.Security_UserAction.Add("Modifica", Security.Entity_Options, Rules.Common.Entity.SubEntity.Bank, id, name)
        End Sub

        Public Sub Delete(ByVal id As Long)
            ' Only moves the bank to the trash; EntityModify and the trash can still reach it by
            ' its Id.
            Rules.Common.Entity.EntityDelete(Security.Entity_Options, Rules.Common.Entity.SubEntity.Bank, id)
        End Sub
    End Module
End Namespace
