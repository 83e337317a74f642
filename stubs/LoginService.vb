' Stand-in for the sign-in server, which is not part of this program: it accepts any user id that
' comes with a password, and refuses an empty one. It grants no licence of its own.
Namespace UTSModule.Login

    Public Class LoginService
        Public Shared Function CheckUser(userId As String, password As String) As Boolean
            Return String.IsNullOrEmpty(userId) = False AndAlso String.IsNullOrEmpty(password) = False
        End Function
    End Class
End Namespace
