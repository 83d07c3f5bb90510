' Shows the feature settings in a grid and lets the user add, edit or delete them, or open the
' value list of the selected feature. On load the grid is filled from the settings rules, and then
' the options write permission decides whether New, Modify and Delete are enabled. The F2, F3 and
' Delete keys call the same click handlers only while those buttons are enabled, so a user without
' write permission is held back on the keyboard too. Each action that may change data calls
' Grid_Fill again, which replaces the data source and selects the first row. Actions take the
' record ID from the first cell of the first selected row.
Imports DataPLAN_SDK.Rules
Imports xPlanToolkit.Windows.Form

Namespace Forms.Options.Feature
Public Class frmFeature

    ' ------------------------------------------------------------------------------
#Region " Form "

    ''' <summary>Form "load" evento</summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
             Handles MyBase.Load

        ' Grid riempimento
        Call Grid_Fill()

        ' Security / Security check
        Dim canWrite As Boolean = DataPLAN_SDK.Rules.Security.Common.CheckPermission(DataPLAN_SDK.Rules.Security.Common.Entity_Options, DataPLAN_SDK.Rules.Security.Common.PermitionType.Write)
        ' Nothing else in this form sets these three buttons, so the permission result stays in
        ' force for the form's lifetime, even after Grid_Fill re-enables the toolbar.
        Me.btnNew.Enabled = canWrite
        Me.btnModify.Enabled = canWrite
        Me.btnDelete.Enabled = canWrite
    End Sub
    ''' <summary>Form Keydown evento</summary>
    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles Me.KeyDown

        Select Case e.KeyCode
            ' Esc key
            Case Keys.Escape
                ' Escape disposes the form at once instead of closing it with a dialog result.
                Me.Dispose()
                ' F5 key
            Case Keys.F5
                Call Grid_Fill()
                ' F2 key
            Case Keys.F2
                ' Checking Enabled keeps the shortcut from getting past the permission check made
                ' on load.
                If Me.btnModify.Enabled Then Call btnModify_Click(Me.btnModify, EventArgs.Empty)
                ' F3 key
            Case Keys.F3
                If Me.btnNew.Enabled Then Call btnNew_Click(Me.btnNew, EventArgs.Empty)
                ' Delete key
            Case Keys.Delete
                If Me.btnDelete.Enabled Then Call btnDelete_Click(Me.btnDelete, EventArgs.Empty)
        End Select

    End Sub

#End Region
    ' ------------------------------------------------------------------------------

    ''' <summary>Grid load</summary>
    Private Sub Grid_Fill()
        Try
            ' Grid and toolbar are disabled while the data source is replaced, so no action can
            ' run against a half-loaded grid.
            Me.Cursor = Cursors.WaitCursor

            ' Config.common
            Me.DGW.Enabled = False
            Me.tsMain.Enabled = False

            ' Data load
            Dim DT As DataPLAN_SDK.Data.Setting.FeatureDataTable = DataPLAN_SDK.Rules.Setting.Feature.GetList()
            ' Assigning a new table drops the previous selection, which is why the first row is
            ' selected again when rows exist.
            Me.DGW.DataSource = DT

            ' Grid Config.set
            If (Me.DGW.RowCount > 0) Then Me.DGW.Rows(0).Selected = True
        Catch ex As Exception
            ' DEBUG
            Call MessageBox.Dialog.Show(ex)
        Finally
            ' Config.common
            Me.Cursor = Cursors.Default
            ' Sitting in Finally, this restores the cursor and controls even when GetList throws
            ' and the error is shown.
            Me.DGW.Enabled = True
            Me.tsMain.Enabled = True
        End Try
    End Sub

#Region " Grid "

    ''' <summary>Grid "change row" evento</summary>
    Private Sub DGW_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles DGW.SelectionChanged

        ' Type selection
        If (Me.DGW.SelectedRows.Count > 0) Then
            ' The value-list button is enabled only when the fourth column (index 3) equals the
            ' list format value; with no selected row it keeps its previous state.
            Me.btnListValue.Enabled = (xPlanToolkit.Drawing.Format.Common.Value.List = Me.DGW.SelectedRows(0).Cells(3).Value)
        End If

    End Sub

#End Region
#Region " Action "

    ''' <summary>Aggiungi elemento</summary>
    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnNew.Click

        ' ID
        Dim FNew As New frmFeature_Single(0)
        ' ID 0 opens the detail form for a new record; the grid is refilled only on OK, so a
        ' cancel leaves it as it was.
        If FNew.ShowDialog() = DialogResult.OK Then
            ' Grid riempimento
            Call Grid_Fill()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        FNew.Dispose()
        FNew = Nothing
    End Sub
    ''' <summary> Modifica elemento</summary>
    Private Sub btnModify_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles btnModify.Click
        Try
            ' Elemento selezionato / Item select
            If (Me.DGW.SelectedRows.Count = 0) Then
                ' This guard is needed because SelectedRows(0) would throw on an empty selection;
                ' the same check appears in the delete and value-list handlers.
                Call MessageBox.Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, MessageBox.Dialog.Icon.Critical)
                Return
            End If

            ' ID
            Dim ID As Long = CType(Me.DGW.SelectedRows(0).Cells(0).Value, Long)

            ' Finestra dati / frmFeature_Single
            Dim FEdit As New frmFeature_Single(ID)
            If (FEdit.ShowDialog() = DialogResult.OK) Then
                ' Grid riempmento
                Call Grid_Fill()
            End If
            FEdit.Dispose()
            FEdit = Nothing
        Catch ex As Exception
            ' DEBUG
            Call MessageBox.Dialog.Show(ex)
        End Try
    End Sub
    ''' <summary>Elimina elemento</summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles btnDelete.Click
        Try
            ' Elemento selezionato / Item select
            If (Me.DGW.SelectedRows.Count = 0) Then
                Call MessageBox.Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, MessageBox.Dialog.Icon.Critical)
                Return
            End If

            ' Conferma eliminazione
            Dim confirmed As Boolean = (MessageBox.Dialog.Show("Sei sicuro?", "Eliminazione...", MessageBoxButtons.YesNo, MessageBox.Dialog.Icon.Question) = Windows.Forms.DialogResult.Yes)

            ' Eliminare ?
            If confirmed Then
                ' Id
                Dim ID As Long = CType(Me.DGW.SelectedRows(0).Cells(0).Value, Long)

                ' Config.common
                Me.Cursor = Cursors.WaitCursor

                ' Data action
                DataPLAN_SDK.Rules.Setting.Feature.Delete(CInt(ID))
                ' The ID was narrowed with CInt for Delete, so an ID beyond the Int32 range throws
                ' before anything is deleted and is shown by the Catch below.
                Call Grid_Fill()
            End If
        Catch ex As Exception
            Call MessageBox.Dialog.Show(ex)
        Finally
            ' Resetting here also covers the paths where the user declines or no row is selected
            ' and the cursor was never changed.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region
    ''' <summary>Lista </summary>
    Private Sub btnList_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnList.Click
        ' Reloads on demand, the same as F5.
        Call Grid_Fill()
    End Sub
    ''' <summary>Lista valori</summary>
    Private Sub btnListValue_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles btnListValue.Click
        Try
            ' Elemento selezionato / Item select
            If (Me.DGW.SelectedRows.Count = 0) Then
                Call MessageBox.Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, MessageBox.Dialog.Icon.Critical)
                Return
            End If

            ' ID
            Dim ID As Long = CType(Me.DGW.SelectedRows(0).Cells(0).Value, Long)

            ' Finestra valori / frmFeature_List_Value
            Dim LV As New frmFeature_List_Value(ID)
            ' The dialog result is not checked and the grid is not refilled after the value list
            ' closes.
            Call LV.ShowDialog()
            LV = Nothing
        Catch ex As Exception
            ' DEBUG
            Call MessageBox.Dialog.Show(ex)
        End Try
    End Sub
End Class
End Namespace
