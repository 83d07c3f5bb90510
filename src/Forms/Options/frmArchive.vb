' Manages a list of archives, shown as the names of the directories returned by Archives.GetList,
' and lets the user create, delete, load or restore them. Grid_Fill rebuilds the list and runs
' after every action that changes the archive set. Each toolbar handler shows a wait cursor and
' disables the toolstrip while it works, then restores both in its Finally block. Keyboard
' shortcuts and double-click go through the same handlers, but only when the matching button is
' enabled. Loading an archive records its name in the configuration and ends the dialog with OK.
Namespace Forms.Options
Public Class frmArchive

#Region "Metodi"

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Grid_Fill()

        ' Without Edit permission on options, New, Delete and Load are disabled. Restore is not
        ' covered by this check.
        Dim showComponent As Boolean = DataPLAN_SDK.Rules.Security.Common.CheckPermission(DataPLAN_SDK.Rules.Security.Common.Entity_Options, DataPLAN_SDK.Rules.Security.Common.PermitionType.Edit)

        btnNew.Enabled = showComponent
        btnDelete.Enabled = showComponent
        btnLoad.Enabled = showComponent
    End Sub

    ''' <summary>
    ''' Escape disposes the form directly instead of setting a DialogResult.
    ''' </summary>
    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Dispose()
            Case Keys.F3
                ' Checking Enabled first makes F3 and Delete obey the same permission as the
                ' buttons.
                If btnNew.Enabled Then btnNew_Click(btnNew, EventArgs.Empty)
            Case Keys.Delete
                If btnDelete.Enabled Then btnDelete_Click(btnDelete, EventArgs.Empty)
        End Select
    End Sub

#End Region

#Region "Procedure"

    ''' <summary>
    ''' Clears and repopulates the list, so a repeated call never duplicates entries. If an error
    ''' occurs partway through, the list keeps whatever items were added before the failure.
    ''' </summary>
    Private Sub Grid_Fill()

        Try
            Me.Cursor = Cursors.WaitCursor
            Me.tsMain.Enabled = False

            lvArchive.Items.Clear()
            For Each diItm As System.IO.DirectoryInfo In DataPLAN_SDK.Rules.Archives.GetList
                With diItm
                    ' Each item's text is the bare directory name, which Delete and Load later
                    ' pass back to Archives. All items use image index 0.
                    lvArchive.Items.Add(.Name, 0)
                End With
            Next

        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            Me.tsMain.Enabled = True
        End Try

    End Sub

#End Region

#Region "Gestione ToolStrip"

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Try

            ' InputBox returns an empty string on Cancel, so cancelling and entering nothing are
            ' both ignored. Any other text, including spaces only, is passed to Create unchanged.
            Dim fName As String = InputBox("Inserire il nome dell'archivio...", "Creazione nuovo archivio")
            If fName.Length > 0 Then
                Me.Cursor = Cursors.WaitCursor
                Me.tsMain.Enabled = False

                DataPLAN_SDK.Rules.Archives.Create(fName)
                Grid_Fill()
            End If

        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            Me.tsMain.Enabled = True
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try

            If lvArchive.SelectedItems.Count = 0 Then
                xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Warning)
            Else
                ' When several rows are selected, only the first one is used.
                Dim fName As String = lvArchive.SelectedItems(0).Text

                If xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Sei sicuro?", "Eliminazione...", MessageBoxButtons.YesNo, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Question) = Windows.Forms.DialogResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Me.tsMain.Enabled = False

                    DataPLAN_SDK.Rules.Archives.Delete(fName)
                    Grid_Fill()
                End If
            End If

        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            Me.tsMain.Enabled = True
        End Try
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Try

            If lvArchive.SelectedItems.Count = 0 Then
                xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Warning)
            Else
                Dim fName As String = lvArchive.SelectedItems(0).Text

                If xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Sei sicuro?", "Caricamento...", MessageBoxButtons.YesNo, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Question) = Windows.Forms.DialogResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Me.tsMain.Enabled = False

                    DataPLAN_SDK.Rules.Archives.Load(fName)
                    ' This line runs only if Load did not throw, so a failed load leaves the
                    ' current archive name unchanged and the form open.
                    Common.Configuration.archiveCurrent = fName

                    ' Assigning DialogResult closes a form shown with ShowDialog, and the caller
                    ' receives OK.
                    Me.DialogResult = DialogResult.OK
                End If

            End If

        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            Me.tsMain.Enabled = True
        End Try
    End Sub

    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        Try
            Dim frm As New frmArchiveRestore
            ' The list is refreshed only when the restore dialog reports OK.
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Grid_Fill()
            End If
            frm.Dispose()
            frm = Nothing
        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            Me.tsMain.Enabled = True
        End Try
    End Sub

#End Region

    Private Sub lvArchive_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvArchive.MouseDoubleClick
        ' A double-click loads the selected archive, but only for users whose permission left Load
        ' enabled.
        If btnLoad.Enabled Then btnLoad_Click(btnLoad, EventArgs.Empty)
    End Sub
End Class
End Namespace
