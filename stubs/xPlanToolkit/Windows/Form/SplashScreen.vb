' Part of the stand-in for the maker's xPlanToolkit UI toolkit.
Namespace Windows.Form.SplashScreen

    ''' <summary>The start-up window that shows the program's name and closes itself.</summary>
    Public NotInheritable Class Dialog

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Shows the window without waiting: it is painted at once and closes itself after a
        ''' couple of seconds, once the caller's message loop runs.
        ''' </summary>
        Public Shared Sub Show()
            Dim splash As New SplashForm()
            splash.Show()
            ' The caller goes on with its start-up work on this thread, so the window is
            ' brought up and painted now.
            Application.DoEvents()
        End Sub

        Private NotInheritable Class SplashForm
            Inherits System.Windows.Forms.Form

            ''' <summary>How long the window stays open, in milliseconds.</summary>
            Private Const Duration As Integer = 2000

            Private WithEvents tmrClose As New Timer()

            Public Sub New()
                Me.FormBorderStyle = FormBorderStyle.None
                Me.StartPosition = FormStartPosition.CenterScreen
                Me.ShowInTaskbar = False
                Me.Size = New Size(360, 140)
                Me.BackColor = Color.FromArgb(31, 58, 96)
                Me.ForeColor = Color.White

                Dim lblName As New Label()
                lblName.Text = Application.ProductName
                lblName.Font = New Font(Me.Font.FontFamily, 20, FontStyle.Bold)
                lblName.TextAlign = ContentAlignment.MiddleCenter
                lblName.Dock = DockStyle.Fill

                Dim lblWait As New Label()
                lblWait.Text = "Caricamento in corso..."
                lblWait.TextAlign = ContentAlignment.MiddleCenter
                lblWait.Dock = DockStyle.Bottom
                lblWait.Height = 30

                Me.Controls.Add(lblName)
                Me.Controls.Add(lblWait)

                tmrClose.Interval = Duration
                tmrClose.Start()
            End Sub

            Private Sub tmrClose_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrClose.Tick
                tmrClose.Stop()
                Me.Close()
                Me.Dispose()
            End Sub
        End Class
    End Class

End Namespace
