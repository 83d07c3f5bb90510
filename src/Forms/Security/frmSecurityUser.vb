' Lists security users in the grid DGW and opens the create, edit, delete, permission, log and
' action dialogs from it. Actions that target a user read the Id from the first cell of the first
' selected row. Grid_Fill reloads the whole list from Security_User.GetList after an edit dialog
' returns OK or after a delete. The editing buttons and their context-menu twins are shown only
' when the current user holds the Modifica permission on the security entity. Keyboard shortcuts
' reach the same handlers only while those buttons are available.
Imports DataPLAN_SDK.Rules.Security
Imports xPlanToolkit.Windows.Form
Imports DataPLAN_SDK.Forms


Namespace Forms.Security

Public Class frmSecurityUser

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Call Grid_Fill()

        'Visibilita bottoni
        Dim canModify As Boolean = DataPLAN_SDK.Rules.Security.Common.CheckPermission(DataPLAN_SDK.Rules.Security.Common.Entity_Security, DataPLAN_SDK.Rules.Security.Common.PermitionType.Modifica)
        ' The context-menu entries share handlers with the toolbar buttons, so all five are hidden
        ' together to close both routes without permission.
        btnNew.Visible = canModify
        btnModify.Visible = canModify
        btnDelete.Visible = canModify
        btnModifyContext.Visible = canModify
        btnDeleteContext.Visible = canModify


    End Sub


    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                ' Escape disposes the form directly rather than closing it through a dialog
                ' result.
                Dispose()
            Case Keys.F5
                Grid_Fill()
            Case Keys.F2
                ' Available is false for a hidden button, so these shortcuts cannot bypass the
                ' permission check made on load.
                If btnModify.Available Then btnModify_Click(btnModify, EventArgs.Empty)
            Case Keys.F3
                If btnNew.Available Then btnNew_Click(btnNew, EventArgs.Empty)
            Case Keys.Delete
                If btnDelete.Available Then btnDelete_Click(btnDelete, EventArgs.Empty)
        End Select
    End Sub


    Private Sub Grid_Fill()
        Try
            ' The grid and toolbar are disabled during the load so no handler reads a selection
            ' from a half-bound grid. Finally re-enables them even when GetList throws.
            Cursor = Cursors.WaitCursor

            DGW.Enabled = False
            tsMain.Enabled = False

            Dim myDataTable As DataPLAN_SDK.Data.Security.Security_UserDataTable = Security_User.GetList
            DGW.DataSource = myDataTable

            ' Selecting the first row gives the edit, delete and permission actions a target right
            ' after a refresh. An empty list leaves nothing selected, and those actions then
            ' report "Nessuna riga selezionata".
            If DGW.RowCount > 0 Then DGW.Rows(0).Selected = True

        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        Finally
            Cursor = Cursors.Default

            DGW.Enabled = True
            tsMain.Enabled = True
        End Try
    End Sub


    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' The value 0 is passed here, whereas Modify passes the selected user's Id.
        Dim frmModify As New frmSecurityUser_Single(0)
        If frmModify.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Grid_Fill()
        End If
        ' The dialog is disposed whatever its result, but only OK triggers a reload.
        frmModify.Dispose()
        frmModify = Nothing
    End Sub


    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click, btnModifyContext.Click
        Try
            If DGW.SelectedRows.Count = 0 Then
                MessageBox.Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, MessageBox.Dialog.Icon.Error)
            Else
                ' Cells(0) is taken as the user Id. The conversion to Long throws if the cell
                ' holds something else, and the Catch shows that error.
                Dim Id As Long = DGW.SelectedRows(0).Cells(0).Value
                Dim frmModify As New frmSecurityUser_Single(Id)

                If frmModify.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    Grid_Fill()
                End If
                frmModify.Dispose()
                frmModify = Nothing
            End If
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        End Try
    End Sub


    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click, btnDeleteContext.Click
        Try
            If DGW.SelectedRows.Count = 0 Then
                MessageBox.Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, MessageBox.Dialog.Icon.Error)
            Else
                ' The Id is read only after confirmation. The grid is then rebuilt, which moves
                ' the selection back to the first row.
                If MessageBox.Dialog.Show("Sei sicuro?", "Eliminazione...", MessageBoxButtons.YesNo, MessageBox.Dialog.Icon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    Dim Id As Long = DGW.SelectedRows(0).Cells(0).Value

                    Cursor = Cursors.WaitCursor
                    Security_User.Delete(Id)

                    Grid_Fill()
                End If
            End If
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub btnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnList.Click
        Call Grid_Fill()
    End Sub


    Private Sub btnUserPermittion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserPermittion.Click
        Try
            If DGW.SelectedRows.Count = 0 Then
                MessageBox.Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, MessageBox.Dialog.Icon.Error)
            Else
                Dim Id As Long = DGW.SelectedRows(0).Cells(0).Value
                Dim frmModify As New frmSecurityUserPermition(Id)
                ' The dialog result is ignored, so no reload follows.
                frmModify.ShowDialog()
                frmModify.Dispose()
                frmModify = Nothing
            End If

        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        End Try
    End Sub


    Private Sub btnSecurityLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSecurityLog.Click
        Try

            ' The value -1 stands for no selected row. Unlike edit and delete, this action opens
            ' even with nothing selected.
            Dim Id_User As Long = -1

            If DGW.SelectedRows.Count <> 0 Then
                Id_User = DGW.SelectedRows(0).Cells(0).Value
            End If

            Dim frmModify As New frmSecurityUserLog(Id_User)
            frmModify.ShowDialog()
            frmModify.Dispose()
            frmModify = Nothing
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        End Try


    End Sub

    Private Sub btnSecurityUserAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSecurityUserAction.Click
        Try

            Dim Id_User As Long = -1

            If DGW.SelectedRows.Count <> 0 Then
                Id_User = DGW.SelectedRows(0).Cells(0).Value
            End If

            Dim frmModify As New frmSecurityUserAction(Id_User)
            ' Tag carries this form's Owner into the action dialog. The log dialog gets no such
            ' value.
            frmModify.Tag = Me.Owner
            frmModify.ShowDialog()
            frmModify.Dispose()
            frmModify = Nothing
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        End Try

    End Sub

End Class
End Namespace
