Namespace UTSModule.Station

    ''' <summary>
    ''' A page that FrmMain hosts in a tab page and that follows the current station through
    ''' Station_Changed; the design, plan and test pages are of this kind.
    ''' </summary>
    Public Class FrmStationPage
        Inherits Form

        Friend ReadOnly LblStation As New Label With {.Dock = DockStyle.Top, .Height = 40}

        Public Sub New()
            Me.TopLevel = False
            Me.FormBorderStyle = FormBorderStyle.None
            Me.Dock = DockStyle.Fill
            Me.Controls.Add(LblStation)
        End Sub

        Public Sub ShowForm(tabPage As TabPage)
            LblStation.Text = Me.Text
            tabPage.Controls.Add(Me)
            Me.Show()
        End Sub

        Public Sub Station_Changed(station As StationInfo)
            LblStation.Text = String.Format("{0}    项目:{1}    项目站:{2}    Packet:{3} ({4})",
                                            Me.Text, station.ParentProject.Name, station.Name, station.Packet.Name, station.Packet.FileName)
        End Sub
    End Class
End Namespace
