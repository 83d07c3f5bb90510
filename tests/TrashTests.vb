Imports System.Reflection
Imports DataPLAN_SDK.Rules
Imports DataPLAN_SDK.Rules.Common

''' <summary>Trash, deadlines and the action history, on the archive's features and banks.</summary>
Public Class TrashTests
    Inherits TestData

    <SetUp>
    Public Sub OpenArchive()
        SignInAdmin()
        DataPLAN_SDK.Rules.Setting.SettingArchive.ArchiveCurrent = "Prova"
    End Sub

    Private Function FeatureId(ByVal description As String) As Long
        DataPLAN_SDK.Rules.Setting.Feature.AddNew(description, xPlanToolkit.Drawing.Format.Common.Value.List)
        Return DataAccess.NextId(DataPLAN_SDK.Rules.Setting.Feature.GetList()) - 1
    End Function

    Private Sub AddDeadline(ByVal id As Long, ByVal day As Date)
        Dim table As New DataPLAN_SDK.Data.Common.DeadlineDataTable
        table.Rows.Add(id, Nothing, "Scadenza", day, Security.Entity_Options, "Opzioni", Entity.SubEntity.Feature, "Caratteristica", "Colore")
        DataAccess.Write(table, Archives.ArchiveFolder)
    End Sub

    Private Shared Function Member(ByVal frm As Object, ByVal name As String) As Object
        Return frm.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(frm)
    End Function

    <Test>
    Public Sub TrashRestoresAndDeletesForGoodWhatTheTrashWindowActsOn()
        Dim id As Long = FeatureId("Colore")
        DataPLAN_SDK.Rules.Setting.Feature_List_Value.AddNew(id, "Rosso")
        DataPLAN_SDK.Rules.Setting.Bank.AddNew("Banca Uno")
        DataPLAN_SDK.Rules.Setting.Feature.Delete(id)
        DataPLAN_SDK.Rules.Setting.Bank.Delete(1)
        Assert.That(Trash.GetList().Rows.Count, [Is].EqualTo(2))

        Trash.Undo(Security.Entity_Options, Entity.SubEntity.Feature, id)
        Trash.Delete(Security.Entity_Options, Entity.SubEntity.Bank, 1)

        Assert.That(Trash.GetList().Rows.Count, [Is].EqualTo(0))
        Assert.That(DataPLAN_SDK.Rules.Setting.Feature.GetSingle(id).Rows.Count, [Is].EqualTo(1))
        Assert.That(DataPLAN_SDK.Rules.Setting.Feature_List_Value.GetListFromFeature(id).Rows.Count, [Is].EqualTo(1))
        Assert.That(DataPLAN_SDK.Rules.Setting.Bank.GetList().Rows.Count, [Is].EqualTo(0))
        Assert.That(IO.File.ReadAllText(IO.Path.Combine(Archives.ArchiveFolder, "Bank.xml")), Does.Not.Contain("Banca Uno"))
    End Sub

    <Test>
    Public Sub DeadlineDeleteMovesTheRecordToTheTrashAndOutOfTheDeadlines()
        Dim id As Long = FeatureId("Colore")
        AddDeadline(id, Today.AddDays(-1))
        Assert.That(Deadline.GetList().Rows.Count, [Is].EqualTo(1))
        Assert.That(Deadline.GetList().Rows(0).IsNull("Image"), [Is].False)

        Entity.EntityDelete(Security.Entity_Options, Entity.SubEntity.Feature, id)

        Assert.That(Deadline.GetList().Rows.Count, [Is].EqualTo(0))
        Assert.That(DataPLAN_SDK.Rules.Setting.Feature.GetList().Rows.Count, [Is].EqualTo(0))
        Dim trashed As DataPLAN_SDK.Data.Common.TrashDataTable = Trash.GetList()
        Assert.That(trashed.Rows.Count, [Is].EqualTo(1))
        Assert.That(trashed.Rows(0)("EntityInfo"), [Is].EqualTo("Colore"))
    End Sub

    <Test>
    Public Sub ActionsWindowListsTheChosenUserOrAll()
        DataPLAN_SDK.Rules.Setting.Feature.AddNew("Colore", xPlanToolkit.Drawing.Format.Common.Value.List)
        Dim users As New DataPLAN_SDK.Data.Security.Security_UserDataTable
        users.Rows.Add(0, "mario", "Mario", "pw", String.Empty, String.Empty)
        Security.Security_User.AddNew(users)
        Security.Common.UserInfoCurrent = Security.Security_User.CheckLogin(2, "pw")
        DataPLAN_SDK.Rules.Setting.Bank.AddNew("Banca Uno")

        Using frm As New DataPLAN.frmSecurityUserAction(1)
            Dim grid As DataGridView = Member(frm, "DGW")
            Assert.That(grid.RowCount, [Is].EqualTo(1))
            Assert.That(grid.Rows(0).Cells(3).Value, [Is].EqualTo("admin"))

            CType(Member(frm, "chkUsername"), CheckBox).Checked = False
            frm.GetType().GetMethod("btnList_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, New Object() {Nothing, EventArgs.Empty})
            Assert.That(grid.RowCount, [Is].EqualTo(2))
        End Using
    End Sub

    <Test>
    Public Sub TrashedRecordIsLeftOutOfItsListAndDeadlinesUntilUndone()
        Dim id As Long = FeatureId("Colore")
        AddDeadline(id, Today)
        DataPLAN_SDK.Rules.Setting.Feature.Delete(id)
        Assert.That(DataPLAN_SDK.Rules.Setting.Feature.GetList().Rows.Count, [Is].EqualTo(0))
        Assert.That(Deadline.GetList().Rows.Count, [Is].EqualTo(0))

        Trash.Undo(Security.Entity_Options, Entity.SubEntity.Feature, id)

        Assert.That(DataPLAN_SDK.Rules.Setting.Feature.GetList().Rows.Count, [Is].EqualTo(1))
        Assert.That(Deadline.GetList().Rows.Count, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub DeadlineInTheFutureIsLeftOut()
        AddDeadline(FeatureId("Colore"), Now.AddDays(1))
        Assert.That(Deadline.GetList().Rows.Count, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub HistoryFiltersByUserAndDate()
        Dim id As Long = FeatureId("Colore")
        DataPLAN_SDK.Rules.Setting.Feature.Modify("Colori", xPlanToolkit.Drawing.Format.Common.Value.List, id)
        DataPLAN_SDK.Rules.Setting.Feature.Delete(id)

        Dim history As DataPLAN_SDK.Data.Security.Security_UserActionDataTable = Security.Security_UserAction.GetHistory("admin", Today, Today)
        Assert.That(history.Select("HistoryAction='Inserimento'").Length, [Is].EqualTo(1))
        Assert.That(history.Select("HistoryAction='Modifica'").Length, [Is].EqualTo(1))
        Assert.That(history.Select("HistoryAction='Eliminazione' AND IsTrashed=True").Length, [Is].EqualTo(1))
        Assert.That(Security.Security_UserAction.GetHistory("mario", Today, Today).Rows.Count, [Is].EqualTo(0))
        Assert.That(Security.Security_UserAction.GetHistory(String.Empty, Today.AddDays(-3), Today.AddDays(-1)).Rows.Count, [Is].EqualTo(0))
    End Sub
End Class
