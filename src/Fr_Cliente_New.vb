''' <summary>
''' Collects a new customer's personal data, identity document, residence, contacts and login, then
''' turns them into one encrypted record for the home window to send. The form depends on FrHome
''' being assigned before it loads: Load reads its language, OK compares against its stored data
''' password and sends through its Invia_Dati, and every closing path clears its FrNew reference. OK
''' first checks the administrator password, then validates the mandatory fields in screen order
''' while appending each value to txtcli. The record is sent only when every check passes, after
''' which mody is set and the form closes.
''' </summary>
Public Class Fr_Cliente_New
    ''' <summary>
    ''' Must be set by the caller before Show, since Load and both buttons dereference it without a
    ''' null check.
    ''' </summary>
    Public FrHome As Fr_Home
    ''' <summary>
    ''' Becomes True only after a record has been sent; cancelling or closing the window leaves it
    ''' False.
    ''' </summary>
    Public mody As Boolean = False
    ''' <summary>
    ''' Tab-separated record under construction; after a validation failure it keeps the fields
    ''' appended so far.
    ''' </summary>
    Public txtcli As String = ""
    Public Prepagata1 As String = ""
    ''' <summary>
    ''' Only "eng" replaces the texts; "ita" and any other value keep the Italian texts set in the
    ''' designer.
    ''' </summary>
    Private Sub FrPop_Cliente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case FrHome.lingua
            Case "ita"
            Case "eng"
                Me.Text = "Recordings New Customer"
                Pan_Dati.Titolo = "Dates Client"
                L_Nome.Text = "Name"
                L_Cognome.Text = "Surname"
                L_Sesso.Text = "Sex"
                L_Nascita_Data.Text = "Birthday"
                L_Nascita_Luogo.Text = "Birthplace"
                L_Nazionalita.Text = "Nationality"

                Pan_Doc.Titolo = "Identification Card"
                L_Doc_Tipo.Text = "Typology"
                L_Doc_Numero.Text = "Number"
                L_Doc_Rilasc_da.Text = "Issued from"
                L_Doc_Rilasc_il.Text = "Issued in"
                L_Doc_Scadenza.Text = "Time limit"

                Pan_Res.Titolo = "Residence"
                L_Res_Indirizzo.Text = "Address"
                L_Res_Cap.Text = "Cap"
                L_Res_Citta.Text = "Town"
                L_Res_Prov.Text = "Province"
                L_Res_Nazione.Text = "Nation"

                Pan_Rec.Titolo = "Address"
                L_Rec_Telefono.Text = "Telephone"
                L_Rec_EMail.Text = "E-mail"

                Pan_User.Titolo = "Userid Client"
                L_UserId.Text = "Useld"
                L_Pwd.Text = "Password"
                Check_Privacy.Text = "With subscripioning of this Document,give explicity the consent for the automatic data processing and declare  to look over Art. 7 of Igs. 196/2003,about ""the accessright to personal date and more rights."""

                L_Password.Text = "Password Manager Controlldate"
                Btn_Ok.Text = "OK"
                Btn_Annulla.Text = "Deleted"
        End Select
    End Sub

    ''' <summary>
    ''' Runs on every close, including the window's close box, so FrNew is cleared even when neither
    ''' button was used.
    ''' </summary>
    Private Sub FrClient_Cliente_New_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        FrHome.FrNew = Nothing
    End Sub


    ''' <summary>
    ''' Nothing is validated or sent unless the administrator password matches.
    ''' </summary>
    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        ' The typed password is encrypted in Pwd mode and compared with pwd_dati minus its first
        ' character, because Mid from position 2 drops it; a stored "Xabc" is compared as "abc".
        If funz_txt.EncryptString128Bit(Me.T_Pwd_Admin.Text, funz_txt.TipoCri.Pwd) = Mid(FrHome.var.pwd_dati, 2) Then
            ' Reset so that a retry after a failed check starts a fresh record instead of
            ' appending to the partial one.
            txtcli = ""
            ' Each mandatory check follows the same pattern: message, focus, NavajoWhite
            ' background, exit. A field's background returns to white only when a later attempt
            ' gets past its check, so fields after the first failure keep any old highlight.
            If Me.T_Nome.Text.Trim = "" Then
                MsgBox("il campo NOME è obbligatorio", MsgBoxStyle.Critical)
                Me.T_Nome.Focus()
                Me.T_Nome.BackColor = Color.NavajoWhite
                Exit Sub
            Else
                Me.T_Nome.BackColor = Color.White
            End If
            ' Every value is followed by a tab, so the record ends with one; fields carry no
            ' names, so inserting or reordering one shifts every later position.
            txtcli = txtcli & Me.T_Nome.Text.Trim & Chr(9)
            If Me.T_Cognome.Text.Trim = "" Then
                MsgBox("il campo COGNOME è obbligatorio", MsgBoxStyle.Critical)
                Me.T_Cognome.Focus()
                Me.T_Cognome.BackColor = Color.NavajoWhite
                Exit Sub
            Else
                Me.T_Cognome.BackColor = Color.White
            End If
            txtcli = txtcli & Me.T_Cognome.Text.Trim & Chr(9)
            ' Sex is optional; with neither button checked an empty field is still written to keep
            ' later positions aligned.
            If Me.Radio_Sesso_M.Checked = True Then
                txtcli = txtcli & "M" & Chr(9)
            ElseIf Me.Radio_Sesso_F.Checked = True Then
                txtcli = txtcli & "F" & Chr(9)
            Else
                txtcli = txtcli & Chr(9)
            End If

            ' With ShowCheckBox on, Value always holds a date, so the unticked box is the only
            ' sign that no date was chosen.
            If Me.T_DataNascita.Checked = False Then
                MsgBox("il campo DATA DI NASCITA è obbligatorio", MsgBoxStyle.Critical)
                Me.T_DataNascita.Focus()
                Me.T_DataNascita.BackColor = Color.NavajoWhite
                Exit Sub
            Else
                Me.T_DataNascita.BackColor = Color.White
            End If
            ' Dates are written as yyyyMMdd; 5 March 1980 becomes "19800305".
            txtcli = txtcli & Format(Me.T_DataNascita.Value, "yyyyMMdd") & Chr(9)
            If Me.T_LuogoNascita.Text.Trim = "" Then
                MsgBox("il campo LUOGO DI NASCITA è obbligatorio", MsgBoxStyle.Critical)
                Me.T_LuogoNascita.Focus()
                Me.T_LuogoNascita.BackColor = Color.NavajoWhite
                Exit Sub
            Else
                Me.T_LuogoNascita.BackColor = Color.White
            End If
            txtcli = txtcli & Me.T_LuogoNascita.Text.Trim & Chr(9)

            If Me.T_Nazionalita.Text.Trim = "" Then
                MessageBox.Show("il campo NAZIONALITA' è obbligatorio", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.T_Nazionalita.Focus()
                Me.T_Nazionalita.BackColor = Color.NavajoWhite
                Exit Sub
            Else
                Me.T_Nazionalita.BackColor = Color.White
            End If
            txtcli = txtcli & Me.T_Nazionalita.Text.Trim & Chr(9)

            If Me.T_Doc_Tipo.Text.Trim = "" Then
                MsgBox("il campo TIPOLOGIA DOCUMENTO è obbligatorio", MsgBoxStyle.Critical)
                Me.T_Doc_Tipo.Focus()
                Me.T_Doc_Tipo.BackColor = Color.NavajoWhite
                Exit Sub
            Else
                Me.T_Doc_Tipo.BackColor = Color.White
            End If
            txtcli = txtcli & Me.T_Doc_Tipo.Text.Trim & Chr(9)
            If Me.T_Doc_Numero.Text.Trim = "" Then
                MsgBox("il campo NUMERO DOCUMENTO è obbligatorio", MsgBoxStyle.Critical)
                Me.T_Doc_Numero.Focus()
                Me.T_Doc_Numero.BackColor = Color.NavajoWhite
                Exit Sub
            Else
                Me.T_Doc_Numero.BackColor = Color.White
            End If
            txtcli = txtcli & Me.T_Doc_Numero.Text.Trim & Chr(9)
            If Me.T_Doc_Rilasc_da.Text.Trim = "" Then
                MessageBox.Show("il campo DOCUMENTO RILASCIATO DA è obbligatorio", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.T_Doc_Rilasc_da.Focus()
                Me.T_Doc_Rilasc_da.BackColor = Color.NavajoWhite
                Exit Sub
            Else
                Me.T_Doc_Rilasc_da.BackColor = Color.White
            End If
            txtcli = txtcli & Me.T_Doc_Rilasc_da.Text.Trim & Chr(9)
            ' Issue and expiry dates are only required to be ticked; their order relative to each
            ' other or to today is not checked.
            If Me.T_Doc_Rilasc_il.Checked = False Then
                MessageBox.Show("il campo DOCUMENTO RILASCIATO IL è obbligatorio", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.T_Doc_Rilasc_il.Focus()
                Me.T_Doc_Rilasc_il.BackColor = Color.NavajoWhite
                Exit Sub
            Else
                Me.T_Doc_Rilasc_il.BackColor = Color.White
            End If
            txtcli = txtcli & Format(Me.T_Doc_Rilasc_il.Value, "yyyyMMdd") & Chr(9)
            If Me.T_Doc_Scadenza.Checked = False Then
                MessageBox.Show("il campo SCADENZA DOCUMENTO è obbligatorio", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.T_Doc_Scadenza.Focus()
                Me.T_Doc_Scadenza.BackColor = Color.NavajoWhite
                Exit Sub
            Else
                Me.T_Doc_Scadenza.BackColor = Color.White
            End If
            txtcli = txtcli & Format(Me.T_Doc_Scadenza.Value, "yyyyMMdd") & Chr(9)
            If Me.T_Indirizzo.Text.Trim = "" Then
                MsgBox("il campo INDIRIZZO è obbligatorio", MsgBoxStyle.Critical)
                Me.T_Indirizzo.Focus()
                Me.T_Indirizzo.BackColor = Color.NavajoWhite
                Exit Sub
            Else
                Me.T_Indirizzo.BackColor = Color.White
            End If
            txtcli = txtcli & Me.T_Indirizzo.Text.Trim & Chr(9)
            ' CAP and province are limited by MaxLength (5 and 2 characters) in the designer, but
            ' content is not checked here, so letters are accepted.
            If Me.T_Cap.Text.Trim = "" Then
                MsgBox("il campo CAP è obbligatorio", MsgBoxStyle.Critical)
                Me.T_Cap.Focus()
                Me.T_Cap.BackColor = Color.NavajoWhite
                Exit Sub
            Else
                Me.T_Cap.BackColor = Color.White
            End If
            txtcli = txtcli & Me.T_Cap.Text.Trim & Chr(9)
            If Me.T_Citta.Text.Trim = "" Then
                MsgBox("il campo CITTA' è obbligatorio", MsgBoxStyle.Critical)
                Me.T_Citta.Focus()
                Me.T_Citta.BackColor = Color.NavajoWhite
                Exit Sub
            Else
                Me.T_Citta.BackColor = Color.White
            End If
            txtcli = txtcli & Me.T_Citta.Text.Trim & Chr(9)
            If Me.T_Prov.Text.Trim = "" Then
                MsgBox("il campo PROVINCIA è obbligatorio", MsgBoxStyle.Critical)
                Me.T_Prov.Focus()
                Me.T_Prov.BackColor = Color.NavajoWhite
                Exit Sub
            Else
                Me.T_Prov.BackColor = Color.White
            End If
            txtcli = txtcli & Me.T_Prov.Text.Trim & Chr(9)
            If Me.T_Nazione.Text.Trim = "" Then
                MsgBox("il campo NAZIONE è obbligatorio", MsgBoxStyle.Critical)
                Me.T_Nazione.Focus()
                Me.T_Nazione.BackColor = Color.NavajoWhite
                Exit Sub
            Else
                Me.T_Nazione.BackColor = Color.White
            End If
            txtcli = txtcli & Me.T_Nazione.Text.Trim & Chr(9)
            ' Telephone, e-mail, user id and password are optional and are appended even when
            ' empty, keeping the field count constant.
            txtcli = txtcli & Me.T_Telefono.Text.Trim & Chr(9)
            txtcli = txtcli & Me.T_EMail.Text.Trim & Chr(9)
            txtcli = txtcli & Me.T_UserId.Text.Trim & Chr(9)
            txtcli = txtcli & Me.T_Password.Text.Trim & Chr(9)
            ' Consent is checked after the record is fully built; it adds no field, and a missing
            ' tick discards the work done so far.
            If Me.Check_Privacy.Checked = False Then
                MessageBox.Show("il campo AUTORIZZAZIONE TRATTAMENTO DATI è obbligatorio", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Check_Privacy.Focus()
                Me.Check_Privacy.BackColor = Color.NavajoWhite
                Exit Sub
            End If

            ' The record is prefixed with FrHome.prep and a tab, encrypted in Reg_File mode and
            ' handed to Invia_Dati with code 204.
            FrHome.Invia_Dati(204, funz_txt.EncryptString128Bit(FrHome.prep & Chr(9) & txtcli, funz_txt.TipoCri.Reg_File))

            ' Close raises Closing, which clears FrNew a second time; the assignment here already
            ' has it cleared before closing starts.
            mody = True
            FrHome.FrNew = Nothing
            Me.Close()
        Else
            ' The form stays open with its data intact, so the operator can retype the password.
            MsgBox("La password Amministratore non è corretta", MsgBoxStyle.OKOnly)
        End If
    End Sub

    ''' <summary>
    ''' Cancelling never touches mody, so the caller sees it still False and knows nothing was sent.
    ''' </summary>
    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        FrHome.FrNew = Nothing
        Me.Close()
    End Sub
End Class
