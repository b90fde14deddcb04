Partial Public Class Fr_Home

#Region " Gestione Connessione Socket TCP"

    ''' <summary>
    ''' Gestione della connessione e disconnessione col server
    ''' </summary>
    Private Sub Timer_Postazione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Postazione.Tick
        ' Outside test mode, a form 600 pixels wide or less is forced maximized and topmost on
        ' every tick.
        If Not isTest Then
            If Me.Width <= 600 Then
                Me.TopMost = True
                Me.WindowState = FormWindowState.Maximized
            End If
        End If

        ' Until var.load is True, the tick only loads. The timer is stopped first so a slow load
        ' is not re-entered, and the return skips every other step.
        If Not (var.load) Then
            Timer_Postazione.Enabled = False
            If isKiosk Then
                load_Kiosk()
            Else
                load_Client()
            End If

            Return
        Else


            ' A close request hides every panel but the background and stops the timer before
            ' Close, so no later tick runs against a closing form.
            Select Case fai_close
                Case 1
                    Pan_Menu.Visible = False
                    Pan_WalletGarden.Visible = False
                    Pan_Gettoniera.Visible = False
                    Pan_Sfondo.Visible = True

                    fai_close = 2
                    Timer_Postazione.Enabled = False
                    Me.Close()

                    Return
            End Select

            ' Listed messages are left untouched. Any other message starts the counter, and after
            ' more than 10 ticks the Connesso, Manutenzione and Navigazione states put back
            ' Postazione_Libera.
            Select Case Messaggio
                Case Messaggi_Enum.Postazione_Aggiornamento

                Case Messaggi_Enum.Postazione_CancellaHostory, _
                     Messaggi_Enum.Postazione_Chiusura, _
                     Messaggi_Enum.Postazione_ConnServer, _
                     Messaggi_Enum.Postazione_ErrConfig, _
                     Messaggi_Enum.Postazione_Fallita, _
                     Messaggi_Enum.Postazione_inConnessione, _
                     Messaggi_Enum.Postazione_Libera, _
                     Messaggi_Enum.Postazione_NonCollegata, _
                     Messaggi_Enum.Postazione_Rifiutata

                Case Else
                    timer_mess = timer_mess + 1
                    If timer_mess > 10 Then
                        Select Case Stato_Connessione
                            Case StatoConn_Enum.Chiusura

                            Case StatoConn_Enum.Connesso
                                Messaggio = Messaggi_Enum.Postazione_Libera

                            Case StatoConn_Enum.Disconnesso

                            Case StatoConn_Enum.Errore

                            Case StatoConn_Enum.InConnessione

                            Case StatoConn_Enum.Manutenzione
                                Messaggio = Messaggi_Enum.Postazione_Libera
                            Case StatoConn_Enum.Navigazione
                                Messaggio = Messaggi_Enum.Postazione_Libera
                            Case StatoConn_Enum.Reboot

                            Case StatoConn_Enum.Rifiutato

                        End Select
                    End If

            End Select

            If IsNothing(timer_ping) Then timer_ping = Now


            ' Card handling runs only when aspetto_01 contains "<sc>", compared without regard to
            ' case.
            If InStr(var.aspetto_01, "<sc>", CompareMethod.Text) > 0 Then
                Select Case Stato_Connessione
                    Case StatoConn_Enum.Connesso
                        ' The card is processed only while it reads as SmartCardOk and
                        ' SmartCard_Changed is set, so one inserted card is handled once.
                        If funz_sc.Stato() = funz_sc.ScStatoEnum.SmartCardOk Then
                            If SmartCard_Changed Then
                                cod_prepagata = ""
                                ' Null characters are stripped, then the text is cut at the first
                                ' space, keeping the space: "AB12 XY" has its space at position 5,
                                ' so Mid returns "AB12 ".
                                SmartCard_tx = Replace(funz_sc.Read(), vbNullChar, "")
                                If InStr(SmartCard_tx, " ") > 0 Then SmartCard_tx = Mid(SmartCard_tx, 1, InStr(SmartCard_tx, " "))

                                ' String comparison with "" is True for any non-empty text.
                                If SmartCard_tx > "" Then
                                    SmartCard_Changed = False
                                    Try
                                        ' Characters 41 to 70 of the decrypted text, trimmed, are
                                        ' used as the PIN. When they are not blank, the PIN form
                                        ' is opened or, if already open, given the new PIN.
                                        Dim txt_01 As String = funz_txt.DecryptString128Bit(SmartCard_tx, funz_txt.TipoCri.Sc)
                                        If Trim(Mid(txt_01, 41, 30)) > "" Then
                                            If IsNothing(FrPin) Then
                                                FrPin = New Fr_Pin
                                                FrPin.FrHome = Me
                                                FrPin.pin = Trim(Mid(txt_01, 41, 30))
                                                FrPin.StartPosition = FormStartPosition.CenterScreen
                                                FrPin.Show()
                                            Else
                                                FrPin.pin = Trim(Mid(txt_01, 41, 30))
                                                FrPin.BringToFront()
                                            End If
                                        Else
                                            ' With no PIN, an aspetto_02 starting with "sco" opens
                                            ' the betting form. TopMost is cleared first so the
                                            ' new form can show above the home form.
                                            If Mid(var.aspetto_02, 1, 3) = "sco" Then
                                                If IsNothing(FrBet) Then
                                                    Me.TopMost = False
                                                    FrBet = New Fr_Scommesse
                                                    FrBet.FrHome = Me
                                                    FrBet.StartPosition = FormStartPosition.CenterScreen
                                                    FrBet.Show()
                                                Else
                                                    FrBet.BringToFront()
                                                End If
                                            Else
                                                ' Otherwise the card text is sent re-encrypted with
                                                ' the Reg_File key, under code 216 while the coin
                                                ' panel is visible and 202 when it is not.
                                                If Pan_Gettoniera.Visible Then
                                                    Invia_Dati(216, funz_txt.EncryptString128Bit(SmartCard_tx, funz_txt.TipoCri.Reg_File))
                                                Else
                                                    Invia_Dati(202, funz_txt.EncryptString128Bit(SmartCard_tx, funz_txt.TipoCri.Reg_File))
                                                End If
                                            End If
                                        End If
                                    Catch ex As Exception
                                        Messaggio = Messaggi_Enum.Cliente_ErroreLogin
                                    End Try
                                Else
                                    ' Empty card text is handled here: the raw read, without null
                                    ' stripping, goes to class_crs. If recupera_dati succeeds,
                                    ' code 213 is sent with "CRS" and the card id; if it fails,
                                    ' the encrypted raw text is sent under code 202.
                                    If SmartCard_Changed Then
                                        SmartCard_tx = funz_sc.Read()
                                        SmartCard_Changed = False
                                        Dim crs As New class_crs
                                        ' The id is read before frhome is assigned to the
                                        ' class_crs object.
                                        Dim id_crs As String = "CRS" & crs.recupera_id_carta
                                        crs.frhome = Me
                                        If crs.recupera_dati() Then
                                            Invia_Dati(213, id_crs)
                                        Else
                                            Invia_Dati(202, funz_txt.EncryptString128Bit(SmartCard_tx, funz_txt.TipoCri.Reg_File))
                                        End If
                                    End If
                                End If
                            End If


                        Else
                            'smart card NON OK
                            If Not IsNothing(FrPin) Then FrPin.Close() : FrPin = Nothing
                            ' On card removal the PIN form always closes, but the recharge form
                            ' closes only when a card had actually been read.
                            If Not IsNothing(FrRic) Then
                                If SmartCard_tx > "" Then
                                    FrRic.Close() : FrRic = Nothing
                                End If
                            End If

                            ' The coin-panel logout fires once per card, because SmartCard_tx is
                            ' cleared before the call.
                            If Pan_Gettoniera.Visible Then
                                If SmartCard_tx > "" Then
                                    SmartCard_tx = ""
                                    SmartCard_Changed = True
                                    Gettoniera_Logout()
                                End If
                            End If

                            If Not IsNothing(FrBet) Then FrBet.Close() : FrBet = Nothing
                            ' Rearms reading, so the next inserted card is processed.
                            SmartCard_Changed = True
                        End If

                    Case StatoConn_Enum.Navigazione
                        ' With login type 1 and no valid card, the navigation session is logged
                        ' out only after it has run at least 10 seconds. If data_inizio is
                        ' 12:00:00 and Now is 12:00:09, DateDiff gives 9 and nothing happens. A
                        ' logout also needs card text or var.crrs.
                        If var.Cliente_TipoLogin = 1 And Not (funz_sc.Stato() = funz_sc.ScStatoEnum.SmartCardOk) Then
                            If Not IsNothing(Nav01) AndAlso DateDiff(DateInterval.Second, Nav01.data_inizio, Now) >= 10 Then
                                If SmartCard_tx > "" Or var.crrs Then
                                    Label1.Text = "Smart Card Nav - "
                                    var.crrs = False
                                    SmartCard_tx = ""
                                    SmartCard_Changed = True
                                    If Not IsNothing(Nav01) Then Nav01.LogOut()
                                End If
                            End If
                        End If

                    Case Else
                        ' In the other states the same 10-second rule applies without needing card
                        ' text, and the label shows a different prefix.
                        If var.Cliente_TipoLogin = 1 And Not (funz_sc.Stato() = funz_sc.ScStatoEnum.SmartCardOk) Then
                            If Not IsNothing(Nav01) AndAlso DateDiff(DateInterval.Second, Nav01.data_inizio, Now) >= 10 Then
                                Label1.Text = "Smart Card NoNav - "
                                var.crrs = False
                                SmartCard_tx = ""
                                SmartCard_Changed = True
                                If Not IsNothing(Nav01) Then Nav01.LogOut()
                            End If
                        End If

                End Select
            End If

            ' Connection steps. Step 0 detects more than 30 seconds of silence (31 seconds, say)
            ' and moves to step 1.
            Select Case timer_conn
                Case 0
                    If DateDiff(DateInterval.Second, timer_ping, Now) > 30 Then
                        Stato_Connessione = StatoConn_Enum.Disconnesso

                        Pan_Menu.Visible = False
                        Pan_WalletGarden.Visible = False
                        Pan_Sfondo.Visible = True
                        Pan_Gettoniera.Visible = False
                        timer_conn = 1
                    End If

                Case 1
                    If Not Me.Visible Then
                    End If

                    'forzo la riapertura se in kiosk
                    If isKiosk Then
                        ' In kiosk mode, processes are scanned for the lowercase name "internav".
                        ' If none is found, internav.exe is started from the startup folder,
                        ' minimized, without waiting.
                        Dim pr1 As Process
                        Dim pr As Process = Nothing

                        For Each pr1 In Process.GetProcesses
                            Dim nome As String = LCase(pr1.ProcessName)

                            If nome = "internav" Then
                                pr = pr1
                            End If
                        Next

                        If IsNothing(pr) Then
                            Shell(Application.StartupPath & "/internav.exe", AppWinStyle.MinimizedFocus, False)
                        End If
                    End If

                    'avvio la connessione col server
                    Messaggio = Messaggi_Enum.Postazione_ConnServer
                    ' Step 2 starts the wait ticks, and every panel but the background is hidden
                    ' while connecting.
                    timer_conn = 2
                    Pan_Menu.Visible = False
                    Pan_WalletGarden.Visible = False
                    Pan_Sfondo.Visible = True
                    Pan_Gettoniera.Visible = False

                    ' Listening is stopped before a new session is created.
                    SockLib.StopListening()

                    ' A non-empty server key selects security mode 2 with that key; an empty one
                    ' selects mode 0 with no key.
                    If var.tcp_srv_key > "" Then
                        SockLib.SecurityMode = 2
                        SockLib.SecretKey = var.tcp_srv_key
                    Else
                        SockLib.SecurityMode = 0
                        SockLib.SecretKey = ""
                    End If
                    SockLib.UseCompression = False

                    ' Port 9074 is used unless a positive port is configured.
                    Dim porta As Integer = 9074
                    If var.tcp_srv_porta > 0 Then porta = var.tcp_srv_porta

                    ' The return skips the server-state checks on the tick that opens the session.
                    var.tcp_handle = SockLib.CreateSession(var.tcp_srv_ip, porta)
                    Return

                ' Ticks at steps 2 to 5 only count. The tick that reaches 6 moves on to the
                ' failure branch.
                Case 2, 3, 4, 5
                    timer_conn = timer_conn + 1
                ' From step 6 each tick shows Postazione_Fallita and counts up. When the value
                ' passes 30 it goes back to 1, so a new session is tried.
                Case Else
                    Messaggio = Messaggi_Enum.Postazione_Fallita
                    timer_conn = timer_conn + 1
                    If timer_conn > 30 Then timer_conn = 1
                    Return
            End Select

            ' gestisce lo stato del server
            Select Case Stato_Connessione
                ' While connected or in maintenance, more than 30 seconds without contact sends
                ' the workstation back to step 1.
                Case StatoConn_Enum.Connesso, StatoConn_Enum.Manutenzione
                    If DateDiff(DateInterval.Second, timer_ping, Now) > 30 Then
                        Stato_Connessione = StatoConn_Enum.Disconnesso

                        Pan_Menu.Visible = False
                        Pan_WalletGarden.Visible = False
                        Pan_Sfondo.Visible = True
                        Pan_Gettoniera.Visible = False
                        timer_conn = 1
                    End If

                Case StatoConn_Enum.Navigazione
                    ' During navigation the same reset also happens as soon as var.client_in_uso
                    ' is False, and the flag is cleared again afterwards.
                    If DateDiff(DateInterval.Second, timer_ping, Now) > 30 Or _
                        var.client_in_uso = False Then
                        Stato_Connessione = StatoConn_Enum.Disconnesso

                        Pan_Menu.Visible = False
                        Pan_WalletGarden.Visible = False
                        Pan_Sfondo.Visible = True
                        Pan_Gettoniera.Visible = False
                        timer_conn = 1

                        var.client_in_uso = False
                    Else
                        If Stato_Connessione = StatoConn_Enum.Navigazione Then
                            ' Each tag pairs with a threshold in seconds: "<srv1>" with 60,
                            ' "<srv5>" with 300, "<srv10>" with 600, "<srv30>" with 1800 and
                            ' "<srv60>" with 3600. All are measured from timer_ping.
                            If InStr(var.aspetto_01, "<srv0.1>", CompareMethod.Text) > 0 Then
                            End If

                            If InStr(var.aspetto_01, "<srv1>", CompareMethod.Text) > 0 Then
                                If DateDiff(DateInterval.Second, timer_ping, Now) >= 60 Then
                                End If
                            End If

                            If InStr(var.aspetto_01, "<srv5>", CompareMethod.Text) > 0 Then
                                If DateDiff(DateInterval.Second, timer_ping, Now) >= 300 Then
                                End If
                            End If

                            If InStr(var.aspetto_01, "<srv10>", CompareMethod.Text) > 0 Then
                                If DateDiff(DateInterval.Second, timer_ping, Now) >= 600 Then
                                End If
                            End If

                            If InStr(var.aspetto_01, "<srv30>", CompareMethod.Text) > 0 Then
                                If DateDiff(DateInterval.Second, timer_ping, Now) >= 1800 Then
                                End If
                            End If

                            If InStr(var.aspetto_01, "<srv60>", CompareMethod.Text) > 0 Then
                                If DateDiff(DateInterval.Second, timer_ping, Now) >= 3600 Then

                                End If
                            End If
                        End If
                    End If
            End Select
        End If


    End Sub

#End Region

    Private Sub L_Admin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L_Admin.Click

    End Sub

    ''' <summary>
    ''' Opens the unlock dialog modally after funz_sc.FixFPU. TopMost is dropped so the dialog is
    ''' not hidden, sblocca is 0 while it is open, and both are restored after it closes.
    ''' </summary>
    Private Sub L_Admin_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles L_Admin.DoubleClick
        funz_sc.FixFPU()

        Me.TopMost = False
        Dim frm_sblocca As New Fr_Sblocca
        frm_sblocca.FrHome = Me
        sblocca = 0
        frm_sblocca.ShowDialog()
        frm_sblocca.Dispose()
        Me.TopMost = True
        sblocca = 1
        ' A close asked while the dialog was open (server 140) was ignored by the disabled form.
        If fai_close = 2 Then Me.Close()


    End Sub

    ''' <summary>
    ''' While the connection is waiting or failing, a double click puts the step back to 1, so the
    ''' next tick tries a new session at once.
    ''' </summary>
    Private Sub L_Messaggio_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L_Messaggio.DoubleClick
        If timer_conn > 1 Then timer_conn = 1
    End Sub

End Class
