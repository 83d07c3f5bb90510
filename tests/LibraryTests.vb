Imports DataPLAN_SDK.Rules

''' <summary>The menu: the stand-in entity module from the Library folder, the quick bar, the assistant, installed entities.</summary>
Public Class LibraryTests
    Inherits TestData

    Private Shared Sub LoadLibrary()
        ' The library is loaded from the Library folder under the DataPLAN directory, with
        ' ILibrary's full type name as the second argument. The result replaces the shared
        ' Setup.Common.Library used by the menu and forms.
        Setup.Common.Library = New Library(IO.Path.Combine(Setup.Common.DataPLAN_DirectoryPath, "Library"), GetType(DataPLAN_SDK.Common.ILibrary).ToString)
    End Sub

    ''' <summary>Builds the menu's tree as the start does, and waits for the alert and trash nodes.</summary>
    Private Shared Function LoadMenu(ByVal menu As DataPLAN.Forms.frmMenuCompact) As TreeView
        Dim tree As TreeView = Dialogs.Member(menu, "tvMenu")
        ' Reading Handle creates the tree's window handle, which a menu that is never shown would
        ' not otherwise have.
        Dim handle As IntPtr = tree.Handle
        Dialogs.Call(menu, "LoadModule")
        ' WaitForMenu polls for at most 20 seconds. A load that never ends therefore leaves its
        ' node reading "Caricamento in corso..." and fails the asserts instead of hanging the
        ' test.
        Dialogs.WaitForMenu(menu)
        Return tree
    End Function

    <Test>
    Public Sub EntityMenuShowsTheModuleAndItsEntryOpensItsForm()
        SignInAdmin()
        Using menu As New DataPLAN.Forms.frmMenuCompact(), windows As New Dialogs()
            Dim tree As TreeView = LoadMenu(menu)
            ' The administrator sees the module's node first, followed by Avvisi and Cestino.
            Assert.That(tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text), [Is].EqualTo({"- Rubrica", "Avvisi", "Cestino"}))

            ' Menu_Click on the module's node fills lvMenu with that module's entries, grouped
            ' under "Contatti".
            Dialogs.Call(menu, "Menu_Click", tree.Nodes(0))
            Dim list As ListView = Dialogs.Member(menu, "lvMenu")
            Assert.That(list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text), [Is].EqualTo({"Elenco contatti", "Nuovo contatto"}))
            Assert.That(list.Items.Cast(Of ListViewItem).All(Function(i) i.Group.Header = "Contatti"), [Is].True)

            Dialogs.Call(menu, "SubMenu_Click", list.Items(0))
            ' With no answers queued the opened window is cancelled. Single checks that exactly
            ' one window opened, and StartWith checks its caption, because Seen stores the caption
            ' before " | ".
            Assert.That(windows.Seen.Single, Does.StartWith("Elenco contatti |"))
        End Using
        ' A single DataPLAN_SDK assembly in the domain means the module was bound to the SDK
        ' already loaded rather than to a copy of its own.
        Assert.That(AppDomain.CurrentDomain.GetAssemblies.Count(Function(a) a.GetName.Name = "DataPLAN_SDK"), [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub EntityWithoutSelectPermissionIsLeftOutOfTheTree()
        Dim users As New DataPLAN_SDK.Data.Security.Security_UserDataTable
        users.Rows.Add(0, "mario", "Mario", "pwd", String.Empty, String.Empty)
        Security.Security_User.AddNew(users)
        ' The user added above has no permission rows, and the login uses id 2 for that user.
        Security.Common.UserInfoCurrent = Security.Security_User.CheckLogin(2, "pwd")
        Using menu As New DataPLAN.Forms.frmMenuCompact()
            Dim tree As TreeView = LoadMenu(menu)
            ' Without Select permission, both the module's node and Cestino are left out.
            Assert.That(tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text), [Is].EqualTo({"Avvisi"}))
        End Using
    End Sub

    <Test>
    Public Sub AFileInTheLibraryFolderThatIsNoModuleIsToldToTheUser()
        SignInAdmin()
        Dim broken As String = IO.Path.Combine(Setup.Common.DataPLAN_DirectoryPath, "Library", "Rotto.dll")
        ' The file has a .dll name but text content, so loading it as a module must fail. The
        ' failure is expected to open a window, seen in Seen.
        IO.File.WriteAllText(broken, "non è una libreria")
        Try
            Using menu As New DataPLAN.Forms.frmMenuCompact(), windows As New Dialogs()
                LoadMenu(menu)
                Assert.That(windows.Seen, [Is].Not.Empty)
            End Using
        Finally
            ' Deleting the file in Finally keeps later tests from finding it in the Library
            ' folder.
            IO.File.Delete(broken)
        End Try
    End Sub

    <Test>
    Public Sub QuickBarShowsTheEntityEntriesAndAButtonOpensItsForm()
        SignInAdmin()
        Setting.SettingArchive.ArchiveCurrent = "Prova"
        ' The entry is added to the quick bar of archive Prova. LoadLibrary below makes the module
        ' known to the bar.
        Setting.Quick_Bar.AddNew("Rubrica", "Rubrica")
        LoadLibrary()
        Using menu As New DataPLAN.Forms.frmMenuCompact(), windows As New Dialogs()
            Dialogs.Call(menu, "LoadQuickBar")
            Dim bar As ToolStrip = Dialogs.Member(menu, "tsQuickBar")
            Assert.That(bar.Items.Count, [Is].EqualTo(3))
            Assert.That(bar.Items(0), [Is].InstanceOf(Of ToolStripSeparator))
            ' A separator comes first, and the entity's "Nuovo contatto" entry is third.
            Assert.That(bar.Items(2).Text, [Is].EqualTo("Nuovo contatto"))

            ' The item is passed as the sender, as a real click would pass it.
            Dialogs.Call(menu, "QuickBar_Click", bar.Items(2), EventArgs.Empty)
            Assert.That(windows.Seen.Single, Does.StartWith("Nuovo contatto |"))
        End Using
    End Sub

    <Test>
    Public Sub AssistantSettingsChangedInTheMenuApplyAtItsNextStart()
        SignInAdmin()
        ' The assistant is switched on before the first menu starts so that GetAssistant has a
        ' panel to change.
        DataPLAN.Common.Configuration.MenuAssistant = True
        Using windows As New Dialogs(), menu As New DataPLAN.Forms.frmMenuCompact()
            menu.Show()
            Dim assistant As Control = menu.GetAssistant
            CType(Dialogs.Member(assistant, "chkLog"), CheckBox).Checked = False
            CType(Dialogs.Member(assistant, "txtVoice"), TextBox).Text = "Lucia"
            CType(Dialogs.Member(assistant, "trkVolume"), TrackBar).Value = 40
            ' Closing the assistant turns it off, which is what the second menu reports as
            ' MenuAssistant False.
            CType(Dialogs.Member(assistant, "btnClose"), Button).PerformClick()
            ' The menu is disposed only after its background loads end, since they cannot set
            ' nodes on a closed menu.
            Dialogs.WaitForMenu(menu)
        End Using
        ' A second, new menu reads the stored settings, which shows that they were saved rather
        ' than kept only in the first window.
        Using windows As New Dialogs(), menu As New DataPLAN.Forms.frmMenuCompact()
            menu.Show()
            Assert.That(menu.MenuAssistant, [Is].False)
            Assert.That(menu.MenuAssistantLog, [Is].False)
            Assert.That(menu.MenuAssistantVoice, [Is].EqualTo("Lucia"))
            Assert.That(menu.MenuAssistantVolume, [Is].EqualTo(40))
            Dialogs.WaitForMenu(menu)
        End Using
    End Sub

    <Test>
    Public Sub InstalledEntitiesListTheModuleNotActiveAndAttivaIsRefused()
        SignInAdmin()
        LoadLibrary()
        Using frm As New DataPLAN.Forms.frmLibraryLoaded()
            Dim lv As ListView = Dialogs.Member(frm, "lvLibrary")
            ' The list view gets its handle here, because the form is never shown, before
            ' lvLibrary_Fill fills it.
            Dim handle As IntPtr = lv.Handle
            Dialogs.Call(frm, "lvLibrary_Fill")
            Assert.That(lv.Items.Count, [Is].EqualTo(1))
            Dim item As ListViewItem = lv.Items(0)
            Assert.That(item.Text, [Is].EqualTo("Rubrica"))
            ' The version column must match the version of the library that was loaded. The next
            ' column is expected to read "1.0".
            Assert.That(item.SubItems(2).Text, [Is].EqualTo(Setup.Common.Library.LoadedLibrarys(0).Version.ToString))
            Assert.That(item.SubItems(3).Text, [Is].EqualTo("1.0"))

            item.Selected = True
            Dialogs.Call(frm, "btnActive_Click", Nothing, EventArgs.Empty)
            ' The selected item keeps image 1 after btnActive_Click, which the test takes as the
            ' activation being refused.
            Assert.That(item.ImageIndex, [Is].EqualTo(1))
        End Using
    End Sub

    <Test>
    Public Sub ExportedNumbersImportForTheLoadedEntityAndKeepItsDescription()
        SignInAdmin()
        LoadLibrary()
        Dim file As String = IO.Path.Combine(Folder, "Licenze.xml")
        ' The answers are used in order: the save dialog for the export and OK on its success
        ' message, then the open dialog for the import and OK on its message.
        Using frm As New DataPLAN.Forms.frmLibraryLoaded(), windows As New Dialogs(Dialogs.ChooseFile(file), Dialogs.Answer(DialogResult.OK), Dialogs.ChooseFile(file), Dialogs.Answer(DialogResult.OK))
            Dim lv As ListView = Dialogs.Member(frm, "lvLibrary")
            Dim handle As IntPtr = lv.Handle
            Dialogs.Call(frm, "lvLibrary_Fill")
            Dialogs.Call(frm, "btnExport_Click", Nothing, EventArgs.Empty)
            Assert.That(windows.Said("Esportazione terminata con successo."), [Is].True)

            ' The numbers handed over: one for the loaded entity, one for an entity not loaded.
            Dim numbers As New DataPLAN_SDK.Data.Security.Security_EntityDataTable
            numbers.ReadXml(file)
            ' Only the loaded entity is exported.
            Assert.That(numbers.Rows.Count, [Is].EqualTo(1))
            numbers(0).License = "N-1"
            ' An added row for "Altro", an entity that is not loaded, checks that the import skips
            ' it.
            numbers.Rows.Add("Altro", "Altro", "N-2")
            numbers.WriteXml(file)

            Dialogs.Call(frm, "btnImport_Click", Nothing, EventArgs.Empty)
            Assert.That(windows.Said("Importazione terminata con successo."), [Is].True)
            ' The license column shows the imported number.
            Assert.That(lv.Items(0).SubItems(1).Text, [Is].EqualTo("N-1"))
            Assert.That(lv.Items(0).ImageIndex, [Is].EqualTo(1))
        End Using
        Dim stored As New DataSet
        stored.ReadXml(IO.Path.Combine(Folder, "Security_Entity.xml"))
        ' Only Rubrica's row is stored. Its description stays "Rubrica", and the row for "Altro"
        ' was not imported.
        Assert.That(stored.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("Name") & "/" & r("Description") & "/" & r("License")), [Is].EqualTo({"Rubrica/Rubrica/N-1"}))
    End Sub

    <Test>
    Public Sub ModuleEntityAppearsInThePermissionAndQuickBarCombos()
        SignInAdmin()
        Setting.SettingArchive.ArchiveCurrent = "Prova"
        LoadLibrary()
        Dim users As New DataPLAN_SDK.Data.Security.Security_UserDataTable
        users.Rows.Add(0, "mario", "Mario", "pwd", String.Empty, String.Empty)
        Security.Security_User.AddNew(users)

        ' The permission form is opened for user 2, the user just added.
        Using permitions As New DataPLAN.Forms.Security.frmSecurityUserPermition(2), quick As New DataPLAN.Forms.Options.frmQuickBar()
            For Each combo As ComboBox In {Dialogs.Member(permitions, "cmbEntity"), Dialogs.Member(quick, "cmbEntity")}
                ' Each combo binds DataRowView items, so the test reads their Name column.
                Assert.That(combo.Items.Cast(Of DataRowView).Select(Function(r) r("Name")), Has.Member("Rubrica"))
            Next
        End Using
    End Sub
End Class
