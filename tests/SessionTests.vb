' Each test starts a loopback Server, connects the station to it with Avvia and usually logs Mario
' in with Entra. It then trades coded packets and checks what the station's forms show. The
' Server's reader thread queues every packet the station sends, and each Ricevi takes the first
' queued packet of its code, so a packet taken once cannot satisfy a later wait. Every test calls
' Chiudi inside its Using block, so the forms and their timers are disposed before the listener
' stops.
Imports System.Linq

''' <summary>Jobs 13 to 16: the session bar, log-out, top-up and password change.</summary>
Public Class SessionTests

    <Fact>
    Public Sub SessionBar_AsksBalanceAndShowsRemainingTime()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            s.Entra(home)
            ' Only the first eight characters are compared, the dd/MM/yy date of today.
            Assert.Equal(Format(Now, "dd/MM/yy"), Strings.Left(home.Nav01.L_Inizio.Text, 8))
            ' Takes the station's own 209, sent after log-in, before the server replies with the
            ' same code.
            s.Ricevi(209)
            ' Switched on so that the five-minute warning checked below can appear.
            home.var.messaggio_tempo_rim = True
            ' The payload is the balance, a tab, the session end time and then the current time,
            ' both as yyyyMMddHHmmss with no separator between them; an end five minutes away
            ' reads "0h 05'".
            s.Invia(209, "12,50" & vbTab & Now.AddMinutes(5).ToString("yyyyMMddHHmmss") & Now.ToString("yyyyMMddHHmmss"))
            Attendi(Function() home.Nav01.L_Saldo.Text = "12,50")
            Assert.Equal("0h 05'", home.Nav01.L_timeFine.Text)
            Attendi(Function() Application.OpenForms.OfType(Of Fr_Messaggio_auto).Any(Function(f) f.lblTesto.Text = "ATTENZIONE, Tra 5 minuti la vostra sessione terminerà"))
            ' An end 25 hours away shows as "+ 24h" rather than as hours and minutes.
            s.Invia(209, "30,00" & vbTab & Now.AddHours(25).ToString("yyyyMMddHHmmss") & Now.ToString("yyyyMMddHHmmss"))
            Attendi(Function() home.Nav01.L_timeFine.Text = "+ 24h")
            ' A file named invia.inav beside the exe has its text forwarded to the server as a
            ' 262.
            File.WriteAllText(Path.Combine(Application.StartupPath, "invia.inav"), "sito visitato")
            Assert.Equal("sito visitato", s.Ricevi(262))
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub ServerLogOut_Sends251AndBringsTheHomeBack()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            s.Entra(home)
            s.Esci(home)
            Attendi(Function() home.Visible)
            ' After the server's log-out the station stays connected and the customer name is
            ' cleared.
            Assert.Equal(Fr_Home.StatoConn_Enum.Connesso, home.Stato_Connessione)
            Assert.Equal("", home.var.Cliente_Nome)
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub NoCredit_AfterAPrepaidSession_OpensTopUp_CodeSentForThisCustomerThenLoginAgain()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            home.T_Pin.Text = "111122223333"
            home.Btn_Prepagate.PerformClick()
            s.Ricevi(203)
            s.Invia(200, LoginTests.Mario)
            Attendi(Function() home.Nav01 IsNot Nothing AndAlso home.Nav01.Visible)
            s.Esci(home)
            home.T_Uid.Text = "anna" : home.T_Pwd.Text = "anna1"
            home.Btn_Password.PerformClick()
            s.Ricevi(201)
            ' The server answers this log-in with 201 and "20", tab, "2" instead of 200, and the
            ' station opens the top-up form.
            s.Invia(201, "20" & vbTab & "2")
            Attendi(Function() home.FrRic IsNot Nothing AndAlso home.FrRic.Visible)
            Assert.Equal("Credito insufficiente per navigare", home.L_Messaggio.Text)
            home.FrRic.T_Pin.Text = "123412341234"
            home.FrRic.Btn_Ricarica.PerformClick()
            ' The 2 before the PIN matches the second field of the 201 reply above.
            Assert.Equal("2=123412341234", s.Ricevi(506))
            ' After the top-up the station sends anna's credentials again, user and password
            ' joined by a tab.
            Assert.Equal("anna" & vbTab & "anna1", s.Ricevi(201))
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub ProvisionalPassword_219_NewPasswordTwiceSends218()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            s.Entra(home)
            ' The mismatch message box is answered OK and its text is kept in Messaggi.
            Rispondi(DialogResult.OK)
            ' Registered before the 219 so that the timer catches the password form as soon as it
            ' opens.
            Quando(Of Fr_Cambia_Pwd)(Sub(f)
                                         f.T_Pwd1.Text = "nuova" : f.T_Pwd2.Text = "altra"
                                         f.Btn_Ok.PerformClick()
                                         f.T_Pwd2.Text = "nuova"
                                         f.Btn_Ok.PerformClick()
                                     End Sub)
            s.Invia(219, "")
            ' The old password mario1 is the one Entra typed, which is the user name followed by
            ' 1.
            Assert.Equal("1" & vbTab & "mario1" & vbTab & "nuova", s.Ricevi(218))
            Assert.Equal({"Il campi PASSWORD non coincidono"}, Messaggi.ToArray())
            Chiudi(home)
        End Using
    End Sub

End Class
