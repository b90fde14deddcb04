''' <summary>
''' A password-gated control panel for a workstation. On load it shows only the password field.
''' Controlla_Password is reached from the Ok button or the Enter key, and on a match it calls
''' view_Button to enlarge the form and reveal the command buttons. Each command works through the
''' shared FrHome instance: it sets the connection state, sends a numeric code with Invia_Dati,
''' calls Close_SbloccaOs, and then closes the app, enters maintenance, or shuts down or reboots
''' Windows.
''' </summary>
Public Class Fr_Sblocca

    Public FrHome As Fr_Home

    Private Sub FrClient_Sblocca_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form starts small: 75 high and as wide as Btn_Annulla plus 20. This keeps the
        ' command buttons out of view until view_Button enlarges it.
        Me.Height = 75
        Me.Width = Btn_Annulla.Width + 20
        Me.Btn_Chiudi.Text = "Chiudi " & FrHome.var.interTitolo
        Me.Text = "Sblocco Postazione - " & FrHome.L_Build.Text.Trim
   
    End Sub


    Private Sub T_Pwd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Pwd.TextChanged
    End Sub

    Private Sub T_Pwd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Pwd.KeyDown
        'impostato per premnere invio
        If e.KeyCode = Keys.Enter Then
            ' Enter runs the same check as the Ok button.
            Controlla_Password()
        End If
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Controlla_Password()
        
    End Sub

    Private Sub Controlla_Password()
        ' A non-blank trimmed entry is checked against the decrypted unlock password, then the
        ' plain web password, then the word "chiudi". The first match acts and exits.
        If Me.T_Pwd.Text.Trim > "" Then
            'VERIFICA CHE LA PASSWORD SIA PER IL PASSAGGIO AL MODO CLIENT-WEB
            If Not IsNothing(FrHome.var.pwd_sblocco) Then
                ' The unlock password is kept encrypted and decrypted at each comparison, while
                ' pwd_web below is compared as stored.
                If Me.T_Pwd.Text.Trim = funz_txt.DecryptString128Bit(FrHome.var.pwd_sblocco, funz_txt.TipoCri.Pwd) Then
                    view_Button()
                    Exit Sub
                End If
            End If
            'se non è impostata nessuna password la funzione è disabilitata
            If Not IsNothing(FrHome.var.pwd_web) Then
                If Me.T_Pwd.Text.Trim = FrHome.var.pwd_web Then
                    view_Button()
                    Exit Sub
                End If
            End If
            'VERIFICA CHE LA PWD SIA PER LUCHIUSURA DEL PC
            If Me.T_Pwd.Text.Trim = "chiudi" Then
                ' On Yes, the state is set to Disconnesso, code 352 is sent and Close_SbloccaOs
                ' runs before a forced shutdown. On No, nothing happens and the form stays open.
                Dim q As Windows.Forms.DialogResult = MessageBox.Show("Siete sicuri di volerspegnere il computer?", "Chiusura Postazione", Windows.Forms.MessageBoxButtons.YesNo)
                If q = Windows.Forms.DialogResult.Yes Then
                    FrHome.Stato_Connessione = Fr_Home.StatoConn_Enum.Disconnesso
                    FrHome.Invia_Dati(352, "ok")
                    FrHome.Close_SbloccaOs()
                    WindowsController.ExitWindows(RestartOptions.ShutDown, True)
                    Me.Close()
                    Exit Sub
                End If
            End If
        Else
            'VERIFICA CHE LA PASSWORD SIA PER IL PASSAGGIO AL MODO CLIENT-WEB
            If Not IsNothing(FrHome.var.pwd_sblocco) Then
                ' A blank entry reveals the buttons only when the unlock password is Nothing or
                ' empty.
                If FrHome.var.pwd_sblocco = "" Then
                    view_Button()
                    Exit Sub
                End If
            Else
                view_Button()
                Exit Sub
            End If
        End If

    End Sub

    Private Sub view_Button()
        ' Both branches grow the height to reach below Btn_Annulla. Kiosk mode hides maintenance
        ' and restacks the buttons 25 apart from 40: settings 40, close 65, reboot 90, shutdown
        ' 115, processes 140, cancel 165.
        Select Case FrHome.isKiosk
            Case False
                Me.Height = Me.Btn_Annulla.Height + Me.Btn_Annulla.Location.Y + 30
                Me.Btn_Manutenzone.Visible = True
                Me.Btn_Server1.Visible = False
                Me.Btn_Impostazioni.Visible = True
                Me.Btn_Chiudi.Visible = True
                Me.Btn_Riavvia.Visible = True
                Me.Btn_Spegni.Visible = True
                Me.Btn_Processi.Visible = True
                Me.Btn_Annulla.Visible = True
            Case True
                Me.Height = Me.Btn_Annulla.Height + Me.Btn_Annulla.Location.Y + 30
                Me.Btn_Manutenzone.Visible = False
                Me.Btn_Server1.Visible = False
                Me.Btn_Impostazioni.Visible = True
                Me.Btn_Impostazioni.Top = 40
                Me.Btn_Chiudi.Visible = True
                Me.Btn_Chiudi.Top = 65
                Me.Btn_Riavvia.Visible = True
                Me.Btn_Riavvia.Top = 40 + 25 * 2
                Me.Btn_Spegni.Visible = True
                Me.Btn_Spegni.Top = 40 + 25 * 3
                Me.Btn_Processi.Visible = True
                Me.Btn_Processi.Top = 40 + 25 * 4
                Me.Btn_Annulla.Visible = True
                Me.Btn_Annulla.Top = 40 + 25 * 5

        End Select

    End Sub

    Private Sub Btn_Manutenzone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Manutenzone.Click

        ' With no positive tcp_handle the click does nothing and the form stays open.
        If FrHome.var.tcp_handle > 0 Then
            FrHome.Stato_Connessione = Fr_Home.StatoConn_Enum.Manutenzione
            FrHome.Invia_Dati(252, "ok")
            funz_make.Manutenzone_Go(FrHome)
            Me.Close()
        End If

    End Sub

    Private Sub Btn_Server_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Server1.Click

    End Sub

    Private Sub Btn_Impostazioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Impostazioni.Click
        ' The server IP is saved before the modal admin dialog. If the dialog changed it, this
        ' form closes; otherwise it reappears.
        Dim ip As String = FrHome.var.tcp_srv_ip
        Dim FrAdmin As New Fr_Admin
        FrAdmin.FrHome = FrHome
        Me.Visible = False
        FrAdmin.ShowDialog()
        If FrHome.var.tcp_srv_ip <> ip Then
            Close()
        Else
            Me.Visible = True
        End If


    End Sub

    Private Sub Btn_Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Chiudi.Click
        '*** 301 ***
        'Comunica la chiusura dell'applicazione client
        FrHome.Invia_Dati(301, "ok")
        ' After reporting 301, Close_SbloccaOs runs and fai_close is set to 1 on the home form
        ' before this form closes.
        FrHome.Close_SbloccaOs()
        FrHome.fai_close = 1
        Me.Close()

    End Sub

    Private Sub Btn_Spegni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Spegni.Click

        WindowsController.ExitWindows(RestartOptions.ShutDown, True)
        ' The shutdown button sets the state to Chiusura, sends 352 and calls Close_SbloccaOs,
        ' passing True to ExitWindows.
        FrHome.Stato_Connessione = Fr_Home.StatoConn_Enum.Chiusura
        FrHome.Invia_Dati(352, "ok")
        FrHome.Close_SbloccaOs()
        WindowsController.ExitWindows(RestartOptions.ShutDown, True)

    End Sub

    Private Sub Btn_Riavvia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Riavvia.Click
        ' Reboot follows the same order as shutdown: set the state, send 351, call
        ' Close_SbloccaOs, then force the reboot.
        FrHome.Stato_Connessione = Fr_Home.StatoConn_Enum.Reboot
        FrHome.Invia_Dati(351, "ok")
        FrHome.Close_SbloccaOs()
        WindowsController.ExitWindows(RestartOptions.Reboot, True)

    End Sub

    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        Me.Close()
    End Sub

    Private Sub Btn_Processi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Processi.Click

        ' visualizza informazioni
        Me.T_Processi.Visible = True
        ' Widening to 430 makes room for the process list.
        Me.Width = 430

        ' per visualizzare i processi in funzione
        Dim localAll As Process() = Process.GetProcesses
        Me.T_Processi.Clear()

        For Each p As Process In localAll

            ' Mostra i dati del processo; one that has ended in the meantime is left out
            Try : Me.T_Processi.AppendText(p.ProcessName + vbCrLf) : Catch ex As Exception : End Try

        Next

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The tick only shows the form again.
        Me.Show()
    End Sub
End Class
