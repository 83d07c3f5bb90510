Namespace Forms.Options
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits DataPLAN_SDK.Forms.frmBase

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents gbFirm As System.Windows.Forms.GroupBox
    Friend WithEvents lblFirmName As System.Windows.Forms.Label
    Friend WithEvents txtFirmName As System.Windows.Forms.TextBox
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnLogo As DataPLAN_SDK.Controls.Button
    Friend WithEvents gbMenu As System.Windows.Forms.GroupBox
    Friend WithEvents chkQuickBar As System.Windows.Forms.CheckBox
    Friend WithEvents btnQuickBar As DataPLAN_SDK.Controls.Button
    Friend WithEvents chkMaximizedChilds As System.Windows.Forms.CheckBox
    Friend WithEvents chkAssistant As System.Windows.Forms.CheckBox
    Friend WithEvents gbBackup As System.Windows.Forms.GroupBox
    Friend WithEvents lblBackupPath As System.Windows.Forms.Label
    Friend WithEvents txtBackupPath As System.Windows.Forms.TextBox
    Friend WithEvents btnBackupPath As DataPLAN_SDK.Controls.Button
    Friend WithEvents lblBackupFrequency As System.Windows.Forms.Label
    Friend WithEvents cmbBackupFrequency As System.Windows.Forms.ComboBox
    Friend WithEvents gbLogin As System.Windows.Forms.GroupBox
    Friend WithEvents chkAutoLogin As System.Windows.Forms.CheckBox
    Friend WithEvents lblAutoUser As System.Windows.Forms.Label
    Friend WithEvents cmbAutoUser As System.Windows.Forms.ComboBox
    Friend WithEvents lblAutoPwd As System.Windows.Forms.Label
    Friend WithEvents txtAutoPwd As System.Windows.Forms.TextBox
    Friend WithEvents lblCharacterCasing As System.Windows.Forms.Label
    Friend WithEvents cmbCharacterCasing As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnOK As DataPLAN_SDK.Controls.Button
    Friend WithEvents btnCancel As DataPLAN_SDK.Controls.Button

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbFirm = New System.Windows.Forms.GroupBox()
        Me.lblFirmName = New System.Windows.Forms.Label()
        Me.txtFirmName = New System.Windows.Forms.TextBox()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.btnLogo = New DataPLAN_SDK.Controls.Button()
        Me.gbMenu = New System.Windows.Forms.GroupBox()
        Me.chkQuickBar = New System.Windows.Forms.CheckBox()
        Me.btnQuickBar = New DataPLAN_SDK.Controls.Button()
        Me.chkMaximizedChilds = New System.Windows.Forms.CheckBox()
        Me.chkAssistant = New System.Windows.Forms.CheckBox()
        Me.gbBackup = New System.Windows.Forms.GroupBox()
        Me.lblBackupPath = New System.Windows.Forms.Label()
        Me.txtBackupPath = New System.Windows.Forms.TextBox()
        Me.btnBackupPath = New DataPLAN_SDK.Controls.Button()
        Me.lblBackupFrequency = New System.Windows.Forms.Label()
        Me.cmbBackupFrequency = New System.Windows.Forms.ComboBox()
        Me.gbLogin = New System.Windows.Forms.GroupBox()
        Me.chkAutoLogin = New System.Windows.Forms.CheckBox()
        Me.lblAutoUser = New System.Windows.Forms.Label()
        Me.cmbAutoUser = New System.Windows.Forms.ComboBox()
        Me.lblAutoPwd = New System.Windows.Forms.Label()
        Me.txtAutoPwd = New System.Windows.Forms.TextBox()
        Me.lblCharacterCasing = New System.Windows.Forms.Label()
        Me.cmbCharacterCasing = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnOK = New DataPLAN_SDK.Controls.Button()
        Me.btnCancel = New DataPLAN_SDK.Controls.Button()
        Me.gbFirm.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbMenu.SuspendLayout()
        Me.gbBackup.SuspendLayout()
        Me.gbLogin.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbFirm
        '
        Me.gbFirm.Controls.Add(Me.lblFirmName)
        Me.gbFirm.Controls.Add(Me.txtFirmName)
        Me.gbFirm.Controls.Add(Me.picLogo)
        Me.gbFirm.Controls.Add(Me.btnLogo)
        Me.gbFirm.Location = New System.Drawing.Point(12, 8)
        Me.gbFirm.Name = "gbFirm"
        Me.gbFirm.Size = New System.Drawing.Size(436, 96)
        Me.gbFirm.TabIndex = 0
        Me.gbFirm.TabStop = False
        Me.gbFirm.Text = "Azienda"
        '
        'lblFirmName
        '
        Me.lblFirmName.AutoSize = True
        Me.lblFirmName.Location = New System.Drawing.Point(10, 24)
        Me.lblFirmName.Name = "lblFirmName"
        Me.lblFirmName.Text = "Nome:"
        '
        'txtFirmName
        '
        Me.txtFirmName.Location = New System.Drawing.Point(80, 21)
        Me.txtFirmName.Name = "txtFirmName"
        Me.txtFirmName.Size = New System.Drawing.Size(250, 20)
        Me.txtFirmName.TabIndex = 1
        '
        'picLogo
        '
        Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLogo.Location = New System.Drawing.Point(346, 16)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(72, 72)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLogo.TabStop = False
        '
        'btnLogo
        '
        Me.btnLogo.Location = New System.Drawing.Point(80, 52)
        Me.btnLogo.Name = "btnLogo"
        Me.btnLogo.Size = New System.Drawing.Size(123, 23)
        Me.btnLogo.TabIndex = 2
        Me.btnLogo.Text = "&Logo..."
        Me.btnLogo.UseVisualStyleBackColor = True
        '
        'gbMenu
        '
        Me.gbMenu.Controls.Add(Me.chkQuickBar)
        Me.gbMenu.Controls.Add(Me.btnQuickBar)
        Me.gbMenu.Controls.Add(Me.chkMaximizedChilds)
        Me.gbMenu.Controls.Add(Me.chkAssistant)
        Me.gbMenu.Location = New System.Drawing.Point(12, 110)
        Me.gbMenu.Name = "gbMenu"
        Me.gbMenu.Size = New System.Drawing.Size(436, 100)
        Me.gbMenu.TabIndex = 3
        Me.gbMenu.TabStop = False
        Me.gbMenu.Text = "Menu"
        '
        'chkQuickBar
        '
        Me.chkQuickBar.AutoSize = True
        Me.chkQuickBar.Location = New System.Drawing.Point(12, 22)
        Me.chkQuickBar.Name = "chkQuickBar"
        Me.chkQuickBar.TabIndex = 4
        Me.chkQuickBar.Text = "Barra di accesso rapido"
        '
        'btnQuickBar
        '
        Me.btnQuickBar.Location = New System.Drawing.Point(250, 18)
        Me.btnQuickBar.Name = "btnQuickBar"
        Me.btnQuickBar.Size = New System.Drawing.Size(168, 23)
        Me.btnQuickBar.TabIndex = 5
        Me.btnQuickBar.Text = "&Barra di accesso rapido..."
        Me.btnQuickBar.UseVisualStyleBackColor = True
        '
        'chkMaximizedChilds
        '
        Me.chkMaximizedChilds.AutoSize = True
        Me.chkMaximizedChilds.Location = New System.Drawing.Point(12, 48)
        Me.chkMaximizedChilds.Name = "chkMaximizedChilds"
        Me.chkMaximizedChilds.TabIndex = 6
        Me.chkMaximizedChilds.Text = "Finestre ingrandite"
        '
        'chkAssistant
        '
        Me.chkAssistant.AutoSize = True
        Me.chkAssistant.Location = New System.Drawing.Point(12, 74)
        Me.chkAssistant.Name = "chkAssistant"
        Me.chkAssistant.TabIndex = 7
        Me.chkAssistant.Text = "Assistente"
        '
        'gbBackup
        '
        Me.gbBackup.Controls.Add(Me.lblBackupPath)
        Me.gbBackup.Controls.Add(Me.txtBackupPath)
        Me.gbBackup.Controls.Add(Me.btnBackupPath)
        Me.gbBackup.Controls.Add(Me.lblBackupFrequency)
        Me.gbBackup.Controls.Add(Me.cmbBackupFrequency)
        Me.gbBackup.Location = New System.Drawing.Point(12, 216)
        Me.gbBackup.Name = "gbBackup"
        Me.gbBackup.Size = New System.Drawing.Size(436, 80)
        Me.gbBackup.TabIndex = 8
        Me.gbBackup.TabStop = False
        Me.gbBackup.Text = "Copia di riserva"
        '
        'lblBackupPath
        '
        Me.lblBackupPath.AutoSize = True
        Me.lblBackupPath.Location = New System.Drawing.Point(10, 24)
        Me.lblBackupPath.Name = "lblBackupPath"
        Me.lblBackupPath.Text = "Cartella:"
        '
        'txtBackupPath
        '
        Me.txtBackupPath.Location = New System.Drawing.Point(80, 21)
        Me.txtBackupPath.Name = "txtBackupPath"
        Me.txtBackupPath.Size = New System.Drawing.Size(306, 20)
        Me.txtBackupPath.TabIndex = 9
        '
        'btnBackupPath
        '
        Me.btnBackupPath.Location = New System.Drawing.Point(392, 19)
        Me.btnBackupPath.Name = "btnBackupPath"
        Me.btnBackupPath.Size = New System.Drawing.Size(30, 23)
        Me.btnBackupPath.TabIndex = 10
        Me.btnBackupPath.Text = "..."
        Me.btnBackupPath.UseVisualStyleBackColor = True
        '
        'lblBackupFrequency
        '
        Me.lblBackupFrequency.AutoSize = True
        Me.lblBackupFrequency.Location = New System.Drawing.Point(10, 51)
        Me.lblBackupFrequency.Name = "lblBackupFrequency"
        Me.lblBackupFrequency.Text = "Frequenza:"
        '
        'cmbBackupFrequency
        '
        Me.cmbBackupFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBackupFrequency.Items.AddRange(New Object() {"Nessuna", "Giornaliera", "Settimanale", "Mensile"})
        Me.cmbBackupFrequency.Location = New System.Drawing.Point(80, 48)
        Me.cmbBackupFrequency.Name = "cmbBackupFrequency"
        Me.cmbBackupFrequency.Size = New System.Drawing.Size(150, 21)
        Me.cmbBackupFrequency.TabIndex = 11
        '
        'gbLogin
        '
        Me.gbLogin.Controls.Add(Me.chkAutoLogin)
        Me.gbLogin.Controls.Add(Me.lblAutoUser)
        Me.gbLogin.Controls.Add(Me.cmbAutoUser)
        Me.gbLogin.Controls.Add(Me.lblAutoPwd)
        Me.gbLogin.Controls.Add(Me.txtAutoPwd)
        Me.gbLogin.Location = New System.Drawing.Point(12, 302)
        Me.gbLogin.Name = "gbLogin"
        Me.gbLogin.Size = New System.Drawing.Size(436, 80)
        Me.gbLogin.TabIndex = 12
        Me.gbLogin.TabStop = False
        Me.gbLogin.Text = "Accesso"
        '
        'chkAutoLogin
        '
        Me.chkAutoLogin.AutoSize = True
        Me.chkAutoLogin.Location = New System.Drawing.Point(12, 22)
        Me.chkAutoLogin.Name = "chkAutoLogin"
        Me.chkAutoLogin.TabIndex = 13
        Me.chkAutoLogin.Text = "Accesso automatico"
        '
        'lblAutoUser
        '
        Me.lblAutoUser.AutoSize = True
        Me.lblAutoUser.Location = New System.Drawing.Point(10, 51)
        Me.lblAutoUser.Name = "lblAutoUser"
        Me.lblAutoUser.Text = "Utente:"
        '
        'cmbAutoUser
        '
        Me.cmbAutoUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutoUser.Location = New System.Drawing.Point(80, 48)
        Me.cmbAutoUser.Name = "cmbAutoUser"
        Me.cmbAutoUser.Size = New System.Drawing.Size(150, 21)
        Me.cmbAutoUser.TabIndex = 14
        '
        'lblAutoPwd
        '
        Me.lblAutoPwd.AutoSize = True
        Me.lblAutoPwd.Location = New System.Drawing.Point(240, 51)
        Me.lblAutoPwd.Name = "lblAutoPwd"
        Me.lblAutoPwd.Text = "Password:"
        '
        'txtAutoPwd
        '
        Me.txtAutoPwd.Location = New System.Drawing.Point(300, 48)
        Me.txtAutoPwd.Name = "txtAutoPwd"
        Me.txtAutoPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtAutoPwd.Size = New System.Drawing.Size(122, 20)
        Me.txtAutoPwd.TabIndex = 15
        '
        'lblCharacterCasing
        '
        Me.lblCharacterCasing.AutoSize = True
        Me.lblCharacterCasing.Location = New System.Drawing.Point(22, 395)
        Me.lblCharacterCasing.Name = "lblCharacterCasing"
        Me.lblCharacterCasing.Text = "Testo:"
        '
        'cmbCharacterCasing
        '
        Me.cmbCharacterCasing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCharacterCasing.Items.AddRange(New Object() {"Normale", "Maiuscolo", "Minuscolo"})
        Me.cmbCharacterCasing.Location = New System.Drawing.Point(92, 392)
        Me.cmbCharacterCasing.Name = "cmbCharacterCasing"
        Me.cmbCharacterCasing.Size = New System.Drawing.Size(150, 21)
        Me.cmbCharacterCasing.TabIndex = 16
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 424)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(460, 30)
        Me.Panel1.TabIndex = 17
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = Global.DataPLAN.My.Resources.Resources.OK
        Me.btnOK.Location = New System.Drawing.Point(196, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(123, 23)
        Me.btnOK.TabIndex = 18
        Me.btnOK.Text = "&OK"
        Me.btnOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = Global.DataPLAN.My.Resources.Resources.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(325, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(123, 23)
        Me.btnCancel.TabIndex = 19
        Me.btnCancel.Text = "&Annulla"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Lavender
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(460, 454)
        Me.Controls.Add(Me.gbFirm)
        Me.Controls.Add(Me.gbMenu)
        Me.Controls.Add(Me.gbBackup)
        Me.Controls.Add(Me.gbLogin)
        Me.Controls.Add(Me.lblCharacterCasing)
        Me.Controls.Add(Me.cmbCharacterCasing)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Opzioni"
        Me.gbFirm.ResumeLayout(False)
        Me.gbFirm.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbMenu.ResumeLayout(False)
        Me.gbMenu.PerformLayout()
        Me.gbBackup.ResumeLayout(False)
        Me.gbBackup.PerformLayout()
        Me.gbLogin.ResumeLayout(False)
        Me.gbLogin.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
