Imports System.Reflection
Imports DataPLAN_SDK.Rules

''' <summary>Entity modules: the stand-in module in the Library folder, the menu, the quick bar, installed entities.</summary>
Public Class LibraryTests
    Inherits TestData

    Private Shared ReadOnly Property LibraryFolder As String
        Get
            Return IO.Path.Combine(Setup.Common.DataPLAN_DirectoryPath, "Library")
        End Get
    End Property

    Private Shared Function Member(ByVal obj As Object, ByVal name As String) As Object
        Return obj.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(obj)
    End Function

    Private Shared Function CallPrivate(ByVal obj As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return obj.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(obj, args)
    End Function

    Private Shared Sub LoadLibrary()
        Setup.Common.Library = New Library(LibraryFolder, GetType(DataPLAN_SDK.Common.ILibrary).ToString)
    End Sub

    ''' <summary>Builds the menu's tree as the start does; the alert and trash nodes are filled in the background.</summary>
    Private Shared Function LoadMenu(ByVal menu As DataPLAN.Forms.frmMenuCompact) As TreeView
        Dim tree As TreeView = Member(menu, "tvMenu")
        Dim handle As IntPtr = tree.Handle
        CallPrivate(menu, "LoadModule")
        Dim until As Date = Now.AddSeconds(10)
        While Now < until AndAlso tree.Nodes.Cast(Of TreeNode).Any(Function(n) n.Text.StartsWith("Caricamento"))
            Application.DoEvents()
        End While
        Return tree
    End Function

    <Test>
    Public Sub EntityMenuShowsTheModuleAndItsEntryOpensItsForm()
        SignInAdmin()
        Using menu As New DataPLAN.Forms.frmMenuCompact()
            Dim tree As TreeView = LoadMenu(menu)
            Assert.That(tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text), [Is].EqualTo({"- Rubrica", "Avvisi", "Cestino"}))

            CallPrivate(menu, "Menu_Click", tree.Nodes(0))
            Dim list As ListView = Member(menu, "lvMenu")
            Assert.That(list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text), [Is].EqualTo({"Elenco contatti", "Nuovo contatto"}))
            Assert.That(list.Items.Cast(Of ListViewItem).All(Function(i) i.Group.Header = "Contatti"), [Is].True)

            CallPrivate(menu, "SubMenu_Click", list.Items(0))
            Assert.That(menu.OwnedForms.Select(Function(f) f.Text), [Is].EqualTo({"Elenco contatti"}))
            menu.OwnedForms(0).Close()
        End Using
        Assert.That(AppDomain.CurrentDomain.GetAssemblies.Count(Function(a) a.GetName.Name = "DataPLAN_SDK"), [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub QuickBarShowsTheEntityEntriesAndAButtonOpensItsForm()
        SignInAdmin()
        Setting.SettingArchive.ArchiveCurrent = "Prova"
        Setting.Quick_Bar.AddNew("Rubrica", "Rubrica")
        LoadLibrary()
        Using menu As New DataPLAN.Forms.frmMenuCompact()
            CallPrivate(menu, "LoadQuickBar")
            Dim bar As ToolStrip = Member(menu, "tsQuickBar")
            Assert.That(bar.Items.Count, [Is].EqualTo(3))
            Assert.That(bar.Items(0), [Is].InstanceOf(Of ToolStripSeparator))
            Assert.That(bar.Items(2).Text, [Is].EqualTo("Nuovo contatto"))

            CallPrivate(menu, "QuickBar_Click", bar.Items(2), EventArgs.Empty)
            Assert.That(menu.OwnedForms.Select(Function(f) f.Text), [Is].EqualTo({"Nuovo contatto"}))
            menu.OwnedForms(0).Close()
        End Using
    End Sub

    <Test>
    Public Sub InstalledEntitiesListTheModuleNotActiveAndAttivaIsRefused()
        SignInAdmin()
        LoadLibrary()
        Using frm As New DataPLAN.Forms.frmLibraryLoaded()
            Dim lv As ListView = Member(frm, "lvLibrary")
            Dim handle As IntPtr = lv.Handle
            CallPrivate(frm, "lvLibrary_Fill")
            Assert.That(lv.Items.Count, [Is].EqualTo(1))
            Dim item As ListViewItem = lv.Items(0)
            Assert.That(item.Text, [Is].EqualTo("Rubrica"))
            Assert.That(item.SubItems(2).Text, [Is].EqualTo(Setup.Common.Library.LoadedLibrarys(0).Version.ToString))
            Assert.That(item.SubItems(3).Text, [Is].EqualTo("1.0"))

            item.Selected = True
            Assert.That(lv.SelectedItems.Count, [Is].EqualTo(1))
            CallPrivate(frm, "btnActive_Click", Nothing, EventArgs.Empty)
            Assert.That(item.ImageIndex, [Is].EqualTo(1))
        End Using
    End Sub

    <Test>
    Public Sub ExportedNumbersReadBackAndImportStoresThemForTheEntityNotActive()
        SignInAdmin()
        LoadLibrary()
        Using frm As New DataPLAN.Forms.frmLibraryLoaded()
            Dim lv As ListView = Member(frm, "lvLibrary")
            CallPrivate(frm, "lvLibrary_Fill")
            ' The rows as the export writes them, and a number for an entity that is not loaded.
            Dim row As Object = lv.Items(0)
            Dim exported As New DataPLAN_SDK.Data.Security.Security_EntityDataTable
            exported.Rows.Add(row.Value, row.Text, "N-1")
            exported.Rows.Add("Altro", "Altro", "N-2")
            Dim file As String = IO.Path.Combine(Folder, "LibraryLoaded.xml")
            IO.Directory.CreateDirectory(Folder)
            exported.WriteXml(file)

            Dim imported As New DataPLAN_SDK.Data.Security.Security_EntityDataTable
            imported.ReadXml(file)
            Dim node As DataPLAN_SDK.Common.ListViewItem = row.Node
            Assert.That(node.LicenseCheck(False), [Is].False)
            node.LicenseSetValue(node.EntityName, imported.Select("Name='Rubrica'")(0)("License"))
            CallPrivate(frm, "lvLibrary_Fill")
            Assert.That(lv.Items(0).SubItems(1).Text, [Is].EqualTo("N-1"))
            Assert.That(lv.Items(0).ImageIndex, [Is].EqualTo(1))
        End Using
        Assert.That(Security.Security_Entity.GetList.Select("Name='Altro'").Length, [Is].EqualTo(0))
        Assert.That(Security.Security_Entity.GetLicense("Altro"), [Is].Empty)
    End Sub

    <Test>
    Public Sub ModuleEntityAppearsInThePermissionAndQuickBarCombos()
        SignInAdmin()
        Setting.SettingArchive.ArchiveCurrent = "Prova"
        LoadLibrary()
        Dim users As New DataPLAN_SDK.Data.Security.Security_UserDataTable
        users.Rows.Add(0, "mario", "Mario", "pwd", String.Empty, String.Empty)
        Security.Security_User.AddNew(users)

        Using permitions As New DataPLAN.Forms.Security.frmSecurityUserPermition(2), quick As New DataPLAN.Forms.Options.frmQuickBar()
            For Each combo As ComboBox In {Member(permitions, "cmbEntity"), Member(quick, "cmbEntity")}
                Assert.That(combo.Items.Cast(Of DataRowView).Select(Function(r) r("Name")), Has.Member("Rubrica"))
            Next
        End Using
    End Sub

    <Test>
    Public Sub AdministratorHoldsTheModuleEntityOnAFreshInstall()
        LoadLibrary()
        SignInAdmin()
        Assert.That(Security.Common.CheckPermission("Rubrica", Security.Common.PermitionType.Manage), [Is].True)
    End Sub

    <Test>
    Public Sub EntityWithoutSelectPermissionIsLeftOutOfTheTree()
        Dim users As New DataPLAN_SDK.Data.Security.Security_UserDataTable
        users.Rows.Add(0, "mario", "Mario", "pwd", String.Empty, String.Empty)
        Security.Security_User.AddNew(users)
        Security.Common.UserInfoCurrent = Security.Security_User.CheckLogin(2, "pwd")
        Using menu As New DataPLAN.Forms.frmMenuCompact()
            Dim tree As TreeView = LoadMenu(menu)
            Assert.That(tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text), [Is].EqualTo({"Avvisi"}))
        End Using
    End Sub

    <Test>
    Public Sub FolderWithNoModuleOrMissingLoadsNothing()
        IO.Directory.CreateDirectory(Folder)
        Assert.That(New Library(Folder, GetType(DataPLAN_SDK.Common.ILibrary).ToString).LoadedLibrarys, [Is].Empty)
        Assert.That(New Library(IO.Path.Combine(Folder, "none"), GetType(DataPLAN_SDK.Common.ILibrary).ToString).LoadedLibrarys, [Is].Empty)
    End Sub

    <Test>
    Public Sub DllWithNoTypeImplementingTheInterfaceLoadsNothing()
        Dim plain As String = IO.Path.Combine(Folder, "plain")
        IO.Directory.CreateDirectory(plain)
        IO.File.Copy(GetType(LicenseServer.Server).Assembly.Location, IO.Path.Combine(plain, "LicenseServer.dll"))
        Assert.That(New Library(plain, GetType(DataPLAN_SDK.Common.ILibrary).ToString).LoadedLibrarys, [Is].Empty)
    End Sub
End Class
