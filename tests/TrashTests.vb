Imports DataPLAN_SDK.Rules
Imports DataPLAN_SDK.Rules.Common

''' <summary>The trash, the deadlines and the action history, on the archive's features and banks.</summary>
Public Class TrashTests
    Inherits ArchiveTestData

    <SetUp>
    Public Sub OpenArchive()
        DataPLAN.Common.Configuration.archiveCurrent = "Alfa"
        ' The archive "Alfa" is set as current and loaded before each test.
        Archives.Load("Alfa")
    End Sub

    Private Shared Function AddFeature(ByVal description As String) As Long
        Setting.Feature.AddNew(description, xPlanToolkit.Drawing.Format.Common.Value.List)
        ' The description is quoted straight into the filter and the first match is taken, so it
        ' must not contain an apostrophe.
        Return Setting.Feature.GetList().Select("Description='" & description & "'")(0)("Id")
    End Function

    Private Shared Function AddBank(ByVal name As String) As Long
        Setting.Bank.AddNew(name)
        Return Setting.Bank.GetList().Select("Name='" & name & "'")(0)("Id")
    End Function

    ''' <summary>Writes a deadline of the record, as an entity module does.</summary>
    Private Shared Sub AddDeadline(ByVal subEntity As Entity.SubEntity, ByVal id As Long, ByVal info As String, ByVal day As Date)
        ' The whole deadline table is read from the archive folder, one row is added, and the
        ' table is written back.
        Dim table As DataPLAN_SDK.Data.Common.DeadlineDataTable = DataAccess.Read(New DataPLAN_SDK.Data.Common.DeadlineDataTable, Archives.ArchiveFolder)
        Dim row As DataRow = table.NewRow
        row("Id") = id
        row("Reason") = "Scadenza"
        row("DeadlineDate") = day
        ' Every deadline uses the Options entity, and SubEntityType tells a bank from a feature.
        row("EntityName") = Security.Entity_Options
        row("SubEntityType") = subEntity
        row("EntityInfo") = info
        table.Rows.Add(row)
        DataAccess.Write(table, Archives.ArchiveFolder)
    End Sub

    Private Shared Function Node(ByVal menu As Form, ByVal name As String) As TreeNode
        Return CType(Dialogs.Member(menu, "tvMenu"), TreeView).Nodes(name)
    End Function

    ''' <summary>The text of the menu's tree node, once its background count has set the expected one (at most 10 seconds).</summary>
    Private Shared Function NodeText(ByVal menu As Form, ByVal name As String, ByVal expected As String) As String
        ' The menu's counts update in the background, so the node is polled for up to ten seconds
        ' while messages are pumped; on timeout the current text is returned and the assertion
        ' shows it.
        Dialogs.WaitForMenu(menu)
        Dim limit As Date = Now.AddSeconds(10)
        Do While Node(menu, name).Text <> expected AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return Node(menu, name).Text
    End Function

    ''' <summary>Selects, alone, the grid row that shows the text.</summary>
    Private Shared Sub SelectRow(ByVal frm As Form, ByVal text As String)
        Dim grid As DataGridView = Dialogs.Member(frm, "DGW")
        grid.ClearSelection()
        ' The selection is cleared first so the row stands alone; First throws when no cell equals
        ' the text, and non-string cells never match.
        grid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells.Cast(Of DataGridViewCell).Any(Function(c) text.Equals(c.Value))).Selected = True
    End Sub

    <Test>
    Public Sub TrashWindowFromTheMenuRestoresDeletesAndEmpties()
        Dim colore As Long = AddFeature("Colore")
        Setting.Feature_List_Value.AddNew(colore, "Rosso")
        Setting.Feature.Delete(colore)
        Dim uno As Long = AddBank("Banca Uno")
        AddDeadline(Entity.SubEntity.Bank, uno, "Banca Uno", Today)
        Setting.Bank.Delete(uno)
        ' The trash now holds Colore with its value, Banca Uno with a deadline dated today, and
        ' Banca Due.
        Setting.Bank.Delete(AddBank("Banca Due"))
        Dim actOnTrash As Action(Of Form) = Sub(f)
                                                ' Banca Uno is restored, Colore is deleted for good,
                                                ' and emptying then removes Banca Due; each step
                                                ' takes one of the three queued Yes answers.
                                                SelectRow(f, "Banca Uno")
                                                Dialogs.Click(f, "btnUndo")
                                                SelectRow(f, "Colore")
                                                Dialogs.Click(f, "btnDelete")
                                                Dialogs.Click(f, "btnDeleteAll")
                                            End Sub
        ' The answers are queued before the menu opens, so they cover the trash window that
        ' Menu_Click opens.
        Using answers As New Dialogs(actOnTrash, Dialogs.Answer(DialogResult.Yes), Dialogs.Answer(DialogResult.Yes), Dialogs.Answer(DialogResult.Yes)), menu As DataPLAN.Forms.frmMenuCompact = OpenMenu()
            Dialogs.Call(menu, "Menu_Click", Node(menu, "DataPLAN_Trash"))
            Assert.That(answers.Unanswered, [Is].Empty)
            ' With the trash empty, the node shows no count.
            Assert.That(NodeText(menu, "DataPLAN_Trash", "Cestino"), [Is].EqualTo("Cestino"))
            ' Once the window closes the menu counts the deadlines again, the restored bank's with them.
            Assert.That(NodeText(menu, "DataPLAN_Deadline", "Avvisi (1)"), [Is].EqualTo("Avvisi (1)"))
        End Using
        Assert.That(Trash.GetList().Rows.Count, [Is].EqualTo(0))
        Assert.That(Setting.Bank.GetList().Select(Function(r) r("Name")), [Is].EqualTo({"Banca Uno"}))
        Assert.That(Setting.Feature.GetList().Rows.Count, [Is].EqualTo(0))
        ' Deleting the feature for good also removes its list values.
        Assert.That(Setting.Feature_List_Value.GetListFromFeature(colore).Rows.Count, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub DeadlinesWindowModifiesABankAndAFeatureAndDeletesIntoTheTrash()
        AddDeadline(Entity.SubEntity.Bank, AddBank("Banca Uno"), "Banca Uno", Today)
        AddDeadline(Entity.SubEntity.Feature, AddFeature("Colore"), "Colore", Today)
        Dim actOnDeadlines As Action(Of Form) = Sub(f)
                                                    ' Modifying the bank asks for a name in an input
                                                    ' box, which is answered "Banca Due"; the feature's
                                                    ' window is cancelled, and the feature's delete is
                                                    ' confirmed.
                                                    SelectRow(f, "Banca Uno")
                                                    Dialogs.Click(f, "btnModify")
                                                    SelectRow(f, "Colore")
                                                    Dialogs.Click(f, "btnModify")
                                                    SelectRow(f, "Colore")
                                                    Dialogs.Click(f, "btnDelete")
                                                    f.Close()
                                                End Sub
        Using answers As New Dialogs(actOnDeadlines, Dialogs.Type("Banca Due"), Dialogs.Answer(DialogResult.Cancel), Dialogs.Answer(DialogResult.Yes)), menu As DataPLAN.Forms.frmMenuCompact = OpenMenu()
            Dialogs.Call(menu, "Menu_Click", Node(menu, "DataPLAN_Deadline"))
            ' Seen, joined, is the failure message, showing which windows actually appeared.
            Assert.That(answers.Said("Modifica la banca:"), [Is].True, String.Join(" / ", answers.Seen))
            Assert.That(answers.Said("Modifica caratteristica..."), [Is].True)
            Assert.That(answers.Unanswered, [Is].Empty)
        End Using
        Assert.That(Setting.Bank.GetList().Select(Function(r) r("Name")), [Is].EqualTo({"Banca Due"}))
        ' The bank's deadline keeps the text stored with it, "Banca Uno", while the feature's
        ' deadline is hidden once the feature is trashed.
        Assert.That(Deadline.GetList().Select(Function(r) r("EntityInfo")), [Is].EqualTo({"Banca Uno"}))
        Assert.That(Trash.GetList().Select(Function(r) r("EntityInfo")), [Is].EqualTo({"Colore"}))
    End Sub

    <Test>
    Public Sub ActionHistoryModifiesABankInItsInputBoxAndAFeatureInItsWindow()
        AddBank("Banca Uno")
        AddFeature("Colore")
        Using answers As New Dialogs(Dialogs.Type("Banca Due"), Dialogs.Answer(DialogResult.Cancel)), frm As New DataPLAN.frmSecurityUserAction(1)
            frm.Show()
            SelectRow(frm, "Banca Uno")
            Dialogs.Click(frm, "btnModify")
            SelectRow(frm, "Colore")
            Dialogs.Click(frm, "btnModify")
            Assert.That(answers.Said("Modifica la banca:"), [Is].True, String.Join(" / ", answers.Seen))
            Assert.That(answers.Said("Modifica caratteristica..."), [Is].True)
            Assert.That(answers.Unanswered, [Is].Empty)
        End Using
        ' Only the bank changes, because the feature window was cancelled.
        Assert.That(Setting.Bank.GetList().Select(Function(r) r("Name")), [Is].EqualTo({"Banca Due"}))
    End Sub

    <Test>
    Public Sub DeleteFromTheActionHistoryOfTheSecurityWindowCountsInTheMenuTrash()
        AddBank("Banca Uno")
        ' In the security window, the user-action button opens the history, and the security
        ' window is closed afterwards.
        Dim openActions As Action(Of Form) = Sub(f)
                                                 Dialogs.Click(f, "btnSecurityUserAction")
                                                 f.Close()
                                             End Sub
        Dim deleteRow As Action(Of Form) = Sub(f)
                                               SelectRow(f, "Banca Uno")
                                               Dialogs.Click(f, "btnDelete")
                                               f.Close()
                                           End Sub
        Using answers As New Dialogs(openActions, deleteRow, Dialogs.Answer(DialogResult.Yes)), menu As DataPLAN.Forms.frmMenuCompact = OpenMenu()
            ' The security section is shown, its list item is selected, and the item is activated
            ' through OnItemActivate.
            CType(Dialogs.Member(menu, "btnSecurity"), ToolStripButton).PerformClick()
            Dim list As ListView = Dialogs.Member(menu, "lvMenu")
            list.Items("security").Selected = True
            Dialogs.Call(list, "OnItemActivate", EventArgs.Empty)
            Assert.That(answers.Unanswered, [Is].Empty)
            ' The bank deleted from the history lands in the trash, which the menu counts.
            Assert.That(NodeText(menu, "DataPLAN_Trash", "Cestino (1)"), [Is].EqualTo("Cestino (1)"))
        End Using
        Assert.That(Setting.Bank.GetList().Rows.Count, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub TrashedRecordIsLeftOutOfItsListAndDeadlinesUntilUndone()
        Dim id As Long = AddFeature("Colore")
        AddDeadline(Entity.SubEntity.Feature, id, "Colore", Today)
        Setting.Feature.Delete(id)
        Assert.That(Setting.Feature.GetList().Rows.Count, [Is].EqualTo(0))
        ' While the feature is trashed it is missing from its list and its deadline is hidden too.
        Assert.That(Deadline.GetList().Rows.Count, [Is].EqualTo(0))

        ' Undo brings back both the feature and its deadline.
        Trash.Undo(Security.Entity_Options, Entity.SubEntity.Feature, id)

        Assert.That(Setting.Feature.GetList().Rows.Count, [Is].EqualTo(1))
        Assert.That(Deadline.GetList().Rows.Count, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub DeadlineInTheFutureIsLeftOut()
        Dim id As Long = AddFeature("Colore")
        AddDeadline(Entity.SubEntity.Feature, id, "Oggi", Now)
        AddDeadline(Entity.SubEntity.Feature, id, "Domani", Now.AddDays(1))
        ' Only deadlines up to now are listed, so tomorrow's is left out.
        Assert.That(Deadline.GetList().Select(Function(r) r("EntityInfo")), [Is].EqualTo({"Oggi"}))
    End Sub

    <Test>
    Public Sub HistoryFiltersByUserAndDate()
        Dim id As Long = AddFeature("Colore")
        Setting.Feature.Modify("Colori", xPlanToolkit.Drawing.Format.Common.Value.List, id)
        Setting.Feature.Delete(id)

        ' The admin's actions today are the insert, the rename and the delete, and the delete is
        ' marked trashed.
        Dim history As DataPLAN_SDK.Data.Security.Security_UserActionDataTable = Security.Security_UserAction.GetHistory("admin", Today, Today)
        Assert.That(history.Select("HistoryAction='Inserimento'").Length, [Is].EqualTo(1))
        Assert.That(history.Select("HistoryAction='Modifica'").Length, [Is].EqualTo(1))
        Assert.That(history.Select("HistoryAction='Eliminazione' AND IsTrashed=True").Length, [Is].EqualTo(1))
        Assert.That(Security.Security_UserAction.GetHistory("mario", Today, Today).Rows.Count, [Is].EqualTo(0))
        ' An empty user name with a range ending yesterday still finds nothing.
        Assert.That(Security.Security_UserAction.GetHistory(String.Empty, Today.AddDays(-3), Today.AddDays(-1)).Rows.Count, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub ActionsWindowListsTheChosenUserOrAll()
        AddFeature("Colore")
        Dim users As New DataPLAN_SDK.Data.Security.Security_UserDataTable
        users.Rows.Add(0, "mario", "Mario", "pw", String.Empty, String.Empty)
        Security.Security_User.AddNew(users)
        ' Mario is Id 2; signing in as mario makes the bank added next mario's action.
        Security.Common.UserInfoCurrent = Security.Security_User.CheckLogin(2, "pw")
        AddBank("Banca Uno")

        Using frm As New DataPLAN.frmSecurityUserAction(1)
            frm.Show()
            Dim grid As DataGridView = Dialogs.Member(frm, "DGW")
            ' Filtered on user 1, only the feature insertion is shown; the username is in column
            ' 3.
            Assert.That(grid.RowCount, [Is].EqualTo(1))
            Assert.That(grid.Rows(0).Cells(3).Value, [Is].EqualTo("admin"))

            CType(Dialogs.Member(frm, "chkUsername"), CheckBox).Checked = False
            Dialogs.Click(frm, "btnList")
            ' Clearing the username filter and listing again shows both users' actions.
            Assert.That(grid.RowCount, [Is].EqualTo(2))
        End Using
    End Sub
End Class
