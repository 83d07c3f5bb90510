Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLibraryLoaded
    Inherits DataPLAN_SDK.Forms.frmBase

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLibraryLoaded))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lvLibrary = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnActive = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnExportContext = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnImportContext = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.btnExport = New DataPLAN_SDK.Controls.Button()
        Me.SaveFileDialogExport = New System.Windows.Forms.SaveFileDialog()
        Me.btnImport = New DataPLAN_SDK.Controls.Button()
        Me.OpenFileDialogImport = New System.Windows.Forms.OpenFileDialog()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.lvContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(174, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Entità installate in questo computer:"
        '
        'lvLibrary
        '
        Me.lvLibrary.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvLibrary.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvLibrary.ContextMenuStrip = Me.lvContextMenu
        Me.lvLibrary.FullRowSelect = True
        Me.lvLibrary.GridLines = True
        Me.lvLibrary.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvLibrary.Location = New System.Drawing.Point(12, 25)
        Me.lvLibrary.MultiSelect = False
        Me.lvLibrary.Name = "lvLibrary"
        Me.lvLibrary.Size = New System.Drawing.Size(603, 266)
        Me.lvLibrary.SmallImageList = Me.imgList
        Me.lvLibrary.TabIndex = 1
        Me.lvLibrary.UseCompatibleStateImageBehavior = False
        Me.lvLibrary.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Nome"
        Me.ColumnHeader1.Width = 326
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Licenza"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 107
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Versione"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Ver. Database"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 81
        '
        'lvContextMenu
        '
        Me.lvContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnActive, Me.ToolStripSeparator2, Me.btnExportContext, Me.btnImportContext})
        Me.lvContextMenu.Name = "ContextMenuList"
        Me.lvContextMenu.Size = New System.Drawing.Size(117, 76)
        '
        'btnActive
        '
        Me.btnActive.Image = My.Resources.Resources.install
        Me.btnActive.Name = "btnActive"
        Me.btnActive.Size = New System.Drawing.Size(116, 22)
        Me.btnActive.Text = "Attiva"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(113, 6)
        '
        'btnExportContext
        '
        Me.btnExportContext.Image = My.Resources.Resources.Export
        Me.btnExportContext.Name = "btnExportContext"
        Me.btnExportContext.Size = New System.Drawing.Size(116, 22)
        Me.btnExportContext.Text = "Esporta"
        '
        'btnImportContext
        '
        Me.btnImportContext.Image = My.Resources.Resources.Import
        Me.btnImportContext.Name = "btnImportContext"
        Me.btnImportContext.Size = New System.Drawing.Size(116, 22)
        Me.btnImportContext.Text = "Importa"
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "install.png")
        Me.imgList.Images.SetKeyName(1, "uninstall.png")
        '
        'btnExport
        '
        Me.btnExport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExport.Image = My.Resources.Resources.Export
        Me.btnExport.Location = New System.Drawing.Point(235, 297)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(75, 23)
        Me.btnExport.TabIndex = 2
        Me.btnExport.Text = "Esporta"
        Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'SaveFileDialogExport
        '
        Me.SaveFileDialogExport.AddExtension = False
        Me.SaveFileDialogExport.FileName = "LibraryLoaded"
        Me.SaveFileDialogExport.Filter = "File XML|*.xml"
        Me.SaveFileDialogExport.InitialDirectory = "Desktop"
        Me.SaveFileDialogExport.Title = "Esporta licenze"
        '
        'btnImport
        '
        Me.btnImport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImport.Image = My.Resources.Resources.Import
        Me.btnImport.Location = New System.Drawing.Point(316, 297)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(75, 23)
        Me.btnImport.TabIndex = 3
        Me.btnImport.Text = "Importa"
        Me.btnImport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'OpenFileDialogImport
        '
        Me.OpenFileDialogImport.FileName = "LibraryLoaded"
        Me.OpenFileDialogImport.Filter = "File XML|*.xml"
        Me.OpenFileDialogImport.InitialDirectory = "Desktop"
        Me.OpenFileDialogImport.Title = "Importa licenze"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(149, 6)
        '
        'frmLibraryLoaded
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(627, 332)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.lvLibrary)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLibraryLoaded"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Entità installate"
        Me.lvContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lvLibrary As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents lvContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnActive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExport As DataPLAN_SDK.Controls.Button
    Friend WithEvents SaveFileDialogExport As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnImport As DataPLAN_SDK.Controls.Button
    Friend WithEvents OpenFileDialogImport As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnExportContext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnImportContext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
End Class
End Namespace
