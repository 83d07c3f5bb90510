Namespace Forms
    ''' <summary>The base of the program's windows.</summary>
    Public Class frmBase
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Under Mono a focused grid takes Escape and F2 for itself before the form's key preview,
        ''' so the windows' KeyDown (close, modify) gets them here, raised once this key is done.
        ''' </summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
            If KeyPreview AndAlso (keyData = System.Windows.Forms.Keys.Escape OrElse keyData = System.Windows.Forms.Keys.F2) AndAlso TypeOf System.Windows.Forms.Control.FromHandle(msg.HWnd) Is System.Windows.Forms.DataGridView Then
                BeginInvoke(New Action(Of System.Windows.Forms.KeyEventArgs)(AddressOf OnKeyDown), New System.Windows.Forms.KeyEventArgs(keyData))
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class
End Namespace
