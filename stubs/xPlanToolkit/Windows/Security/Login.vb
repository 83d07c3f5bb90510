' Part of the stand-in for the maker's xPlanToolkit UI toolkit.
Imports LoginResult = xPlanToolkit.Security.Login.DialogResult

Namespace Windows.Security

    ''' <summary>The sign-in dialog.</summary>
    Public NotInheritable Class Login

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Shows the dialog modally: the user picks a name from users (lastIdUser preselected) and
        ''' types the password. Returns the button used; unless cancelled, idUser and pwd receive
        ''' the chosen user's Id and the typed password.
        ''' </summary>
        Public Shared Function Show(ByRef idUser As Long, ByRef pwd As String, _
                                    ByVal users As Global.xPlanToolkit.Security.Data.Security_UserDataTable, _
                                    ByVal lastIdUser As Integer, ByVal title As String) As LoginResult
            Using dlg As New LoginForm(users, lastIdUser, title)
                dlg.ShowDialog()
                If dlg.Result <> LoginResult.Cancel Then
                    idUser = If(dlg.cmbUser.SelectedValue Is Nothing, 0L, CLng(dlg.cmbUser.SelectedValue))
                    pwd = dlg.txtPassword.Text
                End If
                Return dlg.Result
            End Using
        End Function

        Private NotInheritable Class LoginForm
            Inherits System.Windows.Forms.Form

            Public Result As LoginResult = LoginResult.Cancel
            Public ReadOnly cmbUser As New System.Windows.Forms.ComboBox()
            Public ReadOnly txtPassword As New System.Windows.Forms.TextBox()
            Private WithEvents btnOK As New Button()
            Private WithEvents btnCancel As New Button()
            Private WithEvents btnServerPath As New Button()
            Private WithEvents btnQuestion As New Button()

            Public Sub New(ByVal users As Global.xPlanToolkit.Security.Data.Security_UserDataTable, ByVal lastIdUser As Integer, ByVal title As String)
                Me.Text = title
                Me.FormBorderStyle = FormBorderStyle.FixedDialog
                Me.MaximizeBox = False
                Me.MinimizeBox = False
                Me.StartPosition = FormStartPosition.CenterScreen
                Me.ClientSize = New Size(360, 150)

                Dim lblUser As New Label()
                lblUser.Text = "Utente:"
                lblUser.SetBounds(12, 17, 80, 20)
                cmbUser.DropDownStyle = ComboBoxStyle.DropDownList
                cmbUser.SetBounds(100, 14, 248, 21)

                Dim lblPassword As New Label()
                lblPassword.Text = "Password:"
                lblPassword.SetBounds(12, 51, 80, 20)
                txtPassword.PasswordChar = "*"c
                txtPassword.SetBounds(100, 48, 248, 20)

                btnServerPath.Text = "Percorso server"
                btnServerPath.SetBounds(12, 84, 164, 25)
                btnQuestion.Text = "Domanda"
                btnQuestion.SetBounds(184, 84, 164, 25)
                btnOK.Text = "OK"
                btnOK.SetBounds(184, 115, 80, 25)
                btnCancel.Text = "Annulla"
                btnCancel.SetBounds(268, 115, 80, 25)

                Me.Controls.AddRange(New Control() {lblUser, cmbUser, lblPassword, txtPassword, btnServerPath, btnQuestion, btnOK, btnCancel})
                Me.AcceptButton = btnOK
                Me.CancelButton = btnCancel

                cmbUser.DisplayMember = users.UsernameColumn.ColumnName
                cmbUser.ValueMember = users.IdColumn.ColumnName
                cmbUser.DataSource = users
                For i As Integer = 0 To users.Rows.Count - 1
                    If CLng(users.Rows(i)(users.IdColumn)) = lastIdUser Then
                        cmbUser.SelectedIndex = i
                        Exit For
                    End If
                Next
                ' The password is what is left to type.
                Me.ActiveControl = txtPassword
            End Sub

            Private Sub Finish(ByVal result As LoginResult)
                Me.Result = result
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End Sub

            Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
                Finish(LoginResult.ButtonOK)
            End Sub

            Private Sub btnServerPath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnServerPath.Click
                Finish(LoginResult.PercordoServer)
            End Sub

            Private Sub btnQuestion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnQuestion.Click
                Finish(LoginResult.DomandaUtente)
            End Sub

            Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
                Finish(LoginResult.Cancel)
            End Sub
        End Class
    End Class

End Namespace
