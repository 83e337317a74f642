' Two Shared fields keep one project and station name per process.
Public Class WinSettings
    ''' <summary>
    ''' Holds Nothing until some code assigns it.
    ''' </summary>
    Public Shared LastProjectName As String

    Public Shared LastStationName As String

End Class
