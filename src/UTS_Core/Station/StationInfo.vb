Namespace UTSModule.Station

    ''' <summary>
    ''' 项目站信息: a station of a project, with the packet in its station folder.
    ''' </summary>
    Public Class StationInfo

        Public Property Name As String

        Public Property ParentProject As Project.ProjectInfo

        Public Property Packet As Packet

        Public Sub New(projectName As String, stationName As String)
            Me.Name = stationName
            Me.ParentProject = New Project.ProjectInfo With {.Name = projectName}
            Me.Packet = New Packet(stationName, Path.Combine(UtsPath.StationDirPath(projectName, stationName), stationName & ".pkt"))
        End Sub
    End Class
End Namespace
