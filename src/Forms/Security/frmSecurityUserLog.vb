' Lists the access log of one security user within a date range. The constructor binds the user
' combo, selects the user whose id it was given, then loads the grid, so the combo must be filled
' before the selection and before the grid reads its selected value. The list button reloads the
' grid from the current user and dates, and Escape disposes the form.
Namespace Forms.Security
Public Class frmSecurityUserLog

#Region " New "

    Public Sub New(ByVal IdSecurityUser As Long)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

        cmbSecurityUser_Fill()

        ' Matches the id as text against the values of the list bound just above.
        xPlanToolkit.Windows.ControlUtility.ComboBox.FindByValue(cmbSecurityUser, CStr(IdSecurityUser))

        Grid_Fill()

    End Sub

#End Region

#Region " Form "

    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If

    End Sub

#End Region

#Region " Grid "

    Private Sub Grid_Fill()

        Try
            Cursor = Cursors.WaitCursor
            DGW.Enabled = False

            ' Only the date parts are compared, so a later time on the same day still passes.
            If cmbDateFrom.Value.Date > cmbDateTo.Value.Date Then
                Throw New Exception("Impossibile continuare, data finale minore della data iniziale.")
            End If

            Dim DT As DataPLAN_SDK.Data.Security.Security_UserLogDataTable
            ' The full date and time values are passed, not just the dates.
            DT = DataPLAN_SDK.Rules.Security.Security_UserLog.GetListByIdUser(CLng(cmbSecurityUser.SelectedValue), cmbDateFrom.Value, cmbDateTo.Value, Nothing)
            DGW.DataSource = DT

            If DGW.RowCount > 0 Then DGW.Rows(0).Selected = True
        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            ' This runs even when the date check throws, so the cursor and grid always come back.
            Cursor = Cursors.Default
            DGW.Enabled = True
        End Try

    End Sub


#End Region

#Region " cmbSecurityUser "

    Private Sub cmbSecurityUser_Fill()

        Try
            Dim DT As DataPLAN_SDK.Data.Security.Security_UserDataTable
            DT = DataPLAN_SDK.Rules.Security.Security_User.GetList
            cmbSecurityUser.DisplayMember = DT.NameColumn.Caption
            cmbSecurityUser.ValueMember = DT.IdColumn.Caption
            cmbSecurityUser.DataSource = DT
        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        End Try

    End Sub


#End Region

    Private Sub btnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnList.Click

        Grid_Fill()

    End Sub
End Class
End Namespace
