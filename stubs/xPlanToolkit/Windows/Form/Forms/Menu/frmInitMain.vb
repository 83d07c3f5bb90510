' Part of the stand-in for the maker's xPlanToolkit UI toolkit.
Namespace Windows.Form.Forms.Menu

    ''' <summary>
    ''' Base of the program's start-up form, which stays hidden while it runs the sign-in and the
    ''' main menu from its Load event: no border, no taskbar entry, no size.
    ''' </summary>
    Public Class frmInitMain
        Inherits System.Windows.Forms.Form

        Public Sub New()
            Me.FormBorderStyle = FormBorderStyle.None
            Me.ShowInTaskbar = False
            Me.StartPosition = FormStartPosition.Manual
            Me.Size = New Size(0, 0)
        End Sub
    End Class

End Namespace
