Imports DataPLAN_SDK.Rules
Imports Tables = DataPLAN_SDK.Data.Security

''' <summary>The start form: automatic sign-in, the login dialog, the menu's change of user and its close box.</summary>
Public Class SignInTests
    Inherits TestData

    <SetUp>
    Public Sub OpenArchive()
        ' A fresh archive is made current, so the start form opens it.
        Archives.Create("Alfa")
        DataPLAN.Common.Configuration.archiveCurrent = "Alfa"
    End Sub

    ''' <summary>Runs the start form as the program does, its windows answered in order.</summary>
    Private Shared Function Start(ByVal ParamArray answers As Action(Of Form)()) As Dialogs
        ' The queue must exist before Show, since every window the start form opens is answered
        ' from it.
        Dim windows As New Dialogs(answers)
        Using frm As New DataPLAN.Forms.frmMain
            frm.Show()
        End Using
        ' The queue is disposed before it is returned, and the tests only read what it recorded:
        ' Seen, Said and Unanswered.
        windows.Dispose()
        Return windows
    End Function

    ''' <summary>Types the password in the login dialog and presses the button.</summary>
    Private Shared Function Login(ByVal pwd As String, Optional ByVal button As String = "btnOK") As Action(Of Form)
        Return Sub(f)
                   ' The password is typed before the click so that the dialog checks it; the
                   ' button defaults to OK.
                   CType(Dialogs.Member(f, "txtPassword"), TextBox).Text = pwd
                   CType(Dialogs.Member(f, button), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>The menu's close box.</summary>
    Private Shared ReadOnly CloseBox As Action(Of Form) = Dialogs.OnMenu(Sub(f) f.Close())

    ''' <summary>The log rows of the user, today: A for a start, C for a close.</summary>
    Private Shared Function LogRows(ByVal idUser As Long) As String
        ' Each of today's log rows gives one letter, in list order, so one session that starts and
        ' closes gives "AC".
        Return String.Concat(Security.Security_UserLog.GetListByIdUser(idUser, Today, Today, Nothing).Select(Function(r) If(r.IdLogAction = Tables.Security_UserLog.LogAction.Start, "A", "C")))
    End Function

    <Test>
    Public Sub AutomaticSignInOpensTheMenuAndItsCloseBoxQuits()
        ' This starts at 7, and after the automatic sign-in the assertion expects 1.
        DataPLAN.Common.Configuration.lastIdUserLogin = 7
        Dim windows As Dialogs = Start(CloseBox)
        ' With autoLogin left unset no login dialog appears, and the only window seen is the menu.
        Assert.That(windows.Seen.Count, [Is].EqualTo(1))
        Assert.That(LogRows(1), [Is].EqualTo("AC"))
        Assert.That(DataPLAN.Common.Configuration.lastIdUserLogin, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub LoginDialogRefusesAWrongPasswordAndSignsInWithTheRightOne()
        DataPLAN.Common.Configuration.autoLogin = False
        ' The steps are: the wrong password, OK on the error message, the dialog shown again, the
        ' right password, and then the menu closed.
        Dim windows As Dialogs = Start(Login("wrong"), Dialogs.Answer(DialogResult.OK), Login("admin"), CloseBox)
        Assert.That(windows.Said("Password inserita non corretta"), [Is].True)
        Assert.That(windows.Unanswered, [Is].Empty)
        ' The refused attempt writes no log row, leaving a single start and close.
        Assert.That(LogRows(1), [Is].EqualTo("AC"))
    End Sub

    <Test>
    Public Sub SecurityQuestionSignsInOnlyWithTheRightAnswer()
        DataPLAN.Common.Configuration.autoLogin = False
        Dim users As Tables.Security_UserDataTable = Security.Security_User.GetSingle(1)
        users(0).Question = "Colore?"
        users(0).Response = "Blu"
        Security.Security_User.Modify(users)
        ' The question button with an empty password asks the stored question; "Rosso" is refused,
        ' and the second round's "Blu" signs in.
        Dim windows As Dialogs = Start(Login("", "btnQuestion"), Dialogs.Type("Rosso"), Dialogs.Answer(DialogResult.OK),
                                       Login("", "btnQuestion"), Dialogs.Type("Blu"), CloseBox)
        Assert.That(windows.Said("Colore?"), [Is].True)
        Assert.That(windows.Said("Risposta inserita non corretta"), [Is].True)
        Assert.That(windows.Unanswered, [Is].Empty)
        Assert.That(LogRows(1), [Is].EqualTo("AC"))
    End Sub

    <Test>
    Public Sub ChangeOfUserClosesTheMenuAndShowsTheLoginDialog()
        Dim changeUser As Action(Of Form) = Dialogs.OnMenu(Sub(f) CType(Dialogs.Member(f, "btnChangeUser"), ToolStripButton).PerformClick())
        ' The steps are Yes on the confirmation, the login dialog, and the new menu closed.
        Dim windows As Dialogs = Start(changeUser, Dialogs.Answer(DialogResult.Yes), Login("admin"), CloseBox)
        Assert.That(windows.Said("Effettuare il cambio di utente?"), [Is].True)
        Assert.That(windows.Said("DataPLAN - Login"), [Is].True)
        Assert.That(windows.Unanswered, [Is].Empty)
        ' Two sessions each leave a start and a close.
        Assert.That(LogRows(1), [Is].EqualTo("ACAC"))
    End Sub

    <Test>
    Public Sub ServerPathButtonReadsTheUsersFromTheChosenFolder()
        DataPLAN.Common.Configuration.autoLogin = False
        Dim users As New Tables.Security_UserDataTable
        users.Rows.Add(0, "mario", "Mario", "pwd", String.Empty, String.Empty)
        Security.Security_User.AddNew(users)
        ' The chosen folder sits under the test folder and is separate from the server prepared
        ' with mario.
        Dim chosen As String = IO.Path.Combine(Folder, "Altro")
        Dim listed As New List(Of Integer)
        ' This wraps an action so that the user combo's item count is recorded before the action
        ' runs.
        Dim listUsers = Function(act As Action(Of Form)) As Action(Of Form)
                            Return Sub(f)
                                       listed.Add(CType(Dialogs.Member(f, "cmbUser"), ComboBox).Items.Count)
                                       act(f)
                                   End Sub
                        End Function
        ' The folder dialog's OK, with the folder chosen in it.
        Dim choose As Action(Of Form) = Sub(f)
                                            CType(Dialogs.Member(f, "owner"), FolderBrowserDialog).SelectedPath = chosen
                                            f.DialogResult = DialogResult.OK
                                        End Sub
        ' The login dialog lists two users and presses btnServerPath; the folder dialog picks the
        ' folder; the dialog opens again with one user and is cancelled.
        Dim windows As Dialogs = Start(listUsers(Login("", "btnServerPath")), choose, listUsers(Dialogs.Answer(DialogResult.Cancel)))
        Assert.That(Setting.SettingArchive.ServerPath, [Is].EqualTo(chosen))
        ' The counts fall from admin plus mario to one, so the list is reread from the new folder.
        Assert.That(listed, [Is].EqualTo({2, 1}))
    End Sub
End Class
