Namespace Forms
    ''' <summary>The base of the program's windows.</summary>
    Public Class frmBase
        Inherits System.Windows.Forms.Form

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
