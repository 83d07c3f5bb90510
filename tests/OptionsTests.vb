Imports System.Reflection
Imports DataPLAN_SDK.Rules
Imports DataPLAN_SDK.Rules.Setting

Public Class OptionsTests
    Inherits TestData

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>Signs the administrator in and opens a fresh archive of the given name.</summary>
    Private Sub OpenArchive(ByVal name As String)
        SignInAdmin()
        Archives.Create(name)
        Archives.Load(name)
    End Sub

    ''' <summary>A control or field of a form, whatever its access.</summary>
    Private Shared Function Member(ByVal frm As Object, ByVal name As String) As Object
        Dim prop As PropertyInfo = frm.GetType().GetProperty(name, Flags)
        If Not IsNothing(prop) Then Return prop.GetValue(frm)
        Return frm.GetType().GetField(name, Flags).GetValue(frm)
    End Function

    Private Shared Sub Invoke(ByVal frm As Object, ByVal handler As String)
        frm.GetType().GetMethod(handler, Flags).Invoke(frm, New Object() {Nothing, EventArgs.Empty})
    End Sub

    <Test>
    Public Sub OptionsOkSavesFirmLogoAndQuickBar()
        OpenArchive("Alfa")
        Dim quickBar As Boolean = DataPLAN.Common.Configuration.MenuQuickBar
        Dim logo As String = IO.Path.Combine(Folder, "logo.png")
        Using bmp As New Drawing.Bitmap(8, 8)
            bmp.Save(logo)
        End Using
        Try
            Using frm As New DataPLAN.Forms.Options.frmOptions
                Member(frm, "txtFirmName").Text = "Rossi SpA"
                Member(frm, "chkQuickBar").Checked = Not quickBar
                frm.GetType().GetField("m_LogoFile", Flags).SetValue(frm, logo)
                Invoke(frm, "btnOK_Click")
                Assert.That(frm.DialogResult, [Is].EqualTo(DialogResult.OK))
            End Using
            Dim fm As New Setup.Firm.Item
            fm.Load()
            Assert.That(fm.Name, [Is].EqualTo("Rossi SpA"))
            Assert.That(IO.File.Exists(Setup.Firm.LogoPath), [Is].True)
            Assert.That(DataPLAN.Common.Configuration.MenuQuickBar, [Is].EqualTo(Not quickBar))
        Finally
            DataPLAN.Common.Configuration.MenuQuickBar = quickBar
        End Try
    End Sub

    <Test>
    Public Sub QuickBarWindowListsTheBarAndOffersTheOthers()
        OpenArchive("Alfa")
        Quick_Bar.AddNew(Security.Common.Entity_Options, "Opzioni")
        Assert.That(Quick_Bar.IsPresent(Security.Common.Entity_Options, Nothing), [Is].True)
        Using frm As New DataPLAN.Forms.Options.frmQuickBar
            Assert.That(CType(Member(frm, "DGW").DataSource, DataTable).Rows.Count, [Is].EqualTo(1))
            Dim offered As DataView = CType(Member(frm, "cmbEntity").DataSource, DataTable).DefaultView
            Assert.That(offered.Cast(Of DataRowView).Any(Function(r) r("Name").ToString = Security.Common.Entity_Options), [Is].False)
        End Using
        Quick_Bar.Delete(Security.Common.Entity_Options)
        Assert.That(Quick_Bar.IsPresent(Security.Common.Entity_Options, Nothing), [Is].False)
    End Sub

    <Test>
    Public Sub MenuQuickBarShowsOptionsAndSecurityOnTheBar()
        OpenArchive("Alfa")
        Quick_Bar.AddNew(Security.Common.Entity_Options, "Opzioni")
        Quick_Bar.AddNew(Security.Common.Entity_Security, "Sicurezza")
        Setup.Common.Library = New Library(Folder, GetType(DataPLAN_SDK.Common.ILibrary).ToString)
        Dim quickBar As Boolean = DataPLAN.Common.Configuration.MenuQuickBar
        DataPLAN.Common.Configuration.MenuQuickBar = True
        Try
            Using frm As New DataPLAN.Forms.frmMenuCompact
                frm.GetType().GetMethod("InitControl", Flags).Invoke(frm, Nothing)
                frm.GetType().GetMethod("LoadQuickBar", Flags).Invoke(frm, Nothing)
                Dim buttons As List(Of String) = CType(Member(frm, "tsQuickBar"), ToolStrip).Items.OfType(Of ToolStripButton).Select(Function(b) b.Text).ToList
                Assert.That(buttons, [Is].EqualTo(New String() {"&Opzioni", "&Sicurezza"}))
            End Using
        Finally
            DataPLAN.Common.Configuration.MenuQuickBar = quickBar
        End Try
    End Sub

    <Test>
    Public Sub FeatureOfAnotherTypeThanListHasNoValuesButton()
        OpenArchive("Alfa")
        Feature.AddNew("Colore", xPlanToolkit.Drawing.Format.Common.Value.List)
        Feature.AddNew("Peso", xPlanToolkit.Drawing.Format.Common.Value.Number)
        Using frm As New DataPLAN.Forms.Options.Feature.frmFeature
            frm.Show()
            Application.DoEvents()
            Dim grid As DataGridView = CType(Member(frm, "DGW"), DataGridView)
            Assert.That(grid.Rows.Count, [Is].EqualTo(2))
            Assert.That(Member(frm, "btnListValue").Enabled, [Is].True)
            grid.Rows(1).Selected = True
            Assert.That(Member(frm, "btnListValue").Enabled, [Is].False)
            Assert.That(Member(frm, "btnNew").Enabled, [Is].True)
        End Using
    End Sub

    <Test>
    Public Sub ATrashedFeatureLeavesTheList()
        OpenArchive("Alfa")
        Feature.AddNew("Colore", xPlanToolkit.Drawing.Format.Common.Value.List)
        Dim id As Long = CLng(Feature.GetList()(0)("Id"))
        Feature.Delete(CInt(id))
        Assert.That(Feature.GetList().Rows.Count, [Is].EqualTo(0))
        Assert.That(DataPLAN_SDK.Rules.Common.Trash.GetList().Rows.Count, [Is].EqualTo(1))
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
        Using frm As New DataPLAN.Forms.Options.Feature.frmFeature_List_Value(1)
            Dim values As DataTable = CType(Member(frm, "DGW").DataSource, DataTable)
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
            Dim banks As DataTable = CType(Member(frm, "DGW").DataSource, DataTable)
            Assert.That(banks.Rows.Cast(Of DataRow).Select(Function(r) r("Name").ToString), [Is].EqualTo(New String() {"Banca Tre"}))
        End Using
        Archives.Create("Beta")
        Archives.Load("Beta")
        Assert.That(Bank.GetList().Rows.Count, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub WithoutWritePermissionNewModifyDeleteAreDisabled()
        OpenArchive("Alfa")
        Security.Common.UserInfoCurrent = Nothing
        Using frm As New DataPLAN.Forms.Options.Feature.frmFeature
            Invoke(frm, "frm_Load")
            Assert.That(Member(frm, "btnNew").Enabled Or Member(frm, "btnModify").Enabled Or Member(frm, "btnDelete").Enabled, [Is].False)
        End Using
        Using frm As New DataPLAN_SDK.Forms.Options.Bank.frmDataPLAN_Bank
            Assert.That(Member(frm, "btnAdd").Enabled Or Member(frm, "btnModify").Enabled Or Member(frm, "btnDelete").Enabled, [Is].False)
        End Using
    End Sub
End Class
