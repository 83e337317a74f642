' Shows a fixed-size dialog that asks for a user id and password. OK first rejects a blank id and
' then asks LoginService.CheckUser. Only when the user is accepted does it fill UserLoginInfo and
' UserLicense and set DialogResult to OK, which ends ShowDialog. Cancel ends the dialog through
' the button's own DialogResult and leaves both properties Nothing. Enter and Escape act as OK and
' Cancel through AcceptButton and CancelButton.
Namespace UTSModule.Login

    ''' <summary>
    ''' Asks for a user id and password and checks them with the sign-in service. OK closes the
    ''' form only for an accepted user, with UserLoginInfo and UserLicense filled.
    ''' </summary>
    Public Class LoginForm
        Inherits Form

        ''' <summary>
        ''' Stays Nothing unless the user was accepted, so callers should read it only after a
        ''' DialogResult of OK.
        ''' </summary>
        Public Property UserLoginInfo As UserInfo
        Public Property UserLicense As License.License

        Friend WithEvents TxtUserId As New TextBox With {.Location = New Point(80, 20), .Width = 180}
        Friend WithEvents TxtPassword As New TextBox With {.Location = New Point(80, 50), .Width = 180, .UseSystemPasswordChar = True}
        Friend WithEvents BtnOK As New Button With {.Text = "登录", .Location = New Point(80, 90)}
        ''' <summary>
        ''' Because this button carries DialogResult.Cancel, clicking it closes a modal dialog
        ''' without any handler.
        ''' </summary>
        Friend WithEvents BtnCancel As New Button With {.Text = "取消", .Location = New Point(185, 90), .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Me.Text = "用户登录"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.ClientSize = New Size(290, 130)
            Me.AcceptButton = BtnOK
            Me.CancelButton = BtnCancel
            Me.Controls.AddRange({New Label With {.Text = "用户名", .Location = New Point(20, 23), .AutoSize = True}, TxtUserId,
                                  New Label With {.Text = "密码", .Location = New Point(20, 53), .AutoSize = True}, TxtPassword,
                                  BtnOK, BtnCancel})
        End Sub

        Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
            ' A whitespace-only id is refused here, before the service is ever called. The
            ' password is not checked at this point, so "op1" with an empty password still reaches
            ' CheckUser.
            If String.IsNullOrWhiteSpace(TxtUserId.Text) Then
                MsgBox("请输入用户名")
                Exit Sub
            End If

            ' When the user is refused, DialogResult stays None, so the dialog remains open for
            ' another try.
            If LoginService.CheckUser(TxtUserId.Text, TxtPassword.Text) = False Then
                MsgBox("用户名或密码错误")
                Exit Sub
            End If

            ' Stores the id exactly as typed, without trimming it.
            Me.UserLoginInfo = New UserInfo With {.UserId = TxtUserId.Text}
            Me.UserLicense = New License.License
            Me.DialogResult = DialogResult.OK
        End Sub
    End Class
End Namespace
