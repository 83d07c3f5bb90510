Namespace My
    ''' <summary>The start: the hidden startup form runs the splash, the sign-in and the menu.</summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = New Global.DataPLAN.Forms.frmMain()
        End Sub
    End Class
End Namespace
