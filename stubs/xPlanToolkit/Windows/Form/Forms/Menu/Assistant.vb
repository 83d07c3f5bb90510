' Part of the stand-in for the maker's xPlanToolkit UI toolkit.
Namespace Windows.Form.Forms.Menu

    ''' <summary>
    ''' The menu's assistant panel: shows the latest notice and keeps a log of them. It holds a
    ''' voice name and a volume for speaking the notices, but speech itself is not rebuilt here:
    ''' the two values are only kept and reported.
    ''' </summary>
    Public Class Assistant
        Inherits UserControl

        ''' <summary>The close button was pressed and the panel hidden.</summary>
        Public Event Hidden()
        ''' <summary>The user showed or hid the log.</summary>
        Public Event LogVisibleChanged(ByVal visible As Boolean)
        ''' <summary>The user changed the voice name.</summary>
        Public Event VoiceChanged(ByVal voice As String)
        ''' <summary>The user moved the volume.</summary>
        Public Event VolumeChanged(ByVal volume As Integer)

        Private ReadOnly lblHeader As New Label()
        Private WithEvents btnClose As New Button()
        Private ReadOnly lblNotice As New Label()
        Private ReadOnly lstLog As New ListBox()
        Private WithEvents chkLog As New CheckBox()
        Private WithEvents txtVoice As New System.Windows.Forms.TextBox()
        Private WithEvents trkVolume As New TrackBar()

        ''' <summary>True while the properties set the controls, so no change event is raised.</summary>
        Private m_setting As Boolean

        Public Sub New()
            Me.BackColor = Color.FromArgb(235, 240, 248)
            Me.Padding = New Padding(6)

            Dim pnlHeader As New Panel()
            pnlHeader.Dock = DockStyle.Top
            pnlHeader.Height = 26
            lblHeader.Text = "Assistente"
            lblHeader.Font = New Font(Me.Font, FontStyle.Bold)
            lblHeader.Dock = DockStyle.Fill
            lblHeader.TextAlign = ContentAlignment.MiddleLeft
            btnClose.Text = "X"
            btnClose.Dock = DockStyle.Right
            btnClose.Width = 26
            pnlHeader.Controls.Add(lblHeader)
            pnlHeader.Controls.Add(btnClose)

            lblNotice.Dock = DockStyle.Top
            lblNotice.Height = 60
            lblNotice.Padding = New Padding(0, 4, 0, 4)

            chkLog.Text = "Mostra registro"
            chkLog.Dock = DockStyle.Top
            chkLog.Checked = True

            lstLog.Dock = DockStyle.Fill
            lstLog.IntegralHeight = False
            lstLog.HorizontalScrollbar = True

            Dim pnlSpeech As New TableLayoutPanel()
            pnlSpeech.Dock = DockStyle.Bottom
            pnlSpeech.Height = 80
            pnlSpeech.ColumnCount = 2
            pnlSpeech.RowCount = 2
            pnlSpeech.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 60))
            pnlSpeech.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
            Dim lblVoice As New Label()
            lblVoice.Text = "Voce:"
            lblVoice.Anchor = AnchorStyles.Left
            lblVoice.AutoSize = True
            txtVoice.Dock = DockStyle.Fill
            Dim lblVolume As New Label()
            lblVolume.Text = "Volume:"
            lblVolume.Anchor = AnchorStyles.Left
            lblVolume.AutoSize = True
            trkVolume.Minimum = 0
            trkVolume.Maximum = 100
            trkVolume.TickFrequency = 10
            trkVolume.Value = 100
            trkVolume.Dock = DockStyle.Fill
            pnlSpeech.Controls.Add(lblVoice, 0, 0)
            pnlSpeech.Controls.Add(txtVoice, 1, 0)
            pnlSpeech.Controls.Add(lblVolume, 0, 1)
            pnlSpeech.Controls.Add(trkVolume, 1, 1)

            ' Docking goes from the last control added to the first.
            Me.Controls.Add(lstLog)
            Me.Controls.Add(chkLog)
            Me.Controls.Add(lblNotice)
            Me.Controls.Add(pnlHeader)
            Me.Controls.Add(pnlSpeech)
        End Sub

        ''' <summary>Shows the notice and adds it, with the time, at the end of the log.</summary>
        Public Sub Add_Notify(ByVal text As String)
            lblNotice.Text = text
            lstLog.Items.Add(Now.ToString("HH:mm:ss") & "  " & text)
            lstLog.TopIndex = lstLog.Items.Count - 1
        End Sub

        ''' <summary>Whether the log is shown.</summary>
        Public Property LogVisible() As Boolean
            Get
                Return chkLog.Checked
            End Get
            Set(ByVal value As Boolean)
                m_setting = True
                chkLog.Checked = value
                lstLog.Visible = value
                m_setting = False
            End Set
        End Property

        ''' <summary>The voice name the notices would be spoken with.</summary>
        Public Property Voice() As String
            Get
                Return txtVoice.Text
            End Get
            Set(ByVal value As String)
                m_setting = True
                txtVoice.Text = value
                m_setting = False
            End Set
        End Property

        ''' <summary>The speaking volume, 0 to 100.</summary>
        Public Property Volume() As Integer
            Get
                Return trkVolume.Value
            End Get
            Set(ByVal value As Integer)
                m_setting = True
                trkVolume.Value = Math.Max(trkVolume.Minimum, Math.Min(trkVolume.Maximum, value))
                m_setting = False
            End Set
        End Property

        Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
            Me.Visible = False
            RaiseEvent Hidden()
        End Sub

        Private Sub chkLog_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkLog.CheckedChanged
            lstLog.Visible = chkLog.Checked
            If Not m_setting Then RaiseEvent LogVisibleChanged(chkLog.Checked)
        End Sub

        Private Sub txtVoice_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtVoice.TextChanged
            If Not m_setting Then RaiseEvent VoiceChanged(txtVoice.Text)
        End Sub

        Private Sub trkVolume_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles trkVolume.ValueChanged
            If Not m_setting Then RaiseEvent VolumeChanged(trkVolume.Value)
        End Sub
    End Class

End Namespace
