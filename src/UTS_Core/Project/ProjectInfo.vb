' Names the project of a StationInfo. Station_Changed shows that name.
Namespace UTSModule.Project

    ''' <summary>
    ''' 项目信息
    ''' </summary>
    Public Class ProjectInfo
        Public Property Name As String
    End Class
End Namespace
