' Runs the client's browser against a local HttpListener site that serves six fixed pages, so
' walled-garden links, the address box, link clicks and the betting login and logout frames can be
' checked against known addresses and page text. The constructor starts the listener on a free
' port with a background thread that answers every request from the pagine table. Dispose closes
' the listener, which makes the blocked GetContext throw and ends that thread through its Catch.
' Giardino and Collegamenti serve all three tests: the first starts a home form and sends a
' walled-garden look, and the second reads the link captions the client left visible.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Net

''' <summary>Jobs 22 and 23: betting sites and the walled garden, in the browser stand-in.</summary>
Public Class BrowserTests
    Implements IDisposable

    Private ReadOnly sito As New HttpListener
    Private ReadOnly indirizzo As String
    ''' <summary>
    ''' /bet holds two named frames, Accesso loading /login and Uscita loading /logout. The betting
    ''' test reads the login inputs through the first of them.
    ''' </summary>
    Private ReadOnly pagine As New Dictionary(Of String, String) From {
        {"/uno", "<p>pagina uno</p>"}, {"/due", "<p>pagina due</p>"}, {"/tre", "<p>pagina tre</p>"},
        {"/bet", "<iframe name=""Accesso"" src=""/login""></iframe><iframe name=""Uscita"" src=""/logout""></iframe>"},
        {"/login", "<input name=""utente""><input name=""chiave""><input type=""submit"" name=""entra"">"},
        {"/logout", "<input type=""submit"" name=""esci"">"}}

    Public Sub New()
        ' The prefix must end in a slash for HttpListener to accept it.
        Dim porta As Integer = PortaLibera()
        indirizzo = "127.0.0.1:" & porta
        sito.Prefixes.Add("http://" & indirizzo & "/")
        sito.Start()
        Dim servi As New Threading.Thread(
            Sub()
                Try
                    Do
                        Dim ctx As HttpListenerContext = sito.GetContext()
                        ' Unknown paths get an empty body with the default 200 status rather than
                        ' a 404, so any address on this listener loads.
                        Dim corpo As Byte() = Text.Encoding.UTF8.GetBytes(If(pagine.ContainsKey(ctx.Request.Url.AbsolutePath), pagine(ctx.Request.Url.AbsolutePath), ""))
                        ctx.Response.OutputStream.Write(corpo, 0, corpo.Length)
                        ctx.Response.Close()
                    Loop
                Catch ex As Exception
                End Try
            End Sub)
        ' Makes it a background thread, so the test process can end while the thread is still
        ' blocked in GetContext.
        servi.IsBackground = True
        servi.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        sito.Close()
    End Sub

    Private Function Giardino(ByVal s As Server, ByVal collegamenti As String) As Fr_Home
        Dim home As Fr_Home = s.Avvia()
        ' The look is seven fields joined by tab, "divisione", tab. The first field carries the
        ' layout tags, the second "wg", and the fourth the links as Name=address pairs separated
        ' by semicolons. The wait ends once the walled-garden panel shows.
        s.Invia(110, String.Join(vbTab & "divisione" & vbTab, "<lc><up>", "wg", "", collegamenti, "", "", ""))
        Attendi(Function() home.Pan_WalletGarden.Visible)
        Return home
    End Function

    Private Shared Function Collegamenti(ByVal home As Fr_Home) As String()
        ' Only visible controls count, so captions the client hid are left out. The order follows
        ' the panel's control collection.
        Return home.Pan_Right_Link.Controls.Cast(Of Control).Where(Function(c) c.Visible).Select(Function(c) c.Text).ToArray()
    End Function

    <Fact>
    Public Sub WalledGarden_OpensFirstLink_AddressBoxEnterOpensItsPage()
        Using s As New Server
            Dim home As Fr_Home = Giardino(s, "Uno=" & indirizzo & "/uno;Due=http://" & indirizzo & "/due;Tre=" & indirizzo & "/tre")
            ' Three links are sent, but only Uno and Due are expected among the visible captions.
            Assert.Equal({"Uno", "Due"}, Collegamenti(home))
            Assert.Equal("http://" & indirizzo & "/uno", home.webbrowser.LocationURL)
            Assert.Equal(home.webbrowser.LocationURL, home.T_Indirizzo.Text)
            home.T_Indirizzo.Text = indirizzo & "/due"
            ' Raises the box's key release with Enter. The scheme-less address typed just before
            ' is expected back as an http address, and its page text is loaded.
            Solleva(home.T_Indirizzo, "OnKeyUp", New KeyEventArgs(Keys.Enter))
            Assert.Equal("http://" & indirizzo & "/due", home.T_Indirizzo.Text)
            Assert.Contains("pagina due", home.webbrowser.Document.Text)
            ' This https address points at a free port the fixture does not serve. Only the
            ' location is checked, and it is expected unchanged, scheme included.
            Dim sicuro As String = "https://127.0.0.1:" & PortaLibera() & "/uno"
            home.T_Indirizzo.Text = sicuro
            Solleva(home.T_Indirizzo, "OnKeyUp", New KeyEventArgs(Keys.Enter))
            Assert.Equal(sicuro, home.webbrowser.LocationURL)
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub LinkClick_FindsItsAddressInTheLinksThenInTheBettingSites()
        Using s As New Server
            ' The walled garden holds only Uno, so Tre and Sicuro can be found only in
            ' Scommesse_txt, which uses the same Name=address; form.
            Dim home As Fr_Home = Giardino(s, "Uno=" & indirizzo & "/uno;")
            Dim sicuro As String = "https://127.0.0.1:" & PortaLibera() & "/tre"
            home.var.Scommesse_txt = "Tre=" & indirizzo & "/tre;Sicuro=" & sicuro & ";"
            Dim tre As New LinkLabel With {.Text = "Tre"}
            ' The handler is called directly with a label built here. That label carries only its
            ' Text, which is all the lookup has to go on.
            home.Link_LinkClicked(tre, Nothing)
            Assert.Equal("http://" & indirizzo & "/tre", home.webbrowser.LocationURL)
            home.Link_LinkClicked(New LinkLabel With {.Text = "Sicuro"}, Nothing)
            Assert.Equal(sicuro, home.webbrowser.LocationURL)
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub Betting_150ShowsSites_RegistraDatiStoresCardAndLogsIn_151LogsOut()
        ' Fourteen tab-separated fields make up one betting-site record: id "07", caption "Sito"
        ' and the /bet page first. The later fields carry the frame, input and button names found
        ' in the /bet, /login and /logout pages.
        Dim riga As String = String.Join(vbTab, "07", "Sito", indirizzo & "/bet", "-", "accesso", "", "UTENTE", "chiave", "input", "entra", "uscita", "", "input", "esci")
        Using s As New Server
            Dispositivo("card.serial", Nothing)
            Carta(Nothing)
            Dim home As Fr_Home = s.Avvia()
            s.Invia(110, String.Join(vbTab & "divisione" & vbTab, "<sc><lc><up>", "sco", "", "", "", "", ""))
            ' A card with 70 characters of name text is inserted after the "sco" look. The betting
            ' form it opens is disposed unused, and the rest of the test works through the home
            ' form's own betting button.
            Carta("mario".PadRight(70))
            Attendi(Function() home.FrBet IsNot Nothing)
            home.FrBet.Dispose()
            ' The record goes out as message 150 ending in CRLF. The test then waits for the
            ' betting button before checking the link, the id and the opened page.
            s.Invia(150, riga & vbCrLf)
            Attendi(Function() home.Btn_Scommetti.Visible)
            Assert.Equal({"Sito"}, Collegamenti(home))
            ' TrimStart makes the id label pass whether it shows "07" or "7".
            Assert.Equal("7", home.L_Web_Id.Text.TrimStart("0"c))
            Assert.Equal("http://" & indirizzo & "/bet", home.webbrowser.LocationURL)
            home.Btn_Scommetti.PerformClick()
            ' User id and both password boxes are filled, with the two passwords matching, before
            ' Memorizza is clicked.
            home.FrBetDati.T_Uid.Text = "mario77" : home.FrBetDati.T_Pwd1.Text = "pw" : home.FrBetDati.T_Pwd2.Text = "pw"
            home.FrBetDati.Btn_Memorizza.PerformClick()
            Assert.True(home.login_ok)
            ' Frames(0) is Accesso, the first iframe in /bet, whose /login page holds the utente
            ' and chiave inputs.
            Dim accesso As mshtml.HTMLDocument = home.webbrowser.Document.Window.Frames(0).Document
            Dim campi As List(Of mshtml.HTMLInputElement) = accesso.getElementsByTagName("input")
            ' Only the first two inputs are compared; the third is the entra submit button.
            Assert.Equal({"mario77", "pw"}, campi.Take(2).Select(Function(c) c.value).ToArray())
            ' SmartCard_tx, decrypted with the Sc key type, is expected to end with the user id
            ' and the password, each followed by a tab.
            Assert.EndsWith("mario77" & vbTab & "pw" & vbTab, funz_txt.DecryptString128Bit(home.SmartCard_tx, funz_txt.TipoCri.Sc))
            ' Console output is captured around message 151 because the expected "click esci"
            ' trace is written there. The original writer is put back before the assertion.
            Dim uscita As New StringWriter, console As TextWriter = System.Console.Out
            System.Console.SetOut(uscita)
            s.Invia(151, "")
            Attendi(Function() Not home.login_ok)
            System.Console.SetOut(console)
            Assert.Contains("click esci", uscita.ToString())
            Carta(Nothing)
            Chiudi(home)
        End Using
    End Sub

End Class
