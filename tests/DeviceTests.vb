' Drives the client's smart-card, CRS-card and coin-box handling by setting device values through
' Dispositivo and Carta. It then checks the messages the client sends (202, 213, 215, 217, 251)
' and the forms it opens. ConCarte starts each card test the same way: no card serial, no card, a
' started home form, then a look whose first field is "<sc><lc><up>", waiting until the client has
' stored it in aspetto_01. The coin-box tests step the LPT1 code through set values and count the
' 217 messages that follow. The last test checks the coin setup dialog opened from the admin form.
Imports System.Linq

''' <summary>Jobs 3, 11, 12 and 24, and the betting choice of 22: smart cards, CRS cards, the coin box.</summary>
Public Class DeviceTests

    ''' <summary>
    ''' This 40-character header holds the card holder's name. In these tests the PIN follows in the
    ''' next 30 characters, so header plus "1234" padded to 30 is a 70-character card.
    ''' </summary>
    Private Shared ReadOnly Testata As String = "mario".PadRight(40)

    Private Shared Function ConCarte(ByVal s As Server, Optional ByVal aspetto_02 As String = "") As Fr_Home
        Dispositivo("card.serial", Nothing)
        Carta(Nothing)
        Dim home As Fr_Home = s.Avvia()
        s.Invia(110, String.Join(vbTab & "divisione" & vbTab, "<sc><lc><up>", aspetto_02, "", "", "", "", ""))
        ' Waiting on aspetto_01 makes sure the look is applied before any card is inserted.
        Attendi(Function() home.var.aspetto_01 = "<sc><lc><up>")
        Return home
    End Function

    <Fact>
    Public Sub SmartCard_PinForm_WrongPinRefused_RightPinSends202_CardOutEndsSession()
        Using s As New Server
            Dim home As Fr_Home = ConCarte(s)
            Carta(Testata & "1234".PadRight(30))
            Attendi(Function() home.FrPin IsNot Nothing AndAlso home.FrPin.Visible)
            Assert.Equal("1234", home.FrPin.pin)
            ' Enter on an empty box warns once: the release of the Enter that closes the warning asks nothing.
            Rispondi(DialogResult.OK)
            Solleva(home.FrPin.T_Pin, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Single(Messaggi)
            Solleva(home.FrPin.T_Pin, "OnKeyUp", New KeyEventArgs(Keys.Enter))
            Assert.Equal({"La PASSWORD è un campo obbligatorio!"}, Messaggi.ToArray())
            ' A wrong PIN only changes the status line here. The card is then pulled and inserted
            ' again to get a new PIN form.
            home.FrPin.T_Pin.Text = "9999"
            home.FrPin.Btn_Ricarica.PerformClick()
            Assert.Equal("Password Smart Card non Corretta", home.L_Messaggio.Text)
            Carta(Nothing)
            Attendi(Function() home.SmartCard_Changed)
            Carta(Testata & "1234".PadRight(30))
            Attendi(Function() home.FrPin IsNot Nothing AndAlso home.FrPin.Visible)
            home.FrPin.T_Pin.Text = "1234"
            home.FrPin.Btn_Ricarica.PerformClick()
            ' The 202 payload is the card text encrypted with the Sc key type, and it must start
            ' with the header followed by the PIN 1234.
            Assert.StartsWith(Testata & "1234", funz_txt.DecryptString128Bit(s.Ricevi(202), funz_txt.TipoCri.Sc))
            ' This is a twelve-field welcome record 200, whose last field, 8, is the slot that
            ' LoginTests reads as log_movid.
            s.Invia(200, String.Join(vbTab, "1", "1", "Mario", "Rossi", "1250", "", "", "0", "", "", "N", "8"))
            Attendi(Function() home.Nav01 IsNot Nothing AndAlso home.Nav01.Visible)
            ' data_inizio is moved 11 seconds back before the card is pulled. The test then
            ' expects a 251 and the home form to become visible again.
            home.Nav01.data_inizio = Now.AddSeconds(-11)
            Carta(Nothing)
            s.Ricevi(251)
            Attendi(Function() home.Visible)
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub CardWithoutPin_OffersBetting_BrowseSends202()
        Using s As New Server
            Dim home As Fr_Home = ConCarte(s, "sco")
            ' Betting data after the PIN field make the card's code longer than 200 characters.
            Carta(Testata & Space(30) & ("mario77" & vbTab & "pw" & vbTab).PadRight(80))
            Attendi(Function() home.FrBet IsNot Nothing AndAlso home.FrBet.Visible)
            ' Choosing to browse instead of bet is expected to send the card as a 202, as the PIN
            ' login does.
            home.FrBet.Btn_Naviga.PerformClick()
            Assert.StartsWith(Testata, funz_txt.DecryptString128Bit(s.Ricevi(202), funz_txt.TipoCri.Sc))
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub CrsCard_Sends213ThenPinFormSends202()
        Using s As New Server
            Dim home As Fr_Home = ConCarte(s)
            ' A serial of 12345678 followed by an empty card value is expected to be treated as a
            ' CRS card. Its 213 is "CRS" plus the serial.
            Dispositivo("card.serial", "12345678")
            Dispositivo("card", "")
            Assert.Equal("CRS12345678", s.Ricevi(213))
            ' The CRS PIN form is found through Application.OpenForms, not through a home-form
            ' field.
            Dim pin As Fr_Pin_Crs = Application.OpenForms.OfType(Of Fr_Pin_Crs).First()
            Assert.True(home.var.crrs)
            pin.T_Pin.Text = "4321"
            pin.Btn_Ricarica.PerformClick()
            ' For a CRS card the 202 is "CRS" plus the serial, two underscores, then the PIN,
            ' compared as plain text, unlike the smart-card 202 that is decrypted first.
            Assert.Equal("CRS12345678__4321", s.Ricevi(202))
            Dispositivo("card", Nothing)
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub CoinBox_LoginThenEachNewCoinCodeSends217()
        Using s As New Server
            Dispositivo("lpt1", Nothing)
            ' The extra ini lines put the coin box on LPT1 and pair port code 80 with the 200
            ' value that later appears in 217. [Fine] closes the added lines.
            Dim home As Fr_Home = Avvia(Ini(s.Porta) & vbCrLf & "gettoniera=LPT1" & vbCrLf & "gettoniera_200=80" & vbCrLf & "[Fine]")
            s.Accetta()
            ' An empty 100 reply is enough for the coin-box login panel to show.
            s.Invia(100, "")
            Attendi(Function() home.Pan_Gettoniera.Visible)
            home.T_Gettoniera_Uid.Text = "mario" : home.T_Gettoniera_Pwd.Text = "mario1"
            home.Btn_Gettoniera_Password.PerformClick()
            Assert.Equal("mario" & vbTab & "mario1", s.Ricevi(215))
            ' The 215 answer's fifth field, 1250, shows as 12,50: hundredths, with a comma.
            s.Invia(215, String.Join(vbTab, "1", "2", "Mario", "Rossi", "1250"))
            Attendi(Function() home.Pan_Gettoniera_Credito.Visible)
            Assert.Equal("12,50", home.L_Gettoniera_Credito.Text)
            Dispositivo("lpt1", "80")
            ' Code 80 gives a 217 of "2", "200", "1" and two empty fields. The "2" matches the
            ' second field of the 215 answer.
            Assert.Equal("2" & vbTab & "200" & vbTab & "1" & vbTab & vbTab, s.Ricevi(217))
            ' The code goes 79, then a one-second pause, then 127 and 80 again. Exactly one more
            ' 217 is expected after these steps, and none after it.
            Dispositivo("lpt1", "79")
            Threading.Thread.Sleep(1000)
            Application.DoEvents()
            Dispositivo("lpt1", "127")
            Dispositivo("lpt1", "80")
            s.Ricevi(217)
            Assert.False(s.HaRicevuto(217))
            ' The server's 217 reply of 1450 is expected to show as credit 14,50.
            s.Invia(217, "1450")
            Attendi(Function() home.L_Gettoniera_Credito.Text = "14,50")
            ' Logging out of the coin box brings back its login panel.
            home.Btn_Gettoniera_Logout.PerformClick()
            Assert.True(home.Pan_Gettoniera_Login.Visible)
            Dispositivo("lpt1", Nothing)
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub CoinSetup_ShowsThePortsCodeAndKeepsTheCodes()
        ' The LPT1 code is set to 95 before any form exists, so the setup dialog's last-read label
        ' can show it.
        Dispositivo("lpt1", "95")
        Dim home As Fr_Home = Ferma()
        Dim admin As New Fr_Admin With {.FrHome = home}
        admin.Show()
        ' Polling is switched on here so that the later check shows the dialog left it running,
        ' rather than it never having been on.
        home.Timer_Gettoniera.Enabled = True
        admin.Check_Gettoniera.Checked = True
        ' The dialog handler is registered before the button click that opens the dialog. Inside,
        ' code 95 is expected green on the 100 selector, and index 90 is picked on the 200
        ' selector.
        Quando(Of Fr_Gettoniera)(Sub(g)
                                     Attendi(Function() g.L_Last.Text = "95")
                                     Assert.Equal(Drawing.Color.LightGreen, g.Co_100.BackColor)
                                     g.Co_200.SelectedIndex = 90
                                     g.Btn_Ok.PerformClick()
                                 End Sub)
        admin.Btn_Gettoniera_Config.PerformClick()
        ' Index 90 is expected to be kept as the code "90".
        Assert.Equal("90", home.get_200)
        ' The home's coin polling, paused while the dialog read the port, runs again.
        Assert.True(home.Timer_Gettoniera.Enabled)
        home.Timer_Gettoniera.Enabled = False
        Dispositivo("lpt1", Nothing)
        admin.Close()
        home.Dispose()
    End Sub

End Class
