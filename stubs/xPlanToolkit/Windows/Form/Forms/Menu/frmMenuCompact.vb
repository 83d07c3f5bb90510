' Part of the stand-in for the maker's xPlanToolkit UI toolkit.
Namespace Windows.Form.Forms.Menu

    ''' <summary>
    ''' The program's main window. From top to bottom: the help menu, the firm's logo and name, the
    ''' quick bar; then the main tool strip on the left, the menu tree, a splitter and the list of
    ''' entries, the assistant on the right; the status strip at the bottom. The derived form fills
    ''' the strips, the tree and the list; this base raises MenuClick when a tree node is clicked and
    ''' SubMenuClick when a list entry is activated.
    ''' </summary>
    Public Class frmMenuCompact
        Inherits System.Windows.Forms.Form

        Private Shared ReadOnly DarkBack As Color = Color.FromArgb(31, 58, 96)

        Protected Friend mnuMain As New MenuStrip()
        Protected Friend btnHelp As New ToolStripMenuItem()
        Protected Friend pnlTitle As New Panel()
        Protected Friend imgLogo As New PictureBox()
        Protected Friend lblTitle As New Label()
        Protected Friend tsQuickBar As New ToolStrip()
        Protected Friend tsMain As New ToolStrip()
        Protected Friend WithEvents tvMenu As New TreeView()
        Protected Friend tvMenuImageList As New ImageList()
        Protected Friend SplitterMenu As New Splitter()
        Protected Friend WithEvents lvMenu As New System.Windows.Forms.ListView()
        Protected Friend lvMenuImageList As New ImageList()
        Protected Friend ssMain As New StatusStrip()
        Protected Friend lblAction As New ToolStripStatusLabel()
        Private WithEvents m_assistant As New Assistant()
        ''' <summary>Kept apart, since a control reads as hidden while its form is not shown.</summary>
        Private m_assistantVisible As Boolean = True

        ''' <summary>A tree node was clicked (or Enter pressed on it).</summary>
        Public Event MenuClick(ByVal node As TreeNode)
        ''' <summary>A list entry was activated (double click or Enter).</summary>
        Public Event SubMenuClick(ByVal item As System.Windows.Forms.ListViewItem)
        ''' <summary>The user closed the assistant.</summary>
        Public Event Assistant_Hide()
        ''' <summary>The user showed or hid the assistant's log.</summary>
        Public Event Assistant_LogVisibleChange(ByVal visible As Boolean)
        ''' <summary>The user changed the assistant's voice.</summary>
        Public Event Assistant_VoiceChange(ByVal voice As String)
        ''' <summary>The user changed the assistant's volume.</summary>
        Public Event Assistant_VolumeChange(ByVal volume As Integer)

        Public Sub New()
            Me.Text = Application.ProductName
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.Size = New Size(1000, 680)
            Me.MinimumSize = New Size(640, 420)

            btnHelp.Text = "&?"
            btnHelp.Alignment = ToolStripItemAlignment.Right
            mnuMain.Items.Add(btnHelp)
            mnuMain.Dock = DockStyle.Top

            pnlTitle.Dock = DockStyle.Top
            pnlTitle.Height = 72
            pnlTitle.BackColor = DarkBack
            pnlTitle.Padding = New Padding(6)
            imgLogo.Dock = DockStyle.Left
            imgLogo.Width = 60
            imgLogo.SizeMode = PictureBoxSizeMode.Zoom
            ' A firm without a logo (or a missing file) leaves the place blank.
            imgLogo.ErrorImage = Nothing
            imgLogo.InitialImage = Nothing
            lblTitle.Dock = DockStyle.Fill
            lblTitle.ForeColor = Color.White
            lblTitle.Font = New Font(Me.Font.FontFamily, 18, FontStyle.Bold)
            lblTitle.TextAlign = ContentAlignment.MiddleLeft
            lblTitle.Padding = New Padding(10, 0, 0, 0)
            pnlTitle.Controls.Add(lblTitle)
            pnlTitle.Controls.Add(imgLogo)

            tsQuickBar.Dock = DockStyle.Top
            tsQuickBar.GripStyle = ToolStripGripStyle.Hidden
            tsQuickBar.ImageScalingSize = New Size(24, 24)

            tsMain.Dock = DockStyle.Left
            tsMain.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
            tsMain.GripStyle = ToolStripGripStyle.Hidden
            tsMain.ImageScalingSize = New Size(32, 32)
            tsMain.BackColor = DarkBack
            tsMain.Renderer = New FlatRenderer()
            tsMain.Padding = New Padding(4)

            m_assistant.Dock = DockStyle.Right
            m_assistant.Width = 230

            tvMenuImageList.ColorDepth = ColorDepth.Depth32Bit
            tvMenuImageList.ImageSize = New Size(16, 16)
            tvMenu.ImageList = tvMenuImageList
            tvMenu.Dock = DockStyle.Left
            tvMenu.Width = 210
            tvMenu.HideSelection = False
            tvMenu.ShowRootLines = False

            SplitterMenu.Dock = DockStyle.Left
            SplitterMenu.Width = 4

            lvMenuImageList.ColorDepth = ColorDepth.Depth32Bit
            lvMenuImageList.ImageSize = New Size(32, 32)
            lvMenu.View = View.LargeIcon
            lvMenu.LargeImageList = lvMenuImageList
            lvMenu.ShowGroups = True
            lvMenu.MultiSelect = False
            lvMenu.HideSelection = False
            lvMenu.Dock = DockStyle.Fill

            lblAction.Spring = True
            lblAction.TextAlign = ContentAlignment.MiddleLeft
            lblAction.ForeColor = Color.WhiteSmoke
            lblAction.Text = "Pronto"
            ssMain.Items.Add(lblAction)
            ssMain.BackColor = DarkBack
            ssMain.Renderer = New FlatRenderer()
            ssMain.Dock = DockStyle.Bottom

            ' Docking goes from the last control added to the first: the outer ones come last.
            Me.Controls.Add(lvMenu)
            Me.Controls.Add(SplitterMenu)
            Me.Controls.Add(tvMenu)
            Me.Controls.Add(m_assistant)
            Me.Controls.Add(tsMain)
            Me.Controls.Add(tsQuickBar)
            Me.Controls.Add(pnlTitle)
            Me.Controls.Add(ssMain)
            Me.Controls.Add(mnuMain)
            Me.MainMenuStrip = mnuMain
        End Sub

#Region " Assistant "

        ''' <summary>The assistant panel, to which notices are handed.</summary>
        Public Function GetAssistant() As Assistant
            Return m_assistant
        End Function

        ''' <summary>Whether the assistant panel is shown.</summary>
        Public Property MenuAssistant() As Boolean
            Get
                Return m_assistantVisible
            End Get
            Set(ByVal value As Boolean)
                m_assistantVisible = value
                m_assistant.Visible = value
            End Set
        End Property

        ''' <summary>Whether the assistant's log is shown.</summary>
        Public Property MenuAssistantLog() As Boolean
            Get
                Return m_assistant.LogVisible
            End Get
            Set(ByVal value As Boolean)
                m_assistant.LogVisible = value
            End Set
        End Property

        ''' <summary>The assistant's voice name (kept only: speech is not rebuilt).</summary>
        Public Property MenuAssistantVoice() As String
            Get
                Return m_assistant.Voice
            End Get
            Set(ByVal value As String)
                m_assistant.Voice = value
            End Set
        End Property

        ''' <summary>The assistant's volume, 0 to 100 (kept only: speech is not rebuilt).</summary>
        Public Property MenuAssistantVolume() As Integer
            Get
                Return m_assistant.Volume
            End Get
            Set(ByVal value As Integer)
                m_assistant.Volume = value
            End Set
        End Property

        Private Sub m_assistant_Hidden() Handles m_assistant.Hidden
            m_assistantVisible = False
            RaiseEvent Assistant_Hide()
        End Sub

        Private Sub m_assistant_LogVisibleChanged(ByVal visible As Boolean) Handles m_assistant.LogVisibleChanged
            RaiseEvent Assistant_LogVisibleChange(visible)
        End Sub

        Private Sub m_assistant_VoiceChanged(ByVal voice As String) Handles m_assistant.VoiceChanged
            RaiseEvent Assistant_VoiceChange(voice)
        End Sub

        Private Sub m_assistant_VolumeChanged(ByVal volume As Integer) Handles m_assistant.VolumeChanged
            RaiseEvent Assistant_VolumeChange(volume)
        End Sub

#End Region

        ''' <summary>
        ''' Shows the form modally, owned by the menu; maximized when asked. Under Mono a window
        ''' shown non-modally over the modal menu loses the keyboard after a message box.
        ''' </summary>
        Public Sub OpenForm(ByVal form As System.Windows.Forms.Form, ByVal maximized As Boolean)
            If form Is Nothing Then Return
            If maximized Then form.WindowState = FormWindowState.Maximized
            form.ShowDialog(Me)
            form.Dispose()
        End Sub

        ''' <summary>Closing the window by its close box quits the program: the menu ends with OK, unless a result was set.</summary>
        Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
            If e.CloseReason = CloseReason.UserClosing AndAlso (DialogResult = DialogResult.None OrElse DialogResult = DialogResult.Cancel) Then DialogResult = DialogResult.OK
            MyBase.OnFormClosing(e)
        End Sub

        ''' <summary>
        ''' Runs the method on the thread that made the menu's tree. Under Mono the menu form itself can
        ''' report that no invoke is needed from a worker thread, and would then run it there.
        ''' </summary>
        Public Shadows Function Invoke(ByVal method As [Delegate], ByVal ParamArray args() As Object) As Object
            Return tvMenu.Invoke(method, args)
        End Function

        Private Sub tvMenu_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles tvMenu.NodeMouseClick
            If e.Button = MouseButtons.Left Then
                tvMenu.SelectedNode = e.Node
                RaiseEvent MenuClick(e.Node)
            End If
        End Sub

        Private Sub tvMenu_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles tvMenu.KeyDown
            If e.KeyCode = Keys.Enter AndAlso tvMenu.SelectedNode IsNot Nothing Then
                e.Handled = True
                RaiseEvent MenuClick(tvMenu.SelectedNode)
            End If
        End Sub

        Private Sub lvMenu_ItemActivate(ByVal sender As Object, ByVal e As EventArgs) Handles lvMenu.ItemActivate
            If lvMenu.SelectedItems.Count > 0 Then RaiseEvent SubMenuClick(lvMenu.SelectedItems(0))
        End Sub

        ''' <summary>Paints a tool strip flat in its BackColor, so the light text on it stays readable.</summary>
        Private NotInheritable Class FlatRenderer
            Inherits ToolStripProfessionalRenderer

            Protected Overrides Sub OnRenderToolStripBackground(ByVal e As ToolStripRenderEventArgs)
                Using b As New SolidBrush(e.ToolStrip.BackColor)
                    e.Graphics.FillRectangle(b, e.AffectedBounds)
                End Using
            End Sub

            Protected Overrides Sub OnRenderToolStripBorder(ByVal e As ToolStripRenderEventArgs)
            End Sub
        End Class
    End Class

End Namespace
