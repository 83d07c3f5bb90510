Imports DataPLAN_SDK.Rules
Imports xPlanToolkit.Windows.Form.MessageBox

Namespace Forms.Options
''' <summary>
''' The program's options: firm name and logo, quick bar, maximized child windows, assistant,
''' backup folder and frequency, automatic login and character casing. OK saves them all and
''' returns DialogResult.OK; cancel leaves them as they were.
''' </summary>
Public Class frmOptions

    ' The image file chosen for the logo; it is copied to Firm.LogoPath only on OK.
    Private m_LogoFile As String

    ''' <summary>
    ''' Fill runs right after InitializeComponent, because it writes to the designer's controls and
    ''' so needs them to exist.
    ''' </summary>
    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        Fill()
    End Sub

    Private Sub Fill()
        ' One Try covers every step, so a failure shows the error and leaves all the later
        ' controls at their designer values.
        Try
            ' The firm and the quick bar belong to the open archive.
            Dim archive As Boolean = Archives.CheckArchive
            ' gbFirm.Enabled also tells btnOK_Click whether to save the firm, so without an open
            ' archive the firm is neither read nor written.
            gbFirm.Enabled = archive
            btnQuickBar.Enabled = archive
            If archive Then
                Dim fm As New Setup.Firm.Item
                fm.Load()
                txtFirmName.Text = fm.Name
                ' Read into memory, so the file stays free to be replaced on OK.
                If IO.File.Exists(Setup.Firm.LogoPath) Then picLogo.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(Setup.Firm.LogoPath)))
            End If

            chkQuickBar.Checked = Common.Configuration.MenuQuickBar
            chkMaximizedChilds.Checked = Common.Configuration.MenuMaximizedChilds
            chkAssistant.Checked = Common.Configuration.MenuAssistant
            txtBackupPath.Text = Common.Configuration.BackupPath
            ' The combo items follow the order of FrequencyType and CharacterCasing values.
            cmbBackupFrequency.SelectedIndex = CInt(Common.Configuration.BackupFrequecyType)

            ' The user list comes from the security rules; its Id and Username columns feed the
            ' combo below.
            Dim users As DataPLAN_SDK.Data.Security.Security_UserDataTable = DataPLAN_SDK.Rules.Security.Security_User.GetList()
            cmbAutoUser.DisplayMember = "Username"
            cmbAutoUser.ValueMember = "Id"
            ' DisplayMember and ValueMember are set before DataSource so the binding uses them
            ' from the start, and FindByValue reads ValueMember to compare items.
            cmbAutoUser.DataSource = users
            ' The stored id is matched as text, so id 3 becomes "3" and matches the row whose Id
            ' reads "3"; with no match, the combo keeps the selection the binding gave it.
            xPlanToolkit.Windows.ControlUtility.ComboBox.FindByValue(cmbAutoUser, CStr(Common.Configuration.autoIdUserLogin))
            ' CheckedChanged runs only if this changes the box's value, and then enables or
            ' disables the user and password fields.
            chkAutoLogin.Checked = Common.Configuration.autoLogin
            txtAutoPwd.Text = Common.Configuration.autoPwdLogin
            cmbCharacterCasing.SelectedIndex = CInt(Setting.Common.CharacterCasing)
        Catch ex As Exception
            Dialog.Show(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The user and password are kept and saved even while disabled; only their editing follows the
    ''' box.
    ''' </summary>
    Private Sub chkAutoLogin_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoLogin.CheckedChanged
        cmbAutoUser.Enabled = chkAutoLogin.Checked
        txtAutoPwd.Enabled = chkAutoLogin.Checked
    End Sub

    Private Sub btnLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLogo.Click
        Using dlg As New OpenFileDialog
            dlg.Title = "Logo aziendale"
            dlg.Filter = "Immagini|*.png;*.jpg;*.jpeg;*.bmp;*.gif"
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                m_LogoFile = dlg.FileName
                picLogo.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(m_LogoFile)))
            End If
        End Using
    End Sub

    Private Sub btnQuickBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuickBar.Click
        Using frm As New frmQuickBar
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btnBackupPath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBackupPath.Click
        Using dlg As New FolderBrowserDialog
            dlg.SelectedPath = txtBackupPath.Text
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then txtBackupPath.Text = dlg.SelectedPath
        End Using
    End Sub

    ''' <summary>
    ''' DialogResult is set only after every value is written, so an exception shows the error and
    ''' this handler sets no result.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If gbFirm.Enabled Then
                Dim fm As New Setup.Firm.Item
                fm.Name = txtFirmName.Text
                fm.Save()
                ' The firm name is saved before the copy, so a failing copy still keeps the new
                ' name; the copy replaces any existing logo.
                If Not String.IsNullOrEmpty(m_LogoFile) Then IO.File.Copy(m_LogoFile, Setup.Firm.LogoPath, True)
            End If

            Common.Configuration.MenuQuickBar = chkQuickBar.Checked
            Common.Configuration.MenuMaximizedChilds = chkMaximizedChilds.Checked
            Common.Configuration.MenuAssistant = chkAssistant.Checked
            Common.Configuration.BackupPath = txtBackupPath.Text
            ' The list index is cast straight back to the enum, so index 2 stores the value 2; the
            ' items must stay in enum order.
            Common.Configuration.BackupFrequecyType = CType(cmbBackupFrequency.SelectedIndex, BackUp.FrequencyType)
            Common.Configuration.autoLogin = chkAutoLogin.Checked
            ' With no user selected, SelectedValue is Nothing and the previously stored id is
            ' kept.
            If Not IsNothing(cmbAutoUser.SelectedValue) Then Common.Configuration.autoIdUserLogin = CInt(cmbAutoUser.SelectedValue)
            Common.Configuration.autoPwdLogin = txtAutoPwd.Text
            Setting.Common.CharacterCasing = CType(cmbCharacterCasing.SelectedIndex, CharacterCasing)

            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Dialog.Show(ex)
        Finally
            ' Finally restores the cursor whether the save succeeded or failed.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
End Namespace
