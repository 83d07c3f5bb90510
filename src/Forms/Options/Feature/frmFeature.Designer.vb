Namespace Forms.Options.Feature
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeature
    Inherits DataPLAN_SDK.Forms.frmBase

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFeature))
        Me.tsMain = New DataPLAN_SDK.Controls.ToolStrip
        Me.btnNew = New System.Windows.Forms.ToolStripButton
        Me.btnModify = New System.Windows.Forms.ToolStripButton
        Me.btnDelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnList = New System.Windows.Forms.ToolStripButton
        Me.btnListValue = New System.Windows.Forms.ToolStripButton
        Me.BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DGW = New System.Windows.Forms.DataGridView
        Me.IdDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnImage = New System.Windows.Forms.DataGridViewImageColumn
        Me.DescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IdTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tsMain.SuspendLayout()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNew, Me.btnModify, Me.btnDelete, Me.ToolStripSeparator1, Me.btnList, Me.btnListValue})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(558, 25)
        Me.tsMain.TabIndex = 3
        Me.tsMain.Text = "ToolStrip1"
        '
        'btnNew
        '
        Me.btnNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNew.Image = My.Resources.Resources.Add
        Me.btnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(23, 22)
        Me.btnNew.Text = "ToolStripButton1"
        Me.btnNew.ToolTipText = "Nuovo (F3)"
        '
        'btnModify
        '
        Me.btnModify.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnModify.Image = My.Resources.Resources.Edit
        Me.btnModify.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(23, 22)
        Me.btnModify.ToolTipText = "Modifica una riga (F2)"
        '
        'btnDelete
        '
        Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelete.Image = My.Resources.Resources.delete
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(23, 22)
        Me.btnDelete.ToolTipText = "Elimina una riga"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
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
        'btnListValue
        '
        Me.btnListValue.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnListValue.Enabled = False
        Me.btnListValue.Image = My.Resources.Resources.note
        Me.btnListValue.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnListValue.Name = "btnListValue"
        Me.btnListValue.Size = New System.Drawing.Size(23, 22)
        Me.btnListValue.ToolTipText = "Dettagli"
        '
        'BindingSource
        '
        Me.BindingSource.DataMember = "Feature"
        Me.BindingSource.DataSource = GetType(DataPLAN_SDK.Data.Setting)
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
        Me.DGW.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdDataGridViewTextBoxColumn, Me.ColumnImage, Me.DescriptionDataGridViewTextBoxColumn, Me.IdTypeDataGridViewTextBoxColumn, Me.TypeDataGridViewTextBoxColumn})
        Me.DGW.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DGW.DataSource = Me.BindingSource
        Me.DGW.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGW.GridColor = System.Drawing.SystemColors.Control
        Me.DGW.Location = New System.Drawing.Point(0, 25)
        Me.DGW.MultiSelect = False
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
        Me.DGW.Size = New System.Drawing.Size(558, 374)
        Me.DGW.TabIndex = 4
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
        Me.ColumnImage.HeaderText = ""
        Me.ColumnImage.Image = My.Resources.Resources.objects
        Me.ColumnImage.Name = "ColumnImage"
        Me.ColumnImage.ReadOnly = True
        Me.ColumnImage.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColumnImage.Width = 20
        '
        'DescriptionDataGridViewTextBoxColumn
        '
        Me.DescriptionDataGridViewTextBoxColumn.DataPropertyName = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.HeaderText = "Descrizione"
        Me.DescriptionDataGridViewTextBoxColumn.Name = "DescriptionDataGridViewTextBoxColumn"
        Me.DescriptionDataGridViewTextBoxColumn.ReadOnly = True
        Me.DescriptionDataGridViewTextBoxColumn.Width = 300
        '
        'IdTypeDataGridViewTextBoxColumn
        '
        Me.IdTypeDataGridViewTextBoxColumn.DataPropertyName = "IdType"
        Me.IdTypeDataGridViewTextBoxColumn.HeaderText = "IdType"
        Me.IdTypeDataGridViewTextBoxColumn.Name = "IdTypeDataGridViewTextBoxColumn"
        Me.IdTypeDataGridViewTextBoxColumn.ReadOnly = True
        Me.IdTypeDataGridViewTextBoxColumn.Visible = False
        '
        'TypeDataGridViewTextBoxColumn
        '
        Me.TypeDataGridViewTextBoxColumn.DataPropertyName = "Type"
        Me.TypeDataGridViewTextBoxColumn.HeaderText = "Tipo"
        Me.TypeDataGridViewTextBoxColumn.Name = "TypeDataGridViewTextBoxColumn"
        Me.TypeDataGridViewTextBoxColumn.ReadOnly = True
        Me.TypeDataGridViewTextBoxColumn.Width = 200
        '
        'frmFeature
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(558, 399)
        Me.Controls.Add(Me.DGW)
        Me.Controls.Add(Me.tsMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmFeature"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Caratteristiche comuni"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnModify As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnList As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnListValue As System.Windows.Forms.ToolStripButton
    Friend WithEvents DGW As System.Windows.Forms.DataGridView
    Friend WithEvents IdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnImage As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
