Namespace UTSModule.Test

    ''' <summary>
    ''' The StationTest page of FrmMain.
    ''' </summary>
    Public Class FrmStationTest
        Inherits Station.FrmStationPage

        Public Sub New()
            Me.Text = "StationTest"
        End Sub
    End Class
End Namespace
