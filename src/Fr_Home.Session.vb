Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Threading

Imports mshtml

Partial Public Class Fr_Home

''' <summary>
''' Unlisted members follow the one before them: Disconnesso is 2, Connesso 3, Navigazione 4 and
''' Manutenzione 5.
''' </summary>
Enum StatoConn_Enum
    InConnessione = 1    'Avvio Programma
    Disconnesso
    Connesso             'tutto ok
    Navigazione
    Manutenzione         'scommesse in manutenzione

    Errore = 9

    Chiusura = 10
    Reboot = 11
    Rifiutato = 99
End Enum

''' <summary>
''' The explicit values are out of order. Messaggi_Enum runs from 0 to 12, then Errore is 13 and
''' Manutenzione is 15, and nothing takes 14. From Cliente_NoCredito = 20 it counts on, ending with
''' Cliente_InConnessione = 28.
''' </summary>
Enum Messaggi_Enum
    Vuoto
    Postazione_ConnServer
    Postazione_inConnessione
    Postazione_Fallita
    Postazione_NonCollegata
    Postazione_Libera
    Postazione_Chiusura
    Postazione_Aggiornamento
    Postazione_Rifiutata
    Postazione_ErrConfig
    Postazione_CancellaHostory
    Navigazione_Cliente
    Navigazione_Prepagata
    Manutenzione = 15
    Errore = 13
    Cliente_NoCredito = 20
    Cliente_LoginCode_Codice
    Cliente_LoginCode_Err
    Cliente_Nuovo
    Cliente_ErroreLogin
    Cliente_ErroreLoginPin
    Cliente_ErrorePassword
    Cliente_ErroreUserId
    Cliente_InConnessione

End Enum
Public Delegate Sub VisualizzaNuovoCliente()


    ''' <summary>
    ''' Eight Shorts laid out in the order of the Win32 SYSTEMTIME. Reordering the fields would
    ''' break any marshalling to that layout.
    ''' </summary>
    Private Structure SYSTEMTIME
        Dim year As Short
        Dim month As Short
        Dim dayOfWeek As Short
        Dim day As Short
        Dim hour As Short
        Dim minute As Short
        Dim second As Short
        Dim milliseconds As Short
    End Structure

    '****************************************
    '****************************************
    '****************************************
    '**** INVIO-RICEZIONE COMANDI STANDARD
    '****************************************
    '****************************************
    '****************************************

    'Variabili comuni a tutti

    Private Sub Timer_Gettoniera_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Gettoniera.Tick
        Dim RetInp As String

        ' The reading is turned into a string so it can be matched against the coin codes below.
        RetInp = CStr(Inp(port_status))
        '**************************************************************
        'stato gettoniera: finchè non legge vale fino all'ultimo letto
        '**************************************************************
        Select Case RetInp
            'accesa stampa
            Case get_200
                If gett_stato <> RetInp Then
                    ' Record layout: TipoLogin, amount code, TipoId and the encrypted card string,
                    ' each ending in a tab. The whole record is encrypted with TipoCri.Reg_File
                    ' and sent as message 217.
                    Invia_Dati(217, EncryptString128Bit(CStr(var.Gettoniera_TipoLogin) & vbTab & "200" & vbTab & CStr(var.Gettoniera_TipoId) & vbTab & SmartCard_tx & vbTab, TipoCri.Reg_File))
                End If
            Case get_100
                'accesa connessione
                If gett_stato <> RetInp Then
                    Invia_Dati(217, EncryptString128Bit(CStr(var.Gettoniera_TipoLogin) & vbTab & "100" & vbTab & CStr(var.Gettoniera_TipoId) & vbTab & SmartCard_tx & vbTab, TipoCri.Reg_File))
                End If
            Case get_050
                'accesa 0-5
                If gett_stato <> RetInp Then
                    Invia_Dati(217, EncryptString128Bit(CStr(var.Gettoniera_TipoLogin) & vbTab & "50" & vbTab & CStr(var.Gettoniera_TipoId) & vbTab & SmartCard_tx & vbTab, TipoCri.Reg_File))
                End If
            Case get_020
                'accesa 0-1
                If gett_stato <> RetInp Then
                    Invia_Dati(217, EncryptString128Bit(CStr(var.Gettoniera_TipoLogin) & vbTab & "20" & vbTab & CStr(var.Gettoniera_TipoId) & vbTab & SmartCard_tx & vbTab, TipoCri.Reg_File))
                End If
            Case get_010
                'accesa 0-2
                If gett_stato <> RetInp Then
                    Invia_Dati(217, EncryptString128Bit(CStr(var.Gettoniera_TipoLogin) & vbTab & "10" & vbTab & CStr(var.Gettoniera_TipoId) & vbTab & SmartCard_tx & vbTab, TipoCri.Reg_File))
                End If
            ' No record is sent here or in Case Else, but gett_stato still updates below. So, for
            ' example, a reading of get_200, then get_ping, then get_200 sends the 2,00 record twice.
            Case get_ping
            Case Else
                If gett_stato <> RetInp Then
                End If
        End Select
        gett_stato = RetInp
    End Sub


    Public Sub clicca_img()
        Cursor.Current = Windows.Forms.Cursors.WaitCursor
        Cursor.Current = Windows.Forms.Cursors.Default
    End Sub

    Private Sub Pic_Logo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pic_Logo.Click

    End Sub


    Private Sub Pan_Menu_Top_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pan_Menu_Top.Paint

    End Sub
    Private Sub Pan_Menu_Top_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pan_Menu_Top.Click
        clicca_img()


    End Sub

    Private Sub Btn_Scommetti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scommetti.Click

        ' Re-opens the existing form instead of creating a second one. FrHome gives that form a
        ' way back to this one.
        If IsNothing(FrBetDati) Then
            FrBetDati = New Fr_Scommetti_Dati
            FrBetDati.FrHome = Me
            FrBetDati.StartPosition = FormStartPosition.CenterScreen
            FrBetDati.Show()
        Else
            FrBetDati.BringToFront()
        End If

    End Sub


    Public Sub Make_Login()
        Dim tmpstr As String

        If L_Web_Id.Text <> "" And IsNumeric(L_Web_Id.Text) Then
            'Recupero parametri per location
            Dim lista As System.String() = Split(var.Scommesse_txt, vbNewLine)
            ' Stopping one element short of UBound skips the last piece that Split produces, such
            ' as the empty string after a trailing newline.
            For i As Integer = 0 To UBound(lista) - 1
                Dim Riga() As String = Split(lista(i), vbTab)
                ' The site id is matched numerically, so a row starting "07" matches a label of
                ' "7". If no row matches, the login and logout fields keep whatever they held
                ' before.
                If CDbl(Riga(0)) = CDbl(L_Web_Id.Text) Then
                    login_frame = Riga(4)
                    login_azione = Riga(5)
                    login_uid = Riga(6)
                    login_pwd = Riga(7)
                    login_btn_tipo = Riga(8)
                    login_btn_nome = Riga(9)

                    ' Columns 10 to 13 are stored for Make_Logout. Each row therefore needs at
                    ' least 14 tab-separated columns.
                    logout_frame = Riga(10)
                    logout_azione = Riga(11)
                    logout_btn_tipo = Riga(12)
                    logout_btn_nome = Riga(13)
                    Exit For
                End If
            Next

            tmpstr = DecryptString128Bit(SmartCard_tx, TipoCri.Sc)
            ' The user id and password come after the first 70 characters of the decrypted card
            ' text. Mid(tmpstr, 71) starts at character 71, so character 70 is never read.
            ' Tab-separated field 0 is the user id and field 1 is the password.
            If Len(tmpstr) > 69 Then
                Dim Riga() As String = Split(Mid(tmpstr, 71), vbTab)

                Dim Doc As mshtml.HTMLDocument = Nothing
                ' Any non-empty frame name is greater than "". Frames are matched without regard
                ' to case, and if none matches, Doc stays Nothing and login_ok is left unchanged.
                If login_frame > "" Then
                    'cerco il documento del iframe che contiene la form di login
                    For i As Integer = 0 To webbrowser.Document.Window.Frames().Count() - 1
                        If LCase(webbrowser.Document.Window.Frames(i).Name) = LCase(login_frame) Then
                            Doc = webbrowser.Document.Window.Frames(i).Document
                            Exit For
                        End If
                    Next
                Else
                    'il Document e' quello della pagina principale
                    Doc = webbrowser.Document
                End If

                If Not IsNothing(Doc) Then
                    Select Case login_btn_tipo.ToLower
                        Case "input"
                            Dim tx_uid As mshtml.HTMLInputElement = Nothing
                            Dim tx_pwd As mshtml.HTMLInputElement = Nothing
                            Dim bt_confirm As mshtml.HTMLInputElement = Nothing

                            Dim tmpc As String
                            ' Inputs are matched by name without regard to case. A later input
                            ' with the same name replaces an earlier one, and because of the
                            ' ElseIf order a name equal to login_uid never counts as the password
                            ' field.
                            For Each element As mshtml.HTMLInputElement In DirectCast(Doc, mshtml.DispHTMLDocument).getElementsByTagName("input")
                                tmpc = LCase(element.name)
                                If tmpc = LCase(login_uid) Then
                                    tx_uid = element
                                ElseIf tmpc = LCase(login_pwd) Then
                                    tx_pwd = element
                                ElseIf tmpc = LCase(login_btn_nome) Then
                                    bt_confirm = element
                                End If
                            Next

                            ' The form is filled and submitted only when all three inputs were
                            ' found.
                            If Not IsNothing(tx_uid) AndAlso Not IsNothing(tx_pwd) AndAlso Not IsNothing(bt_confirm) Then
                                tx_uid.value = Riga(0)
                                tx_pwd.value = Riga(1)
                                bt_confirm.click()
                            End If
                        Case "image"
                    End Select
                    login_ok = True
                End If
            End If
        End If
    End Sub

    Public Sub Make_Logout()
        ' login_ok is cleared at once, so a repeated call does nothing until Make_Login runs
        ' again.
        If L_Web_Id.Text <> "" And IsNumeric(L_Web_Id.Text) And login_ok Then
            Dim Doc As mshtml.HTMLDocument = Nothing
            login_ok = False

            'cerco il documento del iframe che contiene la form di logout
            If logout_frame > "" Then
                For i As Integer = 0 To webbrowser.Document.Window.Frames().Count() - 1
                    If LCase(webbrowser.Document.Window.Frames(i).Name) = LCase(logout_frame) Then
                        Doc = webbrowser.Document.Window.Frames(i).Document
                        Exit For
                    End If
                Next
            Else
                Doc = webbrowser.Document
            End If

            Select Case logout_btn_tipo.ToLower
                Case "input"
                    Dim bt_Uscire As mshtml.HTMLInputElement = Nothing

                    Dim tmpc As String
                    If Not IsNothing(Doc) Then
                        For Each element As mshtml.HTMLInputElement In DirectCast(Doc, mshtml.DispHTMLDocument).getElementsByTagName("input")
                            tmpc = LCase(element.name)
                            If tmpc = LCase(logout_btn_nome) Then
                                bt_Uscire = element
                            End If
                        Next
                    End If
                    If Not IsNothing(bt_Uscire) Then
                        bt_Uscire.click()
                    End If
                Case "image"
                Case "redirect"
                    If Strings.Left(logout_btn_nome, 4) = "www." Then
                        webbrowser.Navigate(logout_btn_nome)
                    ElseIf Strings.Left(logout_btn_nome, 5) = "http:" Then
                        webbrowser.Navigate(logout_btn_nome)
                    ElseIf Strings.Left(logout_btn_nome, 6) = "https:" Then
                        webbrowser.Navigate(logout_btn_nome)
                    Else
                        Dim appo As String = T_Indirizzo.Text.Trim()
                        Dim pos As Integer = InStrRev(appo, "/")
                        If pos > 0 Then
                            appo = Mid(appo, 1, pos)
                            webbrowser.Navigate(appo & logout_btn_nome)
                        End If
                    End If
            End Select

            ' Clearing every field forces Make_Login to re-read the site row before the next
            ' logout.
            login_frame = ""
            login_azione = ""
            login_uid = ""
            login_pwd = ""
            login_btn_tipo = ""
            login_btn_nome = ""

            logout_frame = ""
            logout_azione = ""
            logout_btn_tipo = ""
            logout_btn_nome = ""

        End If
    End Sub

    Public Function pinga(ByVal host As String) As Boolean
        Dim intCount As Long
        Dim ping As New class_Ping
        ping.TimeOut = 100
        ping.DataSize = 32
        ping.Host = Trim(host) ' IP 
        intCount = ping.Ping

        ' Only a result of -1 from class_Ping counts as unreachable. Any other value returns True.
        If intCount = -1 Then
            Return (False)
        Else
        End If
        Return (True)
    End Function

    Private Sub webbrowser_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles webbrowser.LocationChanged

    End Sub
End Class
