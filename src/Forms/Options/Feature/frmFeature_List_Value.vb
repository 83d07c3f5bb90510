' Manages the list of allowed values for one feature, which is chosen by the id passed to the
' constructor. The constructor stores that id, shows the feature's description and loads the grid.
' It then enables the editing buttons only when the user has modify permission on options. Each
' toolbar action calls the matching Feature_List_Value rule with the stored id or the selected
' row's id, then calls Fill to reload the grid from the data layer.
Imports DataPLAN_SDK
Imports DataPLAN_SDK.Rules.Setting
Imports xPlanToolkit.Windows.Form.MessageBox

Namespace Forms.Options.Feature
Public Class frmFeature_List_Value
    Inherits DataPLAN_SDK.Forms.frmBase

#Region "Constructor"
    Private m_IdFeature As Long

    Public Sub New(ByVal idFeature As Long)
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere eventuali inizializzazioni dopo la chiamata a InitializeComponent().
        m_IdFeature = idFeature
        ' New values typed here follow the application-wide casing setting.
        txtValue.CharacterCasing = DataPLAN_SDK.Rules.Setting.Common.CharacterCasing

        ' Recupero della descrizione della caratteristica
        Dim row As DataPLAN_SDK.Data.Setting.FeatureRow = DataPLAN_SDK.Rules.Setting.Feature.GetSingle(m_IdFeature)(0)
        lblDescription.Text = row.Description

        ' Fill reads m_IdFeature, so it must run after the id is assigned above.
        Fill()

        ' Sicurezza
        Dim _enabled As Boolean = DataPLAN_SDK.Rules.Security.Common.CheckPermission(DataPLAN_SDK.Rules.Security.Common.Entity_Options, DataPLAN_SDK.Rules.Security.Common.PermitionType.Modify)
        ' A single modify permission on the options entity gates add, modify and delete together;
        ' without it the form only displays values.
        btnAdd.Enabled = _enabled
        btnModify.Enabled = _enabled
        btnDelete.Enabled = _enabled
    End Sub
#End Region

#Region "Key events"
    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape disposes the form straight away, with no confirmation.
        If e.KeyCode = Keys.Escape Then Dispose()
    End Sub
#End Region

#Region "Databinding"
    Private Sub Fill()
        Try
            Cursor = Cursors.WaitCursor
            Dim DT As DataPLAN_SDK.Data.Setting.Feature_List_ValueDataTable = DataPLAN_SDK.Rules.Setting.Feature_List_Value.GetListFromFeature(m_IdFeature)
            ' The grid is rebound to a freshly loaded table on every call, so the current
            ' selection is lost after each change.
            DGW.DataSource = DT
        Catch ex As Exception
            Dialog.Show(ex)
        Finally
            ' The Finally block restores the cursor even when loading fails.
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Toolbar"
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        Try
            If DGW.SelectedRows.Count = 0 Then
                Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, Dialog.Icon.Error)
                Return
            End If

            ' Column 0 of the grid must hold the row id and column 3 the value text, so reordering
            ' the table's columns breaks both lookups.
            Dim idFeature_List_Value As Long = CLng(DGW.SelectedRows(0).Cells(0).Value)

            Dim DescrizioneNuova As String = InputBox("Modifica il valore della caratteristica: " & lblDescription.Text, "Modifica valore...", CStr(DGW.SelectedRows(0).Cells(3).Value))
            ' InputBox returns an empty string on Cancel, so cancelling or clearing the text
            ' leaves the value unchanged.
            If DescrizioneNuova <> String.Empty Then
                DataPLAN_SDK.Rules.Setting.Feature_List_Value.Modify(m_IdFeature, DescrizioneNuova, idFeature_List_Value)
                Fill()
            End If

        Catch ex As Exception
            Dialog.Show(ex)
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If DGW.SelectedRows.Count = 0 Then
                Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, Dialog.Icon.Error)
                Return
            End If

            If Dialog.Show("Sei sicuro?", "Eliminazione...", MessageBoxButtons.YesNo, Dialog.Icon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Dim idFeature_List_Value As Long = CLng(DGW.SelectedRows(0).Cells(0).Value)
                Cursor = Cursors.WaitCursor
                ' Delete takes an Integer, so an id above Integer.MaxValue raises an
                ' OverflowException, which the Catch block shows.
                DataPLAN_SDK.Rules.Setting.Feature_List_Value.Delete(CInt(idFeature_List_Value))
                Fill()
            End If

        Catch ex As Exception
            Dialog.Show(ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            If Dialog.Show("Sei sicuro?", Text, MessageBoxButtons.YesNo, Dialog.Icon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Cursor = Cursors.WaitCursor
                DataPLAN_SDK.Rules.Setting.Feature_List_Value.AddNew(m_IdFeature, txtValue.Text)
                ' Reset dei campi del form
                txtValue.Text = String.Empty
                Fill()
            End If
        Catch ex As Exception
            Dialog.Show(ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region


End Class
End Namespace
