Imports xPlanToolkit.Windows.Form.MessageBox

Namespace Forms.Options.Bank
    ''' <summary>
    ''' The archive's banks, kept as the feature values are and laid out as their window: the tool
    ''' strip over the list, the name box and the add button below; a name is modified through an
    ''' input box and deleted into the trash.
    ''' </summary>
    Public Class frmDataPLAN_Bank
        Inherits frmBase

        ''' <summary>
        ''' txtValue sits in the value panel and btnAdd in the add panel below it. Their Right
        ''' anchors keep both at the right edge when the window is resized.
        ''' </summary>
        Private WithEvents txtValue As New TextBox With {.Location = New Point(83, 4), .Width = 290, .Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top}
        Private WithEvents btnAdd As New Controls.Button With {.Text = "&Aggiungi banca", .Size = New Size(123, 23), .Location = New Point(250, 4), .Anchor = AnchorStyles.Right Or AnchorStyles.Top}
        ''' <summary>
        ''' The grid is read-only, selects one full row at a time and generates no columns. It
        ''' therefore shows just the two columns added in New, and SelectedRows(0) is the one
        ''' selected row.
        ''' </summary>
        Private WithEvents DGW As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .MultiSelect = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoGenerateColumns = False, .RowHeadersVisible = False}
        Private tsMain As New Controls.ToolStrip
        Private WithEvents btnModify As New ToolStripButton("&Modifica")
        Private WithEvents btnDelete As New ToolStripButton("&Elimina")

        Public Sub New()
            Text = "Banca"
            ' KeyPreview sends KeyDown to frm_KeyDown first. frmBase's ProcessCmdKey also needs it
            ' to pass Escape on from a focused grid.
            KeyPreview = True
            ClientSize = New Size(385, 300)
            BackColor = Color.Lavender
            ' Pressing Enter in the window presses btnAdd, so typing a name and pressing Enter
            ' starts an add.
            AcceptButton = btnAdd
            ' Column order matters: the handlers read Cells(0) as the hidden Id and Cells(1) as
            ' the Name.
            DGW.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "Id", .Visible = False})
            DGW.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "Name", .HeaderText = "Banca", .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill})
            Dim pnlValue As New Panel With {.Dock = DockStyle.Bottom, .Size = New Size(385, 28)}
            pnlValue.Controls.AddRange(New Control() {New Label With {.Text = "Banca:", .AutoSize = True, .Location = New Point(37, 7)}, txtValue})
            Dim pnlAdd As New Panel With {.Dock = DockStyle.Bottom, .Size = New Size(385, 30), .BackColor = Color.White}
            pnlAdd.Controls.Add(btnAdd)
            tsMain.Items.AddRange(New ToolStripItem() {btnModify, btnDelete})
            ' DGW is added first, so it is docked last. The bottom panels and the top tool strip
            ' claim their edges first, and the grid fills the space that remains.
            Controls.AddRange(New Control() {DGW, tsMain, pnlValue, pnlAdd})
            txtValue.CharacterCasing = Rules.Setting.Common.CharacterCasing

            ' A single Modify permission on the options entity enables all three editing buttons.
            ' Fill still runs, so without that permission the list is shown but cannot be changed.
            Dim _enabled As Boolean = Rules.Security.Common.CheckPermission(Rules.Security.Common.Entity_Options, Rules.Security.Common.PermitionType.Modify)
            btnAdd.Enabled = _enabled
            btnModify.Enabled = _enabled
            btnDelete.Enabled = _enabled
            Fill()
        End Sub

        Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
            ' Escape closes the window through Dispose, and this works with the grid focused too
            ' because of frmBase's key forwarding.
            If e.KeyCode = Keys.Escape Then Dispose()
        End Sub

        Private Sub Fill()
            Try
                ' The grid's source is replaced on each call, so after every add, modify or delete
                ' the grid shows what GetList returns. On failure the old source stays and the
                ' error is shown.
                DGW.DataSource = Rules.Setting.Bank.GetList()
            Catch ex As Exception
                Dialog.Show(ex)
            End Try
        End Sub

        Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdd.Click
            Try
                ' An empty box skips the add without asking; any other text, even spaces, goes to
                ' the confirmation. The text is cleared only after AddNew returns, so a failed add
                ' keeps it in the box.
                If txtValue.Text <> String.Empty AndAlso Dialog.Show("Sei sicuro?", Text, MessageBoxButtons.YesNo, Dialog.Icon.Question) = DialogResult.Yes Then
                    Rules.Setting.Bank.AddNew(txtValue.Text)
                    txtValue.Text = String.Empty
                    Fill()
                End If
            Catch ex As Exception
                Dialog.Show(ex)
            End Try
        End Sub

        Private Sub btnModify_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnModify.Click
            Try
                If DGW.SelectedRows.Count = 0 Then
                    Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, Dialog.Icon.Error)
                    Return
                End If
                ' The grid is refilled only when Modify has stored a new name.
                If Modify(CLng(DGW.SelectedRows(0).Cells(0).Value), CStr(DGW.SelectedRows(0).Cells(1).Value)) Then Fill()
            Catch ex As Exception
                Dialog.Show(ex)
            End Try
        End Sub

        ''' <summary>Asks the bank's new name in the input box and stores it; False when none is given.</summary>
        Friend Shared Function Modify(ByVal id As Long, ByVal name As String) As Boolean
            name = InputBox("Modifica la banca:", "Modifica valore...", name)
            ' InputBox returns an empty string on Cancel, so Cancel and a cleared entry both store
            ' nothing. An unchanged name is still stored and returns True.
            If name = String.Empty Then Return False
            Rules.Setting.Bank.Modify(name, id)
            Return True
        End Function

        Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
            Try
                If DGW.SelectedRows.Count = 0 Then
                    Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, Dialog.Icon.Error)
                    Return
                End If
                If Dialog.Show("Sei sicuro?", "Eliminazione...", MessageBoxButtons.YesNo, Dialog.Icon.Question) = DialogResult.Yes Then
                    ' The row is deleted by the hidden Id in Cells(0), then the grid is refilled.
                    Rules.Setting.Bank.Delete(CLng(DGW.SelectedRows(0).Cells(0).Value))
                    Fill()
                End If
            Catch ex As Exception
                Dialog.Show(ex)
            End Try
        End Sub
    End Class
End Namespace
