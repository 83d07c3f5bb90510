Imports DataPLAN_SDK.Rules
Imports DataPLAN.Forms.Options

''' <summary>A fresh server with the archives Alfa and Beta, and its backup folder.</summary>
Public MustInherit Class ArchiveTestData
    Inherits TestData

    ''' <summary>
    ''' Runs before every test in ArchiveTests, so each test starts signed in as admin, with Alfa
    ''' and Beta created and backups set to go to a Backup folder under the test's Folder.
    ''' </summary>
    <SetUp>
    Public Sub CreateArchives()
        DataPLAN.Common.Configuration.BackupPath = IO.Path.Combine(Folder, "Backup")
        SignInAdmin()
        Archives.Create("Alfa")
        Archives.Create("Beta")
    End Sub

    ''' <summary>Shows the menu, whose Load runs Init, and waits for its background loads.</summary>
    Protected Shared Function OpenMenu() As DataPLAN.Forms.frmMenuCompact
        Dim menu As New DataPLAN.Forms.frmMenuCompact
        menu.Show()
        Dialogs.WaitForMenu(menu)
        Return menu
    End Function

    ''' <summary>
    ''' The names come in the order GetList returns them, and the tests compare them with ordered
    ''' arrays such as {"Alfa", "Beta"}.
    ''' </summary>
    Protected Shared Function Names() As String()
        Return Archives.GetList.Select(Function(d) d.Name).ToArray
    End Function

    ''' <summary>
    ''' The firm is saved into whichever archive is current, so calling this after each
    ''' Archives.Load gives every archive its own firm name.
    ''' </summary>
    Protected Shared Sub SetFirmName(ByVal name As String)
        Dim firm As New Setup.Firm.Item With {.Name = name}
        firm.Save()
    End Sub

    ''' <summary>
    ''' Reads the firm back from the current archive; after loading Beta this gives "Ditta Beta",
    ''' which shows which archive later reads use.
    ''' </summary>
    Protected Shared Function FirmName() As String
        Dim firm As New Setup.Firm.Item
        firm.Load()
        Return firm.Name
    End Function
End Class

Public Class ArchiveTests
    Inherits ArchiveTestData

    ''' <summary>
    ''' The form is shown without blocking, so the test can drive it; callers dispose it with Using.
    ''' </summary>
    Private Shared Function OpenArchiveForm() As frmArchive
        Dim frm As New frmArchive
        frm.Show()
        Return frm
    End Function

    ''' <summary>
    ''' Reaches the private list control by its name "lvArchive", so renaming that control breaks
    ''' these helpers; the texts come in the list's display order.
    ''' </summary>
    Private Shared Function Rows(ByVal frm As frmArchive) As String()
        Return CType(Dialogs.Member(frm, "lvArchive"), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray
    End Function

    ''' <summary>
    ''' First throws InvalidOperationException when no row has that text, so a missing archive fails
    ''' the test at this point.
    ''' </summary>
    Private Shared Sub SelectRow(ByVal frm As Form, ByVal name As String)
        Dim list As ListView = Dialogs.Member(frm, "lvArchive")
        list.Items.Cast(Of ListViewItem).First(Function(i) i.Text = name).Selected = True
    End Sub

    <Test>
    Public Sub TheListShowsOneRowPerArchiveFolder()
        Using frm As frmArchive = OpenArchiveForm()
            Assert.That(Rows(frm), [Is].EqualTo({"Alfa", "Beta"}))
        End Using
    End Sub

    ''' <summary>
    ''' The one queued answer types "Gamma" when the form asks for the new name.
    ''' </summary>
    <Test>
    Public Sub NewAsksANameAndCreatesAnEmptyArchiveWithItsStores()
        Using frm As frmArchive = OpenArchiveForm(), answers As New Dialogs(Dialogs.Type("Gamma"))
            Dialogs.Press(frm, Keys.F3)
            Assert.That(answers.Said("Creazione nuovo archivio"), [Is].True)
            Assert.That(Rows(frm), [Is].EqualTo({"Alfa", "Beta", "Gamma"}))
        End Using
        ' The store name is the assertion message, so a failure names the missing file.
        For Each store As String In {"Feature", "Feature_List_Value", "Quick_Bar", "Bank", "Trash", "Deadline", "Security_UserAction"}
            Assert.That(IO.File.Exists(IO.Path.Combine(Archives.ArchivePath, "Gamma", store & ".xml")), [Is].True, store)
        Next
        Archives.Load("Gamma")
        Assert.That(Setting.Feature.GetList().Rows.Count, [Is].EqualTo(0))
    End Sub

    ''' <summary>
    ''' Each F3 press uses two queued answers: a typed name, then OK on the refusal message. "alfa"
    ''' differs from Alfa only in case, and "a:b" holds a colon, which Windows file names cannot
    ''' contain.
    ''' </summary>
    <Test>
    Public Sub NewRefusesATakenOrInvalidNameWithAMessageAndCreatesNothing()
        Using frm As frmArchive = OpenArchiveForm(), answers As New Dialogs(Dialogs.Type("alfa"), Dialogs.Answer(DialogResult.OK), Dialogs.Type("a:b"), Dialogs.Answer(DialogResult.OK))
            Dialogs.Press(frm, Keys.F3)
            Dialogs.Press(frm, Keys.F3)
            Assert.That(answers.Said("esiste già"), [Is].True)
            Assert.That(answers.Said("non è valido"), [Is].True)
            Assert.That(Rows(frm), [Is].EqualTo({"Alfa", "Beta"}))
        End Using
        ' Checked again after the form is closed, so this looks at the archives on disk rather
        ' than the list.
        Assert.That(Names, [Is].EqualTo({"Alfa", "Beta"}))
    End Sub

    <Test>
    Public Sub DeleteRemovesTheSelectedArchiveAfterSeiSicuro()
        ' The first Delete is answered No and must remove nothing; the second is answered Yes.
        Using frm As frmArchive = OpenArchiveForm(), answers As New Dialogs(Dialogs.Answer(DialogResult.No), Dialogs.Answer(DialogResult.Yes))
            SelectRow(frm, "Beta")
            Dialogs.Press(frm, Keys.Delete)
            Assert.That(Names, [Is].EqualTo({"Alfa", "Beta"}))
            SelectRow(frm, "Beta")
            Dialogs.Press(frm, Keys.Delete)
            Assert.That(answers.Said("Sei sicuro?"), [Is].True)
            Assert.That(Rows(frm), [Is].EqualTo({"Alfa"}))
        End Using
        Assert.That(Names, [Is].EqualTo({"Alfa"}))
    End Sub

    <Test>
    Public Sub LoadMakesTheSelectedArchiveTheCurrentOneForEveryLaterRead()
        ' Alfa is loaded last, so only the form's load of Beta can make the reads below return
        ' Beta's firm.
        Archives.Load("Beta")
        SetFirmName("Ditta Beta")
        Archives.Load("Alfa")
        SetFirmName("Ditta Alfa")
        Using frm As frmArchive = OpenArchiveForm(), answers As New Dialogs(Dialogs.Answer(DialogResult.Yes))
            SelectRow(frm, "Beta")
            ' A double click on the row loads it, as the load button does.
            Dialogs.Call(Dialogs.Member(frm, "lvArchive"), "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
            Assert.That(frm.DialogResult, [Is].EqualTo(DialogResult.OK))
        End Using
        ' The configuration, the stored setting and the data reads must all agree on Beta.
        Assert.That(DataPLAN.Common.Configuration.archiveCurrent, [Is].EqualTo("Beta"))
        Assert.That(Setting.SettingArchive.ArchiveCurrent, [Is].EqualTo("Beta"))
        Assert.That(FirmName, [Is].EqualTo("Ditta Beta"))
    End Sub

    <Test>
    Public Sub WithoutEditPermissionOnOptionsNewDeleteAndLoadAreDisabledAlsoFromKeysAndDoubleClick()
        ' A reader who may only Select on Options replaces the admin signed in by the set-up.
        Dim permitions As New DataPLAN_SDK.Data.Security.Security_UserPermitionDataTable
        permitions.Rows.Add(0, 2, Security.Common.Entity_Options, Security.Common.PermitionType.Select)
        Security.Security_UserPermition.AddNew(permitions)
        Dim users As New DataPLAN_SDK.Data.Security.Security_UserDataTable
        users.Rows.Add(2, "lettore", "Lettore", "pwd", String.Empty, String.Empty)
        Security.Common.UserInfoCurrent = users(0)
        Using frm As frmArchive = OpenArchiveForm()
            For Each button As String In {"btnNew", "btnDelete", "btnLoad"}
                Assert.That(CType(Dialogs.Member(frm, button), ToolStripButton).Enabled, [Is].False, button)
            Next
            ' Restore stays enabled for this user, unlike the three buttons above.
            Assert.That(CType(Dialogs.Member(frm, "btnRestore"), ToolStripButton).Enabled, [Is].True)
            ' These answers would be used if Delete, the double click or F3 opened any dialog;
            ' Seen being empty shows that none did.
            Using answers As New Dialogs(Dialogs.Answer(DialogResult.Yes), Dialogs.Answer(DialogResult.Yes), Dialogs.Type("Gamma"))
                SelectRow(frm, "Beta")
                Dialogs.Press(frm, Keys.Delete)
                SelectRow(frm, "Alfa")
                Dialogs.Call(Dialogs.Member(frm, "lvArchive"), "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                Dialogs.Press(frm, Keys.F3)
                Assert.That(answers.Seen, [Is].Empty)
            End Using
        End Using
        Assert.That(Names, [Is].EqualTo({"Alfa", "Beta"}))
        ' The set-up never loads an archive, so the current one must still be unset.
        Assert.That(Setting.SettingArchive.ArchiveCurrent, [Is].Null.Or.Empty)
    End Sub

    <Test>
    Public Sub DeleteAndLoadRefuseAnInvalidOrMissingArchive()
        ' ".." would point outside the archive folder. Neither refused call touches Alfa or Beta.
        Assert.That(Sub() Archives.Delete(".."), Throws.ArgumentException)
        Assert.That(Sub() Archives.Load("Nessuno"), Throws.InstanceOf(Of IO.DirectoryNotFoundException))
        Assert.That(Names, [Is].EqualTo({"Alfa", "Beta"}))
    End Sub

    <Test>
    Public Sub CheckArchiveIsFalseWhenTheCurrentArchiveIsMissing()
        ' Right after the set-up no archive is current, so the check fails.
        Assert.That(Archives.CheckArchive, [Is].False)
        Setting.SettingArchive.ArchiveCurrent = "Nessuno"
        Assert.That(Archives.CheckArchive, [Is].False)
        Archives.Load("Beta")
        Assert.That(Archives.CheckArchive, [Is].True)
        ' The folder is deleted after the load, so the check follows the folder on disk and not
        ' just the stored name.
        IO.Directory.Delete(IO.Path.Combine(Archives.ArchivePath, "Beta"), True)
        Assert.That(Archives.CheckArchive, [Is].False)
    End Sub

    <Test>
    Public Sub AtStartAMissingArchiveOpensTheArchiveWindowAndTheLabelShowsTheOneLoaded()
        DataPLAN.Common.Configuration.archiveCurrent = "Nessuno"
        ' The handler is given whichever form appears; it picks Beta and presses the load button.
        Dim loadBeta As Action(Of Form) = Sub(f)
                                              SelectRow(f, "Beta")
                                              Dialogs.Click(f, "btnLoad")
                                          End Sub
        ' Using sets up its resources from left to right, so the answers are queued before
        ' OpenMenu runs the menu's Load. Unanswered being empty shows that the handler and the Yes
        ' were both used.
        Using answers As New Dialogs(loadBeta, Dialogs.Answer(DialogResult.Yes)), menu As DataPLAN.Forms.frmMenuCompact = OpenMenu()
            Assert.That(answers.Said("Gestione archivi"), [Is].True)
            Assert.That(answers.Unanswered, [Is].Empty)
            ' The menu's label names the archive loaded from the window, not the missing one set
            ' at the start.
            Assert.That(CType(Dialogs.Member(menu, "lblCurrentDatabase"), ToolStripItem).Text, [Is].EqualTo("Beta"))
        End Using
        Assert.That(Setting.SettingArchive.ArchiveCurrent, [Is].EqualTo("Beta"))
    End Sub
End Class
