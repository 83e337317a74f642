Namespace UTSModule.Project

    ''' <summary>
    ''' The project page of FrmMain: the signed-in user and the projects under UtsPath.
    ''' </summary>
    Public Class FrmProject
        Inherits Form

        Friend ReadOnly LblUser As New Label With {.Dock = DockStyle.Top}
        Friend ReadOnly LstProject As New ListBox With {.Dock = DockStyle.Fill}

        ''' <summary>
        ''' Shows the page inside tabPage; user is Nothing when login is skipped.
        ''' </summary>
        Public Sub ShowForm(tabPage As TabPage, user As Login.UserInfo)
            Me.TopLevel = False
            Me.FormBorderStyle = FormBorderStyle.None
            Me.Dock = DockStyle.Fill
            LblUser.Text = "User:" & If(user Is Nothing, String.Empty, user.UserId)
            For Each dirPath In Directory.GetDirectories(Station.UtsPath.ProjectDirPath)
                LstProject.Items.Add(Path.GetFileName(dirPath))
            Next
            Me.Controls.AddRange({LstProject, LblUser})
            tabPage.Controls.Add(Me)
            Me.Show()
        End Sub
    End Class
End Namespace
