Namespace UTSModule.License

    ''' <summary>
    ''' The licence granted to a signed-in user; LoginForm hands it to FrmMain.
    ''' </summary>
    Public Class License

    End Class
End Namespace
