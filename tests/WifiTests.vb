''' <summary>Job 10: wifi prepaid cards read in the hotspot's radius database (MariaDB).</summary>
Public Class WifiTests

    ''' <summary>
    ''' Code 111 with wifi_nas names the hotspot, and the helper waits until the variable is set.
    ''' </summary>
    Private Shared Function Wifi(ByVal s As Server) As Fr_Home
        Dim home As Fr_Home = s.Avvia()
        s.Invia(111, "wifi_nas" & vbTab & "HOT-01")
        Attendi(Function() home.var.wifi_nas = "HOT-01")
        Return home
    End Function

    Private Shared Sub Tessera(ByVal home As Fr_Home, ByVal codice As String)
        home.T_Pin.Text = codice
        ' Return in the PIN box submits the code, as pressing the key does.
        Solleva(home.T_Pin, "OnKeyDown", New KeyEventArgs(Keys.Return))
    End Sub

    <Fact>
    Public Sub CardWithTimeLeft_Sends240_BarCountsDownAndLogsOutAtZero()
        Using s As New Server
            Dim home As Fr_Home = Wifi(s)
            Tessera(home, "WIFI00000002")
            Assert.Equal("WIFI00000002", s.Ricevi(240))
            ' The ten-minute limit is held in seconds, and the bar below starts from 00:09.
            Assert.Equal(600, home.var.wifi_tempo_max)
            s.Invia(240, String.Join(vbTab, "0", "3", "Tessera", "WIFI00000002", "-1", "", "", "0", "", "", "N", "0"))
            Attendi(Function() home.Nav01 IsNot Nothing AndAlso home.Nav01.L_Saldo.Text.StartsWith("00:09:"))
            ' Moves the start past the bar's first ten seconds so that the session may end.
            home.Nav01.data_inizio = Now.AddSeconds(-11)
            ' A log-out policy for a station without its server, which the session's end brings about.
            home.var.aspetto_01 = "<srv0.1>"
            ' Shrinking the limit makes the countdown reach zero, so the station logs out with
            ' 251.
            home.var.wifi_tempo_max = 3
            s.Ricevi(251)
            Attendi(Function() home.Visible)
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub CardWithoutLimit_BarCountsUp()
        Using s As New Server
            Dim home As Fr_Home = Wifi(s)
            Tessera(home, "1001")
            ' The short code 1001 is sent as the full card code.
            Assert.Equal("WIFI00000001", s.Ricevi(240))
            ' -1 means no limit, so the bar counts up from 00:00:00.
            Assert.Equal(-1, home.var.wifi_tempo_max)
            s.Invia(240, String.Join(vbTab, "0", "3", "Tessera", "WIFI00000001", "-1", "", "", "0", "", "", "N", "0"))
            Attendi(Function() home.Nav01 IsNot Nothing AndAlso home.Nav01.L_Saldo.Text.StartsWith("00:00:0") AndAlso home.Nav01.L_Saldo.Text <> "00:00:00")
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub UnknownExpiredOrUsedUpCard_SendsNothing()
        Using s As New Server
            Dim home As Fr_Home = Wifi(s)
            For Each codice As String In {"WIFI99999999", "WIFI00000004", "WIFI00000003"}
                Tessera(home, codice)
            Next
            ' Leaves the station time to answer; HaRicevuto only looks and takes no packet.
            Threading.Thread.Sleep(500)
            Assert.False(s.HaRicevuto(240))
            Assert.False(home.var.wifi)
            Chiudi(home)
        End Using
    End Sub

End Class
