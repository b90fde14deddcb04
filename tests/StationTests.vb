' Each test has a loopback Server send one of the station's control codes, such as 131 and 132 for
' maintenance, 120 for a message, 142, 302 and 140. It then checks the reply code and the forms
' the station shows. Dialogs the station opens are handled by Quando callbacks registered before
' the action that opens them, because their timers fire while Attendi or Ricevi pumps messages.
' Tests that end the station wait until it is disposed or hidden, then still call Chiudi to
' dispose any forms left open.
Imports System.Linq

''' <summary>Jobs 19 to 21 and 25: maintenance, the unlock dialog, server commands, closing.</summary>
Public Class StationTests

    <Fact>
    Public Sub Maintenance_131ShowsItsBarAndMessages_132EndsIt()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            s.Invia(131, "")
            ' 252 acknowledges maintenance, and the maintenance bar replaces the home form.
            s.Ricevi(252)
            Attendi(Function() home.Man01 IsNot Nothing AndAlso home.Man01.Visible)
            Assert.False(home.Visible)
            s.Invia(120, "Aggiornamento alle 12")
            ' During maintenance a 120 appears as an automatic message form; compare 364.
            Attendi(Function() Application.OpenForms.OfType(Of Fr_Messaggio_auto).Any(Function(f) f.lblTesto.Text = "Aggiornamento alle 12"))
            s.Invia(132, "")
            s.Ricevi(253)
            Attendi(Function() home.Visible AndAlso home.Man01 Is Nothing)
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub Unlock_PasswordShowsButtons_CloseSends301()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            ' The unlock password is held encrypted, and the dialog must match the typed plain
            ' text against it.
            home.var.pwd_sblocco = funz_txt.EncryptString128Bit("admin", funz_txt.TipoCri.Pwd)
            Quando(Of Fr_Sblocca)(Sub(f)
                                      f.T_Pwd.Text = "sbagliata"
                                      f.Btn_Ok.PerformClick()
                                      ' A wrong password leaves the close button hidden.
                                      Assert.False(f.Btn_Chiudi.Visible)
                                      f.T_Pwd.Text = "admin"
                                      f.Btn_Ok.PerformClick()
                                      Assert.True(f.Btn_Chiudi.Visible)
                                      f.Btn_Chiudi.PerformClick()
                                  End Sub)
            ' Double-clicking L_Admin opens the unlock dialog, whose callback has already been
            ' queued.
            Solleva(home.L_Admin, "OnDoubleClick", EventArgs.Empty)
            ' Closing from the dialog sends 301 with "ok" before the station disposes itself.
            Assert.Equal("ok", s.Ricevi(301))
            Attendi(Function() home.IsDisposed)
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub ServerMessage_IsShown_ShutdownAskedOfWindows()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            s.Invia(120, "Chiusura alle 20")
            ' Outside maintenance the same code opens a different message form.
            Attendi(Function() Application.OpenForms.OfType(Of Fr_Messaggio2).Any(Function(f) f.L_Messaggio.Text = "Chiusura alle 20"))
            s.Invia(142, "")
            ' The shutdown is checked only through the connection state becoming Chiusura.
            Attendi(Function() home.Stato_Connessione = Fr_Home.StatoConn_Enum.Chiusura)
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub Update_302_WritesClientAggStartsUpdaterAndCloses()
        Dim cartella As String = Application.StartupPath
        ' The .agg file must exist and the updater must be a runnable shell script; chmod makes it
        ' executable.
        File.WriteAllText(Path.Combine(cartella, "InterNavClientAgg.agg"), "")
        File.WriteAllText(Path.Combine(cartella, "InterNavClientAgg.exe"), "#!/bin/sh" & vbLf & "touch updater.started" & vbLf)
        Shell("chmod +x " & Path.Combine(cartella, "InterNavClientAgg.exe"), AppWinStyle.Hide, True)
        ' Deleted so that the wait below proves the updater ran during this test.
        File.Delete(Path.Combine(cartella, "updater.started"))
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            ' The 302 payload is written to client.agg, and the station answers 301.
            s.Invia(302, "nuovo client")
            Assert.Equal("ok", s.Ricevi(301))
            Attendi(Function() home.IsDisposed OrElse Not home.Visible)
            Assert.Equal("nuovo client", File.ReadAllText(Path.Combine(cartella, "client.agg")))
            Attendi(Function() File.Exists(Path.Combine(cartella, "updater.started")))
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub Close_140_SavesIniSends301AndKeepsUnsentLogs()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            ' Deleted so that the later check proves the 140 saved the ini again.
            File.Delete(Path.Combine(Application.StartupPath, "internavclient.ini"))
            ' The last of the five pending log entries must end up at the end of 0.weblog.
            home.log_err.AddRange({"1", "2", "127.0.0.1", "5", "registro"})
            s.Invia(140, "")
            Assert.Equal("ok", s.Ricevi(301))
            Attendi(Function() home.IsDisposed OrElse Not home.Visible)
            Assert.True(File.Exists(Path.Combine(Application.StartupPath, "internavclient.ini")))
            Assert.EndsWith("registro", File.ReadAllText(Path.Combine(Application.StartupPath, "0.weblog")))
            Chiudi(home)
        End Using
        ' A 140 while the log-out message is shown closes the station once the message ends.
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            ' Code 111 sets a station variable by name, here the log-out message.
            s.Invia(111, "messaggio_logout" & vbTab & "Grazie e arrivederci")
            Attendi(Function() home.var.messaggio_logout <> "")
            s.Entra(home)
            ' The log-out message opens on Esci's 130; a 140 sent while it shows only sets
            ' fai_close to 2, and the station closes once the message is dismissed.
            Quando(Of Fr_Messaggio_auto)(Sub(m)
                                             s.Invia(140, "")
                                             Attendi(Function() home.fai_close = 2)
                                             m.B_Chiudi.PerformClick()
                                         End Sub)
            s.Esci(home)
            Assert.Equal("ok", s.Ricevi(301))
            Attendi(Function() home.IsDisposed OrElse Not home.Visible)
            Chiudi(home)
        End Using
    End Sub

End Class
