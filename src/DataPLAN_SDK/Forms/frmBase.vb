Namespace Forms
    ''' <summary>The base of the program's windows.</summary>
    Public Class frmBase
        Inherits System.Windows.Forms.Form
    End Class
End Namespace
