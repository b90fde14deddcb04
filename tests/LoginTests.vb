' Checks the home form's login paths against the test Server. These are user and password (201
' out, then 200 or an error code back), prepaid PIN (203 out), the customer-type chooser after
' error 23, and the new-customer form's 204 record. Each test reads what the client sent with
' Ricevi and answers with Invia. Warnings are answered OK through Rispondi, and their texts are
' compared through Messaggi.
Imports System.Linq
''' <summary>Jobs 7, 8 and 9: user/password and prepaid PIN logins, new prepaid card.</summary>
Public Class LoginTests

    ''' <summary>
    ''' Twelve-field welcome record: ids 1 and 2, name, surname, credit 1250, then fields up to the
    ''' last one, 7, which is expected to become log_movid.
    ''' </summary>
    Friend Shared ReadOnly Mario As String = String.Join(vbTab, "1", "2", "Mario", "Rossi", "1250", "", "", "0", "", "", "N", "7")

    <Fact>
    Public Sub PasswordLogin_OpensSessionBar()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            ' A look without layout tags shows the PIN and user panels one under the other.
            home.var.aspetto_01 = Nothing
            s.Invia(110, String.Join(vbTab & "divisione" & vbTab, "", "", "", "", "", "", ""))
            Attendi(Function() home.var.aspetto_01 IsNot Nothing)
            ' Expected layout with no tags: the PIN panel at top 5 with height 100, and the user
            ' panel at 110 (5 + 100 + a gap of 5) with height 145.
            Assert.Equal({5, 100, 110, 145}, {home.Pan_Prepagate.Top, home.Pan_Prepagate.Height, home.Pan_UserId.Top, home.Pan_UserId.Height})
            home.T_Uid.Text = "mario" : home.T_Pwd.Text = "mario1"
            home.Btn_Password.PerformClick()
            ' The 201 carries the user id and the password, separated by a tab.
            Assert.Equal("mario" & vbTab & "mario1", s.Ricevi(201))
            s.Invia(200, Mario)
            Attendi(Function() Not home.Visible)
            Assert.True(home.Nav01.Visible)
            Assert.Equal("Benvenuto Mario Rossi", home.L_Messaggio.Text)
            Assert.Equal(Fr_Home.StatoConn_Enum.Navigazione, home.Stato_Connessione)
            ' After the welcome the client sends 250 "ciao" and then a 161, which is read and
            ' dropped.
            Assert.Equal("ciao", s.Ricevi(250))
            s.Ricevi(161)
            Assert.Equal(7, home.log_movid)
            Dim barra As Fr_Nav_01 = home.Nav01
            ' A second 200 during the session is expected to bring another 250 while keeping the
            ' same bar instance.
            s.Invia(200, Mario)
            Assert.Equal("ciao", s.Ricevi(250))
            Assert.Same(barra, home.Nav01)
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub PasswordLogin_RefusesEmptyFieldsAndShowsServerErrors()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            Rispondi(DialogResult.OK)
            home.T_Uid.Text = "mario"
            home.Btn_Password.PerformClick()
            Assert.Equal({"Il campo Password è obbligatorio!"}, Messaggi.ToArray())
            home.T_Uid.Text = "mario" : home.T_Pwd.Text = "sbagliata"
            home.Btn_Password.PerformClick()
            s.Ricevi(201)
            ' Both errors come as a 201 holding only the code: 26 shows the wrong-password text,
            ' and 24 the generic authentication text.
            s.Invia(201, "26")
            Attendi(Function() home.L_Messaggio.Text = "Password Utente non Corretta")
            s.Invia(201, "24")
            Attendi(Function() home.L_Messaggio.Text = "Errore di Autentificazione")
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub PinLogin_SendsPinAndShowsItsErrors()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            Rispondi(DialogResult.OK)
            home.T_Pin.Text = "12345"
            home.Btn_Prepagate.PerformClick()
            ' Five digits are refused with a warning, before anything is sent.
            Assert.Equal({"Il PIN non è stato inserito correttamente!"}, Messaggi.ToArray())
            home.T_Pin.Text = "111122223333"
            home.Btn_Prepagate.PerformClick()
            Assert.Equal("111122223333", s.Ricevi(203))
            ' Twelve digits go out as 203 unchanged and are kept as three groups of four joined by
            ' dashes.
            Assert.Equal("1111-2222-3333", home.cod_prepagata)
            ' Codes 21 and 22 on a 201 are expected to give the invalid-code text and the
            ' go-to-the-desk text.
            s.Invia(201, "21")
            Attendi(Function() home.L_Messaggio.Text = "Codice non Valido")
            s.Invia(201, "22")
            Attendi(Function() home.L_Messaggio.Text = "Prepagata non Autentificata, Andare in Cassa")
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub PinWithoutCustomer_ChooserThenExistingCustomerSends211()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            home.T_Pin.Text = "777788889999"
            home.Btn_Prepagate.PerformClick()
            s.Ricevi(203)
            ' Code 23 is expected to set the status to Nuovo Cliente... and open the chooser. The
            ' wait ends on either FrTip or an open Fr_Cliente_Tipo.
            s.Invia(201, "23")
            Attendi(Function() home.FrTip IsNot Nothing OrElse Application.OpenForms.OfType(Of Fr_Cliente_Tipo).Any())
            Assert.Equal("Nuovo Cliente...", home.L_Messaggio.Text)
            ' Archivio picks an existing customer. Its user form then sends 211 as PIN, user id
            ' and password.
            Application.OpenForms.OfType(Of Fr_Cliente_Tipo).First().Btn_Archivio.PerformClick()
            home.FrUid.T_Uid.Text = "anna" : home.FrUid.T_Pwd.Text = "anna1"
            home.FrUid.Btn_Ricarica.PerformClick()
            Assert.Equal("777788889999" & vbTab & "anna" & vbTab & "anna1", s.Ricevi(211))
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub NewCustomerForm_ChecksAdminPasswordAndMandatoryFields_Sends204()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            ' pwd_dati is "S" followed by the encrypted admin password, so "dati" is the right
            ' password and "sbagliata" the wrong one.
            home.var.pwd_dati = "S" & funz_txt.EncryptString128Bit("dati", funz_txt.TipoCri.Pwd)
            ' prep is set directly because this test sends no 203, and the 204 record is expected
            ' to begin with it.
            home.prep = "777788889999"
            s.Invia(201, "23")
            Attendi(Function() Application.OpenForms.OfType(Of Fr_Cliente_Tipo).Any())
            Application.OpenForms.OfType(Of Fr_Cliente_Tipo).First().Btn_Nuovo.PerformClick()
            Dim f As Fr_Cliente_New = home.FrNew
            Rispondi(DialogResult.OK)
            f.T_Pwd_Admin.Text = "sbagliata"
            ' Each Btn_Ok click meets one check in turn: wrong admin password, then empty NOME
            ' once the admin step passes, then missing privacy consent. The fourth click sends
            ' 204.
            f.Btn_Ok.PerformClick()
            f.T_Pwd_Admin.Text = "dati"
            f.Btn_Ok.PerformClick()
            f.T_Nome.Text = "Anna" : f.T_Cognome.Text = "Bianchi" : f.T_DataNascita.Checked = True
            For Each campo As TextBox In {f.T_LuogoNascita, f.T_Nazionalita, f.T_Doc_Tipo, f.T_Doc_Numero, f.T_Doc_Rilasc_da, f.T_Indirizzo, f.T_Cap, f.T_Citta, f.T_Prov, f.T_Nazione}
                campo.Text = "x"
            Next
            f.T_Doc_Rilasc_il.Checked = True : f.T_Doc_Scadenza.Checked = True
            f.T_UserId.Text = "annab" : f.T_Password.Text = "pw"
            f.Btn_Ok.PerformClick()
            f.Check_Privacy.Checked = True
            f.Btn_Ok.PerformClick()
            Assert.Equal({"La password Amministratore non è corretta", "il campo NOME è obbligatorio", "il campo AUTORIZZAZIONE TRATTAMENTO DATI è obbligatorio"}, Messaggi.ToArray())
            Dim record As String() = s.Ricevi(204).Split(CChar(vbTab))
            Assert.Equal({"777788889999", "Anna", "Bianchi"}, record.Take(3).ToArray())
            ' The record ends with the user id, the password and an empty last field.
            Assert.Equal({"annab", "pw", ""}, record.Skip(record.Length - 3).ToArray())
            Chiudi(home)
        End Using
    End Sub

End Class
