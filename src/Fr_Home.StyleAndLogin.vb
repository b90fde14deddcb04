' Applies the station's appearance settings and starts its logins. style_Aggiorna reads the
' var.aspetto_* strings to show, hide and stack the login panels, set the style values that
' load_Style then uses, set title, logo, background and wallpaper, and, on request, save all seven
' strings to disk. Three login paths share the form. A 12-character prepaid PIN and a
' user/password pair are encrypted and passed to Invia_Dati, while with var.wifi_nas set the PIN
' is checked against the radius database first. Password logins are guarded by Messaggio so a
' second request is not sent while one is connecting, and Pan_Gettoniera has its own login and
' logout.
Partial Public Class Fr_Home

    ''' <summary>
    ''' With salva True the settings file is also rewritten at the end; the layout work is the same
    ''' either way.
    ''' </summary>
    Public Sub style_Aggiorna(ByVal salva As Boolean)
        Dim altezza As Integer

        If var.aspetto_01 > "" Then
            ' Panels are stacked from the top. Each one shown is placed at altezza, which then
            ' grows by its height plus a 5 px gap. With Pan_Prepagate 60 high, Pan_UserId 80 high
            ' and both tags present, the tops are 5 and 70 and Pan_Top_Accesso ends 155 high.
            altezza = 5
            If InStr(var.aspetto_01, "<lc>", vbTextCompare) > 0 Then
                Pan_Prepagate.Top = altezza
                Pan_Prepagate.Visible = True
                altezza = altezza + Pan_Prepagate.Height + 5
            Else
                Pan_Prepagate.Visible = False
            End If

            If InStr(var.aspetto_01, "<up>", vbTextCompare) > 0 Then
                Pan_UserId.Top = altezza
                Pan_UserId.Visible = True
                altezza = altezza + Pan_UserId.Height + 5
            Else
                Pan_UserId.Visible = False
            End If

            ' With neither tag the height stays 5, leaving only the top gap.
            Pan_Top_Accesso.Height = altezza

            ' The <pl> tag is looked at only when aspetto_01 has text; with it empty,
            ' cambia_password_chiedi keeps whatever value it had.
            If InStr(var.aspetto_01, "<pl>", vbTextCompare) > 0 Then
                var.cambia_password_chiedi = True
            Else
                var.cambia_password_chiedi = False
            End If

        Else
            ' No settings means both panels are shown, laid out exactly as when both tags are
            ' present; 15 is the three 5 px gaps.
            Pan_Prepagate.Top = 5
            Pan_Prepagate.Visible = True

            Pan_UserId.Top = 5 + Pan_Prepagate.Height + 5
            Pan_UserId.Visible = True

            Pan_Top_Accesso.Height = 15 + Pan_Prepagate.Height + Pan_UserId.Height
        End If
        '-------------------------------------------------------------------------------
        If InStr(var.aspetto_01, "<mx>", vbTextCompare) > 0 Then
            var.messaggio_tempo_rim = True
        Else
            ' Also reached when aspetto_01 is empty, since InStr then returns 0.
            var.messaggio_tempo_rim = False
        End If
        '-------------------------------------------------------------------------------


        Dim a_03, a_02 As System.Array, tmp() As String

        If var.aspetto_02 > "" Then
            ReDim tmp(5)
            tmp(0) = var.aspetto_02
            tmp(1) = vbTab
            tmp(2) = vbTab
            tmp(3) = vbTab
            tmp(4) = vbTab
            tmp(5) = vbTab

            ' Five extra tabs are appended so Split always yields at least six items, and a_02(0)
            ' to a_02(3) exist even when aspetto_02 holds fewer fields. For example "img" alone
            ' becomes "img" plus five empty strings, and the empty ones fall to the Case Else
            ' defaults.
            a_02 = Split(tmp(0) & tmp(1) & tmp(2) & tmp(3) & tmp(4) & tmp(5), vbTab, , vbTextCompare)


            ' The fields in order are frame style, colour, position and navigation. Unknown text
            ' falls back to the same defaults as an empty aspetto_02, and both "wg" and "sco"
            ' select WallPaper.
            Select Case a_02(0)
                Case "img"
                    var.style_wrk = sw_var.StyleFre_Enum.Image
                Case "wg"
                    var.style_wrk = sw_var.StyleFre_Enum.WallPaper
                Case "sco"
                    var.style_wrk = sw_var.StyleFre_Enum.WallPaper
                Case Else
                    var.style_wrk = sw_var.StyleFre_Enum.Image
            End Select
            Select Case a_02(1)
                Case "blu"
                    var.style_col = sw_var.StyleCol_Enum.Blu
                Case "verde"
                    var.style_col = sw_var.StyleCol_Enum.Verde
                Case "rosso"
                    var.style_col = sw_var.StyleCol_Enum.Rosso
                Case Else
                    var.style_col = sw_var.StyleCol_Enum.Blu
            End Select
            Select Case a_02(2)
                Case "dx"
                    var.style_pos = sw_var.StylePos_Enum.Destra
                Case "sx"
                    var.style_pos = sw_var.StylePos_Enum.Sinistra
                Case Else
                    var.style_pos = sw_var.StylePos_Enum.Destra
            End Select
            Select Case a_02(3)
                Case "top"
                    var.style_nav = sw_var.StyleNav_Enum.Sopra
                Case "bottom"
                    var.style_nav = sw_var.StyleNav_Enum.Sotto
                Case Else
                    var.style_nav = sw_var.StyleNav_Enum.Sopra
            End Select
        Else
            var.style_wrk = sw_var.StyleFre_Enum.Image
            var.style_col = sw_var.StyleCol_Enum.Blu
            var.style_pos = sw_var.StylePos_Enum.Destra
            var.style_nav = sw_var.StyleNav_Enum.Sopra
        End If
        ' Runs after both branches, so load_Style always sees the four style values just set.
        Me.load_Style()

        If var.aspetto_03 > "" Then
            ReDim tmp(5)
            tmp(0) = var.aspetto_03
            tmp(1) = vbTab
            tmp(2) = vbTab
            tmp(3) = vbTab
            tmp(4) = vbTab
            tmp(5) = vbTab

            ' Padded the same way as aspetto_02, so a_03(1) exists even when only a title is
            ' given; fields past the second are ignored.
            a_03 = Split(tmp(0) & tmp(1) & tmp(2) & tmp(3) & tmp(4) & tmp(5), vbTab, , vbTextCompare)

            L_Titolo.Text = Trim(a_03(0))
            L_SottoTitolo.Text = Trim(a_03(1))

        Else
            L_Titolo.Text = ""
            L_SottoTitolo.Text = ""
        End If

        Dim b() As Byte
        Dim ms As System.IO.MemoryStream
        Dim i As System.Drawing.Image, i_tx As System.Drawing.Image
        Dim i_w As Double, Y_h As Double, mag As Double
        If var.aspetto_05 > "" Then
            Try
                'LOGO
                b = Convert.FromBase64String(var.aspetto_05)
                ms = New System.IO.MemoryStream(b)
                i = New System.Drawing.Bitmap(ms)

                'RIDIMENSIONA
                i_w = i.Width / 140  'sta in 140 di spazio
                Y_h = i.Height / 50 'sta in 50 di spazio

                ' The scale factor is the larger of the two ratios, so the logo fits both 140 wide
                ' and 50 high and keeps its aspect. A 280×50 image gives ratios 2 and 1, so mag is
                ' 2 and the thumbnail is 140×25.
                If i_w > Y_h Then
                    mag = i_w
                Else
                    mag = Y_h
                End If
                ' Floored at 1 so a small logo is never enlarged: 70×20 gives 0.5 and 0.4, so mag
                ' is 1 and the size is kept.
                If mag < 1 Then mag = 1
                i_tx = i.GetThumbnailImage(Int(i.Width / mag), Int(i.Height / mag), Nothing, IntPtr.Zero)
                ' Only the thumbnail is kept from here on; the decoded source bitmap is released.
                i.Dispose()
                'FINE ridimensiona

                Pic_Logo.Size = New Size(Int(i_tx.Width), Int(i_tx.Height))
                ' Centres the logo in the 140 px column with 5 px margins; a 100 px wide logo gets
                ' Left 5 + Int(30/2) = 20.
                Pic_Logo.Location = New Point(5 + Int((140 - i_tx.Width - 10) / 2), 5)

                Pic_Logo.Image = i_tx
                Pic_Logo.Visible = True
            Catch ex As Exception

            End Try
            ' This also runs when decoding failed in the Try above, and then Pic_Logo's existing
            ' height sets the layout. When there are titles they sit below the logo, at 10 and 30
            ' px past its height.
            If L_Titolo.Text.Trim = "" And L_SottoTitolo.Text.Trim = "" Then
                Pan_Top_Personalizzazione.Height = Pic_Logo.Height + 10
            Else
                L_Titolo.Top = 10 + Pic_Logo.Height
                L_SottoTitolo.Top = 30 + Pic_Logo.Height

                Pan_Top_Personalizzazione.Height = 50 + Pic_Logo.Height
            End If
            Pan_Top_Personalizzazione.Visible = True
        Else
            Pic_Logo.Visible = False
            ' Without a logo, the personalization panel is shown only when a title or subtitle has
            ' text, at fixed offsets in a 50 px panel.
            If L_Titolo.Text.Trim = "" And L_SottoTitolo.Text.Trim = "" Then
                Pan_Top_Personalizzazione.Visible = False
            Else
                L_Titolo.Top = 5
                L_SottoTitolo.Top = 25
                Pan_Top_Personalizzazione.Height = 50
                Pan_Top_Personalizzazione.Visible = True
            End If
        End If

        If var.aspetto_06 > "" Then
            ' If aspetto_06 or aspetto_07 holds bad Base64 or a bad image, the error is ignored
            ' and the previous background or wallpaper stays.
            Try
                Dim msa As System.IO.MemoryStream

                b = Convert.FromBase64String(var.aspetto_06)
                msa = New System.IO.MemoryStream(b)

                Pic_Sfondo.Image = New System.Drawing.Bitmap(msa)
            Catch ex As Exception
            End Try
        End If
        If var.aspetto_07 > "" Then
            Try
                b = Convert.FromBase64String(var.aspetto_07)
                ms = New System.IO.MemoryStream(b)


                funz_api.SetWallpaper(New System.Drawing.Bitmap(ms))
            Catch ex As Exception
            End Try
        End If

        'scrive stile su file
        If salva Then
            Dim sw As System.IO.StreamWriter

            ' Overwrites the file in the startup folder. Each of the seven values is followed by a
            ' tab, the marker "divisione" and another tab. The marker is what separates the
            ' values, because values such as aspetto_02 and aspetto_03 contain tabs themselves.
            ' aspetto_04 is not used above but is still saved.
            sw = New System.IO.StreamWriter(Application.StartupPath & "\internavclient.dll")
            sw.Write(var.aspetto_01 & vbTab & "divisione" & vbTab)
            sw.Write(var.aspetto_02 & vbTab & "divisione" & vbTab)
            sw.Write(var.aspetto_03 & vbTab & "divisione" & vbTab)
            sw.Write(var.aspetto_04 & vbTab & "divisione" & vbTab)
            sw.Write(var.aspetto_05 & vbTab & "divisione" & vbTab)
            sw.Write(var.aspetto_06 & vbTab & "divisione" & vbTab)
            sw.Write(var.aspetto_07 & vbTab & "divisione" & vbTab)
            sw.Close()
        End If
    End Sub

    Private Sub T_Pin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Pin.KeyDown
        ' KeyData includes modifiers, so only a bare Return starts a login here, while the other
        ' boxes test KeyCode and also accept Return with Shift or Ctrl held. An empty var.wifi_nas
        ' selects the direct PIN login; anything else selects the radius check.
        Select Case e.KeyData
            Case Keys.Return
                If var.wifi_nas = "" Then
                    Call Prepagata()
                Else
                    Call Prepagata_Wifi()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The button always takes the direct PIN path, whatever var.wifi_nas holds.
    ''' </summary>
    Private Sub Btn_Prepagate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Prepagate.Click
        Call Prepagata()
    End Sub
    ''' <summary>
    ''' Checks the typed PIN against the radius database. When the card exists, has not expired and
    ''' has time left, it sets var.wifi and var.wifi_tempo_max and sends packet 240 with the card
    ''' id. Each refusal returns silently after closing the connection.
    ''' </summary>
    Private Sub Prepagata_Wifi()
        Dim mydb As New cl_mysql

        Dim user As String
        Dim scadenza_dt_tx As String, scadenza_dt As DateTime, scadenza_dt_min As Byte, scadenza_dt_h As Byte, scadenza_dt_anno As Integer
        Dim durata As Single, tempo_gia_utilizzato As Single

        mydb.Fr_Home = Me
        mydb.apri_conn()

        ' Cleared first so that every early exit below leaves var.wifi False.
        var.wifi = False

        '-------------------------------------------------------------------------

        user = mydb.dettagli_tessera("SELECT id FROM prepagate WHERE (id='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(T_Pin.Text) & "' OR codice_sms='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(T_Pin.Text) & "') AND roaming ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Mid(var.wifi_nas, 1, 3)) & "';")

        ' The PIN may be the card id or its SMS code, and the card's roaming value must equal the
        ' first three characters of var.wifi_nas. No match gives "" and ends here.
        If user = "" Then
            mydb.chiudi_conn()
            Exit Sub
        End If

        '----------------------------------
        'Cerco data di scadenza
        scadenza_dt_tx = mydb.dettagli_tessera("SELECT value FROM radreply WHERE username='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(user) & "' AND Attribute='WISPr-Session-Terminate-Time'")
        ' A card with no expiry attribute is never refused on its date.
        If scadenza_dt_tx <> "" Then
            ' Characters 1-4, 6-7 and 9-10 of the stored value are converted to numbers, which
            ' drops leading zeros. They are then joined in the order 9-10/6-7/1-4 and turned into
            ' a DateTime by Visual Basic's string conversion, which follows the current culture's
            ' date format.
            scadenza_dt_anno = Mid(scadenza_dt_tx, 1, 4)
            scadenza_dt_min = Mid(scadenza_dt_tx, 6, 2)
            scadenza_dt_h = Mid(scadenza_dt_tx, 9, 2)

            scadenza_dt = scadenza_dt_h & "/" & scadenza_dt_min & "/" & scadenza_dt_anno

            ' The rebuilt text has no time part, so the card counts as expired as soon as Now
            ' passes the start of that day.
            If Now > scadenza_dt Then
                mydb.chiudi_conn()
                Exit Sub
            End If
        End If

        'Fine Cerco data di scadenza
        '-------------------------------------------------------------------------

        '-------------------------------------------------------------------------
        'calcolo minuti a disposizione

        durata = Int(Val(mydb.dettagli_tessera("SELECT Value FROM radcheck WHERE Attribute='Max-All-Session' AND UserName='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(user) & "'")))

        ' Max-All-Session is the card's total allowance. Int(Val()) turns a missing or non-numeric
        ' value into 0, which takes the Else branch. The remaining time is the allowance minus the
        ' radius session time and the internav durata already used: 3600 allowed with 1000 and 500
        ' used leaves 2100.
        If durata > 0 Then
            tempo_gia_utilizzato = Int(Val(mydb.dettagli_tessera("SELECT Sum(AcctSessionTime) AS Somma, UserName FROM radacct GROUP BY UserName HAVING UserName ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(user) & "'")))

            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++
            'aggiungo minuti wifi
            tempo_gia_utilizzato = tempo_gia_utilizzato + (Int(Val(mydb.dettagli_tessera("SELECT Sum(durata) AS Somma,tessera  FROM gestionale.internav GROUP BY tessera HAVING tessera ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(user) & "'"))))
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++

            tempo_gia_utilizzato = durata - tempo_gia_utilizzato

            ' Nothing left means no access.
            If tempo_gia_utilizzato <= 0 Then
                mydb.chiudi_conn()
                Exit Sub
            End If
        Else
            ' -1 is stored when the card has no allowance value.
            tempo_gia_utilizzato = -1
        End If

        var.wifi_tempo_max = tempo_gia_utilizzato
        mydb.chiudi_conn()

        var.wifi = True
        ' Cleared so a WiFi login does not carry a formatted code left by an earlier PIN login.
        cod_prepagata = ""
        Call Invia_Dati(240, user)

    End Sub
    Private Sub Prepagata()
        ' The trimmed length must be exactly 12; anything else shows a warning and returns with
        ' focus on the PIN box, sending nothing.
        If Len(T_Pin.Text.Trim) <> 12 Then
            MessageBox.Show("Il PIN non è stato inserito correttamente!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Pin.Focus()
            Exit Sub
        End If

        ' Grouped in fours for display, so 123456789012 becomes 1234-5678-9012. prep keeps the
        ' bare 12 characters, which are sent as packet 203 after encryption with the Reg_File key.
        Me.cod_prepagata = Mid(T_Pin.Text, 1, 4) & "-" & Mid(T_Pin.Text, 5, 4) & "-" & Mid(T_Pin.Text, 9, 4)
        Me.prep = Mid(T_Pin.Text.Trim, 1, 12)

        Call Invia_Dati(203, funz_txt.EncryptString128Bit(prep, funz_txt.TipoCri.Reg_File))

        ' All login boxes are cleared after sending, so the PIN is not left on screen.
        T_Pin.Text = ""
        T_Uid.Text = ""
        T_Pwd.Text = ""
    End Sub
    Private Sub T_Uid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Uid.TextChanged

    End Sub
    Private Sub T_Uid3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Uid.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                PasswordLogin()
        End Select
    End Sub
    Private Sub T_Pwd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Pwd.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                PasswordLogin()
        End Select
    End Sub
    Private Sub Btn_Password_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Password.Click
        PasswordLogin()
    End Sub
    Private Sub PasswordLogin()
        ' While Messaggio is Cliente_InConnessione, a repeated Enter or click sends nothing, but
        ' the boxes are still cleared at the end.
        If Messaggio = Messaggi_Enum.Cliente_InConnessione Then
            'already connecting
        Else
            'not already connecting
            If T_Uid.Text.Trim = "" Then
                MessageBox.Show("Il campo UserId è obbligatorio!", "InterNav.2005", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                T_Uid.Focus()
                Exit Sub
            End If
            If T_Pwd.Text.Trim = "" Then
                MessageBox.Show("Il campo Password è obbligatorio!", "InterNav.2005", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                T_Pwd.Focus()
                Exit Sub
            End If


            ' Set before sending, so the guard above blocks a second request straight away.
            Messaggio = Messaggi_Enum.Cliente_InConnessione
            ' UidPwd_tx keeps the plain trimmed pair, tab-separated, next to the encrypted packet
            ' 201.
            UidPwd_tx = T_Uid.Text.Trim & vbTab & T_Pwd.Text.Trim
            cod_prepagata = ""

            Call Invia_Dati(201, funz_txt.EncryptString128Bit(T_Uid.Text.Trim & vbTab & T_Pwd.Text.Trim, funz_txt.TipoCri.Reg_File))

            'PER PASSWORD PROVVISORIA
            var.cambia_password = T_Pwd.Text

        End If

        T_Pin.Text = ""
        T_Pwd.Text = ""
        T_Uid.Text = ""
    End Sub
    Private Sub CMenu_Language_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMenu_Language.Popup

        If lingua = "" Then
            lingua = ""
        End If

        ' Any value other than ita or eng leaves both menu checks as they were.
        Select Case lingua
            Case "ita"
                Menu_Ita.Checked = True
                Menu_Eng.Checked = False
            Case "eng"
                Menu_Ita.Checked = False
                Menu_Eng.Checked = True
        End Select
    End Sub
    Private Sub Menu_Ita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Ita.Click
        lingua = "ita"
        Cambia_Lingua()
    End Sub
    Private Sub Menu_Eng_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Eng.Click
        lingua = "eng"
        Cambia_Lingua()
    End Sub
    ''' <summary>
    ''' Only ita and eng are handled. The two branches differ only in the flag image, the language
    ''' name and the prepaid labels.
    ''' </summary>
    Private Sub Cambia_Lingua()
        'SCRITTE LINGUA
        Select Case lingua

            Case "ita"
                funz_sc.FixFPU()

                Pic_Lingua.Image = Img_Lingue.Images(0)

                L_Lingua.Text = "Italiano"

                L_Titolo_Prepagate.Text = "Tessere Prepagate"

                L_Prepagata_1.Text = "Pin Prepagata:"

                L_Titolo_Password.Text = "UserId e Password"

                L_Uid.Text = "UserId:"

                L_Password.Text = "Password:"

                Messaggio = _messaggio
            Case "eng"
                funz_sc.FixFPU()

                Pic_Lingua.Image = Img_Lingue.Images(1)

                L_Lingua.Text = "English"

                L_Titolo_Prepagate.Text = "Login Code Card"

                L_Prepagata_1.Text = "Pin Login Code:"

                L_Titolo_Password.Text = "UserId e Password"

                L_Uid.Text = "UserId:"

                L_Password.Text = "Password:"
                Messaggio = _messaggio
        End Select
    End Sub
    Private Sub Fr_Home_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centres Pan_Gettoniera on every resize; a 1024-wide form and a 400-wide panel give Left
        ' 312.
        Pan_Gettoniera.Left = (Me.Width - Pan_Gettoniera.Width) / 2
        Pan_Gettoniera.Top = (Me.Height - Pan_Gettoniera.Height) / 2
    End Sub
    Private Sub T_Gettoniera_Uid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Gettoniera_Uid.TextChanged

    End Sub
    Private Sub T_Gettoniera_Uid3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Gettoniera_Uid.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                Gettoniera_PasswordLogin()
        End Select
    End Sub
    Private Sub T_Gettoniera_Pwd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Gettoniera_Pwd.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                Gettoniera_PasswordLogin()
        End Select
    End Sub
    Private Sub Btn_Gettoniera_Password_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Gettoniera_Password.Click
        Gettoniera_PasswordLogin()
    End Sub
    Private Sub Gettoniera_PasswordLogin()
        ' Same guard and checks as PasswordLogin, but sent as packet 215, without setting
        ' UidPwd_tx and without keeping the password.
        If Messaggio = Messaggi_Enum.Cliente_InConnessione Then
            'already connecting
        Else
            'not already connecting
            If T_Gettoniera_Uid.Text.Trim = "" Then
                MessageBox.Show("Il campo UserId è obbligatorio!", "InterNav.2005", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                T_Gettoniera_Uid.Focus()
                Exit Sub
            End If
            If T_Gettoniera_Pwd.Text.Trim = "" Then
                MessageBox.Show("Il campo Password è obbligatorio!", "InterNav.2005", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                T_Gettoniera_Pwd.Focus()
                Exit Sub
            End If

            Messaggio = Messaggi_Enum.Cliente_InConnessione
            cod_prepagata = ""

            Call Invia_Dati(215, funz_txt.EncryptString128Bit(T_Gettoniera_Uid.Text.Trim & vbTab & T_Gettoniera_Pwd.Text.Trim, funz_txt.TipoCri.Reg_File))
        End If

        T_Gettoniera_Pwd.Text = ""
        T_Gettoniera_Uid.Text = ""
    End Sub
    Private Sub Btn_Gettoniera_Logout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Gettoniera_Logout.Click
        Gettoniera_Logout()
    End Sub
    Private Sub Gettoniera_Logout()
        ' Clears the logged-in identity and balance, then swaps the credit panel back for the
        ' login panel.
        var.Gettoniera_TipoId = 0
        var.Gettoniera_TipoLogin = 0

        var.Gettoniera_Cognome = ""
        var.Gettoniera_Nome = ""

        var.Gettoniera_Saldo = 0

        Pan_Gettoniera_Credito.Visible = False
        Pan_Gettoniera_Login.Visible = True
        L_Gettoniera_No.Visible = True

    End Sub
End Class
