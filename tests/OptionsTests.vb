Imports DataPLAN_SDK.Rules
Imports DataPLAN_SDK.Rules.Setting
Imports DataPLAN.Forms.Options
Imports DataPLAN.Forms.Options.Feature

Public Class OptionsTests
    Inherits TestData

    ''' <summary>Signs the administrator in and opens a fresh archive of the given name.</summary>
    Private Sub OpenArchive(ByVal name As String)
        ' The archive is created and then loaded, so each test starts on an empty archive.
        SignInAdmin()
        Archives.Create(name)
        Archives.Load(name)
    End Sub

    ''' <summary>OK stores the firm's name, the logo chosen in the file dialog and the quick-bar choice.</summary>
    <Test>
    Public Sub OptionsOkSavesFirmLogoAndQuickBar()
        OpenArchive("Alfa")
        ' The setting starts False, so the True asserted at the end can only come from the
        ' checkbox.
        DataPLAN.Common.Configuration.MenuQuickBar = False
        Dim logo As String = IO.Path.Combine(Folder, "logo.png")
        Using bmp As New Drawing.Bitmap(8, 8)
            ' The logo file is compared byte for byte with the stored one below.
            bmp.Save(logo)
        End Using
        ' The only answer is for the file dialog that btnLogo opens.
        Using frm As New frmOptions, answers As New Dialogs(Dialogs.ChooseFile(logo))
            frm.Show()
            Dialogs.Member(frm, "txtFirmName").Text = "Rossi SpA"
            Dialogs.Member(frm, "chkQuickBar").Checked = True
            Dialogs.Click(frm, "btnLogo")
            Dialogs.Click(frm, "btnOK")
            Assert.That(answers.Unanswered, [Is].Empty)
            Assert.That(frm.DialogResult, [Is].EqualTo(DialogResult.OK))
        End Using
        Dim fm As New Setup.Firm.Item
        fm.Load()
        Assert.That(fm.Name, [Is].EqualTo("Rossi SpA"))
        ' The chosen file is copied unchanged to Setup.Firm.LogoPath.
        Assert.That(IO.File.ReadAllBytes(Setup.Firm.LogoPath), [Is].EqualTo(IO.File.ReadAllBytes(logo)))
        Assert.That(DataPLAN.Common.Configuration.MenuQuickBar, [Is].True)
    End Sub

    ''' <summary>The options' quick-bar button opens the window; an entity chosen and added joins the bar and leaves the combo, and Delete takes it back.</summary>
    <Test>
    Public Sub QuickBarWindowAddsTheChosenEntityAndDeletesIt()
        OpenArchive("Alfa")
        Dim shown As New List(Of String)
        ' The action runs inside the modal quick-bar window. It adds "Sicurezza", records the grid
        ' and whether the combo still offers the entity, then deletes and records the same again.
        Dim addAndDelete As Action(Of Form) = Sub(f)
                                                  Dialogs.Choose(f, "cmbEntity", "Sicurezza")
                                                  Dialogs.Click(f, "btnOK")
                                                  shown.Add(Dialogs.Rows(f) & " | " & Dialogs.Offers(f, "cmbEntity", "Sicurezza"))
                                                  CType(Dialogs.Member(f, "DGW"), DataGridView).Rows(0).Selected = True
                                                  Dialogs.Click(f, "btnDelete")
                                                  shown.Add(Dialogs.Rows(f) & " | " & Dialogs.Offers(f, "cmbEntity", "Sicurezza"))
                                                  ' Closing the window ends its modal loop, so the
                                                  ' btnQuickBar click below returns.
                                                  f.Close()
                                              End Sub
        ' The two Yes answers go to the confirmations opened while the action runs. The timer
        ' keeps ticking inside each nested modal loop, so it answers them.
        Using frm As New frmOptions, answers As New Dialogs(addAndDelete, Dialogs.Answer(DialogResult.Yes), Dialogs.Answer(DialogResult.Yes))
            frm.Show()
            Dialogs.Click(frm, "btnQuickBar")
            Assert.That(answers.Said("Sei sicuro?"), [Is].True)
            Assert.That(answers.Unanswered, [Is].Empty)
        End Using
        ' After the add, the grid shows Sicurezza and the combo no longer offers it. After the
        ' delete, the grid is empty and the combo offers the entity again.
        Assert.That(shown, [Is].EqualTo({"Sicurezza | False", " | True"}))
        ' The delete also removed the entry from storage.
        Assert.That(Quick_Bar.GetList(Nothing).Rows.Count, [Is].EqualTo(0))
    End Sub

    ''' <summary>With the quick bar on, the menu's start puts on it the options and security entries of the archive's bar.</summary>
    <Test>
    Public Sub MenuQuickBarShowsOptionsAndSecurityOnTheBar()
        OpenArchive("Alfa")
        Quick_Bar.AddNew(Security.Common.Entity_Options, "Opzioni")
        Quick_Bar.AddNew(Security.Common.Entity_Security, "Sicurezza")
        DataPLAN.Common.Configuration.archiveCurrent = "Alfa"
        ' The menu's start reads the current archive and the backup folder from the configuration,
        ' so both are pointed at this test's data.
        DataPLAN.Common.Configuration.BackupPath = IO.Path.Combine(Folder, "Backup")
        DataPLAN.Common.Configuration.MenuQuickBar = True
        Using answers As New Dialogs(), menu As New DataPLAN.Forms.frmMenuCompact
            menu.Show()
            Dialogs.WaitForMenu(menu)
            Dim buttons As List(Of String) = CType(Dialogs.Member(menu, "tsQuickBar"), ToolStrip).Items.OfType(Of ToolStripButton).Select(Function(b) b.Text).ToList
            ' The captions carry the "&" access-key prefix, and the buttons follow the order in
            ' which the entries were added.
            Assert.That(buttons, [Is].EqualTo(New String() {"&Opzioni", "&Sicurezza"}))
            ' Starting the menu must open no window at all.
            Assert.That(answers.Seen, [Is].Empty)
        End Using
    End Sub

    ''' <summary>New (F3) and Modify (F2) open the editor; what it saves after "Sei sicuro?" is stored and shown in the grid.</summary>
    <Test>
    Public Sub NewAndModifySaveTheFeatureFromTheEditorAndRefreshTheGrid()
        OpenArchive("Alfa")
        Dim shown As New List(Of String)
        ' Each edit action records what the editor showed on opening, sets the description and the
        ' type, and saves. The Yes that follows it in the queue answers the confirmation opened by
        ' the save.
        Dim edit = Function(description As String, type As String) As Action(Of Form)
                       Return Sub(f)
                                  shown.Add(Dialogs.Member(f, "txtDescription").Text & "/" & Dialogs.Member(f, "cmbFeature_Type").Text)
                                  Dialogs.Member(f, "txtDescription").Text = description
                                  Dialogs.Choose(f, "cmbFeature_Type", type)
                                  Dialogs.Click(f, "btnSave")
                              End Sub
                   End Function
        Dim yes As Action(Of Form) = Dialogs.Answer(DialogResult.Yes)
        Using frm As New frmFeature, answers As New Dialogs(edit("Colore", "List"), yes, edit("Peso", "Number"), yes)
            frm.Show()
            Dialogs.Press(frm, Keys.F3)
            Assert.That(Dialogs.Rows(frm), [Is].EqualTo("Colore/List"))
            ' F2 edits the row just created by F3, so the grid still has a single row.
            Dialogs.Press(frm, Keys.F2)
            Assert.That(Dialogs.Rows(frm), [Is].EqualTo("Peso/Number"))
            Assert.That(answers.Said("Sei sicuro?"), [Is].True)
            Assert.That(answers.Unanswered, [Is].Empty)
        End Using
        ' The new editor opens empty with type Text, and the modify editor opens with the values
        ' saved before.
        Assert.That(shown, [Is].EqualTo({"/Text", "Colore/List"}))
        Dim stored As DataPLAN_SDK.Data.Setting.FeatureDataTable = Feature.GetList()
        ' The type is stored as the integer value of the Number member.
        Assert.That(stored.Select(Function(r) r.Description & "/" & r.IdType), [Is].EqualTo({"Peso/" & CInt(xPlanToolkit.Drawing.Format.Common.Value.Number)}))
    End Sub

    <Test>
    Public Sub FeatureOfAnotherTypeThanListHasNoValuesButton()
        OpenArchive("Alfa")
        Feature.AddNew("Colore", xPlanToolkit.Drawing.Format.Common.Value.List)
        Feature.AddNew("Peso", xPlanToolkit.Drawing.Format.Common.Value.Number)
        Using frm As New frmFeature
            frm.Show()
            ' DoEvents lets the form finish loading its grid and select the first row before the
            ' asserts.
            Application.DoEvents()
            Dim grid As DataGridView = Dialogs.Member(frm, "DGW")
            Assert.That(grid.Rows.Count, [Is].EqualTo(2))
            ' The first row, of type List, enables the values button.
            Assert.That(Dialogs.Member(frm, "btnListValue").Enabled, [Is].True)
            grid.Rows(1).Selected = True
            ' Selecting the Number row disables it.
            Assert.That(Dialogs.Member(frm, "btnListValue").Enabled, [Is].False)
        End Using
    End Sub

    <Test>
    Public Sub ValuesAreKeptPerFeature()
        OpenArchive("Alfa")
        Feature.AddNew("Colore", xPlanToolkit.Drawing.Format.Common.Value.List)
        Feature.AddNew("Taglia", xPlanToolkit.Drawing.Format.Common.Value.List)
        Feature_List_Value.AddNew(1, "Rosso")
        Feature_List_Value.AddNew(1, "Blu")
        Feature_List_Value.AddNew(2, "XL")
        Feature_List_Value.Modify(1, "Verde", 2)
        Feature_List_Value.Delete(1)
        Using frm As New frmFeature_List_Value(1)
            Dim values As DataTable = Dialogs.Member(frm, "DGW").DataSource
            ' Feature 1 is expected to be left with only "Verde", while feature 2 below still
            ' lists "XL". This shows that the values of each feature are kept apart.
            Assert.That(values.Rows.Cast(Of DataRow).Select(Function(r) r("ListValue").ToString), [Is].EqualTo(New String() {"Verde"}))
        End Using
        Assert.That(Feature_List_Value.GetListFromFeature(2)(0)("ListValue"), [Is].EqualTo("XL"))
    End Sub

    <Test>
    Public Sub BanksBelongToTheArchiveAndGoToTheTrash()
        OpenArchive("Alfa")
        Bank.AddNew("Banca Uno")
        Bank.AddNew("Banca Due")
        Bank.Modify("Banca Tre", 2)
        Bank.Delete(1)
        Using frm As New DataPLAN_SDK.Forms.Options.Bank.frmDataPLAN_Bank
            Dim banks As DataTable = Dialogs.Member(frm, "DGW").DataSource
            ' Only "Banca Tre" is expected to remain in the list after the changes and the delete.
            Assert.That(banks.Rows.Cast(Of DataRow).Select(Function(r) r("Name").ToString), [Is].EqualTo(New String() {"Banca Tre"}))
        End Using
        Archives.Create("Beta")
        Archives.Load("Beta")
        ' A newly created archive has no banks, so banks are stored per archive.
        Assert.That(Bank.GetList().Rows.Count, [Is].EqualTo(0))
    End Sub

    ''' <summary>A user holding only Select on the options gets no new, modify or delete, by button or key.</summary>
    <Test>
    Public Sub AUserWithOnlySelectOnOptionsCannotAddModifyOrDelete()
        OpenArchive("Alfa")
        Feature.AddNew("Colore", xPlanToolkit.Drawing.Format.Common.Value.List)
        Dim users As New DataPLAN_SDK.Data.Security.Security_UserDataTable
        users.Rows.Add(0, "lettore", "Lettore", "pwd", String.Empty, String.Empty)
        Security.Security_User.AddNew(users)
        Dim permitions As New DataPLAN_SDK.Data.Security.Security_UserPermitionDataTable
        ' The user's only permission is Select on the options entity.
        permitions.Rows.Add(0, users(0).Id, Security.Common.Entity_Options, Security.Common.PermitionType.Select)
        Security.Security_UserPermition.AddNew(permitions)
        Security.Common.UserInfoCurrent = Security.Security_User.CheckLogin(users(0).Id, "pwd")

        Using frm As New frmFeature, answers As New Dialogs()
            frm.Show()
            For Each button As String In {"btnNew", "btnModify", "btnDelete"}
                Assert.That(Dialogs.Member(frm, button).Enabled, [Is].False, button)
            Next
            ' The keys are pressed through OnKeyDown, as the form's key handler gets them.
            For Each key As Keys In {Keys.F3, Keys.F2, Keys.Delete}
                Dialogs.Press(frm, key)
            Next
            ' No window opens, so none of the keys reached a new, modify or delete action.
            Assert.That(answers.Seen, [Is].Empty)
        End Using
        Using frm As New DataPLAN_SDK.Forms.Options.Bank.frmDataPLAN_Bank
            ' The bank form applies the same restriction.
            For Each button As String In {"btnAdd", "btnModify", "btnDelete"}
                Assert.That(Dialogs.Member(frm, button).Enabled, [Is].False, button)
            Next
        End Using
    End Sub
End Class
