Namespace Controls
    ''' <summary>The tool strip of the program's windows.</summary>
    Public Class ToolStrip
        Inherits System.Windows.Forms.ToolStrip

        ' Required: the base's New() and New(ParamArray items) can both be called with no arguments.
        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    ''' <summary>The button of the program's windows.</summary>
    Public Class Button
        Inherits System.Windows.Forms.Button
    End Class
End Namespace
