' Holds the user id that LoginForm accepted. FrmProject shows it.
Namespace UTSModule.Login

    ''' <summary>
    ''' 登录用户信息
    ''' </summary>
    Public Class UserInfo
        Public Property UserId As String
    End Class
End Namespace
