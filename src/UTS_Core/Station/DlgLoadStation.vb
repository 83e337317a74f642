Namespace UTSModule.Station

    ''' <summary>
    ''' Picks a project and a station from the folders under UtsPath, or takes new names typed in;
    ''' a new station's packet has no file yet. StationInfo holds the result.
    ''' </summary>
    Public Class DlgLoadStation
        Inherits Form

        Public Property UserInfo As Login.UserInfo

        Public Property StationInfo As StationInfo

        Friend WithEvents CboProject As New ComboBox With {.Location = New Point(80, 20), .Width = 200}
        Friend WithEvents CboStation As New ComboBox With {.Location = New Point(80, 50), .Width = 200}
        Friend WithEvents BtnOK As New Button With {.Text = "确定", .Location = New Point(80, 90)}
        Friend WithEvents BtnCancel As New Button With {.Text = "取消", .Location = New Point(205, 90), .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Me.Text = "加载项目站"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.StartPosition = FormStartPosition.CenterParent
            Me.ClientSize = New Size(310, 130)
            Me.AcceptButton = BtnOK
            Me.CancelButton = BtnCancel
            Me.Controls.AddRange({New Label With {.Text = "项目", .Location = New Point(20, 23), .AutoSize = True}, CboProject,
                                  New Label With {.Text = "项目站", .Location = New Point(20, 53), .AutoSize = True}, CboStation,
                                  BtnOK, BtnCancel})
            CboProject.Items.AddRange(SubDirNames(UtsPath.ProjectDirPath))
        End Sub

        ''' <summary>
        ''' Loads the named station without showing the form; False when a name is empty or the
        ''' station folder does not exist.
        ''' </summary>
        Public Function InitProjectStationInfoWithoutShow(projectName As String, stationName As String) As Boolean
            If String.IsNullOrEmpty(projectName) OrElse String.IsNullOrEmpty(stationName) Then Return False
            If Directory.Exists(UtsPath.StationDirPath(projectName, stationName)) = False Then Return False

            Me.StationInfo = New StationInfo(projectName, stationName)
            Return True
        End Function

        ''' <summary>
        ''' Shows the form with the given names filled in.
        ''' </summary>
        Public Overloads Function ShowDialog(projectName As String, stationName As String) As DialogResult
            CboProject.Text = projectName
            CboStation.Text = stationName
            Return Me.ShowDialog()
        End Function

        Private Shared Function SubDirNames(dirPath As String) As String()
            If Directory.Exists(dirPath) = False Then Return {}
            Return Directory.GetDirectories(dirPath).Select(Function(d) Path.GetFileName(d)).ToArray()
        End Function

        Private Sub CboProject_TextChanged(sender As Object, e As EventArgs) Handles CboProject.TextChanged
            CboStation.Items.Clear()
            If CboProject.Text.Trim() = String.Empty Then Exit Sub
            CboStation.Items.AddRange(SubDirNames(Path.Combine(UtsPath.ProjectDirPath, CboProject.Text.Trim())))
        End Sub

        Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
            If CboProject.Text.Trim() = String.Empty OrElse CboStation.Text.Trim() = String.Empty Then
                MsgBox("请输入项目和项目站名称")
                Exit Sub
            End If

            Me.StationInfo = New StationInfo(CboProject.Text.Trim(), CboStation.Text.Trim())
            Me.DialogResult = DialogResult.OK
        End Sub
    End Class
End Namespace
