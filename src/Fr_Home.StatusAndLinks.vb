Imports System.Windows.Forms
Imports Microsoft.win32
Partial Public Class Fr_Home

    ''' <summary>
    ''' Plain stored value with no side effects, unlike Messaggio, which also repaints the status
    ''' label.
    ''' </summary>
    Property Stato_Connessione() As StatoConn_Enum
        Get
            Return _statoconn
        End Get
        Set(ByVal statocon As StatoConn_Enum)
            _statoconn = statocon
        End Set
    End Property
    ''' <summary>
    ''' The setter works in two passes: it sets the label colour by message kind, then sets the text
    ''' by language, so the colour changes even when lingua matches no language block.
    ''' </summary>
    Property Messaggio() As Messaggi_Enum
        Get
            Return _messaggio
        End Get
        Set(ByVal messag As Messaggi_Enum)
            _messaggio = messag
            timer_mess = 0
            ' Orange marks server contact and maintenance, green and lime-green a free or accepted
            ' station, blue active browsing or a login in progress, and red failures, refusals and
            ' shutdown; a value not listed keeps the previous colour.
            Select Case messag
                'vedi nomi significativi dei casi
                Case Messaggi_Enum.Postazione_ConnServer
                    L_Messaggio.ForeColor = Color.Orange
                Case Messaggi_Enum.Postazione_Libera
                    L_Messaggio.ForeColor = Color.Green
                Case Messaggi_Enum.Postazione_inConnessione
                    L_Messaggio.ForeColor = Color.LimeGreen
                Case Messaggi_Enum.Postazione_NonCollegata
                    L_Messaggio.ForeColor = Color.Red
                Case Messaggi_Enum.Postazione_Fallita
                    L_Messaggio.ForeColor = Color.Red
                Case Messaggi_Enum.Postazione_Chiusura
                    L_Messaggio.ForeColor = Color.Red
                Case Messaggi_Enum.Postazione_Aggiornamento
                    L_Messaggio.ForeColor = Color.Red
                Case Messaggi_Enum.Postazione_Rifiutata
                    L_Messaggio.ForeColor = Color.Red
                Case Messaggi_Enum.Postazione_ErrConfig
                    L_Messaggio.ForeColor = Color.Red
                Case Messaggi_Enum.Postazione_CancellaHostory
                    L_Messaggio.ForeColor = Color.Red
                Case Messaggi_Enum.Errore
                    L_Messaggio.ForeColor = Color.Red
                Case Messaggi_Enum.Manutenzione
                    L_Messaggio.ForeColor = Color.Orange

                    'navigazione
                Case Messaggi_Enum.Navigazione_Cliente
                    L_Messaggio.ForeColor = Color.Blue
                Case Messaggi_Enum.Navigazione_Prepagata
                    L_Messaggio.ForeColor = Color.Blue
                Case Messaggi_Enum.Cliente_NoCredito
                    L_Messaggio.ForeColor = Color.Red
                Case Messaggi_Enum.Cliente_LoginCode_Codice
                    L_Messaggio.ForeColor = Color.Red
                Case Messaggi_Enum.Cliente_LoginCode_Err
                    L_Messaggio.ForeColor = Color.Red
                Case Messaggi_Enum.Cliente_Nuovo
                    L_Messaggio.ForeColor = Color.Red
                Case Messaggi_Enum.Cliente_ErroreLogin
                    L_Messaggio.ForeColor = Color.Red
                Case Messaggi_Enum.Cliente_ErroreLoginPin
                    L_Messaggio.ForeColor = Color.Red
                Case Messaggi_Enum.Cliente_ErrorePassword
                    L_Messaggio.ForeColor = Color.Red
                Case Messaggi_Enum.Cliente_ErroreUserId
                    L_Messaggio.ForeColor = Color.Red
                Case Messaggi_Enum.Cliente_InConnessione
                    L_Messaggio.ForeColor = Color.Blue
            End Select
            ' The text is chosen after the colour; with an unrecognised lingua the label keeps its
            ' old text but shows the new colour.
            Select Case lingua
                Case "ita"
                    Select Case messag
                        'vedi nomi significativi dei casi
                            Case Messaggi_Enum.Postazione_ConnServer
                            ' The server IP is read when the message is assigned, so a later IP
                            ' change does not show until Messaggio is set again.
                            L_Messaggio.Text = "Connessione al Server... (" & var.tcp_srv_ip & ")"
                        Case Messaggi_Enum.Postazione_Libera
                            L_Messaggio.Text = "Postazione Libera"
                        Case Messaggi_Enum.Postazione_inConnessione
                            L_Messaggio.Text = "Connessione Accettata, Caricamento Impostazioni"
                        Case Messaggi_Enum.Postazione_NonCollegata
                            L_Messaggio.Text = "Postazione non Collegata al Server"
                        Case Messaggi_Enum.Postazione_Fallita
                            ' The countdown is worked out once, at assignment; to show it ticking,
                            ' Messaggio must be set again each time timer_conn changes.
                            L_Messaggio.Text = "Connessione al Server Fallita (-" & 30 - timer_conn & ")"
                        Case Messaggi_Enum.Postazione_Chiusura
                            L_Messaggio.Text = "Chiusura in corso..."
                        Case Messaggi_Enum.Postazione_Aggiornamento
                            L_Messaggio.Text = "Aggiornamento Software..."
                        Case Messaggi_Enum.Postazione_Rifiutata
                            L_Messaggio.Text = "Connessione Rifiutata dal Server"
                        Case Messaggi_Enum.Postazione_ErrConfig
                            L_Messaggio.Text = "Server non Configurato. Impossibile avviare la postazione."
                        Case Messaggi_Enum.Postazione_CancellaHostory
                            L_Messaggio.Text = "Cancellazione History."
                        Case Messaggi_Enum.Errore
                            L_Messaggio.Text = "Errore di Connessione"
                        Case Messaggi_Enum.Manutenzione
                            L_Messaggio.Text = "Manutenzione"
                            'navigazione
                        Case Messaggi_Enum.Navigazione_Cliente
                            ' The name is read from var when the message is set, so the customer's
                            ' details must be loaded before this message is assigned.
                            L_Messaggio.Text = "Benvenuto " & var.Cliente_Nome & " " & var.Cliente_Cognome
                        Case Messaggi_Enum.Navigazione_Prepagata
                            L_Messaggio.Text = "Tessera Prepagata Attivata"
                        Case Messaggi_Enum.Cliente_NoCredito
                            L_Messaggio.Text = "Credito insufficiente per navigare"
                        Case Messaggi_Enum.Cliente_LoginCode_Codice
                            L_Messaggio.Text = "Codice non Valido"
                        Case Messaggi_Enum.Cliente_LoginCode_Err
                            L_Messaggio.Text = "Prepagata non Autentificata, Andare in Cassa"
                        Case Messaggi_Enum.Cliente_Nuovo
                            L_Messaggio.Text = "Nuovo Cliente..."
                        Case Messaggi_Enum.Cliente_ErroreLogin
                            L_Messaggio.Text = "Errore di Autentificazione"
                        Case Messaggi_Enum.Cliente_ErroreLoginPin
                            L_Messaggio.Text = "Password Smart Card non Corretta"
                        Case Messaggi_Enum.Cliente_ErrorePassword
                            L_Messaggio.Text = "Password Utente non Corretta"
                        Case Messaggi_Enum.Cliente_ErroreUserId
                            L_Messaggio.Text = "UserId inserita già in uso per un altro cliente"
                        Case Messaggi_Enum.Cliente_InConnessione
                            L_Messaggio.Text = "Attendere Autentificazione Login..."

                    End Select
                ' The English block lists the cases in a different order from the Italian one,
                ' which changes nothing because Select Case matches by value.
                Case "eng"
                    Select Case messag
                        'vedi nomi significativi dei casi
                            Case Messaggi_Enum.Postazione_ConnServer
                            L_Messaggio.Text = "Connection to the Server... (" & var.tcp_srv_ip & ")"
                        Case Messaggi_Enum.Postazione_Libera
                            L_Messaggio.Text = "Free Client"
                        Case Messaggi_Enum.Postazione_inConnessione
                            L_Messaggio.Text = "Connection Accepted, Loading Option"
                        Case Messaggi_Enum.Postazione_NonCollegata
                            L_Messaggio.Text = "Client not Connected to the Server"
                        Case Messaggi_Enum.Postazione_Fallita
                            ' Same countdown as the Italian text: 30 minus timer_conn at the
                            ' moment of assignment.
                            L_Messaggio.Text = "Server Connection Failed (-" & 30 - timer_conn & ")"
                        Case Messaggi_Enum.Postazione_ErrConfig
                            L_Messaggio.Text = "Server not Configurated. Impossible to Start Client."
                        Case Messaggi_Enum.Postazione_CancellaHostory
                            L_Messaggio.Text = "Deleting History."
                        Case Messaggi_Enum.Postazione_Chiusura
                            L_Messaggio.Text = "Closing..."
                        Case Messaggi_Enum.Postazione_Aggiornamento
                            L_Messaggio.Text = "Software Updating..."
                        Case Messaggi_Enum.Postazione_Rifiutata
                            L_Messaggio.Text = "Connection Refused"
                        Case Messaggi_Enum.Errore
                            L_Messaggio.Text = "Connection Error"
                        Case Messaggi_Enum.Manutenzione
                            L_Messaggio.Text = "Maintenance"
                            'navigazione
                        Case Messaggi_Enum.Navigazione_Cliente
                            L_Messaggio.Text = "Welcome " & var.Cliente_Nome & " " & var.Cliente_Cognome
                        Case Messaggi_Enum.Navigazione_Prepagata
                            L_Messaggio.Text = "LoginCode Actived"
                        Case Messaggi_Enum.Cliente_NoCredito
                            L_Messaggio.Text = "Insufficient Credit"
                        Case Messaggi_Enum.Cliente_LoginCode_Codice
                            L_Messaggio.Text = "Code not Valid"
                        Case Messaggi_Enum.Cliente_LoginCode_Err
                            L_Messaggio.Text = "LoginCode not Activated"
                        Case Messaggi_Enum.Cliente_Nuovo
                            L_Messaggio.Text = "New Customer..."
                        Case Messaggi_Enum.Cliente_ErroreLogin
                            L_Messaggio.Text = "Logon Error"
                        Case Messaggi_Enum.Cliente_ErroreLoginPin
                            L_Messaggio.Text = "Smart Card's Password Error"
                        Case Messaggi_Enum.Cliente_ErrorePassword
                            L_Messaggio.Text = "Customer's Password Error"
                        Case Messaggi_Enum.Cliente_ErroreUserId
                            L_Messaggio.Text = "Inserted UserId Already in Use For an Other Customer"
                        Case Messaggi_Enum.Cliente_InConnessione
                            L_Messaggio.Text = "Please Wait..."
                    End Select
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the link panel from var.aspetto_04, read as name=url; pairs, adds each URL to
    ''' ar_link and opens the first URL in the browser.
    ''' </summary>
    Public Sub BrowseLink()

        'reset panel

        Dim ar_link_temp As Array = Split(var.aspetto_04, vbTab)
        'URL
        Pan_Right_Link.Controls.Clear()
        'Genera la label
        Dim link_label As System.Windows.Forms.LinkLabel = New System.Windows.Forms.LinkLabel
        ' This first label is hidden and placed at y 0, and its text is everything before the
        ' first tab in aspetto_04; visible links start at y 15 below it.
        link_label.BackColor = System.Drawing.Color.Transparent
        link_label.LinkColor = System.Drawing.Color.White
        link_label.Size = New System.Drawing.Size(140, 15)
        link_label.Location = New System.Drawing.Point(5, 0)
        link_label.Name = "Link_" & 0
        link_label.TabIndex = 5
        link_label.TabStop = True
        ' When aspetto_04 holds no tab, Split returns the whole string as element 0, so the hidden
        ' label carries the full text.
        link_label.Text = ar_link_temp(0)
        link_label.Visible = False
        AddHandler link_label.LinkClicked, AddressOf Link_LinkClicked
        Pan_Right_Link.Controls.Add(link_label)


        Dim nome As String
        Dim secondo As Boolean = True
        Dim i As Integer
        Dim contatore As Integer = 0
        Dim primo As String = ""
        Dim home As String
        ' Mid is 1-based, so i runs over every character; a final pair with no closing ';' never
        ' produces a label or an ar_link entry.
        For i = 1 To Len(var.aspetto_04)
            If secondo = True Then
                If Mid(var.aspetto_04, i, 1) = "=" Then
                    secondo = False
                Else
                    nome &= Mid(var.aspetto_04, i, 1)
                End If
            Else
                If Mid(var.aspetto_04, i, 1) = ";" Then
                    secondo = True
                    ' The first completed pair's URL becomes the start page; the check runs before
                    ' home is cleared below.
                    If primo = "" Then primo = home
                    'Genera la label
                    link_label = New System.Windows.Forms.LinkLabel
                    link_label.BackColor = System.Drawing.Color.Transparent
                    link_label.LinkColor = System.Drawing.Color.White
                    link_label.Size = New System.Drawing.Size(140, 15)
                    ' Visible labels stack 15 pixels apart from y 15 down, in the order the pairs
                    ' appear in the text.
                    link_label.Location = New System.Drawing.Point(5, 15 + contatore * 15)
                    link_label.Name = "Link_" & contatore
                    link_label.TabIndex = 6 + contatore
                    link_label.TabStop = True
                    link_label.Text = nome
                    AddHandler link_label.LinkClicked, AddressOf Link_LinkClicked
                    Pan_Right_Link.Controls.Add(link_label)
                    contatore = contatore + 1
                    ar_link.Add(home)
                    nome = ""
                    home = ""
                Else
                    home &= Mid(var.aspetto_04, i, 1)
                End If
            End If
        Next
        ' When no pair closes with ';', primo stays empty and that empty string is what gets
        ' navigated.
        webbrowser.Navigate(primo)


    End Sub


    ''' <summary>
    ''' Same name=url; parsing as BrowseLink, but it reads the argument instead of aspetto_04, adds
    ''' nothing to ar_link, shows the first URL in the address box and opens it with Navigate2.
    ''' </summary>
    Public Sub BrowseLink_Bet(ByVal testo As String)


        ' The first non-empty text is remembered in llink; because VB treats an empty string as
        ' equal to Nothing, passing either one rebuilds from the remembered text.
        If llink = "" Then llink = testo
        If testo = Nothing Then testo = llink
        Dim secondo As Boolean = True
        Dim contatore As Integer = 0
        Pan_Right_Link.Controls.Clear()
        Dim link_label As New System.Windows.Forms.LinkLabel
        Dim primo As String = ""

        ' This local var hides the form's var field for the whole method and holds the link name
        ' being collected.
        Dim var, home As String
        For i = 1 To Len(testo)
            If secondo = True Then
                If Mid(testo, i, 1) = "=" Then
                    secondo = False
                Else
                    var &= Mid(testo, i, 1)
                End If
            Else
                If Mid(testo, i, 1) = ";" Then
                    secondo = True
                    'Genera la label
                    link_label = New System.Windows.Forms.LinkLabel
                    link_label.BackColor = System.Drawing.Color.Transparent
                    link_label.LinkColor = System.Drawing.Color.White
                    link_label.Size = New System.Drawing.Size(140, 15)
                    link_label.Location = New System.Drawing.Point(5, 15 + contatore * 15)
                    link_label.Name = "Link_" & contatore
                    link_label.TabIndex = 6 + contatore
                    link_label.TabStop = True
                    link_label.Text = var
                    AddHandler link_label.LinkClicked, AddressOf Link_LinkClicked
                    Pan_Right_Link.Controls.Add(link_label)
                    contatore = contatore + 1
                    ' The start URL is taken from the first pair, after that pair's label has been
                    ' created and before home is cleared.
                    If primo = "" Then primo = home
                    var = ""
                    home = ""
                Else
                    home &= Mid(testo, i, 1)
                End If
            End If
        Next
        Cursor.Current = Cursors.WaitCursor
        ' Navigate2 gets flags 0, and the same empty string is passed for target frame, post data
        ' and headers.
        Dim flags As Object = 0
        Dim targetFrameName As String = ""
        Dim headers As Object = targetFrameName
        T_Indirizzo.Text = primo
        webbrowser.Navigate2(primo, flags, headers, headers, headers)


        Web()

    End Sub
    ''' <summary>
    ''' Labels built by BrowseLink and BrowseLink_Bet carry no Tag, so the URL is found again by
    ''' scanning var.aspetto_04 and then var.Scommesse_txt for a name equal to the label's text.
    ''' </summary>
    Public Sub Link_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        If Mid(var.aspetto_02, 1, 3) = "sco" Then

        End If
        Dim ls As LinkLabel = CType(sender, System.Windows.Forms.LinkLabel)
        Dim nome, home As String
        ' A non-empty string always compares greater than "", so only labels with text navigate.
        If ls.Text > "" Then
            Dim scan As String = var.aspetto_04
            Cursor.Current = Cursors.WaitCursor

            Dim flags As Object = 0

            Dim targetFrameName As String = ""
            Dim postData As Object = targetFrameName
            Dim secondo As Boolean = True
            Dim stop_loop As Boolean = False
            ' Same name=url; parser as the builders; the first pair whose name matches wins, so
            ' with duplicate names the earlier URL opens.
            For i = 1 To Len(scan)
                If secondo = True Then
                    If Mid(scan, i, 1) = "=" Then
                        secondo = False
                    Else
                        nome &= Mid(scan, i, 1)
                    End If
                Else
                    If Mid(scan, i, 1) = ";" Then
                        secondo = True
                        ' The match is tested at ';', while home still holds this pair's URL, and
                        ' Exit For keeps it from being cleared.
                        If ls.Text = nome Then
                            stop_loop = True
                            Exit For
                        End If
                        home = ""
                        nome = ""
                    Else
                        home &= Mid(scan, i, 1)
                    End If
                End If
            Next
            ' The second scan runs only when aspetto_04 had no match; secondo, nome and home carry
            ' over from the first scan, so it starts clean only when aspetto_04 ends with ';'.
            If stop_loop = False Then
                scan = var.Scommesse_txt
                For i = 1 To Len(scan)
                    If secondo = True Then
                        If Mid(scan, i, 1) = "=" Then
                            secondo = False
                        Else
                            nome &= Mid(scan, i, 1)
                        End If
                    Else
                        If Mid(scan, i, 1) = ";" Then
                            secondo = True
                            If ls.Text = nome Then
                                stop_loop = True
                                Exit For
                            End If
                            home = ""
                            nome = ""
                        Else
                            home &= Mid(scan, i, 1)
                        End If
                    End If
                Next
            End If
            ' The address box is enabled whenever a link is followed through this handler.
            T_Indirizzo.Enabled = True
            If InStr(home, "://") = 0 Then
                home = "http://" & home
            End If

            webbrowser.Navigate2(home)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the panel from var.Scommesse_txt, one row per CRLF line, each row holding three
    ''' tab-separated fields: field 0, label text, then URL.
    ''' </summary>
    Public Sub BrowseLink_Bet_Elraren()

        Dim righe As Array = Split(var.Scommesse_txt, vbCrLf)
        Pan_Right_Link.Controls.Clear()

        ' The loop stops at UBound - 1, so the piece after the last CRLF is skipped:
        ' "5\tNews\twww.a.it" followed by CRLF splits into two elements and makes one link, and a
        ' last row with no CRLF after it is dropped.
        For i = 0 To UBound(righe) - 1
            ' A row with fewer than three tab fields makes testo(2) throw.
            Dim testo As String() = Split(righe(i), vbTab)
            ' Only the first row fills L_Web_Id and the address box.
            If i = 0 Then
                L_Web_Id.Text = testo(0)
                ' This check accepts any URL starting with "http", so "https" addresses are left
                ' as they are.
                If Mid(testo(2), 1, 4) = "http" Then
                    T_Indirizzo.Text = testo(2)
                Else
                    T_Indirizzo.Text = "http://" & testo(2)
                End If
            End If

            ar_link.Add(testo(2))

            Dim link_label As New System.Windows.Forms.LinkLabel
            link_label.BackColor = System.Drawing.Color.Transparent
            link_label.LinkColor = System.Drawing.Color.White
            link_label.Size = New System.Drawing.Size(140, 15)
            ' The row index sets the position, 15 pixels apart from y 15 down.
            link_label.Location = New System.Drawing.Point(5, 15 + i * 15)
            link_label.Name = "Link_" & i
            link_label.TabIndex = 6 + i
            link_label.TabStop = True
            link_label.Text = testo(1)
            ' The Tag stores the row's id and the URL so the click handler can navigate without
            ' scanning Scommesse_txt again.
            link_label.Tag = testo(0) & vbTab & testo(2)
            AddHandler link_label.LinkClicked, AddressOf Link_Bet_LinkClicked
            Pan_Right_Link.Controls.Add(link_label)
        Next
        ' Web is called once the panel is built, the same call that the Enter key and Btn_Web
        ' make.
        Web()
    End Sub
    ''' <summary>
    ''' Handler for labels from BrowseLink_Bet_Elraren; it reads the target from the label's Tag
    ''' instead of scanning the settings text.
    ''' </summary>
    Public Sub Link_Bet_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim ls As LinkLabel = CType(sender, System.Windows.Forms.LinkLabel)
        ' The Tag is compared as a string, so a label with no Tag does nothing when clicked.
        If ls.Tag > "" Then
            Dim testo As String() = Split(ls.Tag, vbTab)
            ' L_Web_Id receives the row's field 0, the first Tag field, as the builder showed it.
            L_Web_Id.Text = testo(0)
            If Mid(testo(1), 1, 4) = "http" Then
                webbrowser.Navigate(testo(1))
            Else
                webbrowser.Navigate("http://" & testo(1))
            End If
            Cursor.Current = Cursors.Default
        End If


    End Sub

    Private Sub T_Indirizzo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T_Indirizzo.GotFocus
        ' Selecting the whole address means typing replaces it.
        T_Indirizzo.SelectionStart = 0
        T_Indirizzo.SelectionLength = T_Indirizzo.TextLength
    End Sub

    Private Sub T_Indirizzo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Indirizzo.TextChanged

    End Sub

    Private Sub T_Indirizzo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Indirizzo.KeyUp
        ' KeyData includes modifier keys, so only a plain Enter matches, not Shift+Enter or
        ' Ctrl+Enter.
        Select Case e.KeyData
            Case Keys.Enter
                Web()
        End Select
    End Sub


    ''' <summary>
    ''' The button makes the same Web call as pressing Enter in the address box.
    ''' </summary>
    Private Sub Btn_Web_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Web.Click
        Web()
    End Sub
    ''' <summary>
    ''' Opens the address box's text in the browser, with "http://" put in front of an address that
    ''' names no scheme.
    ''' </summary>
    Public Sub Web()
        Dim home As String = T_Indirizzo.Text.Trim
        If home = "" Then Exit Sub
        If InStr(home, "://") = 0 Then home = "http://" & home
        webbrowser.Navigate2(home)
    End Sub


    Private Sub webbrowser_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles webbrowser.Enter

    End Sub


End Class
