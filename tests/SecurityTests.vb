Imports System.Reflection
Imports Tables = DataPLAN_SDK.Data.Security
Imports DataPLAN_SDK.Rules.Security

Public Class SecurityTests
    Inherits TestData

    Private Shared Function Member(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(target)
    End Function

    ''' <summary>Adds a user as frmSecurityUser_Single's save does, and returns the Id.</summary>
    Private Shared Function AddUser(ByVal username As String, ByVal pwd As String, ByVal name As String, ByVal question As String, ByVal response As String) As Long
        Dim table As New Tables.Security_UserDataTable
        Dim row As Tables.Security_UserRow = table.NewRow()
        row.Username = username
        row.Pwd = pwd
        row.Name = name
        row.Question = question
        row.Response = response
        table.Rows.Add(row)
        Security_User.AddNew(table)
        Return row.Id
    End Function

    ''' <summary>Grants a permission as frmSecurityUserPermition's OK does.</summary>
    Private Shared Sub Grant(ByVal idUser As Long, ByVal entityName As String, ByVal type As Common.PermitionType)
        Dim table As New Tables.Security_UserPermitionDataTable
        Dim row As Tables.Security_UserPermitionRow = table.NewRow()
        row.IdUser = idUser
        row.EntityName = entityName
        row.IdPermitionType = type
        table.Rows.Add(row)
        Security_UserPermition.AddNew(table)
    End Sub

    <Test>
    Public Sub UserListShowsUsersAndHidesEditButtonsWithoutModifyPermission()
        Dim id As Long = AddUser("mario", "pw1", "Mario Rossi", "Colore?", "Blu")
        Grant(id, Common.Entity_Security, Common.PermitionType.Select)

        For Each signIn As Object() In {New Object() {1L, "admin", True}, New Object() {id, "pw1", False}}
            Common.UserInfoCurrent = Security_User.CheckLogin(signIn(0), signIn(1))
            Using frm As New DataPLAN.Forms.Security.frmSecurityUser
                frm.Show()
                Assert.That(CType(Member(frm, "DGW"), DataGridView).Rows.Count, [Is].EqualTo(2))
                For Each button As String In {"btnNew", "btnModify", "btnDelete"}
                    Assert.That(CType(Member(frm, button), ToolStripItem).Visible, [Is].EqualTo(signIn(2)), button)
                Next
            End Using
        Next
    End Sub

    <Test>
    Public Sub SavedUserFillsTheEditorSignsInAndAnswersTheQuestion()
        Dim id As Long = AddUser("mario", "pw1", "Mario", "Colore?", "Blu")
        Dim changed As Tables.Security_UserDataTable = Security_User.GetSingle(id)
        changed(0).Name = "Mario Rossi"
        Security_User.Modify(changed)

        Using frm As New DataPLAN.Forms.Security.frmSecurityUser_Single(id)
            Assert.That(CType(Member(frm, "txtUsername"), Control).Text, [Is].EqualTo("mario"))
            Assert.That(CType(Member(frm, "txtName"), Control).Text, [Is].EqualTo("Mario Rossi"))
            Assert.That(CType(Member(frm, "txtQuestion"), Control).Text, [Is].EqualTo("Colore?"))
        End Using
        Assert.That(Security_User.CheckLogin(id, "pw1").Username, [Is].EqualTo("mario"))
        Assert.That(Security_User.CheckLogin(id, "admin"), [Is].Null)
        Assert.That(Security_User.GetQuestion(id), [Is].EqualTo("Colore?"))
        Assert.That(Security_User.CheckResponse(id, "Blu").Id, [Is].EqualTo(id))
    End Sub

    <Test>
    Public Sub DeletingAUserRemovesTheUserAndThePermissions()
        Dim id As Long = AddUser("mario", "pw1", "Mario Rossi", "", "")
        Grant(id, Common.Entity_Trash, Common.PermitionType.Select)

        Security_User.Delete(id)

        Assert.That(Security_User.GetSingle(id).Rows.Count, [Is].EqualTo(0))
        Assert.That(Security_User.GetList().Rows.Count, [Is].EqualTo(1))
        Assert.That(Security_UserPermition.GetListByIdUser(id).Rows.Count, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub PermissionWindowListsGrantsAndOffersOnlyEntitiesNotHeld()
        Dim id As Long = AddUser("mario", "pw1", "Mario Rossi", "", "")
        Grant(id, Common.Entity_Options, Common.PermitionType.Select)

        Using frm As New DataPLAN.Forms.Security.frmSecurityUserPermition(id)
            Dim held As DataTable = CType(Member(frm, "DGW"), DataGridView).DataSource
            Assert.That(held.Rows.Count, [Is].EqualTo(1))
            Assert.That(held.Rows(0)("EntityDescription"), [Is].EqualTo("Opzioni"))
            Assert.That(held.Rows(0)("PermitionType"), [Is].EqualTo("Lettura"))
            Dim offered As DataView = CType(CType(Member(frm, "cmbEntity"), ComboBox).DataSource, DataTable).DefaultView
            Assert.That(offered.Count, [Is].EqualTo(Security_Entity.GetList.Rows.Count - 1))
            Assert.That(offered.ToTable.Select("Name='" & Common.Entity_Options & "'").Length, [Is].EqualTo(0))
            Assert.That(CType(CType(Member(frm, "cmbPermissionType"), ComboBox).DataSource, DataTable).Rows.Count, [Is].EqualTo(3))
        End Using

        Security_UserPermition.Delete(Security_UserPermition.GetListByIdUser(id)(0)("Id"))
        Using frm As New DataPLAN.Forms.Security.frmSecurityUserPermition(id)
            Assert.That(CType(CType(Member(frm, "cmbEntity"), ComboBox).DataSource, DataTable).DefaultView.Count, [Is].EqualTo(Security_Entity.GetList.Rows.Count))
        End Using
    End Sub

    <Test>
    Public Sub ALowerPermissionTypeDoesNotReachAHigherOne()
        Dim id As Long = AddUser("mario", "pw1", "Mario Rossi", "", "")
        Grant(id, Common.Entity_Security, Common.PermitionType.Select)
        Grant(id, Common.Entity_Trash, Common.PermitionType.Modifica)
        Common.UserInfoCurrent = Security_User.CheckLogin(id, "pw1")

        Assert.That(Common.CheckPermission(Common.Entity_Options, Common.PermitionType.Select), [Is].False)
        Assert.That(Common.CheckPermission(Common.Entity_Security, Common.PermitionType.Select), [Is].True)
        Assert.That(Common.CheckPermission(Common.Entity_Security, Common.PermitionType.Modifica), [Is].False)
        Assert.That(Common.CheckPermission(Common.Entity_Trash, Common.PermitionType.Edit), [Is].True)
        Assert.That(Common.CheckPermission(Common.Entity_Trash, Common.PermitionType.Manage), [Is].False)
    End Sub

    <Test>
    Public Sub LogWindowShowsTheUsersRowsBetweenTheDates()
        Dim id As Long = AddUser("mario", "pw1", "Mario Rossi", "", "")
        Dim log As New Tables.Security_UserLogDataTable
        For Each entry As Object() In {New Object() {id, Tables.Security_UserLog.LogAction.Start, Now}, New Object() {id, Tables.Security_UserLog.LogAction.Close, Now}, New Object() {id, Tables.Security_UserLog.LogAction.Start, Now.AddDays(-5)}, New Object() {1L, Tables.Security_UserLog.LogAction.Start, Now}}
            Dim row As Tables.Security_UserLogRow = log.NewRow()
            row.IdUser = entry(0)
            row.IdLogAction = entry(1)
            row.LogDate = entry(2)
            log.Rows.Add(row)
        Next
        DataPLAN_SDK.Rules.Security.Security_UserLog.AddNew(log, Nothing)

        Using frm As New DataPLAN.Forms.Security.frmSecurityUserLog(id)
            Dim shown As DataTable = CType(Member(frm, "DGW"), DataGridView).DataSource
            Assert.That(shown.Rows.Count, [Is].EqualTo(2))
            Assert.That(shown.Rows(0)("LogAction"), [Is].EqualTo("Accesso"))
            Assert.That(shown.Rows(1)("LogAction"), [Is].EqualTo("Uscita"))
        End Using
        Assert.That(DataPLAN_SDK.Rules.Security.Security_UserLog.GetListByIdUser(id, Today.AddDays(-6), Today.AddDays(-4), Nothing).Rows.Count, [Is].EqualTo(1))
        Assert.That(DataPLAN_SDK.Rules.Security.Security_UserLog.GetListByIdUser(id, Today.AddDays(-4), Today.AddDays(-1), Nothing).Rows.Count, [Is].EqualTo(0))
    End Sub
End Class
