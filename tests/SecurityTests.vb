Imports Tables = DataPLAN_SDK.Data.Security
Imports DataPLAN_SDK.Rules.Security
Imports DataPLAN.Forms.Security

''' <summary>
''' Exercises the user-security windows and rules against the fresh server that TestData prepares
''' for each test. The shared helpers write users and permission rows straight through the
''' Security_User and Security_UserPermition rules. The tests then open frmSecurityUser and drive it
''' with Dialogs, whose queued actions answer each window or message box in the order it appears.
''' Common.UserInfoCurrent must be set before a form is opened, because the forms read it. After
''' each window closes, the checks go back to the stored tables to confirm what it wrote. Rows
''' compare as slash-joined columns and comma-joined rows, with admin in row 0, so an added user
''' sits at index 1.
''' </summary>
Public Class SecurityTests
    Inherits TestData

    ''' <summary>Adds a user with the password and returns the Id.</summary>
    Private Shared Function AddUser(ByVal username As String, ByVal pwd As String) As Long
        Dim users As New Tables.Security_UserDataTable
        ' The columns are Id (0 until AddNew assigns one), username, name, password, question and
        ' response; the username doubles as the name, so the list shows "mario/mario//".
        users.Rows.Add(0, username, username, pwd, String.Empty, String.Empty)
        Security_User.AddNew(users)
        ' The Id is read back from the same table, so AddNew must store the assigned Id in the
        ' row; admin holds 1, so the first added user gets 2, as the editor test's CheckLogin(2,
        ' ...) expects.
        Return users(0).Id
    End Function

    Private Shared Sub Grant(ByVal idUser As Long, ByVal entityName As String, ByVal type As Common.PermitionType)
        Dim permitions As New Tables.Security_UserPermitionDataTable
        ' The columns are Id placeholder, user, entity name and permission type; each call grants
        ' one entity at one level.
        permitions.Rows.Add(0, idUser, entityName, type)
        Security_UserPermition.AddNew(permitions)
    End Sub

    ''' <summary>Shows the users' window, as the menu's Sicurezza entry does.</summary>
    Private Shared Function OpenUsers() As frmSecurityUser
        Dim frm As New frmSecurityUser
        frm.Show()
        Return frm
    End Function

    Private Shared Sub SelectRow(ByVal frm As Form, ByVal index As Integer)
        ' The selected row is the one that Modify, Delete and the permission button act on.
        CType(Dialogs.Member(frm, "DGW"), DataGridView).Rows(index).Selected = True
    End Sub

    <Test>
    Public Sub UserListShowsUsersAndHidesEditButtonsWithoutModifyPermission()
        Dim id As Long = AddUser("mario", "pw1")
        ' Select on the security entity lets mario open the list but nothing more.
        Grant(id, Common.Entity_Security, Common.PermitionType.Select)

        ' Each entry holds the user Id, the password and the expected visibility of the edit
        ' buttons: admin sees them, while mario with only Select does not.
        For Each signIn As Object() In {New Object() {1L, "admin", True}, New Object() {id, "pw1", False}}
            ' The user must be signed in before OpenUsers, since the window reads the permissions
            ' when it opens.
            Common.UserInfoCurrent = Security_User.CheckLogin(signIn(0), signIn(1))
            Using frm As frmSecurityUser = OpenUsers()
                Assert.That(Dialogs.Rows(frm), [Is].EqualTo("admin/Amministratore//,mario/mario//"))
                For Each button As String In {"btnNew", "btnModify", "btnDelete"}
                    ' The button name is the failure message, so a failing assertion names the
                    ' button that is shown or hidden wrongly.
                    Assert.That(CType(Dialogs.Member(frm, button), ToolStripItem).Visible, [Is].EqualTo(signIn(2)), button)
                Next
            End Using
        Next
    End Sub

    ''' <summary>
    ''' New (F3) opens the editor, whose save stores the boxes after "Sei sicuro?"; Modify (F2)
    ''' opens it filled with the row; the saved password signs the user in.
    ''' </summary>
    <Test>
    Public Sub UserSavedFromTheEditorSignsInAndModifyReopensItFilled()
        SignInAdmin()
        ' This answers the editor that F3 opens; its Save raises the confirmation, which the next
        ' queued action answers.
        Dim fill As Action(Of Form) = Sub(f)
                                          Dialogs.Member(f, "txtUsername").Text = "mario"
                                          Dialogs.Member(f, "txtName").Text = "Mario"
                                          Dialogs.Member(f, "txtPassword").Text = "pw1"
                                          Dialogs.Member(f, "txtQuestion").Text = "Colore?"
                                          Dialogs.Member(f, "txtResponse").Text = "Blu"
                                          Dialogs.Click(f, "btnSave")
                                      End Sub
        Dim shown As String = Nothing
        Dim rename As Action(Of Form) = Sub(f)
                                            ' The boxes are captured before the rename, which
                                            ' proves that Modify fills every box from the row,
                                            ' password included.
                                            shown = String.Join("/", {"txtUsername", "txtName", "txtPassword", "txtQuestion", "txtResponse"}.Select(Function(box) Dialogs.Member(f, box).Text))
                                            Dialogs.Member(f, "txtName").Text = "Mario Rossi"
                                            Dialogs.Click(f, "btnSave")
                                        End Sub
        Dim yes As Action(Of Form) = Dialogs.Answer(DialogResult.Yes)
        ' The queue runs in order: fill for the F3 editor, yes for its confirmation, rename for
        ' the F2 editor, then yes again.
        Using frm As frmSecurityUser = OpenUsers(), answers As New Dialogs(fill, yes, rename, yes)
            Dialogs.Press(frm, Keys.F3)
            ' The grid shows username, name, question and response but never the password.
            Assert.That(Dialogs.Rows(frm), [Is].EqualTo("admin/Amministratore//,mario/Mario/Colore?/Blu"))
            SelectRow(frm, 1)
            Dialogs.Press(frm, Keys.F2)
            Assert.That(Dialogs.Rows(frm), [Is].EqualTo("admin/Amministratore//,mario/Mario Rossi/Colore?/Blu"))
            Assert.That(answers.Said("Sei sicuro?"), [Is].True)
            ' An empty Unanswered means all four queued actions were used, so each window appeared
            ' exactly once.
            Assert.That(answers.Unanswered, [Is].Empty)
        End Using
        Assert.That(shown, [Is].EqualTo("mario/Mario/pw1/Colore?/Blu"))
        ' Mario is Id 2, and the password saved from the editor returns the renamed user.
        Assert.That(Security_User.CheckLogin(2, "pw1").Name, [Is].EqualTo("Mario Rossi"))
    End Sub

    <Test>
    Public Sub DeleteInTheUserListRemovesTheUserAndThePermissions()
        SignInAdmin()
        Dim id As Long = AddUser("mario", "pw1")
        ' A permission is granted so that the test can check that deleting the user also removes
        ' its permission rows.
        Grant(id, Common.Entity_Trash, Common.PermitionType.Select)

        Using frm As frmSecurityUser = OpenUsers(), answers As New Dialogs(Dialogs.Answer(DialogResult.Yes))
            SelectRow(frm, 1)
            ' The Delete key does what the delete button does and asks "Sei sicuro?" once.
            Dialogs.Press(frm, Keys.Delete)
            Assert.That(answers.Said("Sei sicuro?"), [Is].True)
            Assert.That(Dialogs.Rows(frm), [Is].EqualTo("admin/Amministratore//"))
        End Using
        Assert.That(Security_User.GetSingle(id).Rows.Count, [Is].EqualTo(0))
        Assert.That(Security_UserPermition.GetListByIdUser(id).Rows.Count, [Is].EqualTo(0))
    End Sub

    ''' <summary>
    ''' The users' permission button opens the window for the selected user; the entity and type
    ''' chosen are granted after "Sei sicuro?" and leave the entity combo, and Delete takes them back.
    ''' </summary>
    <Test>
    Public Sub PermissionWindowGrantsTheChosenEntityAndTypeAndDeletesTheRow()
        SignInAdmin()
        Dim id As Long = AddUser("mario", "pw1")
        Dim shown As New List(Of String)
        Dim grantAndDelete As Action(Of Form) = Sub(f)
                                                    ' Inside the permission window that
                                                    ' btnUserPermittion opens, the Cestino entity is
                                                    ' granted at the Modifica level.
                                                    Dialogs.Choose(f, "cmbEntity", "Cestino")
                                                    Dialogs.Choose(f, "cmbPermissionType", "Modifica")
                                                    Dialogs.Click(f, "btnOK")
                                                    ' Each entry records the grid rows and whether the
                                                    ' entity combo still offers Cestino; after the grant
                                                    ' this is "Cestino/Modifica | False".
                                                    shown.Add(Dialogs.Rows(f) & " | " & Dialogs.Offers(f, "cmbEntity", "Cestino"))
                                                    SelectRow(f, 0)
                                                    ' Delete asks a second confirmation; afterwards the
                                                    ' grid is empty and Cestino is offered again, giving
                                                    ' " | True".
                                                    Dialogs.Click(f, "btnDelete")
                                                    shown.Add(Dialogs.Rows(f) & " | " & Dialogs.Offers(f, "cmbEntity", "Cestino"))
                                                    ' Closing the window hands control back to the Click
                                                    ' that opened it.
                                                    f.Close()
                                                End Sub
        ' The queue holds the permission window followed by the confirmations of the grant and of
        ' the delete.
        Using frm As frmSecurityUser = OpenUsers(), answers As New Dialogs(grantAndDelete, Dialogs.Answer(DialogResult.Yes), Dialogs.Answer(DialogResult.Yes))
            SelectRow(frm, 1)
            Dialogs.Click(frm, "btnUserPermittion")
            Assert.That(answers.Said("Sei sicuro?"), [Is].True)
            Assert.That(answers.Unanswered, [Is].Empty)
        End Using
        Assert.That(shown, [Is].EqualTo({"Cestino/Modifica | False", " | True"}))
        Assert.That(Security_UserPermition.GetListByIdUser(id).Rows.Count, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub ALowerPermissionTypeDoesNotReachAHigherOne()
        Dim id As Long = AddUser("mario", "pw1")
        ' Mario gets Select on the security entity and Modifica on the trash entity.
        Grant(id, Common.Entity_Security, Common.PermitionType.Select)
        Grant(id, Common.Entity_Trash, Common.PermitionType.Modifica)
        Common.UserInfoCurrent = Security_User.CheckLogin(id, "pw1")

        ' With no row for Options, even Select is refused.
        Assert.That(Common.CheckPermission(Common.Entity_Options, Common.PermitionType.Select), [Is].False)
        Assert.That(Common.CheckPermission(Common.Entity_Security, Common.PermitionType.Select), [Is].True)
        Assert.That(Common.CheckPermission(Common.Entity_Security, Common.PermitionType.Modifica), [Is].False)
        ' Modifica granted on the trash reaches Edit but not Manage, and Select on security does
        ' not reach Modifica.
        Assert.That(Common.CheckPermission(Common.Entity_Trash, Common.PermitionType.Edit), [Is].True)
        Assert.That(Common.CheckPermission(Common.Entity_Trash, Common.PermitionType.Manage), [Is].False)
    End Sub

    <Test>
    Public Sub LogWindowShowsTheUsersRowsBetweenTheDates()
        Dim id As Long = AddUser("mario", "pw1")
        Dim log As New Tables.Security_UserLogDataTable
        ' The entries are a start and a close for mario today, a start five days ago, and a start
        ' today for user 1.
        For Each entry As Object() In {New Object() {id, Tables.Security_UserLog.LogAction.Start, Now}, New Object() {id, Tables.Security_UserLog.LogAction.Close, Now}, New Object() {id, Tables.Security_UserLog.LogAction.Start, Now.AddDays(-5)}, New Object() {1L, Tables.Security_UserLog.LogAction.Start, Now}}
            Dim row As Tables.Security_UserLogRow = log.NewRow()
            row.IdUser = entry(0)
            row.IdLogAction = entry(1)
            row.LogDate = entry(2)
            log.Rows.Add(row)
        Next
        Security_UserLog.AddNew(log, Nothing)

        ' The window lists only mario's two rows from today, leaving out the older row and user
        ' 1's row.
        Using frm As New frmSecurityUserLog(id)
            Dim shown As DataTable = Dialogs.Member(frm, "DGW").DataSource
            Assert.That(shown.Rows.Count, [Is].EqualTo(2))
            ' The LogAction column holds text, Start shows as "Accesso" and Close as "Uscita", in
            ' the order they were added.
            Assert.That(shown.Rows(0)("LogAction"), [Is].EqualTo("Accesso"))
            Assert.That(shown.Rows(1)("LogAction"), [Is].EqualTo("Uscita"))
        End Using
        ' Only the range from six to four days ago covers the row dated five days back, and the
        ' range from four days to one day ago covers none.
        Assert.That(Security_UserLog.GetListByIdUser(id, Today.AddDays(-6), Today.AddDays(-4), Nothing).Rows.Count, [Is].EqualTo(1))
        Assert.That(Security_UserLog.GetListByIdUser(id, Today.AddDays(-4), Today.AddDays(-1), Nothing).Rows.Count, [Is].EqualTo(0))
    End Sub
End Class
