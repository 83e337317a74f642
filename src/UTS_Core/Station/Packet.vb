Namespace UTSModule.Station

    ''' <summary>
    ''' A station's packet. FileName stays empty until the packet file exists; the file holds the
    ''' packet name.
    ''' </summary>
    Public Class Packet

        Private ReadOnly _packetPath As String

        Public Property Name As String

        Public Property FileName As String

        Public Sub New(name As String, packetPath As String)
            Me.Name = name
            _packetPath = packetPath
            If File.Exists(packetPath) Then FileName = packetPath
        End Sub

        ''' <summary>
        ''' 创建Packet文件
        ''' </summary>
        Public Sub CreatePacket()
            Directory.CreateDirectory(Path.GetDirectoryName(_packetPath))
            File.WriteAllText(_packetPath, Name)
            FileName = _packetPath
        End Sub

        ''' <summary>
        ''' 加载Packet文件
        ''' </summary>
        Public Sub LoadPacket()
            Name = File.ReadAllText(FileName)
        End Sub
    End Class
End Namespace
