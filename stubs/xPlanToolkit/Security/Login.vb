' Part of the stand-in for the maker's xPlanToolkit UI toolkit.
Namespace Security.Login

    ''' <summary>How the user left the sign-in dialog.</summary>
    Public Enum DialogResult
        ''' <summary>OK: sign in with the chosen user and password.</summary>
        ButtonOK
        ''' <summary>The server path button: the user wants to choose the server folder.</summary>
        PercordoServer
        ''' <summary>The question button: the user wants to answer the security question.</summary>
        DomandaUtente
        ''' <summary>The dialog was cancelled or closed.</summary>
        Cancel
    End Enum

End Namespace
