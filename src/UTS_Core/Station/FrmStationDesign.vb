Namespace UTSModule.Station

    ''' <summary>
    ''' The StationDesign page of FrmMain.
    ''' </summary>
    Public Class FrmStationDesign
        Inherits FrmStationPage

        Public Sub New()
            Me.Text = "StationDesign"
        End Sub
    End Class
End Namespace
