Namespace Forms.Options
    ''' <summary>The program's options.</summary>
    Public Class frmOptions
        Inherits DataPLAN_SDK.Forms.frmBase
    End Class
End Namespace
