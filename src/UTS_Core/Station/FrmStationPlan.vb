Namespace UTSModule.Station

    ''' <summary>
    ''' The StationPlan page of FrmMain.
    ''' </summary>
    Public Class FrmStationPlan
        Inherits FrmStationPage

        Public Sub New()
            Me.Text = "StationPlan"
        End Sub
    End Class
End Namespace
