' Manages the quick bar list: the grid shows the current quick bar rows, and the combo offers only
' those security entities whose name is not already on the quick bar. Fill reloads both sources,
' and it runs in the constructor and again after each add or delete. Because of this, the combo
' and the grid stay complementary. Pressing Escape disposes the form.
Imports DataPLAN_SDK

Namespace Forms.Options
Public Class frmQuickBar
    Inherits DataPLAN_SDK.Forms.frmBase

    Public Sub New()
        InitializeComponent()
        Fill()
    End Sub

    'chiusura form
    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Dispose()
    End Sub

    'riempimento griglia
    Private Sub Fill()
        Try
            Cursor = Cursors.WaitCursor
            Dim quickBar As DataPLAN_SDK.Data.Setting.Quick_BarDataTable = DataPLAN_SDK.Rules.Setting.Quick_Bar.GetList(Nothing)
            DGW.DataSource = quickBar

            Dim entities As DataPLAN_SDK.Data.Security.Security_EntityDataTable = DataPLAN_SDK.Rules.Security.Security_Entity.GetList
            ' Walks backwards so that deleting a row never shifts the index of a row not yet
            ' visited. Deleted rows drop out of the combo because binding to a table shows its
            ' default view.
            For i As Integer = entities.Rows.Count - 1 To 0 Step -1
                ' An entity is hidden when the quick bar's Name column contains a row equal to the
                ' entity's name, compared as a quoted string literal.
                If quickBar.Select(quickBar.NameColumn.Caption & "='" & entities.Item(i).Item(entities.NameColumn) & "'").Length > 0 Then
                    entities.Item(i).Delete()
                End If
            Next
            cmbEntity.DataSource = entities
            cmbEntity.DisplayMember = entities.DescriptionColumn.Caption
            cmbEntity.ValueMember = entities.NameColumn.Caption
            ' OK stays disabled when no entity is left to add, meaning all are already on the
            ' quick bar or none exist.
            btnOK.Enabled = cmbEntity.Items.Count > 0
        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    'eliminazione della riga selezionata
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If DGW.SelectedRows.Count = 0 Then
                xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Warning)
                Exit Sub
            End If

            If xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Sei sicuro?", "Eliminazione...", MessageBoxButtons.YesNo, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The delete key is read from the grid's second column (index 1) of the first
                ' selected row, so it depends on the grid's column order.
                Dim type As String = DGW.SelectedRows.Item(0).Cells(1).Value
                Cursor = Cursors.WaitCursor
                DataPLAN_SDK.Rules.Setting.Quick_Bar.Delete(type)
                Fill()
            End If
        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    'aggiunta della entità
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            If xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Sei sicuro?", Me.Text, MessageBoxButtons.YesNo, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Question) = Windows.Forms.DialogResult.Yes Then
                Cursor = Cursors.WaitCursor
                ' SelectedValue is the entity's Name, because ValueMember is set to it in Fill.
                ' The second argument is column 1 of the selected row view.
                DataPLAN_SDK.Rules.Setting.Quick_Bar.AddNew(cmbEntity.SelectedValue, cmbEntity.SelectedItem.item(1))
                Fill()
            End If
        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
End Class
End Namespace
