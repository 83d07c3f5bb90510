' Shows one user's permissions per entity and lets them be added or removed. The constructor
' stores the user id, shows the user's name and calls Fill. Fill loads the grid with the stored
' permissions, fills the entity combo with only the entities the user has no permission for yet,
' and loads the permission types. The delete and OK buttons change the stored data and then call
' Fill again, so the grid and the combos stay in step.
Imports DataPLAN_SDK.Data
Imports DataPLAN_SDK.Rules
Imports xPlanToolkit.Windows

Namespace Forms.Security
Public Class frmSecurityUserPermition
    Inherits DataPLAN_SDK.Forms.frmBase

#Region " Declarations "

    Private m_IdUser As Long

#End Region

#Region " Constructors "

    Public Sub New(ByVal idUser As Long)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_IdUser = idUser

        ' Takes the first row returned for the id. There is no Try block here, so any failure goes
        ' to the code that creates the form.
        Dim mySecurity_User As DataPLAN_SDK.Data.Security.Security_UserRow = DataPLAN_SDK.Rules.Security.Security_User.GetSingle(m_IdUser)(0)
        lblUsername.Text = mySecurity_User.Name

        'Fill data grids
        Fill()

    End Sub

#End Region

#Region " Events Handling "

    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If (e.KeyCode = System.Windows.Forms.Keys.Escape) Then
            ' Escape closes the form by disposing it, without setting a dialog result.
            Me.Dispose()
        End If

    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Runs on open and after every add or delete, so each refresh reloads everything from storage.
    ''' </summary>
    Private Sub Fill()

        Try

            Me.Cursor = Cursors.WaitCursor

            Dim dt As DataPLAN_SDK.Data.Security.Security_UserPermitionDataTable = DataPLAN_SDK.Rules.Security.Security_UserPermition.GetListByIdUser(m_IdUser)
            DGW.DataSource = dt

            Dim dtEntity As DataPLAN_SDK.Data.Security.Security_EntityDataTable = DataPLAN_SDK.Rules.Security.Security_Entity.GetList
            ' Walks backwards so that rows not yet visited keep their positions even if a deletion
            ' takes a row out of the collection. For example, with entities A, B and C and a
            ' stored permission for B, only A and C remain for the combo.
            For i As Integer = dtEntity.Rows.Count - 1 To 0 Step -1
                If dt.Select(dt.EntityNameColumn.Caption & "='" & dtEntity.Rows(i).Item(dtEntity.NameColumn) & "'").Length > 0 Then
                    dtEntity.Rows(i).Delete()
                End If
            Next

            cmbEntity.DataSource = dtEntity
            cmbEntity.DisplayMember = dtEntity.DescriptionColumn.Caption
            cmbEntity.ValueMember = dtEntity.NameColumn.Caption

            ' OK is enabled only while at least one entity is left without a permission.
            btnOK.Enabled = cmbEntity.Items.Count > 0

            Dim dtPermissionType As DataPLAN_SDK.Data.Security.PermitionTypeDataTable = DataPLAN_SDK.Rules.Security.Common.GetPermitionType
            cmbPermissionType.DataSource = dtPermissionType
            cmbPermissionType.DisplayMember = dtPermissionType.NameColumn.Caption
            cmbPermissionType.ValueMember = dtPermissionType.IdColumn.Caption

        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

#Region " Events Handling "

    'Buttons

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Try

            If DGW.SelectedRows.Count = 0 Then
                xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Error)
            Else
                If xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Sei sicuro?", "Eliminazione...", MessageBoxButtons.YesNo, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Exclamation) = DialogResult.Yes Then
                    ' The permission id is read from the first cell of the first selected row, so
                    ' the grid's first column must hold the id.
                    Dim Id As Long = DGW.SelectedRows(0).Cells(0).Value
                    Me.Cursor = Cursors.WaitCursor

                    DataPLAN_SDK.Rules.Security.Security_UserPermition.Delete(Id)

                    Fill()
                End If
            End If

        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Try

            If xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Sei sicuro?", Me.Text, MessageBoxButtons.YesNo, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Exclamation) = DialogResult.Yes Then

                Me.Cursor = Cursors.WaitCursor

                ' The new row goes into a fresh table, so AddNew receives only this one
                ' permission.
                Dim dt As New DataPLAN_SDK.Data.Security.Security_UserPermitionDataTable
                Dim dr As DataPLAN_SDK.Data.Security.Security_UserPermitionRow
                dr = dt.NewRow

                With dr
                    .IdUser = m_IdUser
                    .EntityName = cmbEntity.SelectedValue
                    .IdPermitionType = cmbPermissionType.SelectedValue
                End With

                dt.Rows.Add(dr)

                DataPLAN_SDK.Rules.Security.Security_UserPermition.AddNew(dt)

                ' Refreshing removes the entity just assigned from the combo and shows it in the
                ' grid.
                Fill()

            End If


        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

End Class
End Namespace
