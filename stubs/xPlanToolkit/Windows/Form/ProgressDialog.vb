' Part of the stand-in for the maker's xPlanToolkit UI toolkit.
Namespace Windows.Form.ProgressDialog

    ''' <summary>
    ''' A small window with a progress bar, advanced by the caller one item at a time while the
    ''' caller works on the same thread.
    ''' </summary>
    Public Class Dialog

        ''' <summary>How the bar advances. Manuel: each SetNextItem call moves it one step.</summary>
        Public Enum ProgressDialogType
            Manuel
        End Enum

        Private ReadOnly m_form As System.Windows.Forms.Form
        Private ReadOnly m_bar As ProgressBar
        Private ReadOnly m_label As Label

        Public Sub New(ByVal title As String, ByVal maximum As Integer, ByVal type As ProgressDialogType)
            ' Manuel is the only type: the caller advances the bar itself.
            m_form = New System.Windows.Forms.Form()
            m_form.Text = title
            m_form.FormBorderStyle = FormBorderStyle.FixedDialog
            m_form.ControlBox = False
            m_form.StartPosition = FormStartPosition.CenterScreen
            m_form.ShowInTaskbar = False
            m_form.ClientSize = New Size(400, 80)
            m_form.Padding = New Padding(12)

            m_label = New Label()
            m_label.Dock = DockStyle.Top
            m_label.Height = 24
            m_label.AutoEllipsis = True

            m_bar = New ProgressBar()
            m_bar.Dock = DockStyle.Top
            m_bar.Height = 22
            m_bar.Minimum = 0
            m_bar.Maximum = Math.Max(maximum, 0)
            m_bar.Step = 1
            m_bar.Style = ProgressBarStyle.Blocks

            m_form.Controls.Add(m_bar)
            m_form.Controls.Add(m_label)
        End Sub

        ''' <summary>Shows the window without blocking the caller.</summary>
        ''' <param name="topMost">True keeps the window above the others.</param>
        Public Sub Show(ByVal topMost As Boolean)
            m_form.TopMost = topMost
            m_form.Show()
            Repaint()
        End Sub

        ''' <summary>Moves the bar one step and shows the text of the item just done.</summary>
        Public Sub SetNextItem(ByVal text As String)
            If m_bar.Value < m_bar.Maximum Then m_bar.PerformStep()
            m_label.Text = text
            Repaint()
        End Sub

        ''' <summary>The caller keeps the UI thread busy, so the window is painted here.</summary>
        Private Sub Repaint()
            m_form.Refresh()
            m_label.Refresh()
            m_bar.Refresh()
        End Sub

        Public Sub Close()
            m_form.Close()
            m_form.Dispose()
        End Sub
    End Class

End Namespace
