Imports DataPLAN_SDK.Rules.Security

Public Class SignInTests
    Inherits TestData

    <Test>
    Public Sub AutomaticLoginSignsInTheAdministratorOnAFreshServer()
        SignInAdmin()
        Assert.That(Common.UserInfoCurrent, [Is].Not.Null)
        Assert.That(Common.UserInfoCurrent.Id, [Is].EqualTo(1))
        Assert.That(Common.CheckPermission(Common.Entity_Options, Common.PermitionType.Select), [Is].True)
        Assert.That(Common.CheckPermission(Common.Entity_Security, Common.PermitionType.Manage), [Is].True)
        Dim users As xPlanToolkit.Security.Data.Security_UserDataTable = Security_User.GetListUsername()
        Assert.That(users.Rows.Count, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub WrongPasswordWrongAnswerAndUnknownUserAreRefused()
        Dim users As DataPLAN_SDK.Data.Security.Security_UserDataTable = Security_User.GetSingle(1)
        users(0).Question = "Colore?"
        users(0).Response = "Blu"
        Security_User.Modify(users)

        Assert.That(Security_User.CheckLogin(1, "wrong"), [Is].Null)
        Assert.That(Security_User.CheckLogin(99, "admin"), [Is].Null)
        Assert.That(Security_User.GetQuestion(1), [Is].EqualTo("Colore?"))
        Assert.That(Security_User.CheckResponse(1, "Rosso"), [Is].Null)
        Assert.That(Security_User.CheckResponse(99, "Blu"), [Is].Null)
        Assert.That(Security_User.CheckResponse(1, "Blu").Id, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub EachSignInAndCloseWritesOneLogRow()
        Dim log As New DataPLAN_SDK.Data.Security.Security_UserLogDataTable
        Dim row As DataPLAN_SDK.Data.Security.Security_UserLogRow = log.NewRow()
        row.IdUser = 1
        row.IdLogAction = DataPLAN_SDK.Data.Security.Security_UserLog.LogAction.Start
        row.LogDate = Now
        log.Rows.Add(row)
        Security_UserLog.AddNew(log, Nothing)
        row = log.NewRow()
        row.IdUser = 1
        row.IdLogAction = DataPLAN_SDK.Data.Security.Security_UserLog.LogAction.Close
        row.LogDate = Now
        log.Rows.Add(row)
        Security_UserLog.AddNew(log, Nothing)

        Dim stored As DataPLAN_SDK.Data.Security.Security_UserLogDataTable = Security_UserLog.GetListByIdUser(1, Today, Today, Nothing)
        Assert.That(stored.Rows.Count, [Is].EqualTo(2))
    End Sub
End Class
