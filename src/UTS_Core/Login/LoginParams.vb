Namespace UTSModule.Login

    ''' <summary>
    ''' Start-up options of the sign-in.
    ''' </summary>
    Public Class LoginParams
        ''' <summary>
        ''' When True, FrmMain asks for a user with LoginForm before it builds its pages.
        ''' </summary>
        Public Shared Property IsShowLoginForm As Boolean = True
    End Class
End Namespace
