Namespace My
    ''' <summary>The start: the hidden startup form runs the splash, the sign-in and the menu.</summary>
    Partial Friend Class MyApplication
        ''' <summary>As the VB template's start does. Without visual styles Mono draws no ListView group headers.</summary>
        Public Sub New()
            Me.EnableVisualStyles = True
        End Sub
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = New Global.DataPLAN.Forms.frmMain()
        End Sub
    End Class
End Namespace
