Namespace Forms.Security
''' <summary>
''' Dialog for editing one security user, or for creating one when it is constructed with an Id of
''' zero or less.
''' </summary>
Public Class frmSecurityUser_Single

#Region "Local field"
    ''' <summary>
    ''' Id of the user being edited. In both the constructor and btnSave_Click, a value above zero
    ''' selects modify mode and anything else selects insert.
    ''' </summary>
    Private m_Id As Long

#End Region

#Region "Local constructor"

    Public Sub New(ByVal id As Long)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_Id = id

        ' Set character casing...
        Me.txtName.CharacterCasing = DataPLAN_SDK.Rules.Setting.Common.CharacterCasing
        Me.txtPassword.CharacterCasing = DataPLAN_SDK.Rules.Setting.Common.CharacterCasing
        Me.txtQuestion.CharacterCasing = DataPLAN_SDK.Rules.Setting.Common.CharacterCasing
        Me.txtResponse.CharacterCasing = DataPLAN_SDK.Rules.Setting.Common.CharacterCasing
        Me.txtUsername.CharacterCasing = DataPLAN_SDK.Rules.Setting.Common.CharacterCasing

        ' For example, an id of 15 sets the edit title and loads that record through Fill, while
        ' an id of 0 sets the insert title and leaves the fields empty.
        If m_Id > 0 Then
            Me.Text = "Modifica utente..."
            Me.Fill()
        Else
            Me.Text = "Inserimento nuovo utente..."
        End If
    End Sub

#End Region

#Region "Local event(s)"

    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            ' Escape asks whether to save. Yes runs the Save button's handler, which asks its own
            ' confirmation, No disposes the form without writing anything, and Cancel leaves the
            ' form open.
            Select Case xPlanToolkit.Windows.Form.MessageBox.Dialog.Show( _
                    "Salvare le modifiche?", _
                    "Uscita...", _
                    Windows.Forms.MessageBoxButtons.YesNoCancel, _
                    xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Information)

                Case Windows.Forms.DialogResult.Yes
                    Me.btnSave_Click(Me.btnSave, System.EventArgs.Empty)

                Case Windows.Forms.DialogResult.No
                    Me.Dispose()

            End Select
        End If
    End Sub

#End Region

#Region "Local method(s)"
    Private Sub Fill()

        ' Only the first row returned by GetSingle is used. If the lookup returns no rows, Item(0)
        ' throws, the error is shown, and the text boxes stay empty.
        Try
            Me.Cursor = Windows.Forms.Cursors.WaitCursor

            ' --- Instance User
            Dim row As DataPLAN_SDK.Data.Security.Security_UserRow = DataPLAN_SDK.Rules.Security.Security_User.GetSingle(m_Id).Item(0) ' Retrieve single record...

            ' --- Valorizzo i dettagli...
            Me.txtUsername.Text = row.Username
            Me.txtPassword.Text = row.Pwd
            Me.txtName.Text = row.Name
            Me.txtQuestion.Text = row.Question
            Me.txtResponse.Text = row.Response

        Catch ex As System.Exception
            ' Scrivo eccezione...
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub

#End Region

#Region "Public event(s)"

    ''' <summary>
    ''' Copies the text boxes into a one-row table and passes it to Modify or AddNew depending on
    ''' m_Id. The row's Id is set to m_Id in both cases.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Try
            ' Answering No leaves the form open and writes nothing.
            If xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Sei sicuro?", Me.Text, Windows.Forms.MessageBoxButtons.YesNo, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Information) = Windows.Forms.DialogResult.Yes Then

                Me.Cursor = Windows.Forms.Cursors.WaitCursor

                ' --- Instance
                Dim tbl As New DataPLAN_SDK.Data.Security.Security_UserDataTable
                Dim row As DataPLAN_SDK.Data.Security.Security_UserRow = CType(tbl.NewRow(), DataPLAN_SDK.Data.Security.Security_UserRow)

                ' --- Valorizzo...
                row.Id = m_Id
                row.Name = Me.txtName.Text
                row.Pwd = Me.txtPassword.Text
                row.Question = Me.txtQuestion.Text
                row.Response = Me.txtResponse.Text
                row.Username = Me.txtUsername.Text

                ' The row is added to the table because Modify and AddNew receive the table, not
                ' the row.
                tbl.Rows.Add(row)

                ' --- Modify existing or insert new
                If m_Id > 0 Then
                    DataPLAN_SDK.Rules.Security.Security_User.Modify(tbl)
                Else
                    ' DialogResult becomes OK only after the call returns without an exception. On
                    ' failure it stays unchanged and the error is shown instead.
                    DataPLAN_SDK.Rules.Security.Security_User.AddNew(tbl)
                End If

                ' --- Imposto risultato...
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        Catch ex As System.Exception
            ' Scrivo eccezione...
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            ' Restores the cursor whether the save succeeded, failed or was declined.
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub

#End Region
End Class
End Namespace
