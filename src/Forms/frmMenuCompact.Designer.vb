Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuCompact
    Inherits Global.xPlanToolkit.Windows.Form.Forms.Menu.frmMenuCompact

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Private lblCurrentDatabase As New ToolStripStatusLabel
    Private lblUsername As New ToolStripStatusLabel
    Private WithEvents btnLibraryLoaded As New ToolStripMenuItem
    Private WithEvents btnEntity As New ToolStripButton
    Private ToolStripSeparatorEntity As New ToolStripSeparator
    Private WithEvents btnOption As New ToolStripButton
    Private ToolStripSeparatorOptions As New ToolStripSeparator
    Private WithEvents btnSecurity As New ToolStripButton
    Private ToolStripSeparatorSecurity As New ToolStripSeparator
    Private WithEvents btnChangeUser As New ToolStripButton

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

End Class
End Namespace
