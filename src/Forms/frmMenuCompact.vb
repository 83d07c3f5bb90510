' Builds the compact main menu: it loads company and user details and checks the working archive,
' then fills a tree of the entities from the installed libraries, plus the Alerts and Trash nodes.
' Clicking a tree node fills the list view with that entity's items. Clicking a list item opens
' the matching form or runs the matching built-in action. LoadModule must run before LoadQuickBar,
' because it creates the Library object whose loaded libraries the quick bar reads. The Alerts and
' Trash counts are fetched on background delegates and written back to their tree nodes through
' Invoke. The assistant settings are read from Configuration at start-up and written back when the
' assistant events fire.
Imports xPlanToolkit.Windows
Imports xPlanToolkit.Windows.ControlUtility
Imports xPlanToolkit.Windows.Form
Imports xPlanToolkit.Windows.Form.Forms.Menu

Imports DataPLAN_SDK.Common
Imports DataPLAN_SDK.Data
Imports DataPLAN_SDK.Rules.DataAccess
Imports DataPLAN_Rules = DataPLAN_SDK.Rules

Namespace Forms
Public Class frmMenuCompact

    Sub New()

        ' Chiamata richiesta dalla finestra di progettazione 
        InitializeComponent()

    End Sub

#Region " Form handles "

    ''' <summary>
    ''' Every start-up error, including the ones Init handles itself, ends up in the toolkit's
    ''' exception dialog instead of stopping the form from loading.
    ''' </summary>
    Private Sub frmMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Init()
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        End Try
    End Sub

#End Region

#Region " Form methods "

    ''' <summary>
    ''' Start-up runs in this order: assistant settings, control layout, company data,
    ''' permission-based buttons, user name, archive check, entity tree, quick bar, then the backup
    ''' check. The wait cursor and the "Pronto" status are restored in Finally even if a step
    ''' throws.
    ''' </summary>
    Private Sub Init()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' These four assistant values come from Configuration; the Assistant_* event handlers
            ' at the end of the class write them back when the user changes them.
            Me.MenuAssistant = Common.Configuration.MenuAssistant
            Me.MenuAssistantLog = Common.Configuration.MenuAssistantLog
            Me.MenuAssistantVoice = Common.Configuration.MenuAssistantVoice
            Me.MenuAssistantVolume = Common.Configuration.MenuAssistantVolume

            ' The controls must be inserted into the strips before the lines below set their text
            ' and visibility.
            InitControl()

            ' Carico il logo aziendale e altre informazioni sull'azienda
            Dim fm As New DataPLAN_Rules.Setup.Firm.Item
            fm.Load()
            Me.lblTitle.Text = fm.Name
            ' Only the firm's name is used, so the item is released straight after Load.
            fm = Nothing

            Me.imgLogo.ImageLocation = "file://" + DataPLAN_Rules.Setup.Firm.LogoPath

            Me.lblCurrentDatabase.Text = Common.Configuration.archiveCurrent

            ' InitControl hides the Options button and its separator by default, so they only
            ' appear when the current user has Select permission on the options entity.
            If DataPLAN_Rules.Security.Common.CheckPermission(DataPLAN_Rules.Security.Common.Entity_Options, DataPLAN_Rules.Security.Common.PermitionType.Select) = True Then
                Me.btnOption.Visible = True
                Me.ToolStripSeparatorOptions.Visible = True
            Else
                Me.btnOption.Visible = False
                Me.ToolStripSeparatorOptions.Visible = False
            End If

            If DataPLAN_Rules.Security.Common.CheckPermission(DataPLAN_Rules.Security.Common.Entity_Security, DataPLAN_Rules.Security.Common.PermitionType.Select) = True Then
                Me.btnSecurity.Visible = True
                Me.ToolStripSeparatorSecurity.Visible = True
            Else
                Me.btnSecurity.Visible = False
                Me.ToolStripSeparatorSecurity.Visible = False
            End If

            Me.lblUsername.Text = DataPLAN_Rules.Security.Common.UserInfoCurrent.Name

            ' The greeting uses the label text, so it must come after the user name has been
            ' assigned.
            DataPLAN_Rules.Common.Assistant.Add_Notify("Buongiorno " + Me.lblUsername.Text)

            ' inizializzo l'archivio corrente di lavoro
            DataPLAN_Rules.Setting.SettingArchive.ArchiveCurrent = Common.Configuration.archiveCurrent

            ' CONTROLLO: Il database caricato è corretto?
            If DataPLAN_Rules.Archives.CheckArchive = False Then
                ' ARCHIVIO NON VALIDO: allora devo notificare la presenza dell'archivio corretto e farmi scegliere quello corretto!
                Dim archiveForm As New DataPLAN.Forms.Options.frmArchive()
                ' The label is refreshed only on OK; if the dialog is cancelled the form carries
                ' on with the archive that failed the check.
                If archiveForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me.lblCurrentDatabase.Text = Common.Configuration.archiveCurrent
                End If
                archiveForm.Dispose()
                archiveForm = Nothing
            End If

            ' Carico le entità attive
            btnEntity_Click(btnEntity, System.EventArgs.Empty)

            ' The quick bar is filled only when enabled. It needs the library list that
            ' btnEntity_Click has just built through LoadModule.
            Me.tsQuickBar.Visible = Common.Configuration.MenuQuickBar
            If Me.tsQuickBar.Visible = True Then
                LoadQuickBar()
            End If

            ' Verifico lo stato di sicurezza dell'archivio
            lblAction.Text = "Verifica copia di riserva in corso..."
            DataPLAN_Rules.Common.Assistant.Add_Notify("Verifica copia di riserca in corso.")

            ' The backup check runs on the UI thread with the configured path and frequency type,
            ' so the form waits until it returns.
            DataPLAN_Rules.BackUp.Check(DataPLAN.Common.Configuration.BackupPath, DataPLAN.Common.Configuration.BackupFrequecyType)

            DataPLAN_Rules.Common.Assistant.Add_Notify("Non ci sono eventi da notificare.")
            DataPLAN_Rules.Common.Assistant.Add_Notify("Buon lavoro.")
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            lblAction.Text = "Pronto"
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the status-bar labels and toolbar buttons in code and inserts them into ssMain,
    ''' btnHelp and tsMain. Options and Security start hidden until Init checks permissions.
    ''' </summary>
    Private Sub InitControl()
        ' Colora i testi
        Me.lblUsername.BackColor = Color.Transparent
        Me.lblUsername.ForeColor = Color.WhiteSmoke
        Me.lblUsername.Image = My.Resources.Resources.user_computer
        Me.lblUsername.Size = New System.Drawing.Size(69, 25)
        Me.lblUsername.Text = "Nessuno"
        Me.lblUsername.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        ' Both labels are inserted at index 1, so the database label inserted next pushes this one
        ' to index 2. The status bar then reads: the item already at 0, the database label, then
        ' the user name.
        Me.ssMain.Items.Insert(1, Me.lblUsername)

        Me.lblCurrentDatabase.BackColor = Color.Transparent
        Me.lblCurrentDatabase.ForeColor = Color.WhiteSmoke
        Me.lblCurrentDatabase.Image = My.Resources.Resources.db
        Me.lblCurrentDatabase.Size = New System.Drawing.Size(69, 25)
        Me.lblCurrentDatabase.Text = "Nessuno"
        Me.lblCurrentDatabase.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.ssMain.Items.Insert(1, Me.lblCurrentDatabase)

        Me.btnLibraryLoaded.Image = My.Resources.Resources.install_32
        ' This menu entry goes into the Help drop-down and opens the installed-libraries dialog.
        Me.btnLibraryLoaded.Text = "&Entità installate"
        Me.btnHelp.DropDownItems.Add(Me.btnLibraryLoaded)

        Me.btnEntity.ForeColor = Color.White
        Me.btnEntity.Image = My.Resources.Resources.install_32
        Me.btnEntity.ImageAlign = ContentAlignment.MiddleLeft
        Me.btnEntity.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEntity.Size = New System.Drawing.Size(94, 36)
        Me.btnEntity.Text = "&Entità"
        Me.tsMain.Items.Add(Me.btnEntity)
        Me.ToolStripSeparatorEntity.Size = New System.Drawing.Size(94, 6)
        Me.tsMain.Items.Add(Me.ToolStripSeparatorEntity)

        Me.btnOption.ForeColor = Color.White
        Me.btnOption.Image = My.Resources.Resources.options_32x32
        Me.btnOption.ImageAlign = ContentAlignment.MiddleLeft
        Me.btnOption.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOption.Size = New System.Drawing.Size(94, 36)
        Me.btnOption.Text = "&Opzioni"
        Me.btnOption.Visible = False
        Me.tsMain.Items.Add(Me.btnOption)
        Me.ToolStripSeparatorOptions.Size = New System.Drawing.Size(94, 6)
        Me.ToolStripSeparatorOptions.Visible = False
        Me.tsMain.Items.Add(Me.ToolStripSeparatorOptions)

        Me.btnSecurity.ForeColor = Color.White
        Me.btnSecurity.Image = My.Resources.Resources.security_blue_32x32
        Me.btnSecurity.ImageAlign = ContentAlignment.MiddleLeft
        Me.btnSecurity.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSecurity.Size = New System.Drawing.Size(94, 36)
        Me.btnSecurity.Text = "&Sicurezza"
        Me.btnSecurity.Visible = False
        Me.tsMain.Items.Add(Me.btnSecurity)
        Me.ToolStripSeparatorSecurity.Size = New System.Drawing.Size(94, 6)
        Me.ToolStripSeparatorSecurity.Visible = False
        Me.tsMain.Items.Add(Me.ToolStripSeparatorSecurity)

        Me.btnChangeUser.ForeColor = Color.White
        Me.btnChangeUser.Image = My.Resources.Resources.lock_32x32
        Me.btnChangeUser.ImageAlign = ContentAlignment.MiddleLeft
        Me.btnChangeUser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnChangeUser.Size = New System.Drawing.Size(94, 36)
        Me.btnChangeUser.Text = "&Fai login"
        Me.tsMain.Items.Add(Me.btnChangeUser)
    End Sub

#End Region

#Region " Buttons handles "

    ''' <summary>
    ''' Shows the installed-libraries list modally and releases the dialog once it closes.
    ''' </summary>
    Private Sub btnLibraryLoaded_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLibraryLoaded.Click
        Dim frm As New frmLibraryLoaded()
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Init also calls this directly with EventArgs.Empty, so reloading the entities and the
    ''' start-up load follow the same path.
    ''' </summary>
    Private Sub btnEntity_Click(sender As Object, e As System.EventArgs) Handles btnEntity.Click
        LoadModule()
    End Sub

    ''' <summary>
    ''' Replaces the list view with four fixed built-in entries and hides the entity tree. Each
    ''' entry's Value is a key that SubMenu_Click checks to choose its action.
    ''' </summary>
    Private Sub btnOption_Click(sender As Object, e As System.EventArgs) Handles btnOption.Click
        Try
            ' Carico le opzioni del programma!
            lblAction.Text = "Caricamento opzioni..."

            Me.tvMenu.Visible = False
            Me.SplitterMenu.Visible = False

            Me.lvMenu.Items.Clear()
            Me.lvMenu.Groups.Clear()
            ' Images are cleared together with the items, so each ImageIndex below matches the
            ' order in which its image is added: 0 options, 1 db, 2 euro, 3 object_icon.
            Me.lvMenuImageList.Images.Clear()

            Dim group As New ListViewGroup("Opzioni")
            Me.lvMenu.Groups.Add(group)

            Dim item As New DataPLAN_SDK.Common.ListViewItem()
            item.Text = "Opzioni"
            item.Name = "options"
            item.Value = "DataPLAN_Options"
            item.ImageIndex = 0
            ' LibraryMng stays Nothing because these entries are handled by SubMenu_Click's fixed
            ' cases, not by a loaded library.
            item.LibraryMng = Nothing
            item.Group = group
            Me.lvMenu.Items.Add(item)
            Me.lvMenuImageList.Images.Add(My.Resources.options_32x32)

            item = New DataPLAN_SDK.Common.ListViewItem()
            item.Text = "Archivio"
            item.Name = "archive"
            item.Value = "DataPLAN_Archive"
            item.ImageIndex = 1
            item.LibraryMng = Nothing
            item.Group = group
            Me.lvMenu.Items.Add(item)
            Me.lvMenuImageList.Images.Add(My.Resources.db)

            item = New DataPLAN_SDK.Common.ListViewItem()
            item.Text = "Banca"
            item.Name = "bank"
            item.Value = "DataPLAN_Bank"
            item.ImageIndex = 2
            item.LibraryMng = Nothing
            item.Group = group
            Me.lvMenu.Items.Add(item)
            Me.lvMenuImageList.Images.Add(My.Resources.euro)

            item = New DataPLAN_SDK.Common.ListViewItem()
            item.Text = "Caratteristiche comuni"
            item.Name = "feature"
            item.Value = "Feature"
            item.ImageIndex = 3
            item.LibraryMng = Nothing
            item.Group = group
            Me.lvMenu.Items.Add(item)
            Me.lvMenuImageList.Images.Add(My.Resources.object_icon)

            Me.lvMenu.Focus()
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        Finally
            lblAction.Text = "Pronto"
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as btnOption_Click, with two security entries whose Values are matched by
    ''' SubMenu_Click.
    ''' </summary>
    Private Sub btnSecurity_Click(sender As Object, e As System.EventArgs) Handles btnSecurity.Click
        Try
            lblAction.Text = "Caricamento sicurezza..."

            Me.tvMenu.Visible = False
            Me.SplitterMenu.Visible = False

            Me.lvMenu.Items.Clear()
            Me.lvMenu.Groups.Clear()
            Me.lvMenuImageList.Images.Clear()

            Dim group As New ListViewGroup("Sicurezza")
            Me.lvMenu.Groups.Add(group)

            Dim item As New DataPLAN_SDK.Common.ListViewItem()
            item.Text = "Sicurezza"
            item.Name = "security"
            item.Value = "DataPLAN_Security"
            ' ImageIndex 0 and 1 depend on the image list being cleared above and then filled in
            ' the same order as the items.
            item.ImageIndex = 0
            item.LibraryMng = Nothing
            item.Group = group
            Me.lvMenu.Items.Add(item)
            Me.lvMenuImageList.Images.Add(My.Resources.security_blue_32x32)

            item = New DataPLAN_SDK.Common.ListViewItem()
            item.Text = "Copia di riserva"
            item.Name = "backup"
            item.Value = "DataPLAN_Backup"
            item.ImageIndex = 1
            item.LibraryMng = Nothing
            item.Group = group
            Me.lvMenu.Items.Add(item)
            Me.lvMenuImageList.Images.Add(My.Resources.db6)

            Me.lvMenu.Focus()
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        Finally
            lblAction.Text = "Pronto"
        End Try
    End Sub

    Private Sub btnChangeUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangeUser.Click
        Try
            ' On Yes the form sets DialogResult to Retry and disposes itself; nothing else here
            ' acts on the user change.
            If MessageBox.Dialog.Show("Effettuare il cambio di utente?", "Cambia utente...", MessageBoxButtons.YesNo, MessageBox.Dialog.Icon.Question) = Windows.Forms.DialogResult.Yes Then
                Me.DialogResult = Windows.Forms.DialogResult.Retry
                Me.Dispose()
            End If
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        End Try
    End Sub

#End Region

#Region " Load Assembly "

    ''' <summary>
    ''' Rebuilds the entity tree from the libraries in the Library folder. It adds one node per
    ''' library whose entity the user may Select, and then the Alerts and Trash nodes, whose counts
    ''' are filled in on background delegates.
    ''' </summary>
    Private Sub LoadModule()
        Try
            Me.lblAction.Text = "Caricamento entità in corso, attendere..."
            DataPLAN_Rules.Common.Assistant.Add_Notify(Me.lblAction.Text)
            Me.lvMenu.Enabled = False
            ' DoEvents lets the status text and the disabled list repaint before the library scan
            ' blocks the UI thread.
            My.Application.DoEvents()

            ' Elimino il menu dalla lista
            Me.lvMenu.Items.Clear()
            Me.lvMenuImageList.Images.Clear()
            Me.tvMenu.Nodes.Clear()
            Me.tvMenu.Visible = True
            Me.tvMenuImageList.Images.Clear()
            Me.SplitterMenu.Visible = True
            ' BeginUpdate is matched by EndUpdate in Finally, so the tree repaints once even if a
            ' library throws halfway through.
            Me.tvMenu.BeginUpdate()

            ' A new Library object is stored in the shared Setup.Common.Library and replaces the
            ' old one. LoadQuickBar and the Invoke_Click paths read the libraries from this same
            ' object.
            DataPLAN_Rules.Setup.Common.Library = New DataPLAN_Rules.Library(IO.Path.Combine(DataPLAN_Rules.Setup.Common.DataPLAN_DirectoryPath, "Library"), GetType(ILibrary).ToString)

            Dim item As DataPLAN_SDK.Common.ListViewItem
            For Each loadedLibrary As LibraryInfo In DataPLAN_Rules.Setup.Common.Library.LoadedLibrarys
                ' aggiungo il menu presente nelle DLL che ho caricato in precedenza
                Dim mng As ILibrary = loadedLibrary.CreateInstance()

                ' Libraries whose entity the user cannot Select are skipped entirely, so they get
                ' no tree node and no icon.
                If DataPLAN_Rules.Security.Common.CheckPermission(mng.GetEntityName, DataPLAN_Rules.Security.Common.PermitionType.Select) = True Then
                    Me.lblAction.Text = "Caricamento menu per l'entità: " + mng.GetEntityDescription()

                    ' Carica il menu dell'entità! (Tree Node e ListViewItem)
                    Dim treeItemList As List(Of DataPLAN_SDK.Common.ListViewItem) = mng.GetMenuItemList(loadedLibrary.Version)
                    ' Only the first item of each library's list decides whether a node is added
                    ' and what it is called and shows. The node's Tag holds the whole list for
                    ' Menu_Click.
                    If treeItemList.Count > 0 Then
                        item = treeItemList(0)

                        If item.IsTreeNode = True Then
                            Me.tvMenuImageList.Images.Add(item.Image)
                            Dim subTreeNode As New TreeNode()
                            subTreeNode.Text = "- " + item.Text
                            subTreeNode.Tag = treeItemList
                            ' The image was just appended, so Count - 1 is its index. For example,
                            ' the third library shown gets index 2.
                            subTreeNode.ImageIndex = Me.tvMenuImageList.Images.Count - 1
                            subTreeNode.SelectedImageIndex = Me.tvMenuImageList.Images.Count - 1
                            Me.tvMenu.Nodes.Add(subTreeNode)
                        End If
                    End If
                End If
            Next
            Me.tvMenu.Sort()

            ' These four icons must be the last ones added. With n entity icons before them, Count
            ' - 4..Count - 1 map to deadline empty, deadline full, trash empty and trash full. For
            ' example, with n = 3, Count is 7 and the empty deadline icon is at 3.
            Me.tvMenuImageList.Images.Add(My.Resources.deadline_empty)
            Me.tvMenuImageList.Images.Add(My.Resources.deadline_full)
            Me.tvMenuImageList.Images.Add(My.Resources.trash_empty)
            Me.tvMenuImageList.Images.Add(My.Resources.trash_full)

            Dim deadlineNode As New TreeNode()
            deadlineNode.Text = "Caricamento in corso..."
            deadlineNode.Name = "DataPLAN_Deadline"
            deadlineNode.ImageIndex = Me.tvMenuImageList.Images.Count - 4
            ' The node's Name is the key that DeadlineSetTreeNodeText and Menu_Click search for.
            ' The "loading" text stays until DeadlineEnd replaces it.
            Me.tvMenu.Nodes.Add(deadlineNode)
            ' The node must be in the tree before Deadline starts, because its completion callback
            ' looks the node up by name.
            Deadline()
            If DataPLAN_Rules.Security.Common.CheckPermission(DataPLAN_Rules.Security.Common.Entity_Trash, DataPLAN_Rules.Security.Common.PermitionType.Select) = True Then
                Dim treeTrash As New TreeNode()
                treeTrash.Text = "Caricamento in corso..."
                treeTrash.Name = "DataPLAN_Trash"
                ' Count - 2 is the empty-trash icon while the four status icons are still the last
                ' ones in the list.
                treeTrash.ImageIndex = Me.tvMenuImageList.Images.Count - 2
                Me.tvMenu.Nodes.Add(treeTrash)
                Trash()
            End If
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        Finally
            Me.lblAction.Text = "Pronto"
            Me.lvMenu.Enabled = True
            ' The tree is re-enabled for painting even on error, which pairs with BeginUpdate
            ' above.
            Me.tvMenu.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the quick-access toolbar with the library menu items whose entity name appears in the
    ''' stored Quick_Bar table. The built-in Options and Security buttons are added after them when
    ''' they are enabled and permitted.
    ''' </summary>
    Private Sub LoadQuickBar()
        Try
            ' Items are cleared only while the bar is visible, so calling this on a hidden bar
            ' adds to whatever it already holds.
            RemoveQuickBar()

            ' Variabili utilizzata con accesso rapido da menù.
            Dim quickButton As ToolStripButton
            Dim rows() As DataPLAN_SDK.Data.Setting.Quick_BarRow
            ' The table is read once and then filtered in memory for each menu item, instead of
            ' querying for each one.
            Dim Quick_Bar As DataPLAN_SDK.Data.Setting.Quick_BarDataTable = DataPLAN_Rules.Setting.Quick_Bar.GetList(Nothing)

            ' Carica la ToolStrip con le voci di uso comune.
            For Each loadedLibrary As DataPLAN_SDK.Common.LibraryInfo In DataPLAN_SDK.Rules.Setup.Common.Library.LoadedLibrarys
                ' A new instance is created for each library here, separately from the ones made
                ' in LoadModule.
                Dim mng As DataPLAN_SDK.Common.ILibrary = loadedLibrary.CreateInstance()

                For Each listItem As DataPLAN_SDK.Common.ListViewItem In mng.GetMenuItemList(loadedLibrary.Version)
                    ' Single quotes are doubled so that the name stays one string literal in the
                    ' DataTable filter. For example, a'b becomes Name='a''b' when the column
                    ' caption is Name.
                    rows = DirectCast(Quick_Bar.Select(Quick_Bar.NameColumn.Caption + "='" + Replace(listItem.EntityName, "'", "''") + "'"), DataPLAN_SDK.Data.Setting.Quick_BarRow())
                    If rows.Length > 0 Then
                        ' A matching item can add a separator (if it is a group), a button (if it
                        ' is a list item), or both, in that order.
                        If listItem.IsGroup = True Then
                            Dim quickSeparator As New ToolStripSeparator()
                            Me.tsQuickBar.Items.Add(quickSeparator)
                        End If

                        If listItem.IsListViewItem = True Then
                            quickButton = New ToolStripButton()
                            quickButton.Text = listItem.Text
                            ' The Tag keeps the menu item so that QuickBar_Click can call its
                            ' Invoke_Click later.
                            quickButton.Tag = listItem
                            quickButton.Image = listItem.Image
                            quickButton.DisplayStyle = ToolStripItemDisplayStyle.Image
                            AddHandler quickButton.Click, AddressOf QuickBar_Click
                            Me.tsQuickBar.Items.Add(quickButton)
                        End If
                    End If
                Next
            Next

            If Common.Configuration.MenuQuickBar = True Then
                ' Carica la ToolStrip con le bottoniere predefinite.
                Dim btnQuickDefault As ToolStripButton
                ' The separator is added only when Options is both permitted and present and
                ' Security is also present. Security's own permission is not part of this test.
                If DataPLAN_SDK.Rules.Security.Common.CheckPermission(DataPLAN_SDK.Rules.Security.Common.Entity_Options, DataPLAN_SDK.Rules.Security.Common.PermitionType.Select) = True AndAlso DataPLAN_SDK.Rules.Setting.Quick_Bar.IsPresent(DataPLAN_Rules.Security.Common.Entity_Options, Nothing) = True AndAlso DataPLAN_SDK.Rules.Setting.Quick_Bar.IsPresent(DataPLAN_Rules.Security.Common.Entity_Security, Nothing) = True Then
                    Me.tsQuickBar.Items.Add(New ToolStripSeparator)
                End If

                If DataPLAN_SDK.Rules.Security.Common.CheckPermission(DataPLAN_SDK.Rules.Security.Common.Entity_Options, DataPLAN_SDK.Rules.Security.Common.PermitionType.Select) = True AndAlso DataPLAN_SDK.Rules.Setting.Quick_Bar.IsPresent(DataPLAN_SDK.Rules.Security.Common.Entity_Options, Nothing) = True Then
                    btnQuickDefault = New ToolStripButton
                    btnQuickDefault.Image = My.Resources.options_32x32
                    btnQuickDefault.DisplayStyle = ToolStripItemDisplayStyle.Image
                    btnQuickDefault.Text = btnOption.Text
                    btnQuickDefault.ToolTipText = btnOption.Text
                    ' The Tag points at the toolbar button the quick button copies its text from;
                    ' OpenOption itself ignores sender.
                    btnQuickDefault.Tag = btnOption
                    AddHandler btnQuickDefault.Click, AddressOf OpenOption
                    Me.tsQuickBar.Items.Add(btnQuickDefault)
                End If

                If DataPLAN_SDK.Rules.Security.Common.CheckPermission(DataPLAN_SDK.Rules.Security.Common.Entity_Security, DataPLAN_SDK.Rules.Security.Common.PermitionType.Select) = True AndAlso DataPLAN_SDK.Rules.Setting.Quick_Bar.IsPresent(DataPLAN_SDK.Rules.Security.Common.Entity_Security, Nothing) = True Then
                    btnQuickDefault = New ToolStripButton
                    btnQuickDefault.Image = My.Resources.security_blue
                    btnQuickDefault.DisplayStyle = ToolStripItemDisplayStyle.Image
                    btnQuickDefault.Text = btnSecurity.Text
                    btnQuickDefault.ToolTipText = btnSecurity.Text
                    btnQuickDefault.Tag = btnSecurity
                    AddHandler btnQuickDefault.Click, AddressOf OpenSecurity
                    Me.tsQuickBar.Items.Add(btnQuickDefault)
                End If
            End If

        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    Private Sub RemoveQuickBar()
        If Me.tsQuickBar.Visible = True Then
            Me.tsQuickBar.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Tag is read late-bound: it holds the library menu item stored by LoadQuickBar, and its
    ''' Invoke_Click gives the form to open.
    ''' </summary>
    Private Sub QuickBar_Click(sender As Object, e As EventArgs)
        Try
            OpenForm(sender.tag.Invoke_Click, Common.Configuration.MenuMaximizedChilds)
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' TrashStart runs on a thread-pool thread through the delegate's BeginInvoke. TrashEnd gets
    ''' the delegate back from AsyncState in order to call EndInvoke.
    ''' </summary>
    Private Delegate Function TrashCallback() As DataPLAN_SDK.Data.Common.TrashDataTable
    Public Sub Trash()
        ' Without Select permission on the trash no fetch starts, and the node keeps whatever text
        ' it already has.
        If DataPLAN_Rules.Security.Common.CheckPermission(DataPLAN_Rules.Security.Common.Entity_Trash, DataPLAN_Rules.Security.Common.PermitionType.Select) = True Then
            Dim callback As New TrashCallback(AddressOf TrashStart)
            ' The delegate itself is passed as the state object, which is how TrashEnd can call
            ' EndInvoke on the same instance.
            callback.BeginInvoke(AddressOf TrashEnd, callback)
        End If
    End Sub

    ''' <summary>
    ''' Runs off the UI thread. Any error is swallowed and the empty table made above is returned,
    ''' so a failed read shows as an empty trash.
    ''' </summary>
    Function TrashStart() As DataPLAN_SDK.Data.Common.TrashDataTable
        Dim trashList As New DataPLAN_SDK.Data.Common.TrashDataTable()
        Try
            trashList = DataPLAN_Rules.Common.Trash.GetList()
        Catch ex As Exception

        End Try
        Return trashList
    End Function

    ''' <summary>
    ''' Runs on the worker thread when the fetch completes. The empty or full icon is chosen from
    ''' the image list, relying on the four status icons being the last ones in it.
    ''' </summary>
    Private Sub TrashEnd(ByVal ar As IAsyncResult)
        Try
            Dim callback As TrashCallback = CType(ar.AsyncState, TrashCallback)
            Dim trashList As DataPLAN_SDK.Data.Common.TrashDataTable = callback.EndInvoke(ar)

            If trashList.Rows.Count = 0 Then
                TrashSetTreeNodeText("Cestino", Me.tvMenuImageList.Images.Count - 2)
            Else
                ' For example, 5 rows give the text "Cestino (5)" and the full-trash icon at Count
                ' - 1.
                TrashSetTreeNodeText("Cestino (" & trashList.Rows.Count & ")", Me.tvMenuImageList.Images.Count - 1)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Delegate Sub TrashSetTreeNodeTextCallback(ByVal text As String, ByVal imageIndex As Integer)
    ''' <summary>
    ''' Re-enters itself through Invoke when called from the worker thread, so the tree node is only
    ''' changed on the UI thread.
    ''' </summary>
    Private Sub TrashSetTreeNodeText(ByVal text As String, ByVal imageIndex As Integer)
        If Me.tvMenu.InvokeRequired Then
            Dim callback As New TrashSetTreeNodeTextCallback(AddressOf TrashSetTreeNodeText)
            Me.Invoke(callback, text, imageIndex)
        Else
            ' Searches only the top-level nodes; LoadModule adds the trash node at that level.
            Dim TreeNodes() As TreeNode = Me.tvMenu.Nodes.Find("DataPLAN_Trash", False)
            TreeNodes(0).Text = text
            TreeNodes(0).ImageIndex = imageIndex
            TreeNodes(0).SelectedImageIndex = TreeNodes(0).ImageIndex
        End If
    End Sub

#Region " DEADLINE "

    Private Delegate Function DeadlineCallback() As DataPLAN_SDK.Data.Common.DeadlineDataTable
    ''' <summary>
    ''' Same background pattern as Trash, for alerts, with no permission check before the fetch
    ''' starts.
    ''' </summary>
    Public Sub Deadline()
        Dim callback As New DeadlineCallback(AddressOf DeadlineStart)
        callback.BeginInvoke(AddressOf DeadlineEnd, callback)
    End Sub

    ''' <summary>
    ''' Runs off the UI thread; any error leaves the empty table, so the node then reads "Avvisi"
    ''' with the empty icon.
    ''' </summary>
    Function DeadlineStart() As DataPLAN_SDK.Data.Common.DeadlineDataTable
        Dim deadlineList As New DataPLAN_SDK.Data.Common.DeadlineDataTable()
        Try
            deadlineList = DataPLAN_Rules.Common.Deadline.GetList()
        Catch ex As Exception

        End Try
        Return deadlineList
    End Function

    ''' <summary>
    ''' Picks the alert text and icon from the row count. For example, 2 rows give "Avvisi (2)" and
    ''' the full-deadline icon at Count - 3.
    ''' </summary>
    Private Sub DeadlineEnd(ByVal ar As IAsyncResult)
        Try
            Dim callback As DeadlineCallback = CType(ar.AsyncState, DeadlineCallback)
            Dim deadlineList As DataPLAN_SDK.Data.Common.DeadlineDataTable = callback.EndInvoke(ar)

            If deadlineList.Rows.Count = 0 Then
                DeadlineSetTreeNodeText("Avvisi", Me.tvMenuImageList.Images.Count - 4)
            Else
                DeadlineSetTreeNodeText("Avvisi (" & deadlineList.Rows.Count & ")", Me.tvMenuImageList.Images.Count - 3)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Delegate Sub DeadLineSetTreeNodeTextCallback(ByVal text As String, ByVal imageIndex As Integer)
    ''' <summary>
    ''' Same UI-thread marshalling as TrashSetTreeNodeText, for the node named DataPLAN_Deadline.
    ''' </summary>
    Private Sub DeadlineSetTreeNodeText(ByVal text As String, ByVal imageIndex As Integer)
        If Me.tvMenu.InvokeRequired Then
            Dim callback As New DeadLineSetTreeNodeTextCallback(AddressOf DeadlineSetTreeNodeText)
            Me.Invoke(callback, text, imageIndex)
        Else
            Dim TreeNodes() As TreeNode = Me.tvMenu.Nodes.Find("DataPLAN_Deadline", False)
            TreeNodes(0).Text = text
            TreeNodes(0).ImageIndex = imageIndex
            TreeNodes(0).SelectedImageIndex = TreeNodes(0).ImageIndex
        End If
    End Sub

#End Region

    ''' <summary>
    ''' After the options dialog returns OK, reloads the company name, logo and assistant flag, then
    ''' the quick bar. Any other result only disposes the dialog.
    ''' </summary>
    Private Sub OpenOption(sender As Object, e As EventArgs)
        Dim optionsForm As New DataPLAN.Forms.Options.frmOptions
        If optionsForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Carico il logo aziendale e altre informazioni sull'azienda
            Dim fm As New DataPLAN_Rules.Setup.Firm.Item
            fm.Load()
            Me.lblTitle.Text = fm.Name
            fm = Nothing

            Me.MenuAssistant = Common.Configuration.MenuAssistant
            Me.imgLogo.ImageLocation = "file://" + DataPLAN_Rules.Setup.Firm.LogoPath

            ' Visibility is set before LoadQuickBar because RemoveQuickBar clears items only on a
            ' visible bar.
            Me.tsQuickBar.Visible = Common.Configuration.MenuQuickBar
            LoadQuickBar()
        End If
        optionsForm.Dispose()
        optionsForm = Nothing
    End Sub

    Private Sub OpenSecurity(sender As Object, e As EventArgs)
        OpenForm(New DataPLAN.Forms.Security.frmSecurityUser, Common.Configuration.MenuMaximizedChilds)
    End Sub

#Region " frmMenuCompact handles "

    ''' <summary>
    ''' Trash and Alerts nodes open their dialogs. Any other node's Tag holds the list stored by
    ''' LoadModule, which becomes the list view's groups and items.
    ''' </summary>
    Private Sub Menu_Click(ByVal node As System.Windows.Forms.TreeNode) Handles MyBase.MenuClick
        Try
            Me.Cursor = Cursors.WaitCursor
            Select Case node.Name
                Case "DataPLAN_Trash"
                    Dim frmTrash As New frmTrash()
                    frmTrash.ShowDialog(Me)
                    ' After the trash dialog closes, the alert count is fetched again in the
                    ' background.
                    Deadline()
                    frmTrash.Dispose()
                    frmTrash = Nothing
                Case "DataPLAN_Deadline"
                    Dim deadlineForm As New frmDeadline()
                    deadlineForm.ShowDialog(Me)
                    deadlineForm.Dispose()
                    deadlineForm = Nothing
                Case Else
                    lblAction.Text = "Caricamento voce sottomenu..."
                    Dim treeItemList As List(Of DataPLAN_SDK.Common.ListViewItem) = node.Tag
                    ' Items that come before any group item are given this first group, which is
                    ' never added to the list view.
                    Dim group As New ListViewGroup()
                    Me.lvMenu.Items.Clear()
                    Me.lvMenu.Groups.Clear()
                    Me.lvMenuImageList.Images.Clear()
                    Me.lvMenu.BeginUpdate()
                    For Each item As DataPLAN_SDK.Common.ListViewItem In node.Tag
                        If item.IsGroup = True Then
                            If Not IsNothing(item.Group) Then
                                ' Groups are matched by the entity description, so a second group
                                ' item with the same text reuses the group already in the list
                                ' instead of adding a duplicate.
                                group = ControlUtility.ListView.FindGroupByText(Me.lvMenu, item.EntityDescription())
                                If IsNothing(group) Then
                                    Me.lvMenu.Groups.Add(item.Group)
                                    group = item.Group
                                End If
                            End If
                        End If

                        If item.IsListViewItem = True Then
                            Me.lvMenuImageList.Images.Add(item.Image)
                            ' Each item's image index is reset to its new slot, because the image
                            ' list was cleared above.
                            item.ImageIndex = Me.lvMenuImageList.Images.Count - 1
                            item.Group = group
                            Me.lvMenu.Items.Add(item)
                        End If
                    Next
                    Me.lvMenu.Sort()
                    Me.lvMenu.Focus()
            End Select
        Catch ex As Exception
            ' The cursor is reset before the dialog so it does not show a wait cursor; Finally
            ' resets it again.
            Me.Cursor = Cursors.Default
            MessageBox.Dialog.Show(ex)
        Finally
            Me.lvMenu.EndUpdate()
            Me.Cursor = Cursors.Default
            lblAction.Text = "Pronto"
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on the item's Value. The fixed keys come from the Options and Security lists; any
    ''' other item asks its library for the form through Invoke_Click.
    ''' </summary>
    Private Sub SubMenu_Click(ByVal item As System.Windows.Forms.ListViewItem) Handles MyBase.SubMenuClick
        Try
            Me.Cursor = Cursors.WaitCursor
            lblAction.Text = "Caricamento voce menu..."
            ' The toolkit's item is cast to the SDK subclass; every item added to lvMenu in this
            ' class is of that type.
            Dim mnuItem As DataPLAN_SDK.Common.ListViewItem = item
            Select Case mnuItem.Value
                Case "DataPLAN_Options"
                    OpenOption(Nothing, System.EventArgs.Empty)
                Case "DataPLAN_Bank"
                    OpenForm(New DataPLAN_SDK.Forms.Options.Bank.frmDataPLAN_Bank(), Common.Configuration.MenuMaximizedChilds)
                Case "DataPLAN_Archive"
                    Dim archiveForm As New DataPLAN.Forms.Options.frmArchive()
                    If archiveForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Me.lblCurrentDatabase.Text = Common.Configuration.archiveCurrent
                    End If
                    archiveForm.Dispose()
                    archiveForm = Nothing
                Case "DataPLAN_Security"
                    OpenSecurity(Nothing, System.EventArgs.Empty)
                Case "DataPLAN_Backup"
                    If MessageBox.Dialog.Show("Sei sicuro?", "Copia di riserva...", MessageBoxButtons.YesNo, MessageBox.Dialog.Icon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' The new backup goes in a subfolder of the backup path, named by the
                        ' current time formatted with BackUp.VersionFormat.
                        Dim backupFolder As IO.DirectoryInfo = DataPLAN_Rules.BackUp.CreateBackupPath(Common.Configuration.BackupPath, True)
                        backupFolder = New IO.DirectoryInfo(IO.Path.Combine(backupFolder.FullName, Format(Now, DataPLAN_Rules.BackUp.VersionFormat)))

                        DataPLAN_Rules.BackUp.Execute(backupFolder)

                        MessageBox.Dialog.Show("Copia di riserva effettuata con successo.", "Copia di riserva...", MessageBoxButtons.OK, MessageBox.Dialog.Icon.Information)
                    End If
                Case "Feature"
                    OpenForm(New DataPLAN.Forms.Options.Feature.frmFeature(), Common.Configuration.MenuMaximizedChilds)
                Case Else
                    ' The form returned by the library item is opened with the configured
                    ' maximized-child setting.
                    OpenForm(mnuItem.Invoke_Click(), Common.Configuration.MenuMaximizedChilds)
            End Select
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            lblAction.Text = "Pronto"
        End Try
    End Sub

    ''' <summary>
    ''' Hiding the assistant turns it off in Configuration, which is read back the next time Init or
    ''' OpenOption runs.
    ''' </summary>
    Private Sub frmMenuCompact_Assistant_Hide() Handles MyBase.Assistant_Hide
        Common.Configuration.MenuAssistant = False
    End Sub

    Private Sub frmMenuCompact_Assistant_LogVisibleChange(visible As Boolean) Handles MyBase.Assistant_LogVisibleChange
        ' The assistant's log, voice and volume choices are saved as they change, so the next
        ' start-up reads them back in Init.
        Common.Configuration.MenuAssistantLog = visible
    End Sub

    Private Sub frmMenuCompact_Assistant_VoiceChange(voice As String) Handles MyBase.Assistant_VoiceChange
        Common.Configuration.MenuAssistantVoice = voice
    End Sub

    Private Sub frmMenuCompact_Assistant_VolumeChange(volume As Integer) Handles MyBase.Assistant_VolumeChange
        Common.Configuration.MenuAssistantVolume = volume
    End Sub

#End Region

End Class
End Namespace
