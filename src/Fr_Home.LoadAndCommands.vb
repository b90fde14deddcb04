' Loads the workstation, handles the server's packets and tears everything down on close.
' Fr_Home_Load sets test and kiosk mode from marker files and enables Timer_Postazione, whose
' first tick calls load_Client or load_Kiosk; when these succeed they set var.load, and timer_conn
' to 1, so later ticks open the server session. SockLib_OnPacketReceived routes code 302 to
' Ricezione_Bytes, which installs an update and requests a close, and every other code to
' Ricezione_Dati, which dispatches on the command number; replies go out through Invia_Dati.
' Fr_Home_Closing saves settings, writes queued log entries and sends 301 before ending the
' session.
Imports System.IO
Imports System.Management
Imports System.Threading
Imports Microsoft.Win32

Partial Public Class Fr_Home

#Region "Webbrowser"

    Private Sub webbrowser_DocumentComplete(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_DocumentCompleteEvent) _
        Handles webbrowser.DocumentComplete
        ' Copies the address of the loaded page into the address box, so after a redirect the box
        ' shows where the browser actually landed.
        T_Indirizzo.Text = webbrowser.LocationURL
    End Sub

    Private Sub webbrowser_BeforeNavigate2(ByVal sender As Object,
        ByVal e As AxSHDocVw.DWebBrowserEvents2_BeforeNavigate2Event) _
        Handles webbrowser.BeforeNavigate2
        ' Only the first ten characters of the URL are lowercased and compared, so
        ' "JavaScript:void(0)" matches.
        If LCase(Mid(e.uRL, 1, 10)) = "javascript" Then Exit Sub
    End Sub

#End Region

#Region "WalletGarden"

    Private Sub Pan_WalletGarden_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
        Handles Pan_WalletGarden.Paint
    End Sub

    Private Sub Pan_WalletGarden_Resize(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Pan_WalletGarden.Resize
        ' Keeps 10 pixel margins at the sides, 35 at the top and 5 at the bottom: an 800x600 panel
        ' gives a 780x560 browser at (10,35), ending at y 595.
        webbrowser.Location = New Point(10, 35)
        webbrowser.Size = New Size(Pan_WalletGarden.Width - 20, Pan_WalletGarden.Height - 40)
    End Sub

    Public Function load_walletgarden()
    End Function

#End Region

#Region "Load"

    Private Sub Fr_Home_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Fr_NonConn.Fr_Home = Me
        ' sblocca starts at 1, the same value L_Admin_DoubleClick puts back after the unlock
        ' dialog closes.
        sblocca = 1
        '...................................................
        If File.Exists(Application.StartupPath & "\interbiblio.dll") Then
            var.interTitolo = "InterBiblioClient"
        Else
            var.interTitolo = "InterNavClient"
        End If

        '...................................................
        Location = New Point(0, 0)
        ' testclient.7 turns on test mode: a normal 500x500 window that is not topmost. In test
        ' mode the OS lock, the history clearing on load, the registry cleanup on close and the
        ' timer's forced maximize are all skipped. internav.exe turns on kiosk mode, which loads
        ' through load_Kiosk and lets the timer restart that program.
        isTest = File.Exists(Application.StartupPath & "\testclient.7")
        isKiosk = File.Exists(Application.StartupPath & "\internav.exe")

        If isTest Then
            WindowState = FormWindowState.Normal
            Size = New Size(500, 500)
            TopMost = False
        Else
            WindowState = FormWindowState.Maximized
            TopMost = True
        End If

        '...................................................
        var.load = False
        Call funz_sc.FixFPU()
        Pan_Sfondo.Dock = DockStyle.Fill
        ' load_Img fills the aspetto values before the timer starts, and each tick then reads
        ' aspetto_01 for its "<sc>" and "<srv..>" tags.
        Call load_Img()
        '...................................................
        Dim r As New Random()
        ' r.Next(30) gives 0 to 29. load_Client and load_Kiosk set timer_conn to 1 once loading
        ' succeeds.
        timer_conn = r.Next(30)
        ' Enabling the timer is what starts loading. The first tick disables the timer, runs
        ' load_Client or load_Kiosk, and only a successful load enables it again.
        Timer_Postazione.Enabled = True
        Fr_NonConn.Timer1.Enabled = False
    End Sub

    Private Sub Fr_Home_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' The panels are hidden and the coin timer stopped before the session is torn down, so no
        ' coin or menu action runs during shutdown.
        Messaggio = Messaggi_Enum.Postazione_Chiusura

        Pan_Menu.Visible = False
        Pan_WalletGarden.Visible = False
        Pan_Gettoniera.Visible = False
        Timer_Gettoniera.Enabled = False
        Pan_Sfondo.Visible = True

        '-- SALVO IL FILE INI
        Call SalvaIni(Me)

        '-- TOLGO LA CHIAVE DI REGISTRO --
        If Not isTest Then
            ' Outside test mode, Registry_Fissi is called with False.
            Call policy.Registry_Fissi(False, "")
        End If

        ' The loop reads five items per step, so log_err holds its entries in groups of five. Each
        ' group is written to its own file named by the group's first index (0.weblog, 5.weblog,
        ' ...), with the first four items padded to 20 characters and the fifth appended as it is.
        ' For example, "ABC" becomes "ABC" followed by 17 spaces.
        If log_err.Count > 0 Then

            Dim fName As String
            Dim fOpen As StreamWriter

            For c As Integer = 0 To log_err.Count - 1 Step 5

                Dim codice As String = log_err.Item(c + 0)
                Dim codice1 As String = log_err.Item(c + 1)
                Dim codice2 As String = log_err.Item(c + 2)
                Dim codice3 As String = log_err.Item(c + 3)

                fName = codice + Space(20 - Len(codice)) _
                & codice1 + Space(20 - Len(codice1)) _
                & codice2 + Space(20 - Len(codice2)) _
                & codice3 + Space(20 - Len(codice3)) _
                & log_err.Item(c + 4)

                '-- SCRIVO IL FILE NECESSARIO --
                fOpen = New StreamWriter(Application.StartupPath & "\" & c & ".weblog")
                fOpen.Write(fName)
                fOpen.Close()

            Next c
            ' The entries are cleared once written, so the same file set is not produced again.
            log_err.Clear()
        End If

        '-- CHIUDO EVENTUALE CONN --
        If var.tcp_handle > 0 Then

            ' 301 goes out while the session is still open, and only then is the session
            ' terminated. The handle is reset to 0 so nothing later sends on it. Ricezione_Bytes
            ' sends the same 301 before its own close.
            Call Invia_Dati(301, "ok")
            SockLib.TerminateSession(var.tcp_handle)
            var.tcp_handle = 0
            Stato_Connessione = StatoConn_Enum.Disconnesso

        End If

        '-- CHIUDE GLI OGGETTI COMPONENTI --
        Dim ckill As New funz_policy
        ckill.killa_client()
        ckill = Nothing

    End Sub

#End Region

#Region "Pub_Load"

    Private Sub load_Client()

        Me.Cursor = Cursors.WaitCursor
        ' If the user declines to stop the other running instance, the form closes and none of the
        ' following steps run.
        If Not load_Processi() Then
            Me.Close()
            Exit Sub
        End If
        Call load_Versione()
        ' Carica runs before the server address is checked, so the address compared below is the
        ' one loaded from the settings.
        Call load_Ini()
        Call load_TestWeb()
        Call load_WebPwd()
        Call load_RegEdit()
        Call load_BloccaOs()

        'CANCELLO LA HISTORY
        If Not isTest Then
            Call load_Cancella_History(False)
        End If

        ' When there is no server address, TopMost is dropped so the modal Fr_Admin dialog can
        ' appear above this form; it is restored afterwards.
        If var.tcp_srv_ip = "" Then
            TopMost = False
            Dim form_new As New Fr_Admin
            form_new.FrHome = Me
            form_new.ShowDialog()
            TopMost = True
        End If

        ' The address is checked again after the dialog. If it is still empty, the station shows
        ' Postazione_ErrConfig, var.load stays False and the timer stays disabled (the tick
        ' switched it off), so no further ticks run.
        If var.tcp_srv_ip = "" Then
            Messaggio = Messaggi_Enum.Postazione_ErrConfig
        Else
            var.load = True
            ' Step 1 makes the very next tick open a session instead of waiting.
            timer_conn = 1
            Timer_Postazione.Enabled = True
        End If
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub load_Kiosk()

        Dim kNav As RegistryKey

        Me.Cursor = Cursors.WaitCursor
        If Not load_Processi() Then
            Me.Close()
            Exit Sub
        End If
        Call load_Versione()
        Call load_Ini()
        Call load_TestWeb()
        Call load_WebPwd()
        Call load_RegEdit()
        Call load_BloccaOs()

        'CANCELLO LA HISTORY
        If Not isTest Then
            Call load_Cancella_History(False)
        End If

        ' ASPETTO RITPOS.INAV
        If System.IO.File.Exists(Application.StartupPath & "\ritpos.inav") Then
            Dim fileReader As System.IO.StreamReader
            Dim posizione As String
            fileReader = File.OpenText(Application.StartupPath & "\ritpos.inav")
            posizione = fileReader.ReadToEnd
            fileReader.Close()
            ' The file holds a delay in milliseconds: "5000" blocks this thread for five seconds
            ' before the address is set. Text that is not numeric is ignored.
            If IsNumeric(posizione) Then
                Thread.Sleep(CDbl(posizione))
            End If
        End If

        'PRENDI IP PC
        var.tcp_srv_ip = Pc_Ip()
        ' Port 0 makes the timer fall back to 9074, and the empty key on the next lines selects
        ' security mode 0. In kiosk mode the address comes from Pc_Ip and the station name from
        ' NomePc.
        var.tcp_srv_porta = 0
        var.pos_nome = NomePc()
        var.tcp_srv_key = ""


        ' Unlike load_Client, the address is not checked again after the dialog, so loading
        ' completes even if it is still empty.
        If var.tcp_srv_ip = "" Then
            TopMost = False
            Dim form_new As New Fr_Admin
            form_new.FrHome = Me
            form_new.ShowDialog()
            TopMost = True
        End If

        '-- SCIRVO LA CHIAVE NEL REGISTRO DI AVVIO AUTOMATICO
        kNav = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run\", True)
        ' The value under the HKLM Run key makes Windows start internavclient.exe at logon.
        ' Opening that key for writing needs administrative rights.
        kNav.SetValue("Internavclient", Application.StartupPath & "\internavclient.exe")
        kNav.Close()

        var.load = True
        timer_conn = 1
        Timer_Postazione.Enabled = True
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Finds processes with the same name as this one, other than itself. On Yes the first one
    ''' found is killed and True is returned at once, so no other duplicate is checked. On No it
    ''' returns False and the caller closes the form. With no duplicates it returns True.
    ''' </summary>
    Public Function load_Processi() As Boolean
        Dim processs() As System.Diagnostics.Process
        processs = System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess().ProcessName)
        For Each p As System.Diagnostics.Process In processs
            If p.Id <> System.Diagnostics.Process.GetCurrentProcess().Id Then
                If Not IsNothing(p) Then
                    If MessageBox.Show("E' attualmente in esecuzione un'altro processo " & var.nomesw & ", Volete interromperlo?", var.nomesw, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                        p.Kill()
                        Return True
                    Else
                        Return False
                    End If
                End If
            End If
        Next
        Return True
    End Function

    Private Sub load_Versione()
        ' Builds major.minor.build: version 2.5.130 gives "2.5.130". Ricezione_Dati sends this
        ' text to the server in its code 100 reply.
        L_Build.Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Major & "."
        L_Build.Text &= System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Minor & "."
        L_Build.Text &= System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Build
    End Sub

    Private Sub load_Img()
        ' All seven values are cleared first, so a missing file leaves them empty rather than
        ' holding stale text.
        var.aspetto_01 = ""
        var.aspetto_02 = ""
        var.aspetto_03 = ""
        var.aspetto_04 = ""
        var.aspetto_05 = ""
        var.aspetto_06 = ""
        var.aspetto_07 = ""
        If System.IO.File.Exists(Application.StartupPath & "\internavclient.dll") Then
            Dim fileReader As System.IO.StreamReader
            Dim righe() As String
            fileReader = File.OpenText(Application.StartupPath & "\internavclient.dll")
            ' The file is read as text and split on TAB "divisione" TAB, the same separator
            ' Ricezione_Dati uses for code 110.
            righe = Split(fileReader.ReadToEnd, vbTab & "divisione" & vbTab)
            fileReader.Close()
            If UBound(righe) >= 1 Then var.aspetto_01 = righe(0)
            If UBound(righe) >= 2 Then var.aspetto_02 = righe(1)
            If UBound(righe) >= 3 Then var.aspetto_03 = righe(2)
            If UBound(righe) >= 4 Then var.aspetto_04 = righe(3)
            If UBound(righe) >= 5 Then var.aspetto_05 = righe(4)
            If UBound(righe) >= 6 Then var.aspetto_06 = righe(5)
            If UBound(righe) >= 7 Then var.aspetto_07 = righe(6)
            Call style_Aggiorna(False)
        End If
        ' Both panels fill the form; only their Visible flags decide which one shows.
        Pan_Sfondo.Dock = DockStyle.Fill
        Pan_WalletGarden.Dock = DockStyle.Fill
        Me.Refresh()
    End Sub

    Private Sub load_Ini()
        Call Carica(Me)
    End Sub

    Public Sub load_Style()

        ' Out-of-range settings fall back to defaults: style_col must be 0 to 3 and the others 0
        ' to 2, so a style_col of 7 becomes Blu. This runs on every code 100 acceptance.
        If var.style_col > 3 Or var.style_col < 0 Then var.style_col = sw_var.StyleCol_Enum.Blu
        If var.style_pos > 2 Or var.style_pos < 0 Then var.style_pos = sw_var.StylePos_Enum.Destra
        If var.style_nav > 2 Or var.style_nav < 0 Then var.style_nav = sw_var.StyleNav_Enum.Sopra
        If var.style_wrk > 2 Or var.style_wrk < 0 Then var.style_wrk = sw_var.StyleFre_Enum.Image

        ' A style_pos without a case here leaves the menu's Dock unchanged.
        Select Case var.style_pos
            Case sw_var.StylePos_Enum.Destra
                Pan_Menu.Dock = DockStyle.Right
            Case sw_var.StylePos_Enum.Sinistra
                Pan_Menu.Dock = DockStyle.Left
        End Select

        ' Img_SfondoMenu uses 0/1 for blue, 2/3 for green and 4/5 for red, the even index for the
        ' right side and the odd index for the left. Img_Menu_Top uses the same indices, except
        ' for the InterBiblio title, which uses 7, 8, 10 and 11. A style_col without a case here
        ' changes no colors or images.
        Select Case var.style_col
            Case sw_var.StyleCol_Enum.Blu
                L_Titolo_Prepagate.BackColor = System.Drawing.Color.MidnightBlue
                Btn_Prepagate.BackColor = System.Drawing.Color.MidnightBlue
                L_Titolo_Password.BackColor = System.Drawing.Color.MidnightBlue
                Btn_Password.BackColor = System.Drawing.Color.MidnightBlue
                Select Case var.style_pos
                    Case sw_var.StylePos_Enum.Destra
                        Pan_Menu.BackgroundImage = Img_SfondoMenu.Images(0)
                        If var.interTitolo = "InterBiblioClient" Then
                            Pan_Menu_Top.BackgroundImage = Img_Menu_Top.Images(7)
                        Else
                            Pan_Menu_Top.BackgroundImage = Img_Menu_Top.Images(0)
                        End If
                    Case sw_var.StylePos_Enum.Sinistra
                        Pan_Menu.BackgroundImage = Img_SfondoMenu.Images(1)
                        If var.interTitolo = "InterBiblioClient" Then
                            Pan_Menu_Top.BackgroundImage = Img_Menu_Top.Images(7)
                        Else
                            Pan_Menu_Top.BackgroundImage = Img_Menu_Top.Images(1)
                        End If
                End Select
            Case sw_var.StyleCol_Enum.Verde
                L_Titolo_Prepagate.BackColor = System.Drawing.Color.DarkGreen
                Btn_Prepagate.BackColor = System.Drawing.Color.DarkGreen
                L_Titolo_Password.BackColor = System.Drawing.Color.DarkGreen
                Btn_Password.BackColor = System.Drawing.Color.DarkGreen
                Select Case var.style_pos
                    Case sw_var.StylePos_Enum.Destra
                        Pan_Menu.BackgroundImage = Img_SfondoMenu.Images(2)
                        If var.interTitolo = "InterBiblioClient" Then
                            Pan_Menu_Top.BackgroundImage = Img_Menu_Top.Images(8)
                        Else
                            Pan_Menu_Top.BackgroundImage = Img_Menu_Top.Images(2)
                        End If
                    Case sw_var.StylePos_Enum.Sinistra
                        Pan_Menu.BackgroundImage = Img_SfondoMenu.Images(3)
                        If var.interTitolo = "InterBiblioClient" Then
                            Pan_Menu_Top.BackgroundImage = Img_Menu_Top.Images(8)
                        Else
                            Pan_Menu_Top.BackgroundImage = Img_Menu_Top.Images(3)
                        End If
                End Select
            Case sw_var.StyleCol_Enum.Rosso
                L_Titolo_Prepagate.BackColor = System.Drawing.Color.DarkRed
                Btn_Prepagate.BackColor = System.Drawing.Color.DarkRed
                L_Titolo_Password.BackColor = System.Drawing.Color.DarkRed
                Btn_Password.BackColor = System.Drawing.Color.DarkRed
                Select Case var.style_pos
                    Case sw_var.StylePos_Enum.Destra
                        Pan_Menu.BackgroundImage = Img_SfondoMenu.Images(4)
                        If var.interTitolo = "InterBiblioClient" Then
                            Pan_Menu_Top.BackgroundImage = Img_Menu_Top.Images(10)
                        Else
                            Pan_Menu_Top.BackgroundImage = Img_Menu_Top.Images(4)
                        End If
                    Case sw_var.StylePos_Enum.Sinistra
                        Pan_Menu.BackgroundImage = Img_SfondoMenu.Images(5)
                        If var.interTitolo = "InterBiblioClient" Then
                            Pan_Menu_Top.BackgroundImage = Img_Menu_Top.Images(11)
                        Else
                            Pan_Menu_Top.BackgroundImage = Img_Menu_Top.Images(5)
                        End If
                End Select
        End Select

        Select Case var.style_wrk
            Case sw_var.StyleFre_Enum.Image
                Pan_Sfondo.Visible = True
                Pan_WalletGarden.Visible = False
            ' WallPaper shows the browser panel and loads the address held in aspetto_04.
            Case sw_var.StyleFre_Enum.WallPaper
                Pan_Sfondo.Visible = False
                Pan_WalletGarden.Visible = True
                Call BrowseLink_Bet(var.aspetto_04)
        End Select

    End Sub

    Private Sub load_TestWeb()
        var.webok1 = False
        ' The request runs on a separate thread while this thread polls var.webok1 once a second.
        ' After ten polls the thread is aborted and loading goes on with webok1 still False, so
        ' load_WebPwd skips its request. The form is blocked for up to about ten seconds.
        ThreadLoad = New Thread(AddressOf load_TestWeb1)
        ThreadLoad.Start()
        Dim i As Integer = 0
        Do Until var.webok1
            Thread.Sleep(1000)
            i += 1
            If i = 10 Then
                If IsNothing(ThreadLoad) Then Exit Do
                ThreadLoad.Abort()
                ThreadLoad = Nothing
                GoTo exitsub
            End If
        Loop
exitsub:
    End Sub

    Private Sub load_TestWeb1()
        Dim html As String
        html = funz_html.Leggi(var.websrv1 & "internavlive.asp")
        ' webok1 becomes True as soon as Leggi returns, whatever the page contains.
        var.webok1 = True
    End Sub

    Private Sub load_WebPwd()
        Dim html As String
        If var.webok1 Then
            html = funz_html.Leggi(var.websrv1 & "internav_pwd.asp?x=sblok")
            ' Only a reply starting with "ok" is used, and the rest becomes pwd_web: "okXYZ" sets
            ' "XYZ".
            If Mid(html, 1, 2) = "ok" Then var.pwd_web = Mid(html, 3)
        End If
    End Sub

    Private Sub load_RegEdit()
        Dim kNav As RegistryKey
        Dim ksw As RegistryKey
        ' Makes sure the Internet Explorer\Restrictions policy key exists under both HKCU and
        ' HKLM, creating it where OpenSubKey returns Nothing. The HKLM part needs write access to
        ' that hive.
        kNav = Registry.CurrentUser.OpenSubKey("Software\Policies\Microsoft\", True)
        ksw = kNav.OpenSubKey("Internet Explorer\Restrictions")
        If IsNothing(ksw) Then ksw = kNav.CreateSubKey("Internet Explorer\Restrictions")
        ksw.Close()
        kNav.Close()
        kNav = Registry.LocalMachine.OpenSubKey("Software\Policies\Microsoft\", True)
        ksw = kNav.OpenSubKey("Internet Explorer\Restrictions")
        If IsNothing(ksw) Then ksw = kNav.CreateSubKey("Internet Explorer\Restrictions")
        ksw.Close()
        kNav.Close()

    End Sub

    Private Sub load_BloccaOs()
        ' Test mode skips the whole lock. MouseReset is called both before and after the other
        ' steps. Close_SbloccaOs undoes the Ctrl+Alt+Del setting and the keyboard hook.
        If isTest Then Exit Sub
        Call funz_policy.MouseReset()
        Call policy.RegEdit_CtrlAltDel(True, "")
        Call HookKeyboard()
        Call funz_policy.Internet_Blocca()
        Call funz_policy.Desktop_Hide()
        Call funz_policy.Taskbar_Hide()
        Call funz_policy.MouseReset()
    End Sub

    Public Sub Close_SbloccaOs()
        If isTest Then Exit Sub
        Call policy.RegEdit_CtrlAltDel(False, var.aspetto_01)
        Call UnhookKeyboard()
        Call policy.Aggiorna_Explorer()
    End Sub

    Public Sub load_Cancella_History(ByVal endnav As Boolean)
        Messaggio = Messaggi_Enum.Postazione_CancellaHostory
        ' Refresh repaints immediately, so the message is visible while Delete_ALL runs on this
        ' thread.
        Me.Refresh()
        Call Delete_ALL(False)
        ' Only the server's 143 passes True, returning the station to Connesso and
        ' Postazione_Libera. The call during loading leaves the message in place.
        If endnav Then
            Stato_Connessione = StatoConn_Enum.Connesso
            Messaggio = Messaggi_Enum.Postazione_Libera
        End If
    End Sub

#End Region

#Region "Pub_Socket"

    Private Sub SockLib_Enter(sender As Object, e As System.EventArgs) Handles SockLib.Enter
    End Sub

    Private Sub SockLib_OnPacketReceived(ByVal sender As Object, ByVal e As AxbsSocketLibrary.IBSSockLibXEvents_OnPacketReceivedEvent) Handles SockLib.OnPacketReceived
        Dim azione As Integer = SockLib.GetRcvdCmnd(e.aHandle)
        ' Code 302 is the only one read as bytes (an update package); every other code is read as
        ' text.
        If azione = 302 Then ' Bytes
            Dim bytes() As Byte = SockLib.BytesFromBuffer(e.aHandle)
            Call Ricezione_Bytes(azione, bytes)
        Else ' String
            Dim dati As String = SockLib.TextFromBuffer(e.aHandle)
            Call Ricezione_Dati(azione, dati)
        End If
    End Sub

    Private Sub SockLib_OnSessionClosed(ByVal sender As Object, ByVal e As AxbsSocketLibrary.IBSSockLibXEvents_OnSessionClosedEvent) Handles SockLib.OnSessionClosed
        Stato_Connessione = StatoConn_Enum.Disconnesso
        Messaggio = Messaggi_Enum.Postazione_NonCollegata
        Pan_Menu.Visible = False
        Pan_WalletGarden.Visible = False
        Pan_Gettoniera.Visible = False
        Timer_Gettoniera.Enabled = False
        Pan_Sfondo.Visible = True
        Dim r As New Random()
        ' The random step (0 to 29) sets when reconnection starts. At 0, step 0 waits until
        ' timer_ping is more than 30 seconds old. At 2 to 5 the tick counts up to 6 first. At 6 or
        ' more each tick shows Postazione_Fallita until the value passes 30: 20 gives 11 such
        ' ticks before step 1 retries.
        timer_conn = r.Next(30)
    End Sub

    Private Sub SockLib_OnSessionCreated(ByVal sender As Object, ByVal e As AxbsSocketLibrary.IBSSockLibXEvents_OnSessionCreatedEvent) Handles SockLib.OnSessionCreated
    End Sub

    Private Sub SockLib_OnSessionInvoked(ByVal sender As Object, ByVal e As AxbsSocketLibrary.IBSSockLibXEvents_OnSessionInvokedEvent) Handles SockLib.OnSessionInvoked
    End Sub

    Private Sub SockLib_OnSessionRejected(ByVal sender As Object, ByVal e As AxbsSocketLibrary.IBSSockLibXEvents_OnSessionRejectedEvent) Handles SockLib.OnSessionRejected
    End Sub

#End Region

#Region "STAMPA"
    Public Sub stampa_azzera_pagine()
        pagine_tot = var.stampa_copie
        copie_tot = var.stampa_tot
        copie_inviate = 0
        pagine_inviate = 0
    End Sub
    Public Sub stampa_avanza()
        ' Each call counts one page. When the pages reach pagine_tot, the next call counts a copy
        ' and resets the pages to 0, and once the copies reach copie_tot the calls do nothing.
        ' With pagine_tot 2 and copie_tot 1, the calls give pages 1, 2, then copy 1, and then
        ' stop.
        If copie_inviate >= copie_tot Then Exit Sub

        If pagine_inviate < pagine_tot Then
            pagine_inviate += 1
        Else
            copie_inviate += 1
            pagine_inviate = 0
        End If

    End Sub
    Public Function ConvertBytesToMemoryStream(ByVal ImageData As Byte()) As MemoryStream

        Try

            ' A Nothing array, or any exception, returns Nothing instead of a stream.
            If IsNothing(ImageData) Then
                Return Nothing
            End If

            Return New MemoryStream(ImageData)

        Catch Ex As Exception

            Return Nothing

        End Try

    End Function
    Public Function ConvertImageFiletoMemoryStream(ByVal ImageFilePath As String) As MemoryStream
        Return ConvertBytesToMemoryStream(ConvertImageFiletoBytes(ImageFilePath))
    End Function
    Public Function ConvertImageFiletoBytes(ByVal ImageFilePath As String) As Byte()

        Dim _ImageBytes() As Byte = Nothing

        ' The existence check is outside the Try, so a missing file raises FileNotFoundException
        ' to the caller. Read errors inside the Try return Nothing.
        If Not File.Exists(ImageFilePath) Then
            Throw New FileNotFoundException("Image File Not Found", ImageFilePath)
        End If

        Try

            Dim _FileInfo As New System.IO.FileInfo(ImageFilePath)

            Dim _FileSize As Long = _FileInfo.Length

            Dim _FileStream As New System.IO.FileStream(ImageFilePath, System.IO.FileMode.Open, System.IO.FileAccess.Read)

            Dim _BinaryReader As New System.IO.BinaryReader(_FileStream)

            ' Convert.ToInt32 throws for files over Int32.MaxValue bytes; the Catch turns that
            ' into Nothing.
            _ImageBytes = _BinaryReader.ReadBytes(Convert.ToInt32(_FileSize))

            _FileInfo = Nothing
            _FileSize = 0
            _FileStream.Close()
            _BinaryReader.Close()

            Return _ImageBytes

        Catch Ex As Exception
            Return Nothing
        End Try

    End Function
#End Region

#Region "Pub_Ricezione"

    Public Sub Ricezione_Bytes(ByVal azione As Integer, ByVal bytes() As Byte)
        ' Receiving an update puts the station into Connesso with only the background panel
        ' showing and the update message displayed.
        Stato_Connessione = StatoConn_Enum.Connesso
        Pan_Menu.Visible = False
        Pan_WalletGarden.Visible = False
        Pan_Sfondo.Visible = True

        Messaggio = Messaggi_Enum.Postazione_Aggiornamento
        ' Any earlier package is deleted before the received bytes are written to client.agg.
        If File.Exists(Application.StartupPath & "\client.agg") Then
            File.Delete(Application.StartupPath & "\client.agg")
        End If
        Dim fs As FileStream = New FileStream(Application.StartupPath & "\client.agg", FileMode.Create)
        fs.Write(bytes, 0, bytes.Length)
        fs.Close()

        If Not File.Exists(Application.StartupPath & "\InterNavClientAgg.agg") Then

            Dim cliAggName As String
            Dim cliAggStream As Stream
            Dim cliAggBytes() As Byte
            Dim cliAggFs As FileStream

            ' The updater is an embedded resource named after the assembly plus
            ' ".InterNavClientAgg.agg", and it is written out as InterNavClientAgg.exe.
            cliAggName = System.Reflection.Assembly.GetExecutingAssembly().GetName.Name.ToString()
            cliAggStream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(cliAggName & ".InterNavClientAgg.agg")

            ' New Byte(n - 1) creates n elements, enough for the whole stream.
            cliAggBytes = New [Byte](cliAggStream.Length - 1) {}
            cliAggStream.Read(cliAggBytes, 0, cliAggStream.Length)

            cliAggFs = New FileStream(Application.StartupPath & "\InterNavClientAgg.exe", FileMode.Create)
            cliAggFs.Write(cliAggBytes, 0, cliAggBytes.Length)
            cliAggFs.Close()

        End If

        ' Shell starts the updater without waiting. The station then reports 301 and sets
        ' fai_close, so the next tick hides the panels, stops the timer and closes the form.
        Shell(Application.StartupPath & "\InterNavClientAgg.exe")
        Stato_Connessione = StatoConn_Enum.Disconnesso
        Invia_Dati(301, "ok")
        fai_close = 1
    End Sub

    ''' <summary>
    ''' The server's commands: each calls what the station already holds.
    ''' </summary>
    Public Sub Ricezione_Dati(ByVal azione As Integer, ByVal dati As String)
        Dim campi() As String = Split(dati, vbTab)
        ' Messages are tab-separated, and the array is padded to 14 slots so fields 0 to 13 can
        ' always be read. "12<TAB>3" gives two real fields and twelve Nothing slots. Nothing
        ' compares equal to "" and Val turns it into 0.
        If UBound(campi) < 13 Then ReDim Preserve campi(13)
        Select Case azione
            Case 100 ' connessione accettata
                Stato_Connessione = StatoConn_Enum.Connesso
                ' Step 0 and a fresh timer_ping make the tick watch for 30 seconds of silence from
                ' this moment.
                timer_conn = 0
                timer_ping = Now
                Messaggio = Messaggi_Enum.Postazione_inConnessione
                ' A 14-digit payload is read as year (digits 1 to 4), month, day, hour, minute and
                ' second (two digits each) and applied to the PC clock with SetLocalTime.
                If Len(dati) = 14 And IsNumeric(dati) Then
                    Dim ora As New SYSTEMTIME
                    ora.year = Mid(dati, 1, 4) : ora.month = Mid(dati, 5, 2) : ora.day = Mid(dati, 7, 2)
                    ora.hour = Mid(dati, 9, 2) : ora.minute = Mid(dati, 11, 2) : ora.second = Mid(dati, 13, 2)
                    SetLocalTime(ora)
                End If
                ' The reply carries the station name, the build text and the IP, separated by
                ' tabs.
                Invia_Dati(100, var.pos_nome & vbTab & L_Build.Text & vbTab & Pc_Ip())
                Pan_Menu.Visible = True
                ' The coin panel and its timer start only when var.gettoniera is not empty.
                If var.gettoniera > "" Then
                    Pan_Gettoniera.Visible = True
                    Timer_Gettoniera.Enabled = True
                End If
                load_Style()
                Messaggio = Messaggi_Enum.Postazione_Libera
            Case 101 ' ping
                ' Pings only refresh timer_ping. Without one for over 30 seconds, the tick treats
                ' the server as lost.
                timer_ping = Now
            Case 102 ' connessione rifiutata
                Stato_Connessione = StatoConn_Enum.Rifiutato
                Messaggio = Messaggi_Enum.Postazione_Rifiutata
                ' The handle is reset to 0 after the session ends, so Fr_Home_Closing does not
                ' send 301 on it.
                SockLib.TerminateSession(var.tcp_handle)
                var.tcp_handle = 0
            Case 110 ' aspetto
                Dim blocchi() As String = Split(dati, vbTab & "divisione" & vbTab)
                ' ReDim Preserve makes exactly seven blocks: extra blocks are dropped and missing
                ' ones become Nothing.
                ReDim Preserve blocchi(6)
                var.aspetto_01 = blocchi(0) : var.aspetto_02 = blocchi(1) : var.aspetto_03 = blocchi(2)
                var.aspetto_04 = blocchi(3) : var.aspetto_05 = blocchi(4) : var.aspetto_06 = blocchi(5)
                var.aspetto_07 = blocchi(6)
                style_Aggiorna(True)
            Case 111 ' impostazione: nome TAB valore
                ' The value is everything after the first tab and may itself contain tabs: for
                ' "pwd_web<TAB>a<TAB>b", Len("pwd_web") is 7, so Mid starts at 9 and gives
                ' "a<TAB>b". Unknown names are ignored.
                Dim valore As String = Mid(dati, Len(campi(0)) + 2)
                Select Case campi(0)
                    Case "aspetto_08" : var.aspetto_08 = valore
                    Case "aspetto_12" : var.aspetto_12 = valore
                    Case "aspetto_13" : var.aspetto_13 = valore
                    Case "Scommesse_txt" : var.Scommesse_txt = valore
                    Case "messaggio_logout" : var.messaggio_logout = valore
                    Case "processo_client" : var.processo_client = valore
                    Case "wifi_nas" : var.wifi_nas = valore
                    Case "pwd_sblocco" : var.pwd_sblocco = valore
                    Case "pwd_dati" : var.pwd_dati = valore
                    Case "pwd_web" : var.pwd_web = valore
                End Select
                ' Any name starting with "pwd_" saves the settings at once, including one that no
                ' case matched.
                If Mid(campi(0), 1, 4) = "pwd_" Then SalvaIni(Me)
            Case 120 ' messaggio dell'operatore
                ' In maintenance with the maintenance form open, the text goes there. Otherwise
                ' each message opens its own topmost, non-modal window.
                If Stato_Connessione = StatoConn_Enum.Manutenzione And Not IsNothing(Man01) Then
                    Man01.View_Messaggio(dati)
                Else
                    Dim msg As New Fr_Messaggio2
                    msg.L_Messaggio.Text = dati
                    msg.TopMost = True
                    msg.Show()
                End If
            Case 130 ' logout
                If Not IsNothing(Nav01) Then Nav01.LogOut()
            Case 131
                funz_make.Manutenzone_Go(Me)
            Case 132
                funz_make.Manutenzone_End(Me)
            Case 140
                ' The close itself happens on the next timer tick.
                fai_close = 1
            Case 141, 142
                ' 141 reboots and 142 shuts down. The OS lock is undone first with
                ' Close_SbloccaOs.
                Stato_Connessione = If(azione = 141, StatoConn_Enum.Reboot, StatoConn_Enum.Chiusura)
                Close_SbloccaOs()
                WindowsController.ExitWindows(If(azione = 141, RestartOptions.Reboot, RestartOptions.ShutDown), True)
            Case 143
                load_Cancella_History(True)
            Case 150 ' siti di scommesse
                ' The received list is stored, the browser panel replaces the background and the
                ' bet button is enabled.
                var.Scommesse_txt = dati
                Pan_Sfondo.Visible = False
                Pan_WalletGarden.Visible = True
                Btn_Scommetti.Visible = True
                Btn_Scommetti.Enabled = True
                BrowseLink_Bet_Elraren()
            Case 151
                Make_Logout()
            Case 200, 240 ' login accettato
                ' Field order: 0 type id, 1 login type, 2 name, 3 surname, 4 balance, 5 remaining,
                ' 6 security, 7 and 8 software, 9 printer price, 10 on-credit, 11 movement id.
                ' Non-numeric fields read through Val become 0. A login type of 1 turns on the
                ' timer's card-removal logout.
                var.Cliente_TipoId = Val(campi(0))
                var.Cliente_TipoLogin = Val(campi(1))
                var.Cliente_Nome = campi(2)
                var.Cliente_Cognome = campi(3)
                var.Cliente_Saldo = Val(campi(4))
                var.Cliente_Residuo = campi(5)
                var.Cliente_Sicurezza = campi(6)
                var.Cliente_Software_Tipo = campi(7)
                var.Cliente_Software_Txt = campi(8)
                var.prezzo_stampante = campi(9)
                var.Cliente_a_debito = campi(10)
                log_movid = Val(campi(11))
                log_tipoid = var.Cliente_TipoId
                log_tipologin = var.Cliente_TipoLogin
                log_ip = Pc_Ip()
                ' While the state is Navigazione, the tick disconnects as soon as this flag is
                ' False.
                var.client_in_uso = True
                ' A login that came from a prepaid code gets the prepaid message, and any other
                ' login gets the customer message.
                Messaggio = If(cod_prepagata > "", Messaggi_Enum.Navigazione_Prepagata, Messaggi_Enum.Navigazione_Cliente)
                ' reinvia is True when a navigation form already exists.
                Dim reinvia As Boolean = Not IsNothing(Nav01)
                If azione = 200 Then
                    funz_make.Navigazione_Go(Me, reinvia)
                Else
                    funz_make.Navigazione_Go_wifi(Me, reinvia, "ciao")
                End If
                ' load_Printer is called right after the navigation call, so Navigazione_Go and
                ' Navigazione_Go_wifi must leave Nav01 set.
                Nav01.load_Printer()
            Case 201 ' login rifiutato
                ' The server's reason code becomes the displayed message directly.
                Messaggio = Val(campi(0))
                If Messaggio = Messaggi_Enum.Cliente_NoCredito Then
                    FrRic = New Fr_Ricarica
                    FrRic.FrHome = Me
                    FrRic.id_cliente = Val(campi(1))
                    ' With no card text, the recharge form gets "uid", a tab and the typed
                    ' credentials instead.
                    FrRic.txt = If(SmartCard_tx > "", SmartCard_tx, "uid" & vbTab & UidPwd_tx)
                    FrRic.Show()
                ElseIf Messaggio = Messaggi_Enum.Cliente_Nuovo Then
                    ' Invoke runs ViewNewCli on the form's thread and waits for it to return.
                    Me.Invoke(New VisualizzaNuovoCliente(AddressOf ViewNewCli))
                End If
            Case 209 ' saldo [TAB residuo]
                If Not IsNothing(Nav01) Then Nav01.L_Saldo.Text = campi(0)
                ' The remaining value is updated only when a second field is present and not
                ' empty.
                If campi(1) > "" Then
                    var.Cliente_Residuo = campi(1)
                    funz_make.Residuo(Me, 1)
                End If
            Case 215 ' login gettoniera
                var.Gettoniera_TipoId = Val(campi(0))
                var.Gettoniera_TipoLogin = Val(campi(1))
                var.Gettoniera_Nome = campi(2)
                var.Gettoniera_Cognome = campi(3)
                var.Gettoniera_Saldo = Val(campi(4))
                L_Gettoniere_Nome.Text = var.Gettoniera_Nome & " " & var.Gettoniera_Cognome
                ' Credit arrives in cents: 1250 is shown as 12.50, with the separator set by the
                ' current culture.
                L_Gettoniera_Credito.Text = FormatNumber(var.Gettoniera_Saldo / 100, 2)
                Pan_Gettoniera_Login.Visible = False
                L_Gettoniera_No.Visible = False
                Pan_Gettoniera_Credito.Visible = True
            Case 217 ' credito gettoniera
                var.Gettoniera_Saldo = Val(dati)
                L_Gettoniera_Credito.Text = FormatNumber(var.Gettoniera_Saldo / 100, 2)
            Case 219 ' password provvisoria
                Dim pwd As New Fr_Cambia_Pwd
                pwd.Fr_Home = Me
                pwd.ClienteId = var.Cliente_TipoId
                ' ShowDialog blocks this handler until the password form closes. The form sends
                ' the new password back as code 218.
                pwd.ShowDialog()
            Case 161 ' stampanti, una a riga
                ' Without a navigation form, the printer list is ignored.
                If IsNothing(Nav01) Then Exit Sub
                Nav01.Pan_Printer_2.Controls.Clear()
                ' Carriage returns are removed and the text is split on line feeds, so both CRLF
                ' and LF lists work. Blank lines are skipped.
                For Each nome As String In Split(Replace(dati, vbCr, ""), vbLf)
                    If nome.Trim = "" Then Continue For
                    Dim stampante As New uc_printer
                    stampante.pPrinter.DeviceName = nome.Trim
                    stampante.Dock = DockStyle.Top
                    Nav01.Pan_Printer_2.Controls.Add(stampante)
                Next
                ' The extra timer is enabled only after the whole list is built.
                Nav01.timer_extra.Enabled = True
            Case 504
                var.credito_cliente = dati
            Case 507
                var.saldo_prepagata = dati
        End Select
    End Sub

    Public Sub Invia_Dati(ByVal codice As Integer, ByVal dati As String)
        Try
            ' The text is placed in the buffer first, and SendPacket then sends it under the
            ' command code. Any exception is swallowed, so callers get no sign of a failed send.
            SockLib.TextToBuffer(var.tcp_handle, dati)
            SockLib.SendPacket(var.tcp_handle, codice)
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Pub_Pagamenti"

    Private Sub ViewNewCli()
        Dim frm_new As New Fr_Cliente_Tipo
        frm_new.FrHome = Me
        ' The new-customer form opens non-modal and topmost, so it stays above the maximized home
        ' form.
        frm_new.TopMost = True
        frm_new.Show()
    End Sub

#End Region

End Class
