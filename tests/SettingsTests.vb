''' <summary>Job 2: the station settings (Fr_Admin) and the ini they are kept in.</summary>
Public Class SettingsTests

    <Fact>
    Public Sub FirstStart_SettingsRefuseBadValues_OkWritesIniReadAtNextStart()
        ' Nothing listens on this port; it is only written to the ini and read back.
        Dim porta As Integer = PortaLibera()
        ' Kept so that Handled can be checked after the dialog ends.
        Dim punto As New KeyPressEventArgs("."c)
        Rispondi(DialogResult.OK)
        ' With no ini file the settings dialog opens at start, so its actions are queued before
        ' Avvia.
        Quando(Of Fr_Admin)(Sub(admin)
                                Solleva(admin.T_Srv_Ip1, "OnKeyPress", punto)
                                admin.T_Srv_Ip1.Text = "127" : admin.T_Srv_Ip2.Text = "0"
                                admin.T_Srv_Ip3.Text = "0" : admin.T_Srv_Ip4.Text = "256"
                                ' 256 is out of range, so this OK is refused with the first
                                ' message.
                                admin.Btn_Ok.PerformClick()
                                admin.T_Srv_Ip4.Text = "1"
                                admin.T_Pos_Nome.Text = " "
                                ' A blank station name is refused with the second message.
                                admin.Btn_Ok.PerformClick()
                                admin.T_Pos_Nome.Text = "POS-07"
                                admin.T_Srv_Porta.Text = CStr(porta)
                                ' Checking the coin box writes gettoniera=LPT1 and
                                ' gettoniera_tipo=navigazione.
                                admin.Check_Gettoniera.Checked = True
                                admin.Btn_Ok.PerformClick()
                            End Sub)
        Dim home As Fr_Home = Avvia(Nothing)
        Attendi(Function() home.var.load)
        Assert.Equal({"Il valore deve essere compreso da 0 a 255", "Il campo NOME POSTAZIONE è obbligatorio"}, Messaggi.ToArray())
        Dim scritto As String = File.ReadAllText(Path.Combine(Application.StartupPath, "internavclient.ini"))
        ' The dot typed into an IP box was swallowed.
        Assert.True(punto.Handled)
        Assert.Contains("serverip=127.0.0.1" & vbCrLf & "serverport=" & porta, scritto)
        Assert.Contains("gettoniera=LPT1" & vbCrLf & "gettoniera_tipo=navigazione", scritto)
        Chiudi(home)

        ' A second station, built but not started, reads back the ini the first one wrote.
        Dim dopo As Fr_Home = Ferma()
        funz_client_ini.Carica(dopo)
        Assert.Equal("127.0.0.1", dopo.var.tcp_srv_ip)
        Assert.Equal(porta, dopo.var.tcp_srv_porta)
        Assert.Equal("POS-07", dopo.var.pos_nome)
        Assert.Equal("LPT1", dopo.var.gettoniera)
        Assert.Equal("navigazione", dopo.var.gettoniera_tipo)
        dopo.Dispose()
    End Sub

    <Fact>
    Public Sub Ini_KeepsLookPasswordsAndWebService()
        Dim home As Fr_Home = Ferma()
        home.var.aspetto_01 = "<lc><up><mx>"
        home.var.aspetto_02 = "wg" & vbTab & "verde" & vbTab & "sx"
        home.var.aspetto_03 = "Titolo" & vbTab & "Sotto"
        home.var.pwd_sblocco = "apri"
        home.var.tcp_srv_key = "chiave"
        home.var.websrv1 = "http://127.0.0.1:8080/"
        ' Saved from one station and loaded into another, each value must come back unchanged.
        funz_client_ini.SalvaIni(home)
        Dim dopo As Fr_Home = Ferma()
        funz_client_ini.Carica(dopo)
        Assert.Equal(home.var.aspetto_01, dopo.var.aspetto_01)
        Assert.Equal(home.var.aspetto_02, dopo.var.aspetto_02)
        Assert.Equal(home.var.aspetto_03, dopo.var.aspetto_03)
        Assert.Equal("apri", dopo.var.pwd_sblocco)
        Assert.Equal("chiave", dopo.var.tcp_srv_key)
        Assert.Equal("http://127.0.0.1:8080/", dopo.var.websrv1)
        ' The unlock password comes back on load but is not stored as plain text.
        Assert.DoesNotContain("apri", File.ReadAllText(Path.Combine(Application.StartupPath, "internavclient.ini")))
        home.Dispose()
        dopo.Dispose()
    End Sub

End Class
