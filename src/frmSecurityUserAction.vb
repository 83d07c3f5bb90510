' Lists a history of user actions for a date range, optionally filtered to one user, and lets the
' user modify or delete the entity behind a selected row. The constructor fills the user combo,
' selects the given user id, then loads the grid. Modify and delete read the selected row's Id
' from cell 0, plus the entity name and sub-entity type by column name, pass them to
' Rules.Common.Entity, and then reload the grid. Each of these steps disables the grid and shows a
' wait cursor, and a Finally block restores both.
Imports DataPLAN_SDK
Imports xPlanToolkit.Windows.Form.MessageBox
Imports xPlanToolkit.Windows.ControlUtility.ComboBox

Public Class frmSecurityUserAction

    Sub New(ByVal IdSecurityUser As Long)
        InitializeComponent()
        cmbSecurityUser_Fill()
        ' FindByValue matches against the combo's ValueMember, the Id column, so the combo must
        ' already be filled; the id is passed as a string.
        FindByValue(cmbSecurityUser, CStr(IdSecurityUser))
        Grid_Fill()
    End Sub

    Private Sub frm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                ' Escape disposes the form, and F5 reloads the grid with the current filters.
                Me.Dispose()
            Case Keys.F5 : Grid_Fill()
        End Select
    End Sub

    Private Sub btnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnList.Click
        Grid_Fill()
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        Try
            DGW.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            If DGW.SelectedRows.Count = 0 Then
                Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, Dialog.Icon.Error)
                ' Exit Sub inside the Try still runs the Finally block, so the grid and cursor are
                ' restored.
                Exit Sub
            End If

            ' Cell 0 is the hidden Id column, so it must stay first in the designer column order.
            Dim Id As Long = DGW.SelectedRows(0).Cells(0).Value 'Id
            Dim EntityName As String = DGW.SelectedRows(0).Cells(DGW_EntityNameColumn.Name).Value
            Dim SubEntityType As String = DGW.SelectedRows(0).Cells(DGW_SubEntityTypeColumn.Name).Value

            Rules.Common.Entity.EntityModify(EntityName, SubEntityType, Id)

            Grid_Fill()

        Catch ex As Exception
            Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            DGW.Enabled = True
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            DGW.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            If DGW.SelectedRows.Count = 0 Then
                Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, Dialog.Icon.Error)
                Exit Sub
            End If

            ' Only an explicit Yes continues, so any other answer aborts before the row is read.
            If Dialog.Show("Sei sicuro?", "Eliminazione...", MessageBoxButtons.YesNo, Dialog.Icon.Question) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If

            Dim Id As Long = DGW.SelectedRows(0).Cells(0).Value 'Id
            Dim EntityName As String = DGW.SelectedRows(0).Cells(DGW_EntityNameColumn.Name).Value
            Dim SubEntityType As String = DGW.SelectedRows(0).Cells(DGW_SubEntityTypeColumn.Name).Value

            Me.Cursor = Cursors.WaitCursor

            Rules.Common.Entity.EntityDelete(EntityName, SubEntityType, Id)

            If Not IsNothing(Me.Tag) Then ' Se tag è diverso da nothing significa che è aperta da un altra schermata
                ' The call on Tag is late-bound: the calling screen's object must expose Trash, or
                ' the call fails at run time and the error is shown.
                Me.Tag.Trash()
            End If

            Grid_Fill()
        Catch ex As Exception
            Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            DGW.Enabled = True
        End Try
    End Sub


    Private Sub Grid_Fill()
        Try
            Me.Cursor = Cursors.WaitCursor
            DGW.Enabled = False
            ' Only the date parts are compared, so From at 15:00 and To at 09:00 on the same day
            ' still pass.
            If cmbHistoryDateFrom.Value.Date > cmbHistoryDateTo.Value.Date Then Throw New Exception("Impossibile continuare, data finale minore della data iniziale.")

            Dim DT_Security_UserAction As Data.Security.Security_UserActionDataTable
            ' This empty table is created only to read the caption of its Username column, which
            ' is used as the field name in the selected combo item.
            Dim DT_Security_User As New Data.Security.Security_UserDataTable

            ' The username is read from the selected combo row only when chkUsername is checked;
            ' otherwise String.Empty is passed.
            DT_Security_UserAction = Rules.Security.Security_UserAction.GetHistory(If(chkUsername.Checked, cmbSecurityUser.SelectedItem.item(DT_Security_User.UsernameColumn.Caption), String.Empty), cmbHistoryDateFrom.Value, cmbHistoryDateTo.Value)

            DGW.DataSource = DT_Security_UserAction

            ' Selecting the first row gives modify and delete a target right after every reload.
            If DGW.RowCount > 0 Then DGW.Rows(0).Selected = True

        Catch ex As Exception
            Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            DGW.Enabled = True
        End Try
    End Sub

    Private Sub cmbSecurityUser_Fill()
        Try
            Dim DT_Security_User As Data.Security.Security_UserDataTable
            DT_Security_User = Rules.Security.Security_User.GetList()

            ' The column captions serve as the binding member names here.
            cmbSecurityUser.DisplayMember = DT_Security_User.NameColumn.Caption
            cmbSecurityUser.ValueMember = DT_Security_User.IdColumn.Caption
            cmbSecurityUser.DataSource = DT_Security_User
        Catch ex As Exception
            Dialog.Show(ex)
        End Try
    End Sub
End Class
