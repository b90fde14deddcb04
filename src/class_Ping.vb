''' <summary>
''' One ICMP echo to Host.
''' </summary>
Public Class class_Ping

    Public Host As String = ""
    Public TimeOut As Integer = 1000
    Public DataSize As Integer = 32

    ''' <summary>The round trip in ms, -1 when the host does not answer.</summary>
    Public Function Ping() As Long
        Try
            Dim risposta As System.Net.NetworkInformation.PingReply = _
                New System.Net.NetworkInformation.Ping().Send(Host, TimeOut, New Byte(DataSize - 1) {})
            If risposta.Status = System.Net.NetworkInformation.IPStatus.Success Then Return risposta.RoundtripTime
        Catch ex As Exception
        End Try
        Return -1
    End Function

End Class
