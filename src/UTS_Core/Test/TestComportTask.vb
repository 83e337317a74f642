Namespace UTSModule.Test

    ''' <summary>
    ''' 串口监测任务
    ''' </summary>
    Public Class TestComportTask

        ''' <summary>
        ''' Polls the serial ports every second for as long as the process runs and writes the port
        ''' list to the console at the first poll and whenever it changes.
        ''' </summary>
        Public Shared Sub ComportTask()
            Dim lastPorts As String = Nothing
            Do
                Dim ports = String.Join(",", IO.Ports.SerialPort.GetPortNames().OrderBy(Function(p) p))
                If String.Equals(ports, lastPorts) = False Then
                    Console.WriteLine(String.Format("串口:{0}", ports))
                    lastPorts = ports
                End If
                Threading.Thread.Sleep(1000)
            Loop
        End Sub
    End Class
End Namespace
