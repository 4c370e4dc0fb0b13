Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The time of the SNTP server named in the setting SntpServer (RFC 4330 client request).
''' </summary>
Friend Class TimeSync

    ''' <summary>
    ''' The server's transmit time as local time; throws when no valid answer comes within 5 seconds.
    ''' </summary>
    Friend Shared Function GetSNTP() As DateTime
        Dim data(47) As Byte
        ' LI 0, version 4, mode 3 (client).
        data(0) = &H23
        Using client As New UdpClient
            client.Client.ReceiveTimeout = 5000
            client.Connect(My.Settings.SntpServer, 123)
            client.Send(data, data.Length)
            data = client.Receive(New IPEndPoint(IPAddress.Any, 0))
        End Using
        ' A server answers in mode 4; stratum 0 is a refusal ("kiss-o'-death").
        If data.Length < 48 OrElse (data(0) And 7) <> 4 OrElse data(1) = 0 Then Throw New Exception("SNTP: keine gültige Antwort")
        ' Transmit timestamp at byte 40: seconds and fraction of a second since 1900, big-endian.
        Dim seconds As Double = 0, fraction As Double = 0
        For i As Integer = 0 To 3
            seconds = seconds * 256 + data(40 + i)
            fraction = fraction * 256 + data(44 + i)
        Next
        Return New DateTime(1900, 1, 1, 0, 0, 0, DateTimeKind.Utc).AddSeconds(seconds + fraction / 4294967296.0).ToLocalTime
    End Function

End Class
