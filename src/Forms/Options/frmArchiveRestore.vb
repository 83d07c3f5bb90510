' Lists the archive backups stored under the backup root and copies a chosen version back into the
' archives folder. On load, each archive folder under the backup root becomes a list group, and
' each version folder inside it becomes an item carrying its DirectoryInfo. The restore button
' reads that item, asks for confirmation and an optional new name, then copies the version folder
' to the archives path.
Imports DataPLAN_SDK.Rules
Imports xPlanToolkit.IO
Imports DataPLAN.Common
Imports DataPLAN_SDK.Forms
Imports xPlanToolkit.Windows

Namespace Forms.Options
Public Class frmArchiveRestore
    Inherits frmBase

    ''' <summary>
    ''' For example, root\Sales\v1 and root\Sales\v2 give a group "Sales" with items "v1" and "v2";
    ''' the restore handler relies on each item's Tag holding the version folder.
    ''' </summary>
    Private Sub frmArchiveRestore_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim dirBackupRoot As IO.DirectoryInfo = DataPLAN_SDK.Rules.BackUp.CreateBackupPath(Configuration.BackupPath, False)

            For Each dirBackupData As IO.DirectoryInfo In dirBackupRoot.GetDirectories()

                Dim aGroup As New ListViewGroup(dirBackupData.Name)

                For Each DataDirectory As IO.DirectoryInfo In dirBackupData.GetDirectories

                    Dim aItem As New ListViewItem(DataDirectory.Name)
                    aItem.ImageIndex = 0
                    aItem.Tag = DataDirectory
                    aItem.Group = aGroup
                    lst.Items.Add(aItem)

                Next

                ' The group is registered even when the archive folder has no versions, so it can
                ' appear empty.
                lst.Groups.Add(aGroup)

            Next

        Catch ex As Exception
            ' Any failure is shown to the user and leaves the list with whatever was added before
            ' it.
            Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub

#Region " Commands "
    Private Sub btnRecovery_Click(sender As Object, e As EventArgs) Handles btnRecovery.Click
        Try
            ' With no selection, the thrown message goes to the Catch below and appears as an
            ' error dialog.
            If (lst.SelectedItems.Count = 0) Then
                Throw New Exception("Selezionare l'archivio da ripristinare.")
            Else
                ' Only the first selected item is restored.
                Dim anItem As ListViewItem = lst.SelectedItems.Item(0)
                Dim DataDirectory As IO.DirectoryInfo = anItem.Tag
                If (Form.MessageBox.Dialog.Show("Sei sicuro?", "Ripristinare dell'archivio (" & anItem.Group.Header & ") la versione (" & DataDirectory.Name & ") ?", MessageBoxButtons.YesNo, Form.MessageBox.Dialog.Icon.Question) = Windows.Forms.DialogResult.Yes) Then
                    ' By default the restore target keeps the original archive name, taken from
                    ' the group header.
                    Dim ArchiveName As String = anItem.Group.Header
                    'Chiedo il setup del nome archivio da ripristinare
                    If (Form.MessageBox.Dialog.Show("Si desidera ripristinare l'archivio specificando un nuovo nome?", "Ripristino archivio...", MessageBoxButtons.YesNo, Form.MessageBox.Dialog.Icon.Question) = Windows.Forms.DialogResult.Yes) Then
                        ArchiveName = InputBox("Inserire un nuovo nome per l'archivio (" & anItem.Group.Header & ") versione (" & DataDirectory.Name & ")", "Ripristino archivio", anItem.Group.Header)
                        ' InputBox also returns an empty string on Cancel, so cancelling or
                        ' leaving the name blank both end the restore silently.
                        If (ArchiveName = String.Empty) Then
                            Exit Sub
                        End If
                    End If

                    'Ripristino
                    If xPlanToolkit.IO.File.IsValidFileName(ArchiveName) Then
                        Dim DirectoryArchive As New IO.DirectoryInfo(IO.Path.Combine(DataPLAN_SDK.Rules.Archives.ArchivePath, ArchiveName))
                        xPlanToolkit.IO.Directory.Copy(DataDirectory.FullName, DirectoryArchive.FullName, True)
                        Form.MessageBox.Dialog.Show("Archivio ripristinato con successo.", "Ripristino archivio", MessageBoxButtons.OK, Form.MessageBox.Dialog.Icon.Information)
                        ' Setting DialogResult closes a form shown as a dialog and tells the
                        ' caller that a restore happened.
                        DialogResult = Windows.Forms.DialogResult.OK
                    Else
                        ' An invalid name leaves the form open so the user can try again.
                        Form.MessageBox.Dialog.Show("Testo inserito non valido.", "Ripristino archivio...", MessageBoxButtons.OK, Form.MessageBox.Dialog.Icon.Warning)
                    End If
                End If
            End If
        Catch ex As Exception
            Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub
#End Region

End Class
End Namespace
