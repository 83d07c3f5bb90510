' Lets the user edit an existing feature or create a new one, with a description and a type. The
' constructor binds the type list first and then, for a positive id, loads the stored row so its
' type can be selected in that list. Saving asks for confirmation. It then updates the row for a
' positive id or inserts a new one, and sets DialogResult to OK. Pressing Escape offers to save,
' to discard, or to stay on the form.
Imports DataPLAN_SDK.Rules
Imports xPlanToolkit.Drawing

Namespace Forms.Options.Feature
Public Class frmFeature_Single
    Inherits DataPLAN_SDK.Forms.frmBase

#Region "Private Variables"
    ''' <summary>
    ''' A value above zero means edit mode; zero or a negative value means a new record.
    ''' </summary>
    Private m_Id As Int64
#End Region

#Region "Constructors"
    Public Sub New(ByVal id As Int64)
        ' Chiamata richiesta da Progettazione struttura Windows Form.
        InitializeComponent()

        ' Inserire il codice di inizializzazione dopo la chiamata a InitializeComponent()
        m_Id = id
        ' Impostazioni
        txtDescription.CharacterCasing = DataPLAN_SDK.Rules.Setting.Common.CharacterCasing
        ' Caricamento dati
        Me.cmbFeature_Type_Fill()
        ' The combo must already be bound before Fill runs, otherwise FindByValue has no items to
        ' match the stored type against.
        If m_Id > 0 Then
            Me.Text = "Modifica caratteristica..."
            Me.Fill()
        Else
            Me.Text = "Inserimento nuova caratteristica..."
        End If
    End Sub
#End Region

#Region "Forms Handles"
    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Dim dr As DialogResult = xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Salvare le modifiche?", "Uscita...", MessageBoxButtons.YesNoCancel, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Exclamation)
            Select Case dr
                Case Windows.Forms.DialogResult.Yes
                    ' This goes through btnSave_Click, so the user is asked "Sei sicuro?" a second
                    ' time.
                    Me.btnSave_Click(Me.btnSave, EventArgs.Empty)
                Case Windows.Forms.DialogResult.No
                    ' Disposes the form without saving; Cancel leaves it open.
                    Me.Dispose()
            End Select
        End If
    End Sub

#End Region

#Region "Private Methods"
#Region "Data functions to Fill controls"
    Private Sub Fill()
        Try
            ' Signal to user the operation in progress
            Me.Cursor = Cursors.WaitCursor

            ' Lettura dati
            Dim fR As DataPLAN_SDK.Data.Setting.FeatureRow
            ' Only the first row returned is used; if none comes back, the exception is caught and
            ' shown below.
            fR = DataPLAN_SDK.Rules.Setting.Feature.GetSingle(Me.m_Id)(0)

            Me.txtDescription.Text = fR.Description

            ' Selects the combo item whose value equals the stored type id.
            xPlanToolkit.Windows.ControlUtility.ComboBox.FindByValue(Me.cmbFeature_Type, CInt(fR.IdType))
        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            ' Signal to user the operation ended
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub cmbFeature_Type_Fill()
        Dim dt As DataPLAN_SDK.Data.Setting.Feature_TypeDataTable
        dt = DataPLAN_SDK.Rules.Setting.Feature.GetFeature_Type

        ' Binding resolves these strings as column names, so each caption must match its column's
        ' name.
        Me.cmbFeature_Type.DisplayMember = dt.NameColumn.Caption
        Me.cmbFeature_Type.ValueMember = dt.IdColumn.Caption
        Me.cmbFeature_Type.DataSource = dt
    End Sub
#End Region

#End Region

#Region "ToolStrip Handles"
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim dr = xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Sei sicuro?", Me.Text, MessageBoxButtons.YesNo, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Exclamation)
            If dr = Windows.Forms.DialogResult.Yes Then
                ' Signal to user the operation in progress
                Me.Cursor = Cursors.WaitCursor

                If m_Id > 0 Then
                    DataPLAN_SDK.Rules.Setting.Feature.Modify(Me.txtDescription.Text, Me.cmbFeature_Type.SelectedValue, m_Id)
                Else
                    DataPLAN_SDK.Rules.Setting.Feature.AddNew(Me.txtDescription.Text, Me.cmbFeature_Type.SelectedValue)
                End If
                ' Setting OK closes a modal form and reports success to the caller; if the save
                ' throws, it stays unset and the form remains open.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            ' Signal to user the operation ended
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region


End Class
End Namespace
