Namespace UTSModule.Station

    ''' <summary>
    ''' The program's working directories: one folder a project under ProjectDirPath, one folder a
    ''' station inside its project, and the station's packet file inside the station folder.
    ''' </summary>
    Public Class UtsPath

        Public Shared ReadOnly Property ProjectDirPath As String
            Get
                Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Project")
            End Get
        End Property

        Public Shared Function StationDirPath(projectName As String, stationName As String) As String
            Return Path.Combine(ProjectDirPath, projectName, stationName)
        End Function

        ''' <summary>
        ''' 检查文件目录,不存在则创建
        ''' </summary>
        Public Shared Sub CheckDirectory()
            Directory.CreateDirectory(ProjectDirPath)
        End Sub
    End Class
End Namespace
