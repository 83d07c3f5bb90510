' Lists deadline notices from the SDK's Deadline rule in a grid and lets the user modify or delete
' the selected entries through the SDK's Entity rules. Loading the form and each completed modify
' or delete call Grid_Fill, which rebinds the grid, updates the title count and buttons, and asks
' the owning menu form to refresh. Double-clicking a row takes the Modify path. The form disposes
' itself on Escape or when an action leaves the grid empty.
Imports xPlanToolkit.Windows

Namespace Forms
Public Class frmDeadline

#Region "Form events"

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Grid_Fill()
    End Sub
    Private Sub frm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Dispose()
    End Sub

#End Region

#Region "Data binding"

    ''' <summary>
    ''' The grid and toolstrip stay disabled, with a wait cursor, while the list loads; the Finally
    ''' block restores them even when the SDK call or the owner refresh throws.
    ''' </summary>
    Private Sub Grid_Fill()
        Try
            DGW.Enabled = False : tsMain.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            Dim dt As DataPLAN_SDK.Data.Common.DeadlineDataTable = DataPLAN_SDK.Rules.Common.Deadline.GetList

            DGW.DataSource = dt
            ' Preselecting the first row gives Modify and Delete a target at once; an empty table
            ' leaves nothing selected.
            If DGW.RowCount > 0 Then DGW.Rows(0).Selected = True

            ' The title carries the row count, so three notices give "Avvisi (3)".
            Text = "Avvisi (" & DGW.RowCount & ")"

            btnModify.Enabled = DGW.RowCount > 0
            btnDelete.Enabled = DGW.RowCount > 0

            DGW.Sort(DGW_ReasonColumn, System.ComponentModel.ListSortDirection.Ascending)

            ' Refreshes the main menu's notice count after every fill.
            CType(Owner, frmMenuCompact).Deadline()
        Catch ex As Exception
            Form.MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default : DGW.Enabled = True : tsMain.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Serves both the button and the context-menu item; each selected row is modified in turn,
    ''' with its id read from column 0, and the grid is refilled once after the loop.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModify.Click, ModificaToolStripMenuItem.Click
        Try
            If DGW.SelectedRows.Count = 0 Then
                Form.MessageBox.Dialog.Show("Selezionare la riga da recuperare", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, Form.MessageBox.Dialog.Icon.Warning)
                Exit Sub
            End If

            Dim EntityName As String
            Dim Id As Long
            Dim SubEntityType As Integer

            For Each row As DataGridViewRow In DGW.SelectedRows
                Id = CLng(row.Cells(0).Value)
                EntityName = CStr(row.Cells(DGW_EntityNameColumn.Name).Value)
                SubEntityType = CInt(row.Cells(DGW_SubEntityTypeColumn.Name).Value)

                DataPLAN_SDK.Rules.Common.Entity.EntityModify(EntityName, SubEntityType, Id)
            Next row
            Grid_Fill()

            ' When the refill leaves no rows, the form closes itself.
            If DGW.RowCount = 0 Then Dispose()
        Catch ex As Exception
            Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click, EliminaToolStripMenuItem.Click
        Try
            If DGW.SelectedRows.Count = 0 Then
                Form.MessageBox.Dialog.Show("Selezionare la riga da eliminare definitivamente", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, Form.MessageBox.Dialog.Icon.Warning)
                Exit Sub
            End If
            ' Only an explicit Yes continues; any other answer leaves the rows untouched.
            If Form.MessageBox.Dialog.Show("Eliminare definitivamente la riga selezionata?", "Eliminazione riga...", MessageBoxButtons.YesNo, Form.MessageBox.Dialog.Icon.Question) <> DialogResult.Yes Then Exit Sub

            Dim EntityName As String
            Dim Id As Long
            Dim SubEntityType As Integer

            For Each row As DataGridViewRow In DGW.SelectedRows
                Id = CLng(row.Cells(0).Value)
                EntityName = CStr(row.Cells(DGW_EntityNameColumn.Name).Value)
                SubEntityType = CInt(row.Cells(DGW_SubEntityTypeColumn.Name).Value)

                DeleteRow(EntityName, SubEntityType, Id)
            Next row
            Grid_Fill()

            If DGW.RowCount = 0 Then Dispose()
        Catch ex As Exception
            Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub
    Private Sub DGW_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGW.MouseDoubleClick
        ' Passing btnModify as sender makes a double-click behave exactly like the Modify button.
        btnModify_Click(btnModify, EventArgs.Empty)
    End Sub

#End Region

#Region "Funzioni"

    ''' <summary>
    ''' Any exception from the SDK delete rule propagates to the click handler's message box.
    ''' </summary>
    Private Sub DeleteRow(ByVal EntityName As String, ByVal SubEntityType As String, ByVal id As Long)
        DataPLAN_SDK.Rules.Common.Entity.EntityDelete(EntityName, SubEntityType, id)
    End Sub

#End Region

End Class
End Namespace
