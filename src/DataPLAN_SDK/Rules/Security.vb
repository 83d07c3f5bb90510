Imports DataPLAN_SDK.Data
Imports DataPLAN_SDK.Rules.DataAccess

Namespace Rules.Security
    ''' <summary>
    ''' Holds the entity names, the permission levels and the signed-in user that the other security
    ''' modules read; Folder also seeds the user store on first use.
    ''' </summary>
    Public Module Common
        ''' <summary>
        ''' These three names are the built-in entities: Security_Entity.GetList lists them, Folder
        ''' grants them to user 1, and permission rows match them by exact text.
        ''' </summary>
        Public Const Entity_Options As String = "DataPLAN_Options"
        Public Const Entity_Security As String = "DataPLAN_Security"
        Public Const Entity_Trash As String = "DataPLAN_Trash"

        ''' <summary>Permission levels; names for the same level are one value.</summary>
        Public Enum PermitionType
            ''' <summary>
            ''' IdPermitionType is compared as a number, so the order 1 &lt; 2 &lt; 3 is what makes
            ''' a higher level include the lower ones.
            ''' </summary>
            [Select] = 1
            ''' <summary>
            ''' Four names share the value 2 and can be used interchangeably; Enum.GetName on 2
            ''' returns just one of them.
            ''' </summary>
            Edit = 2
            Write = 2
            Modify = 2
            Modifica = 2
            Manage = 3
        End Enum

        ''' <summary>The signed-in user.</summary>
        Public Property UserInfoCurrent As Data.Security.Security_UserRow

        ''' <summary>True when the current user holds, on the entity, a type that reaches the one asked.</summary>
        Public Function CheckPermission(ByVal entityName As String, ByVal type As PermitionType) As Boolean
            ' With no signed-in user, every check fails.
            If IsNothing(UserInfoCurrent) Then Return False
            ' Rereads the permission file and rebuilds the entity list on every check.
            Dim held As Data.Security.Security_UserPermitionDataTable = Security_UserPermition.GetListByIdUser(UserInfoCurrent.Id)
            For Each row As Data.Security.Security_UserPermitionRow In held
                ' The entity name must match exactly. A held level at or above the one asked
                ' passes: holding Manage (3) and asking for Modifica (2) gives 3 >= 2, so True,
                ' while holding Select (1) and asking for Edit (2) gives False.
                If row.EntityName = entityName AndAlso row.IdPermitionType >= type Then Return True
            Next
            Return False
        End Function

        Public Function GetPermitionType() As Data.Security.PermitionTypeDataTable
            Dim table As New Data.Security.PermitionTypeDataTable
            ' The row Ids equal the PermitionType values, so GetListByIdUser can find a
            ' permission's name by Id.
            table.Rows.Add(PermitionType.Select, "Lettura")
            table.Rows.Add(PermitionType.Modifica, "Modifica")
            table.Rows.Add(PermitionType.Manage, "Gestione")
            Return table
        End Function

        ''' <summary>The folder of the users' stores; a fresh one gets user 1, admin, holding every built-in entity.</summary>
        Friend Function Folder() As String
            ' The security stores sit directly in the server path, not in an archive folder.
            Dim path As String = Setting.SettingArchive.ServerPath
            ' Seeding depends only on the missing user file. In that case the permission file is
            ' written fresh as well, replacing any file already there, so the first sign-in has a
            ' user holding Manage on every built-in entity.
            If Not IO.File.Exists(IO.Path.Combine(path, "Security_User.xml")) Then
                Dim users As New Data.Security.Security_UserDataTable
                users.Rows.Add(1, "admin", "Amministratore", "admin", String.Empty, String.Empty)
                Write(users, path)
                Dim permitions As New Data.Security.Security_UserPermitionDataTable
                For Each entity As String In New String() {Entity_Options, Entity_Security, Entity_Trash}
                    ' Rows.Count + 1 gives the Ids 1, 2 and 3 as the loop adds its rows.
                    permitions.Rows.Add(permitions.Rows.Count + 1, 1, entity, PermitionType.Manage)
                Next
                Write(permitions, path)
            End If
            Return path
        End Function
    End Module

    Public Module Security_User
        Public Function GetList() As Data.Security.Security_UserDataTable
            ' Going through Common.Folder seeds user 1 before the first read.
            Return Read(New Data.Security.Security_UserDataTable, Common.Folder)
        End Function

        ''' <summary>
        ''' Returns a table rather than a row: it is empty when no user has that Id.
        ''' </summary>
        Public Function GetSingle(ByVal id As Long) As Data.Security.Security_UserDataTable
            Dim table As Data.Security.Security_UserDataTable = GetList()
            For i As Integer = table.Rows.Count - 1 To 0 Step -1
                If table(i).Id <> id Then table.Rows.RemoveAt(i)
            Next
            Return table
        End Function

        ''' <summary>The users for the login dialog.</summary>
        Public Function GetListUsername() As xPlanToolkit.Security.Data.Security_UserDataTable
            Dim users As New xPlanToolkit.Security.Data.Security_UserDataTable
            For Each row As Data.Security.Security_UserRow In GetList()
                ' Only Id and Username are copied into the toolkit's table.
                users.Rows.Add(row.Id, row.Username)
            Next
            Return users
        End Function

        ''' <summary>The user's row when the password is the user's, else Nothing.</summary>
        Public Function CheckLogin(ByVal id As Long, ByVal pwd As String) As Data.Security.Security_UserRow
            Dim table As Data.Security.Security_UserDataTable = GetSingle(id)
            ' An unknown Id gives Nothing, exactly as a wrong password does.
            If table.Rows.Count = 0 OrElse table(0).Pwd <> pwd Then Return Nothing
            Return table(0)
        End Function

        Public Function GetQuestion(ByVal id As Long) As String
            Dim table As Data.Security.Security_UserDataTable = GetSingle(id)
            ' An unknown user gives an empty question.
            If table.Rows.Count = 0 Then Return String.Empty
            Return table(0).Question
        End Function

        ''' <summary>The user's row when the answer is the user's, else Nothing.</summary>
        Public Function CheckResponse(ByVal id As Long, ByVal response As String) As Data.Security.Security_UserRow
            Dim table As Data.Security.Security_UserDataTable = GetSingle(id)
            ' An empty stored answer always fails. The comparison ignores case, so a stored "Roma"
            ' matches "ROMA".
            If table.Rows.Count = 0 OrElse String.IsNullOrEmpty(table(0).Response) OrElse String.Compare(table(0).Response, response, True) <> 0 Then Return Nothing
            Return table(0)
        End Function

        Public Sub AddNew(ByVal data As Data.Security.Security_UserDataTable)
            ' AddRows gives each Added row of data the next stored Id, counting up after each
            ' import, and then accepts data's changes. If the stored maximum is 4, two new rows
            ' get 5 and 6, and the caller's table shows those Ids afterwards.
            AddRows(data, GetList(), Common.Folder)
        End Sub

        Public Sub Modify(ByVal data As Data.Security.Security_UserDataTable)
            Dim table As Data.Security.Security_UserDataTable = GetList()
            For Each changed As Data.Security.Security_UserRow In data
                For Each row As Data.Security.Security_UserRow In table
                    ' Replaces the whole row, every column included. Rows of data whose Id is not
                    ' stored are ignored, so Modify never adds a user.
                    If row.Id = changed.Id Then row.ItemArray = changed.ItemArray
                Next
            Next
            Write(table, Common.Folder)
        End Sub

        ''' <summary>Removes the user and the user's permissions.</summary>
        Public Sub Delete(ByVal id As Long)
            Dim table As Data.Security.Security_UserDataTable = GetList()
            ' The user row goes first. Each permission is then removed through
            ' Security_UserPermition.Delete, which rereads and rewrites the permission file once
            ' per row.
            table.Select("Id=" & id).ToList.ForEach(Sub(r) r.Delete())
            Write(table, Common.Folder)
            For Each row As Data.Security.Security_UserPermitionRow In Security_UserPermition.GetListByIdUser(id)
                Security_UserPermition.Delete(row("Id"))
            Next
        End Sub
    End Module

    Public Module Security_UserLog
        Public Sub AddNew(ByVal data As Data.Security.Security_UserLogDataTable, ByVal transaction As Object)
            ' New log rows get consecutive Ids after the stored maximum, through AddRows.
            AddRows(data, Read(New Data.Security.Security_UserLogDataTable, Common.Folder), Common.Folder)
        End Sub

        ''' <summary>The user's sign-in and close rows from one day to another, both included.</summary>
        Public Function GetListByIdUser(ByVal idUser As Long, ByVal dateFrom As Date, ByVal dateTo As Date, ByVal transaction As Object) As Data.Security.Security_UserLogDataTable
            Dim table As Data.Security.Security_UserLogDataTable = Read(New Data.Security.Security_UserLogDataTable, Common.Folder)
            For i As Integer = table.Rows.Count - 1 To 0 Step -1
                Dim row As Data.Security.Security_UserLogRow = table(i)
                ' Compares calendar days only, so the hour in dateTo does not matter; a range from
                ' day 1 to day 3 keeps a row logged on day 3 at 23:59.
                If row.IdUser <> idUser OrElse row.LogDate.Date < dateFrom.Date OrElse row.LogDate.Date > dateTo.Date Then
                    table.Rows.RemoveAt(i)
                Else
                    ' The Start action is shown as "Accesso" and any other action as "Uscita".
                    row("LogAction") = If(row.IdLogAction = Data.Security.Security_UserLog.LogAction.Start, "Accesso", "Uscita")
                End If
            Next
            ' Setting LogAction marks the kept rows Modified; AcceptChanges clears that before the
            ' table is returned.
            table.AcceptChanges()
            Return table
        End Function
    End Module

    Public Module Security_UserPermition
        ''' <summary>The user's permissions, with entity description and permission name.</summary>
        Public Function GetListByIdUser(ByVal idUser As Long) As Data.Security.Security_UserPermitionDataTable
            ' Joins in memory: each kept row gets the description of its entity and the name of
            ' its permission type copied in.
            Dim table As Data.Security.Security_UserPermitionDataTable = Read(New Data.Security.Security_UserPermitionDataTable, Common.Folder)
            Dim entities As Data.Security.Security_EntityDataTable = Security_Entity.GetList()
            Dim types As Data.Security.PermitionTypeDataTable = Common.GetPermitionType()
            For i As Integer = table.Rows.Count - 1 To 0 Step -1
                Dim row As Data.Security.Security_UserPermitionRow = table(i)
                ' Rows of other users are dropped before any lookup is made for them.
                If row.IdUser <> idUser Then
                    table.Rows.RemoveAt(i)
                    Continue For
                End If
                ' Matches on the Name column's caption. An entity missing from
                ' Security_Entity.GetList, such as a module that is not loaded, leaves
                ' EntityDescription unset.
                For Each entity As Data.Security.Security_EntityRow In entities.Select(entities.NameColumn.Caption & "='" & Replace(row.EntityName, "'", "''") & "'")
                    row("EntityDescription") = entity.Description
                Next
                ' A stored level of 2 matches the row added for Modifica and takes its name.
                For Each type As DataRow In types.Select("Id=" & row.IdPermitionType)
                    row("PermitionType") = type("Name")
                Next
            Next
            table.AcceptChanges()
            Return table
        End Function

        Public Sub AddNew(ByVal data As Data.Security.Security_UserPermitionDataTable)
            ' Ids come from NextId on the stored permission file.
            AddRows(data, Read(New Data.Security.Security_UserPermitionDataTable, Common.Folder), Common.Folder)
        End Sub

        Public Sub Delete(ByVal id As Long)
            Dim table As Data.Security.Security_UserPermitionDataTable = Read(New Data.Security.Security_UserPermitionDataTable, Common.Folder)
            ' Rows marked Deleted here are dropped by Write when it accepts changes.
            table.Select("Id=" & id).ToList.ForEach(Sub(r) r.Delete())
            Write(table, Common.Folder)
        End Sub
    End Module

    Public Module Security_Entity
        ''' <summary>The built-in entities and each loaded module's entity, with its stored licence number.</summary>
        Public Function GetList() As Data.Security.Security_EntityDataTable
            ' Built on each call. The stored entity file supplies only licence numbers here, so an
            ' entity that is stored but not loaded is not listed.
            Dim table As New Data.Security.Security_EntityDataTable
            table.Rows.Add(Common.Entity_Options, "Opzioni")
            table.Rows.Add(Common.Entity_Security, "Sicurezza")
            table.Rows.Add(Common.Entity_Trash, "Cestino")
            ' When Setup.Common.Library is Nothing, only the three built-in entities are returned.
            If Not IsNothing(Setup.Common.Library) Then
                For Each info As DataPLAN_SDK.Common.LibraryInfo In Setup.Common.Library.LoadedLibrarys
                    ' A new instance of each module class is made on every call, only to read its
                    ' name and description.
                    Dim mng As DataPLAN_SDK.Common.ILibrary = info.CreateInstance()
                    table.Rows.Add(mng.GetEntityName, mng.GetEntityDescription, GetLicense(mng.GetEntityName))
                Next
            End If
            table.AcceptChanges()
            Return table
        End Function

        ''' <summary>The licence number stored for the entity, or an empty string.</summary>
        Public Function GetLicense(ByVal entityName As String) As String
            ' Returns the licence of the first stored row with exactly this name.
            Dim stored As Data.Security.Security_EntityDataTable = Read(New Data.Security.Security_EntityDataTable, Common.Folder)
            For Each row As Data.Security.Security_EntityRow In stored
                If row.Name = entityName Then Return row.License
            Next
            Return String.Empty
        End Function

        Public Sub SetLicense(ByVal entityName As String, ByVal number As String)
            Dim stored As Data.Security.Security_EntityDataTable = Read(New Data.Security.Security_EntityDataTable, Common.Folder)
            Dim rows() As DataRow = stored.Select(stored.NameColumn.Caption & "='" & Replace(entityName, "'", "''") & "'")
            ' An entity that has never been stored gets a row with an empty description and the
            ' given licence.
            If rows.Length = 0 Then stored.Rows.Add(entityName, String.Empty, number) Else rows(0)("License") = number
            Write(stored, Common.Folder)
        End Sub

        ''' <summary>Stores a module's entity the first time it is loaded, and grants it to user 1 (the administrator).</summary>
        Friend Sub FirstSeen(ByVal entityName As String, ByVal description As String)
            ' Called by the Library constructor for each matching module type, so this file is
            ' reread on every start.
            Dim stored As Data.Security.Security_EntityDataTable = Read(New Data.Security.Security_EntityDataTable, Common.Folder)
            ' An entity already stored is left as it is, so a grant later taken from user 1 is not
            ' restored at the next start.
            If stored.Select(stored.NameColumn.Caption & "='" & Replace(entityName, "'", "''") & "'").Length > 0 Then Exit Sub
            stored.Rows.Add(entityName, description, String.Empty)
            Write(stored, Common.Folder)
            Dim permitions As New Data.Security.Security_UserPermitionDataTable
            ' NewRow leaves the Id to AddRows, which sets it to the next stored Id.
            Dim row As Data.Security.Security_UserPermitionRow = permitions.NewRow()
            row.IdUser = 1
            row.EntityName = entityName
            row.IdPermitionType = Common.PermitionType.Manage
            permitions.Rows.Add(row)
            Security_UserPermition.AddNew(permitions)
        End Sub
    End Module
End Namespace

Namespace Rules.Security
    ''' <summary>What each user added, changed and deleted in the archive's records.</summary>
    Public Module Security_UserAction
        ''' <summary>
        ''' Needs Common.UserInfoCurrent to be set, because its Username is stored. The history is
        ''' kept in the archive folder, so each archive has its own.
        ''' </summary>
        Friend Sub Add(ByVal action As String, ByVal entityName As String, ByVal subEntityType As Integer, ByVal id As Long, ByVal name As String)
            Dim table As Data.Security.Security_UserActionDataTable = Read(New Data.Security.Security_UserActionDataTable, Archives.ArchiveFolder)
            ' The record's Id is the first value, and IsTrashed starts as False; GetHistory
            ' recomputes that flag on every read.
            table.Rows.Add(id, Nothing, action, Common.UserInfoCurrent.Username, Now, entityName, "Opzioni", subEntityType, Rules.Common.Entity.SubEntityDescription(entityName, subEntityType), name, False)
            Write(table, Archives.ArchiveFolder)
        End Sub

        ''' <summary>The actions of the user (all users for an empty name) from one day to another.</summary>
        Public Function GetHistory(ByVal username As String, ByVal dateFrom As Date, ByVal dateTo As Date) As Data.Security.Security_UserActionDataTable
            Dim table As Data.Security.Security_UserActionDataTable = Read(New Data.Security.Security_UserActionDataTable, Archives.ArchiveFolder)
            For i As Integer = table.Rows.Count - 1 To 0 Step -1
                Dim row As DataRow = table.Rows(i)
                Dim day As Date = CDate(row("HistoryDate")).Date
                ' An empty username keeps every user's rows. The date test is by calendar day,
                ' with both ends included.
                If (username <> String.Empty AndAlso row("HistoryUser") <> username) OrElse day < dateFrom.Date OrElse day > dateTo.Date Then
                    table.Rows.RemoveAt(i)
                Else
                    ' Reflects the trash as it is now, so a record restored by Undo shows as not
                    ' trashed in its older entries too.
                    row("IsTrashed") = Rules.Common.Entity.IsTrashed(row("EntityName"), row("SubEntityType"), row("Id"))
                End If
            Next
            table.AcceptChanges()
            Return table
        End Function
    End Module
End Namespace
