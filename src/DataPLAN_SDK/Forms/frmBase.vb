Namespace Forms
    ''' <summary>The base of the program's windows.</summary>
    Public Class frmBase
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Under Mono a focused grid takes F2, Delete and Escape for itself before the form's key
        ''' preview, so the windows' KeyDown (modify, delete, close) gets them here.
        ''' </summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
            If KeyPreview AndAlso (keyData = System.Windows.Forms.Keys.F2 OrElse keyData = System.Windows.Forms.Keys.Delete OrElse keyData = System.Windows.Forms.Keys.Escape) AndAlso TypeOf System.Windows.Forms.Control.FromHandle(msg.HWnd) Is System.Windows.Forms.DataGridView Then
                OnKeyDown(New System.Windows.Forms.KeyEventArgs(keyData))
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        ''' <summary>
        ''' The windows close themselves with Dispose. A modal one is closed first, so that its
        ''' ShowDialog returns: under Mono a modal window disposed without closing keeps its owner
        ''' waiting.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso Modal Then Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
