' Shows every library entity of the loaded libraries with its license number, version, DB version
' and an icon telling whether its license check passes. Each loaded library is instantiated and
' asked for its menu items, and only items flagged as libraries become rows. Each row keeps its
' source item so the button handlers can call its license methods. Activation acts on the first
' selected row. Export writes name, description and license of all rows to an XML file. Import
' reads such a file, applies licenses to entities whose check fails, then rebuilds the list.
Imports DataPLAN_SDK.Common
Imports DataPLAN_SDK.Rules.Setup
Imports DataPLAN_SDK.Data.Security
Imports xPlanToolkit.Windows.Form

Namespace Forms
Public Class frmLibraryLoaded

    ''' <summary>
    ''' Inside the form this nested class hides the toolkit's ListViewItem. Node keeps the SDK item
    ''' the row was built from.
    ''' </summary>
    Private Class ListViewItem
        Inherits xPlanToolkit.Windows.Form.ListViewItem
        Public Node As IListViewItem
    End Class

#Region "  Eventi del form  "

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lvLibrary_Fill()
    End Sub

    Private Sub frm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape disposes the form, which closes it.
        If e.KeyCode = Keys.Escape Then Me.Dispose()
    End Sub

#End Region

#Region "  ListView ed Albero  "

    ''' <summary>
    ''' Called on load and again after an import, so it first clears the list to avoid duplicate
    ''' rows.
    ''' </summary>
    Private Sub lvLibrary_Fill()
        Try
            '  Carico gli elementi in Listview
            lvLibrary.Items.Clear()
            For Each l As LibraryInfo In Library.LoadedLibrarys
                Dim [lib] As ILibrary = l.CreateInstance
                ' Fully qualified because inside the form ListViewItem means the nested row class.
                For Each it As DataPLAN_SDK.Common.ListViewItem In [lib].GetMenuItemList(l.Version)
                    If it.IsLibrary Then
                        Dim item As New ListViewItem
                        item.Text = it.EntityDescription
                        item.Value = it.EntityName
                        ' The license number is the column the handlers read and write as
                        ' SubItems(1), so the column order matters.
                        item.SubItems.Add(it.LicenseGetNumber)
                        item.SubItems.Add(it.Version.ToString)
                        item.SubItems.Add(it.DBVersion)
                        item.Node = it
                        ' LicenseCheck(False) only tests the license. Image 0 marks a valid
                        ' license and image 1 an invalid one.
                        If it.LicenseCheck(False) Then
                            item.ImageIndex = 0
                        Else
                            item.ImageIndex = 1
                        End If
                        lvLibrary.Items.Add(item)
                    End If
                Next
            Next
        Catch ex As Exception
            ' Any exception stops the fill, so the list may be left partly filled.
            MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    Private Sub btnActive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActive.Click
        Try
            '   Verifico sia selezionato al meno un elemento
            If lvLibrary.SelectedItems.Count = 0 Then
                MessageBox.Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, MessageBox.Dialog.Icon.error)
                Exit Sub
            End If
            '   Prendo elemento selezionato
            Dim item As ListViewItem = lvLibrary.SelectedItems(0)
            '   Verifico che la licenza non sia gia attiva
            If item.Node.LicenseCheck(False) Then
                MessageBox.Dialog.Show("L'entità selezionata è stata già attivata.", "Attiva entità...", MessageBoxButtons.OK, MessageBox.Dialog.Icon.information)
                Exit Sub
            End If
            '   Definisco la licenza di attivazione
            If item.Node.LicenseCheck(True) Then
                ' On success the row's icon and license number are updated in place, with no full
                ' refill.
                item.ImageIndex = 0
                item.SubItems(1).Text = item.Node.LicenseGetNumber
            Else
                item.ImageIndex = 1
            End If
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click, btnExportContext.Click
        Try
            If SaveFileDialogExport.ShowDialog = Windows.Forms.DialogResult.OK Then

                Me.Cursor = Cursors.WaitCursor
                ' The button is disabled during the export. Finally restores it and the cursor
                ' even on error or cancel.
                btnExport.Enabled = False

                Dim ds As New Security_EntityDataTable
                ' Every row is exported whatever its license state. The license is taken from the
                ' displayed column text.
                For Each riga As ListViewItem In lvLibrary.Items
                    Dim n As Security_EntityRow = ds.NewRow
                    n.Name = riga.Value
                    n.Description = riga.Text
                    n.License = riga.SubItems(1).Text
                    ds.Rows.Add(n)
                Next
                ' Written with the typed table's schema, which the import reads back with the same
                ' table type.
                ds.WriteXml(SaveFileDialogExport.FileName)

                MessageBox.Dialog.Show("Esportazione terminata con successo. " & vbNewLine & vbNewLine & _
                                       "Si ricorda che le licenze sono relative alla singola installazione.", _
                                       "Esportazione licenze...", MessageBoxButtons.OK, MessageBox.Dialog.Icon.information)

            End If
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            btnExport.Enabled = True
        End Try
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click, btnImportContext.Click
        Try
            If OpenFileDialogImport.ShowDialog = Windows.Forms.DialogResult.OK Then

                Me.Cursor = Cursors.WaitCursor
                btnImport.Enabled = False

                Dim ds As New Security_EntityDataTable
                ds.ReadXml(OpenFileDialogImport.FileName)
                For Each l As LibraryInfo In Library.LoadedLibrarys
                    Dim [lib] As ILibrary = l.CreateInstance
                    For Each it As DataPLAN_SDK.Common.ListViewItem In [lib].GetMenuItemList(l.Version)
                        If it.IsLibrary Then
                            ' Only entities whose license check fails are updated, so valid
                            ' licenses are never overwritten.
                            If Not it.LicenseCheck(False) Then
                                ' The filter doubles single quotes, so a name a'b becomes 'a''b'.
                                ' If several rows match, only the first is used.
                                Dim entity As Security_EntityRow() = ds.Select(ds.NameColumn.Caption & "='" & Replace(it.EntityName, "'", "''") & "'")
                                If entity.Length > 0 Then
                                    Dim isrefresh = it.LicenseSetValue(it.EntityName, CStr(entity(0)(ds.LicenseColumn)))
                                End If
                            End If
                        End If
                    Next
                Next
                ' Refilling shows the icons and license numbers after the import.
                lvLibrary_Fill()

                ' This message appears even when no entity in the file matched.
                MessageBox.Dialog.Show("Importazione terminata con successo.", "Importazione licenze...", MessageBoxButtons.OK, MessageBox.Dialog.Icon.information)

            End If
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            btnImport.Enabled = True
        End Try
    End Sub

#End Region

End Class
End Namespace
