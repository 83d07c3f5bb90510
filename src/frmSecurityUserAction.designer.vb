<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSecurityUserAction
    Inherits DataPLAN_SDK.Forms.frmBase

    'Form override dispose to clean up component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSecurityUserAction))
        Me.cmbSecurityUser = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbHistoryDateFrom = New System.Windows.Forms.DateTimePicker
        Me.DGW = New System.Windows.Forms.DataGridView
        Me.IdDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnImage = New System.Windows.Forms.DataGridViewImageColumn
        Me.HistoryAction = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Utente = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGW_EntityNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.EntityDescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGW_SubEntityTypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SubEntityDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IsTrashed = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.contextDGV = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnModify = New System.Windows.Forms.ToolStripMenuItem
        Me.btnDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.tsMain = New DataPLAN_SDK.Controls.ToolStrip
        Me.btnList = New System.Windows.Forms.ToolStripButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbHistoryDateTo = New System.Windows.Forms.DateTimePicker
        Me.chkUsername = New System.Windows.Forms.CheckBox
        CType(Me.DGW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contextDGV.SuspendLayout()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbSecurityUser
        '
        Me.cmbSecurityUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSecurityUser.FormattingEnabled = True
        Me.cmbSecurityUser.Location = New System.Drawing.Point(95, 28)
        Me.cmbSecurityUser.Name = "cmbSecurityUser"
        Me.cmbSecurityUser.Size = New System.Drawing.Size(135, 21)
        Me.cmbSecurityUser.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(236, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Data da:"
        '
        'cmbHistoryDateFrom
        '
        Me.cmbHistoryDateFrom.Location = New System.Drawing.Point(290, 29)
        Me.cmbHistoryDateFrom.Name = "cmbHistoryDateFrom"
        Me.cmbHistoryDateFrom.Size = New System.Drawing.Size(200, 20)
        Me.cmbHistoryDateFrom.TabIndex = 3
        '
        'DGW
        '
        Me.DGW.AllowUserToAddRows = False
        Me.DGW.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DGW.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGW.AutoGenerateColumns = False
        Me.DGW.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.DGW.BackgroundColor = System.Drawing.Color.White
        Me.DGW.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGW.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdDataGridViewTextBoxColumn, Me.ColumnImage, Me.HistoryAction, Me.Utente, Me.Data, Me.DGW_EntityNameColumn, Me.EntityDescriptionDataGridViewTextBoxColumn, Me.DGW_SubEntityTypeColumn, Me.SubEntityDescription, Me.ColumnName, Me.IsTrashed})
        Me.DGW.ContextMenuStrip = Me.contextDGV
        Me.DGW.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DGW.DataSource = Me.BindingSource
        Me.DGW.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DGW.GridColor = System.Drawing.SystemColors.Control
        Me.DGW.Location = New System.Drawing.Point(0, 55)
        Me.DGW.Name = "DGW"
        Me.DGW.ReadOnly = True
        Me.DGW.RowHeadersVisible = False
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGW.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DGW.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGW.ShowCellErrors = False
        Me.DGW.ShowCellToolTips = False
        Me.DGW.ShowEditingIcon = False
        Me.DGW.ShowRowErrors = False
        Me.DGW.Size = New System.Drawing.Size(926, 386)
        Me.DGW.TabIndex = 6
        '
        'IdDataGridViewTextBoxColumn
        '
        Me.IdDataGridViewTextBoxColumn.DataPropertyName = "Id"
        Me.IdDataGridViewTextBoxColumn.HeaderText = "Id"
        Me.IdDataGridViewTextBoxColumn.Name = "IdDataGridViewTextBoxColumn"
        Me.IdDataGridViewTextBoxColumn.ReadOnly = True
        Me.IdDataGridViewTextBoxColumn.Visible = False
        '
        'ColumnImage
        '
        Me.ColumnImage.DataPropertyName = "Image"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.NullValue = Global.DataPLAN.My.Resources.Resources.trash_empty
        Me.ColumnImage.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColumnImage.HeaderText = ""
        Me.ColumnImage.Name = "ColumnImage"
        Me.ColumnImage.ReadOnly = True
        Me.ColumnImage.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColumnImage.Width = 20
        '
        'HistoryAction
        '
        Me.HistoryAction.DataPropertyName = "HistoryAction"
        Me.HistoryAction.HeaderText = "Azione"
        Me.HistoryAction.Name = "HistoryAction"
        Me.HistoryAction.ReadOnly = True
        '
        'Utente
        '
        Me.Utente.DataPropertyName = "HistoryUser"
        Me.Utente.HeaderText = "Utente"
        Me.Utente.Name = "Utente"
        Me.Utente.ReadOnly = True
        '
        'Data
        '
        Me.Data.DataPropertyName = "HistoryDate"
        Me.Data.HeaderText = "Data"
        Me.Data.Name = "Data"
        Me.Data.ReadOnly = True
        Me.Data.Width = 110
        '
        'DGW_EntityNameColumn
        '
        Me.DGW_EntityNameColumn.DataPropertyName = "EntityName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGW_EntityNameColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGW_EntityNameColumn.HeaderText = "EntityName"
        Me.DGW_EntityNameColumn.Name = "DGW_EntityNameColumn"
        Me.DGW_EntityNameColumn.ReadOnly = True
        Me.DGW_EntityNameColumn.Visible = False
        Me.DGW_EntityNameColumn.Width = 80
        '
        'EntityDescriptionDataGridViewTextBoxColumn
        '
        Me.EntityDescriptionDataGridViewTextBoxColumn.DataPropertyName = "EntityDescription"
        Me.EntityDescriptionDataGridViewTextBoxColumn.HeaderText = "Origine"
        Me.EntityDescriptionDataGridViewTextBoxColumn.Name = "EntityDescriptionDataGridViewTextBoxColumn"
        Me.EntityDescriptionDataGridViewTextBoxColumn.ReadOnly = True
        Me.EntityDescriptionDataGridViewTextBoxColumn.Width = 180
        '
        'DGW_SubEntityTypeColumn
        '
        Me.DGW_SubEntityTypeColumn.DataPropertyName = "SubEntityType"
        DataGridViewCellStyle5.NullValue = "-1"
        Me.DGW_SubEntityTypeColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGW_SubEntityTypeColumn.HeaderText = "SubEntityType"
        Me.DGW_SubEntityTypeColumn.Name = "DGW_SubEntityTypeColumn"
        Me.DGW_SubEntityTypeColumn.ReadOnly = True
        Me.DGW_SubEntityTypeColumn.Visible = False
        '
        'SubEntityDescription
        '
        Me.SubEntityDescription.DataPropertyName = "SubEntityDescription"
        Me.SubEntityDescription.HeaderText = "Tipo"
        Me.SubEntityDescription.Name = "SubEntityDescription"
        Me.SubEntityDescription.ReadOnly = True
        '
        'ColumnName
        '
        Me.ColumnName.DataPropertyName = "Name"
        Me.ColumnName.HeaderText = "Nome"
        Me.ColumnName.Name = "ColumnName"
        Me.ColumnName.ReadOnly = True
        Me.ColumnName.Width = 230
        '
        'IsTrashed
        '
        Me.IsTrashed.DataPropertyName = "IsTrashed"
        Me.IsTrashed.HeaderText = "Cestinato"
        Me.IsTrashed.Name = "IsTrashed"
        Me.IsTrashed.ReadOnly = True
        Me.IsTrashed.Width = 60
        '
        'contextDGV
        '
        Me.contextDGV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnModify, Me.btnDelete})
        Me.contextDGV.Name = "contextGV"
        Me.contextDGV.Size = New System.Drawing.Size(122, 48)
        '
        'btnModify
        '
        Me.btnModify.Image = My.Resources.Resources.Edit
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(121, 22)
        Me.btnModify.Text = "Modifica"
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.delete
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(121, 22)
        Me.btnDelete.Text = "Elimina"
        '
        'BindingSource
        '
        Me.BindingSource.DataMember = "Security_UserAction"
        Me.BindingSource.DataSource = GetType(DataPLAN_SDK.Data.Security)
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnList})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(926, 25)
        Me.tsMain.TabIndex = 7
        Me.tsMain.Text = "ToolStrip1"
        '
        'btnList
        '
        Me.btnList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnList.Image = My.Resources.Resources.search
        Me.btnList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnList.Name = "btnList"
        Me.btnList.Size = New System.Drawing.Size(23, 22)
        Me.btnList.Text = "ToolStripButton1"
        Me.btnList.ToolTipText = "Aggiorna (F5)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(496, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "a:"
        '
        'cmbHistoryDateTo
        '
        Me.cmbHistoryDateTo.Location = New System.Drawing.Point(518, 29)
        Me.cmbHistoryDateTo.Name = "cmbHistoryDateTo"
        Me.cmbHistoryDateTo.Size = New System.Drawing.Size(200, 20)
        Me.cmbHistoryDateTo.TabIndex = 5
        '
        'chkUsername
        '
        Me.chkUsername.AutoSize = True
        Me.chkUsername.Checked = True
        Me.chkUsername.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUsername.Location = New System.Drawing.Point(12, 30)
        Me.chkUsername.Name = "chkUsername"
        Me.chkUsername.Size = New System.Drawing.Size(77, 17)
        Me.chkUsername.TabIndex = 0
        Me.chkUsername.Text = "Username:"
        Me.chkUsername.UseVisualStyleBackColor = True
        '
        'frmSecurityUserAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(926, 441)
        Me.Controls.Add(Me.chkUsername)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbHistoryDateTo)
        Me.Controls.Add(Me.DGW)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbHistoryDateFrom)
        Me.Controls.Add(Me.cmbSecurityUser)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSecurityUserAction"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Azioni utente"
        CType(Me.DGW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contextDGV.ResumeLayout(False)
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbSecurityUser As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbHistoryDateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents DGW As System.Windows.Forms.DataGridView
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents contextDGV As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnModify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents btnList As System.Windows.Forms.ToolStripButton
    Friend WithEvents IdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnImage As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents HistoryAction As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Utente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGW_EntityNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EntityDescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGW_SubEntityTypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SubEntityDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsTrashed As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbHistoryDateTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkUsername As System.Windows.Forms.CheckBox
End Class
