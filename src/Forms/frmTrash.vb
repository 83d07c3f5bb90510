' Shows the trash list in a grid and lets the user restore, permanently delete, or empty every
' entry through the DataPLAN_SDK Trash rules. Each action reads a row's id, entity name and
' sub-entity type and calls the SDK once per row. After that it reloads the grid with Grid_Fill,
' which also notifies the owning menu form. The form disposes itself once the trash is empty.
Imports DataPLAN_SDK.Data.Common
Namespace Forms
Public Class frmTrash

#Region "Eventi maschera"

    ''' <summary>
    ''' Grid_Fill runs before the permission check. The permission result is therefore the last
    ''' value written to Delete All and its menu item, replacing the row-count rule Grid_Fill
    ''' applied.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Grid_Fill()

        ' Check Permission
        Dim canManage As Boolean = DataPLAN_SDK.Rules.Security.Common.CheckPermission(DataPLAN_SDK.Rules.Security.Common.Entity_Trash, DataPLAN_SDK.Rules.Security.Common.PermitionType.Manage)
        btnDeleteAll.Enabled = canManage
        btnDelete.Enabled = canManage
        btnUndo.Enabled = canManage
        EliminaToolStripMenuItem.Enabled = canManage
        SvuotaCestinoToolStripMenuItem.Enabled = canManage
        RipristinaToolStripMenuItem.Enabled = canManage
    End Sub

    Private Sub frm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form by disposing it; other keys do nothing here.
        If e.KeyCode = Keys.Escape Then
            Dispose()
        End If
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Reloads the trash list from the SDK and refreshes the title, the Delete All state and the
    ''' sort order. The grid and toolbar are locked behind a wait cursor during the load. Finally
    ''' restores them even when the SDK call throws, and errors are shown in a dialog rather than
    ''' propagated.
    ''' </summary>
    Private Sub Grid_Fill()
        Try
            DGW.Enabled = False
            tsMain.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            Dim _dt As TrashDataTable = DataPLAN_SDK.Rules.Common.Trash.GetList
            DGW.DataSource = _dt

            ' Selezione della prima riga
            If DGW.RowCount > 0 Then DGW.Rows(0).Selected = True

            ' The title carries the entry count, for example three rows give "Cestino (3)".
            Me.Text = "Cestino (" & DGW.RowCount & ")"

            btnDeleteAll.Enabled = (DGW.RowCount > 0)
            SvuotaCestinoToolStripMenuItem.Enabled = (DGW.RowCount > 0)

            ' Ordinamento
            DGW.Sort(DGW_OriginColumn, System.ComponentModel.ListSortDirection.Ascending)

            ' The owner must be an frmMenuCompact. Any other owner makes this cast throw, which
            ' lands in the Catch below.
            CType(Me.Owner, frmMenuCompact).Trash()
        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            DGW.Enabled = True
            tsMain.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Restores every selected row after a Yes confirmation. With no selection it warns and stops
    ''' before asking.
    ''' </summary>
    Private Sub btnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndo.Click
        Try
            If DGW.SelectedRows.Count = 0 Then
                xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Selezionare la riga da recuperare", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Warning)
                Exit Sub
            End If
            If xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Ripristinare la riga selezionata?", "Ripristino riga...", MessageBoxButtons.YesNo, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

            For Each dr As DataGridViewRow In DGW.SelectedRows
                ' The id is read by position from the first cell, while entity name and sub-entity
                ' type are read by column name. Together the three identify the entry to the SDK.
                Dim id As Long = CType(dr.Cells(0).Value, Long)
                Dim EntityName As String = CType(dr.Cells(DGW_EntityNameColumn.Name).Value, String)
                Dim SubEntityType As Integer = CType(dr.Cells(DGW_SubEntityTypeColumn.Name).Value, Integer)

                DataPLAN_SDK.Rules.Common.Trash.Undo(EntityName, SubEntityType, id)
            Next

            ' The reload happens once after the whole batch. If the trash is now empty, the form
            ' closes itself.
            Grid_Fill()

            If DGW.RowCount = 0 Then Dispose()
        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as restore, except that each selected row goes through DeleteRow for permanent
    ''' removal.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If DGW.SelectedRows.Count = 0 Then
                xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Selezionare la riga da eliminare definitivamente", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Warning)
                Exit Sub
            End If
            If xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Eliminare definitivamente la riga selezionata?", "Eliminazione riga...", MessageBoxButtons.YesNo, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

            For Each dr As DataGridViewRow In DGW.SelectedRows
                Dim id As Long = CType(dr.Cells(0).Value, Long)
                Dim EntityName As String = CType(dr.Cells(DGW_EntityNameColumn.Name).Value, String)
                Dim SubEntityType As Integer = CType(dr.Cells(DGW_SubEntityTypeColumn.Name).Value, Integer)

                DeleteRow(EntityName, SubEntityType, id)
            Next

            Grid_Fill()

            If DGW.RowCount = 0 Then Dispose()
        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    Private Sub btnDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAll.Click
        If DGW.RowCount = 0 Then
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Non sono presenti elementi.", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Warning)
            Exit Sub
        End If

        ' The confirmation states the count, for example five rows give "Eliminare questi (5)
        ' elementi definitivamente?".
        If xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Eliminare questi (" & DGW.RowCount & ") elementi definitivamente?", "Eliminazione di più elementi...", MessageBoxButtons.YesNo, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        ' The dialog is sized to the current row count and advanced manually, one step per deleted
        ' row.
        Dim _dialog As New xPlanToolkit.Windows.Form.ProgressDialog.Dialog("Svuota cestino...", DGW.RowCount, xPlanToolkit.Windows.Form.ProgressDialog.Dialog.ProgressDialogType.Manuel)
        Try
            _dialog.Show(True)
            For Each dr As DataGridViewRow In DGW.Rows
                Dim EntityName As String = CType(dr.Cells(DGW_EntityNameColumn.Name).Value, String)
                Dim SubEntityType As Integer = CType(dr.Cells(DGW_SubEntityTypeColumn.Name).Value, Integer)
                DeleteRow(EntityName, SubEntityType, CType(dr.Cells(0).Value, Long))
                ' The Origin column's text labels each progress step.
                _dialog.SetNextItem(CType(dr.Cells(DGW_OriginColumn.Name).Value, String))
            Next

            Grid_Fill()
            ' The form is disposed after the reload whether or not rows remain. Finally still
            ' closes the progress dialog, also when a delete throws midway.
            Dispose()
        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            _dialog.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The sub-entity type arrives as a String and is converted back with CInt before the SDK call.
    ''' </summary>
    Private Sub DeleteRow(ByVal EntityName As String, ByVal SubEntityType As String, ByVal id As Long)
        DataPLAN_SDK.Rules.Common.Trash.Delete(EntityName, CInt(SubEntityType), id)
    End Sub

    ''' <summary>
    ''' Menu items forward to the matching button handlers with the button as sender, so selection
    ''' checks and confirmations stay the same.
    ''' </summary>
    Private Sub RipristinaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RipristinaToolStripMenuItem.Click
        btnUndo_Click(btnUndo, New EventArgs)
    End Sub

    Private Sub EliminaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminaToolStripMenuItem.Click
        btnDelete_Click(btnDelete, New EventArgs)
    End Sub

    Private Sub SvuotaCestinoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SvuotaCestinoToolStripMenuItem.Click
        btnDeleteAll_Click(btnDeleteAll, New EventArgs)
    End Sub


#End Region

End Class
End Namespace
