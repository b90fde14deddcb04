''' <summary>Job 6: the flag's menu switches the panel texts and the status line.</summary>
Public Class LanguageTests

    <Fact>
    Public Sub FlagMenu_SwitchesPanelTextsAndStatusLine()
        ' An ini pointing at a free port with no server keeps the client in its connecting state.
        ' That gives a status line that both languages translate.
        Dim home As Fr_Home = Avvia(Ini(PortaLibera()))
        Attendi(Function() home.L_Messaggio.Text.StartsWith("Connessione al Server"))
        home.Menu_Eng.PerformClick()
        Assert.Equal("English", home.L_Lingua.Text)
        Assert.Equal("Login Code Card", home.L_Titolo_Prepagate.Text)
        Assert.Equal("Pin Login Code:", home.L_Prepagata_1.Text)
        ' The status line switches language along with the panel labels.
        Assert.StartsWith("Connection to the Server", home.L_Messaggio.Text)
        home.Menu_Ita.PerformClick()
        Assert.Equal("Italiano", home.L_Lingua.Text)
        Assert.Equal("Tessere Prepagate", home.L_Titolo_Prepagate.Text)
        Assert.StartsWith("Connessione al Server", home.L_Messaggio.Text)
        Chiudi(home)
    End Sub

End Class
