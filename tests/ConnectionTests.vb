''' <summary>Job 4: connecting to the server and staying connected; job 5: the look it sends.</summary>
Public Class ConnectionTests

    <Fact>
    Public Sub Accept_ShowsFreeStationAndLoginPanels()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            Assert.Equal("Postazione Libera", home.L_Messaggio.Text)
            Assert.True(home.Pan_Menu.Visible)
            ' The client's message 100 is expected as station name, version and IP address,
            ' separated by tabs.
            Assert.Equal("POS-01" & vbTab & "1.0.0" & vbTab & funz_info.Pc_Ip(), s.Ricevi(100))
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub ServerGone_ShowsNotConnected_DoubleClickRetriesNow()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            ' Closing the server side drops the link. The status line should then read not
            ' connected, and the menu panel should hide.
            s.Chiudi()
            Attendi(Function() home.L_Messaggio.Text = "Postazione non Collegata al Server")
            Assert.False(home.Pan_Menu.Visible)
            ' timer_conn is set to 20 before the double click. The test then accepts at once and
            ' expects the connecting text, so the retry has to follow the click rather than wait
            ' for the timer.
            home.timer_conn = 20
            Solleva(home.L_Messaggio, "OnDoubleClick", EventArgs.Empty)
            s.Accetta()
            Attendi(Function() home.L_Messaggio.Text.StartsWith("Connessione al Server..."))
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub NoPing_For30Seconds_Reconnects()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            ' A last ping 31 seconds ago is one second past the 30 in the test name. The client is
            ' expected to hide the menu and connect again, which Accetta then takes.
            home.timer_ping = Now.AddSeconds(-31)
            Attendi(Function() Not home.Pan_Menu.Visible)
            s.Accetta()
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub Refusal_IsShownAndSessionEnded()
        Using s As New Server
            ' Started from its own ini rather than through Server.Avvia, so the test accepts the
            ' link itself and answers with 102. After that, tcp_handle is expected back at 0.
            Dim home As Fr_Home = Avvia(Ini(s.Porta))
            s.Accetta()
            s.Invia(102, "")
            Attendi(Function() home.L_Messaggio.Text = "Connessione Rifiutata dal Server")
            Assert.Equal(0, home.var.tcp_handle)
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub Look_IsAppliedAndKeptForTheNextStart()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            ' The second field is image, colour and "sx", which the test expects to dock the menu
            ' left. The third field is the title and the welcome text. The <mx> tag is expected to
            ' show the prepaid panel and hide the user panel.
            s.Invia(110, String.Join(vbTab & "divisione" & vbTab, "<lc><mx>", "img" & vbTab & "verde" & vbTab & "sx", "Internet Point" & vbTab & "Benvenuti", "", "", "", ""))
            Attendi(Function() home.L_Titolo.Text = "Internet Point")
            Assert.True(home.Pan_Prepagate.Visible)
            Assert.False(home.Pan_UserId.Visible)
            Assert.Equal(DockStyle.Left, home.Pan_Menu.Dock)
            Assert.True(home.var.messaggio_tempo_rim)
            ' Message 111 with pwd_web is expected to be kept as a web= entry in
            ' internavclient.ini.
            s.Invia(111, "pwd_web" & vbTab & "segreta")
            Attendi(Function() File.ReadAllText(Path.Combine(Application.StartupPath, "internavclient.ini")).Contains("web="))
            Chiudi(home)
            ' A new home form shown with no server must take the title and the menu side back from
            ' what was kept.
            Dim dopo As New Fr_Home
            dopo.Show()
            Assert.Equal("Internet Point", dopo.L_Titolo.Text)
            Assert.Equal(DockStyle.Left, dopo.Pan_Menu.Dock)
            Chiudi(dopo)
        End Using
    End Sub

End Class
