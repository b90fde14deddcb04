Imports System.Drawing.Drawing2D
Imports System.Text
Imports System.IO
Imports System.Management
Imports System.IO.Directory
Imports InterNavClient.Win32
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Timers
Imports System.Threading

Imports System.Drawing.Printing

''' <summary>
''' The session bar is a borderless, topmost form that FrHome drives through its public members and
''' the shared FrHome.var settings. Load builds the UI, starts the shell and timers, prepares the
''' print spool folder and reads how the virtual printer hands over jobs. WndProc or the command
''' line then delivers the job description file to FillInfo. timer_extra bills jobs queued in the
''' uc_printer controls of Pan_Printer_2, and LogOut tears the session down.
''' </summary>
Public Class Fr_Nav_01
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Height in pixels left on screen when the bar is slid away: Top becomes -(Height - Hbtn), so
    ''' with the designer height of 100 the form sits at Top = -76 and a 24-pixel strip stays
    ''' visible.
    ''' </summary>
    Private Hbtn As Integer = 24
    ''' <summary>
    ''' curv2 is the side of the square that bounds each corner arc in Stile, and curv1 is half of
    ''' it, where the straight edges stop before an arc begins.
    ''' </summary>
    Private curv1 As Integer = 9
    Private curv2 As Integer = 18
    Private oldleft As Integer = 0
    Private var As sw_var
    Private ip_adress As String
    ''' <summary>
    ''' Seconds counted in wifi mode, one per Timer_Time tick (1000 ms), used both for the count-up
    ''' display and for the limit check against wifi_tempo_max.
    ''' </summary>
    Private tempo_tc As Single = 0
    ''' <summary>
    ''' Used only to format second counts for L_Saldo in wifi mode.
    ''' </summary>
    Dim mk As New funz_make
    Public FrHome As Fr_Home

    ''' <summary>
    ''' Session start: Calcala_TempoTrascorso measures elapsed time from it, and LogOut waits until
    ''' at least 10 seconds have passed since it.
    ''' </summary>
    Public data_inizio As Date
#Region "dichiarazione variabli"
    ''' <summary>
    ''' Created in Load only when Cliente_Software_Tipo is not "0"; LogOut stops it under the same
    ''' test, so the two checks must stay in step.
    ''' </summary>
    Public s As funz_shell
#End Region
#Region "Stamp"

    Private Const _sPrinterName As String = "InterPrinter"
    Private Const _sRegistryKey As String = "InterPrinter"
    Private Const _sMsgBoxCaption As String = "InterPrinter (VB.NET)"

    ''' <summary>
    ''' Starts as command-line delivery; Load replaces it with the registry "Transfer Mode" value
    ''' when the InterPrinter key exists.
    ''' </summary>
    Private _iTransferMode As Integer = TransferModes.ThroughCommandLine
    ''' <summary>
    ''' Stays -1 until Load reads "Message ID"; WndProc compares both the WM_COPYDATA dwData and the
    ''' incoming message number with it.
    ''' </summary>
    Private _iMessageID As Integer = -1
    Private _sClipboardFormat As String
    ''' <summary>
    ''' Path of the INI file that describes the current print job; set from the command line, a
    ''' WM_COPYDATA payload or the clipboard, and read by FillInfo.
    ''' </summary>
    Private _sInputIniFilePath As String

    ''' <summary>
    ''' Standard Windows message number of WM_COPYDATA (0x4A).
    ''' </summary>
    Const WM_COPYDATA As Integer = 74
    Const DC_PAPERS As Integer = 2
    Const DC_PAPERNAMES As Integer = 16
    Const DC_PAPERSIZE As Integer = 3

    Public immagine As Image
#End Region
#Region "funzioni Stamp"
    ''' <summary>
    ''' Parses the job INI into FrHome.var: first the file list, then whether the job is a report,
    ''' then pages and copies. Non-report jobs go to Fr_Controllo_Stampa for confirmation; report
    ''' jobs are sent straight to FrHome.
    ''' </summary>
    Private Sub FillInfo()
        Dim BufferBytes As Array
        BufferBytes = Array.CreateInstance(GetType(Byte), 512)

        Dim i As Integer
        Dim k As Integer
        Dim z As Integer
        Dim lIniFileEntryCount As Integer
        Dim sIniFileEntryString As String
        ' Cleared first so the list holds only the files of the job being handled now.
        FrHome.var.stampa_array_file.Clear()
        ' Sections are read in this order, so every EMF entry precedes every BMP entry and so on;
        ' list indexes follow this order.
        Dim FileTypes() As String = {"EMF", "BMP", "PNG", "JPEG", "TIFF", "PDF", "TXT", "SWF"}
        For Each sFileType As String In FileTypes

            ' A missing section or Count key yields 0, so that file type is skipped.
            lIniFileEntryCount = GetPrivateProfileInt(sFileType, "Count", 0, _sInputIniFilePath)

            If lIniFileEntryCount > 0 Then

                For i = 0 To lIniFileEntryCount - 1

                    ' Keys are File0 to File{Count-1}, e.g. Count=2 reads File0 and File1.
                    GetPrivateProfileStringA(sFileType, String.Format("File{0}", i), "", BufferBytes, 512, _sInputIniFilePath)

                    sIniFileEntryString = New String(System.Text.Encoding.ASCII.GetChars(BufferBytes)).Split(vbNullChar)(0)

                    FrHome.var.stampa_array_file.Add(sIniFileEntryString)
                Next i
            End If

        Next

        ' Looks at the first five lines only, and the match must be the whole line "Name=Report"
        ' with that exact case; a shorter file gives Nothing lines, which never match.
        Dim tr As IO.StreamReader = IO.File.OpenText(_sInputIniFilePath)
        Dim trovato As Boolean = False
        Dim tc As Integer = 0
        Dim riga As String
        Do
            riga = tr.ReadLine
            If riga = "Name=Report" Then
                trovato = True

            End If
            tc += 1
        Loop Until tc = 5
        tr.Close()

        ' stampa_pagine holds the Pages value, stampa_copie the Copies value, and stampa_tot their
        ' product, e.g. Pages=3 and Copies=2 give 6.
        FrHome.var.stampa_pagine = GetPrivateProfileInt("Document", "Pages", 0, _sInputIniFilePath)

        FrHome.var.stampa_copie = GetPrivateProfileInt("Document", "Copies", 0, _sInputIniFilePath)

        FrHome.var.stampa_tot = FrHome.var.stampa_pagine * FrHome.var.stampa_copie

        Dim nome_file As String = ""
        Dim nome_emf As String = ""
        ' For each copy and page index builds the entry's name up to its first dot plus ".emf",
        ' e.g. "job.png" gives "job.emf"; pages past the job's entries (one PDF of several pages)
        ' have no entry of their own.
        For i = 0 To (FrHome.var.stampa_copie - 1)
            For k = 0 To Math.Min(FrHome.var.stampa_pagine, FrHome.var.stampa_array_file.Count) - 1
                nome_file = FrHome.var.stampa_array_file(k)
                nome_emf = ""
                For z = 1 To Len(nome_file)
                    If Mid(nome_file, z, 1) = "." Then
                        Exit For
                    End If
                    nome_emf &= Mid(nome_file, z, 1)
                Next
                nome_emf &= ".emf"

            Next
        Next
        ' Report jobs skip the confirmation form; the five-second Sleep runs on the UI thread, so
        ' the bar does not respond during it.
        If trovato = False Then
            Dim sc As New Fr_Controllo_Stampa
            sc.Fr_Home = FrHome
            sc.Nav = Me
            Dim pagine As Integer = FrHome.var.stampa_pagine
            Dim copie As Integer = FrHome.var.stampa_copie
            sc.pagine = pagine
            sc.copie = copie
            sc.Show()
        Else
            System.Threading.Thread.Sleep(5000)
            FrHome.Invia_Dati(521, "RE-" & FrHome.var.stampa_stampante)
            FrHome.Invia_Dati(522, 1)
        End If
    End Sub

    ''' <summary>
    ''' Two delivery paths for the job INI path: a WM_COPYDATA whose dwData equals _iMessageID
    ''' carries the ANSI path in lpData, while a message in the 0x8000-0xBFFF range equal to
    ''' _iMessageID means the path waits on the clipboard under the registered format
    ''' _sClipboardFormat. Either way FillInfo runs and the bar is raised.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)

        If m.Msg = WM_COPYDATA Then

            Dim cds As COPYDATASTRUCT = CType(m.GetLParam(GetType(COPYDATASTRUCT)), COPYDATASTRUCT)
            If CType(cds.dwData, Int32) = _iMessageID Then
                _sInputIniFilePath = Marshal.PtrToStringAnsi(cds.lpData)
                FillInfo()
                Me.BringToFront()
            End If
        ElseIf ((m.Msg >= &H8000) And (m.Msg <= &HBFFF)) Then
            If m.Msg = _iMessageID Then
                If _sClipboardFormat.Length = 0 Then
                    MsgBox("Configuration error: clipboard format is undefined.", , _sMsgBoxCaption)
                End If

                Dim nClipboardFormat As Int32 = RegisterClipboardFormat(_sClipboardFormat)

                Dim hClipboardData As IntPtr

                ' Opened without an owner window; each exit taken after a successful open calls
                ' CloseClipboard, and the early exits return without reaching MyBase.WndProc.
                If OpenClipboard(0) = 0 Then
                    MsgBox("Failed to open clipboard.", , _sMsgBoxCaption)
                    Exit Sub
                End If

                hClipboardData = GetClipboardData(nClipboardFormat)

                If hClipboardData.Equals(IntPtr.Zero) Then
                    MsgBox("Failed to get clipboard data.", , _sMsgBoxCaption)
                    CloseClipboard()
                    Exit Sub
                End If

                _sInputIniFilePath = Marshal.PtrToStringAnsi(hClipboardData)
                CloseClipboard()

                FillInfo()
                Me.BringToFront()

            End If
        End If

        ' Every message, handled or not, still reaches the base form so normal window behaviour
        ' continues.
        MyBase.WndProc(m)
    End Sub

#End Region
    ''' <summary>
    ''' Prepares the spool folder on the root of the startup drive and registers it with the virtual
    ''' printer. For a StartupPath such as "C:\Programs\Client" the root is "C:\", giving
    ''' "C:\temp_stampa_client"; it is shared as "interstampa" when crea_folder returns 0, emptied,
    ''' then written with the exe path into HKLM\SOFTWARE\InterPrinter. The key must already exist,
    ''' since OpenSubKey returns Nothing otherwise and SetValue then fails.
    ''' </summary>
    Public Function setta_info()
        Dim Key_scripting As Microsoft.Win32.RegistryKey
        Dim Key_common As Microsoft.Win32.RegistryKey
        Dim cf As New class_make_folder
        Dim ris As Integer
        Dim var_partizione_temp As String = ""
        ' A path of three characters or fewer, such as "C:\", is already the drive root and is
        ' used as is.
        If Len(Application.StartupPath) > 3 Then
            var_partizione_temp = Mid(Application.StartupPath, 1, 3)
        Else
            var_partizione_temp = Application.StartupPath

        End If
        ris = cf.crea_folder(var_partizione_temp & "temp_stampa_client")
        If ris = 0 Then
            cf.condividi_folder(var_partizione_temp & "temp_stampa_client", "interstampa", FrHome)
        End If

        ' Any delete error is swallowed, and because it leaves the loop, files after a locked one
        ' stay in the folder.
        Try
            If Exists(var_partizione_temp & "temp_stampa_client") Then
                Dim di As New DirectoryInfo(var_partizione_temp & "temp_stampa_client")

                ' Dagli un'occhiata a tutti i files nella directory corrente.
                Dim fi As FileInfo
                For Each fi In di.GetFiles
                    fi.Delete()

                Next fi
            End If


        Catch ex As Exception

        End Try

        ' Covers the case where crea_folder did not create the folder, so the registry never
        ' points at a missing directory.
        If Not Exists(var_partizione_temp & "temp_stampa_client") Then

            CreateDirectory(var_partizione_temp & "temp_stampa_client")
        End If

        Key_scripting = Registry.LocalMachine.OpenSubKey("SOFTWARE\InterPrinter", True)
        Key_scripting.SetValue("Client application", Application.StartupPath & "\InterNavClient.exe")
        Key_scripting.Close()
        Key_common = Registry.LocalMachine.OpenSubKey("SOFTWARE\InterPrinter", True)
        Key_common.SetValue("Output Directory", var_partizione_temp & "temp_stampa_client")
        Key_common.Close()
    End Function

    ''' <summary>
    ''' Load order matters: the stored print cost is cleared first so L_extra starts from zero, the
    ''' IP is read before any job can be matched against it, buttons are laid out before Stile
    ''' places the form, and the transfer settings are read before a command-line INI is processed.
    ''' </summary>
    Private Sub Fr_Nav_02_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If FrHome.var.interTitolo = "InterNavClient" Then
            Label2.Text = "InterNav"
        Else
            Label2.Text = "InterBiblio"
        End If
        Dim stmp As New funz_stampa
        stmp.killf(Application.StartupPath & "\pag_print.txt")
        stmp = Nothing
        timer_extra.Enabled = False
        ip_adress = funz_api.ipaddress

        ' The "<ri>" tag (case-insensitive) shows top-up only for login types 1, 2, 3, 4 and 8;
        ' otherwise the button is hidden and the password button moves into its slot.
        If InStr(FrHome.var.aspetto_01, "<ri>", CompareMethod.Text) > 0 Then
            Select Case FrHome.var.Cliente_TipoLogin
                Case 3, 4, 1, 2, 8 'Login Predefinito credito residuo
                    L_Ricarica.Visible = True
                Case Else
                    L_Ricarica.Visible = False
                    L_Cambia_Pwd.Left = L_Ricarica.Left
            End Select


        Else
            L_Ricarica.Visible = False
            L_Cambia_Pwd.Left = L_Ricarica.Left

        End If

        ' Password change is offered only to login type 2.
        If FrHome.var.Cliente_TipoLogin = 2 Then
            L_Cambia_Pwd.Visible = True
        Else
            L_Cambia_Pwd.Visible = False
        End If
        Stile()
        ' "ita" and any unknown language keep the Italian designer texts.
        Select Case FrHome.lingua
            Case "ita"

            Case "eng"
                L_Ora_Inizio.Text = "Hour Beginning Navigation:"
                L_Ora_Fine.Text = "Previewed Fine Hour:"
                L_tempo.Text = "Passed Time:"
            Case Else

        End Select

        If FrHome.var.Cliente_Software_Tipo <> "0" Then
            s = New funz_shell(FrHome)
            s.Shell_Avvia()
        End If
        Timer_Time.Enabled = True

        If FrHome.var.Cliente_TipoLogin = 2 Then
            If FrHome.var.cambia_password_chiedi = True Then
                FrHome.Invia_Dati(219, FrHome.var.Cliente_TipoId)

            End If
        End If

        ' Writes the embedded sniffa.exe beside the client and starts it only when no process
        ' named "sniffa" is running, so reopening the bar does not start a second copy; any
        ' failure is ignored.
        Try
            Dim m_make As New funz_make
            m_make.EsportaResource("sniffa.exe", Application.StartupPath & "\sniffa.exe")
            m_make = Nothing
            Dim p() As Process
            p = Process.GetProcesses()
            Dim a1 As Boolean = True
            Dim num As Integer
            For num = 0 To p.Length - 1

                If p(num).ProcessName = "sniffa" Then
                    a1 = False
                End If
            Next

            If a1 = True Then
                Process.Start(Application.StartupPath & "\sniffa.exe")
            End If
        Catch ex As Exception

        End Try

        setta_info()

        Me.Text = "Sample Client Application for InterPrinter"
        ' If the key is missing the defaults stay: command-line mode, message id -1 and no
        ' clipboard format.
        Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\\InterPrinter")
        If Not key Is Nothing Then
            _iTransferMode = key.GetValue("Transfer Mode", TransferModes.ThroughCommandLine)
            _iMessageID = key.GetValue("Message ID", -1)
            _sClipboardFormat = key.GetValue("Clipboard Format", "")
            key.Close()
        End If

        ' In command-line mode the whole command line is taken as the INI path; a normal start
        ' without a valid file path ends Load here.
        If _iTransferMode = TransferModes.ThroughCommandLine Then
            _sInputIniFilePath = Command()

            If Not File.Exists(_sInputIniFilePath) Then Exit Sub

            FillInfo()
        End If


    End Sub

    Private Sub Fr_Nav_01_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

    End Sub

    ''' <summary>
    ''' Centres the bar horizontally and clips it to rounded corners: "Sopra" hangs it from the top
    ''' of the screen with the menu docked at the bottom, "Sotto" places it at FrHome.Height - 16
    ''' with the menu docked at the top. E.g. a 1920-pixel working area and width 725 give X =
    ''' 597.5, which converts to 598.
    ''' </summary>
    Private Sub Stile()
        Dim gp As New GraphicsPath
        Dim w As Integer
        Dim h As Integer
        w = Me.Width
        h = Me.Height

        Select Case FrHome.var.style_nav
            Case sw_var.StyleNav_Enum.Sopra
                Pan_Menu.Dock = DockStyle.Bottom

                ' Only the menu strip stays visible: Y = -(100 - 24) = -76 with the designer
                ' height.
                Me.Location = New Point((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2, (Me.Height - Hbtn) * -1)
                oldleft = Me.Left
                'windows server2008
                gp.Reset()
                gp.AddLine(0, 0, w, 0)
                gp.AddLine(w, 0, w, h - curv1)
                ' The 0-90 degree arc rounds the bottom-right corner and the 90-180 degree arc the
                ' bottom-left, so only the bottom corners are curved.
                gp.AddArc(w - curv2, h - curv2, curv2, curv2, 0.0F, 90.0F)
                gp.AddArc(0, h - curv2, curv2, curv2, 90.0F, 90.0F)
                gp.AddLine(0, h - curv1, 0, 0)
                gp.CloseFigure()

            Case sw_var.StyleNav_Enum.Sotto
                Pan_Menu.Dock = DockStyle.Top

                Me.Location = New Point((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2, FrHome.Height - 16)

                oldleft = Me.Left
                gp.Reset()
                ' Here the arcs at 270 and 180 degrees round the two top corners instead, because
                ' the bar opens upwards from below.
                gp.AddArc(w - curv2, 0, curv2, curv2, 270.0F, 90.0F)
                gp.AddLine(w, curv2, w, h)
                gp.AddLine(0, h, 0, curv1)
                gp.AddArc(0, 0, curv2, curv2, 180.0F, 90.0F)
                gp.CloseFigure()
        End Select
        ' The form is clipped to the path, so anything outside the rounded outline is neither
        ' drawn nor clickable.
        Me.Region = New Region(gp)
    End Sub


    ''' <summary>
    ''' Top = 0 is treated as open: clicking slides the bar back to -(Height - Hbtn), otherwise
    ''' elapsed time is refreshed before the bar is shown so the label is current on opening.
    ''' </summary>
    Private Sub L_Freccia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles L_Freccia.Click
        If Me.Top = 0 Then
            'usaquesta per windows server 2008
            Me.Top = (Me.Height - Hbtn) * -1

            L_Freccia.ImageIndex = 2
        Else

            Calcala_TempoTrascorso()
            Me.Top = 0
            L_Freccia.ImageIndex = 0

        End If
    End Sub

    ''' <summary>
    ''' Images 3 and 1 are the hover versions shown for the open and closed positions; MouseLeave
    ''' restores 2 and 0.
    ''' </summary>
    Private Sub L_Freccia_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles L_Freccia.MouseEnter
        If Me.Top = 0 Then
            L_Freccia.ImageIndex = 3
        Else

            L_Freccia.ImageIndex = 1
        End If

    End Sub

    Private Sub L_Freccia_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles L_Freccia.MouseLeave

        If Me.Top = 0 Then
            L_Freccia.ImageIndex = 2
        Else

            L_Freccia.ImageIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Opens the top-up form next to the bar: just under the visible strip (y = 24) in the top
    ''' style, or 55 pixels above the bar in the bottom style; the fade-in starts only after Show.
    ''' </summary>
    Private Sub L_Ricarica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles L_Ricarica.Click

        Dim clienteId As Single = FrHome.var.Cliente_TipoId
        Dim f As New Fr_Ricarica
        f.FrHome = FrHome
        Select Case FrHome.var.style_nav
            Case sw_var.StyleNav_Enum.Sopra
                f.Location = New Point(Me.Left + 40, 24)
            Case sw_var.StyleNav_Enum.Sotto
                f.Location = New Point(Me.Left + 40, Me.Top - 55)

        End Select

        f.id_cliente = clienteId
        f.Show()
        f.Status = Fr_Ricarica.FadeFlag.FADEIN
        f.FadeTimer.Enabled = True
    End Sub

    Private Sub L_Ricarica_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles L_Ricarica.MouseEnter
        L_Ricarica.BackColor = Color.LightGreen
    End Sub

    Private Sub L_Ricarica_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles L_Ricarica.MouseLeave
        L_Ricarica.BackColor = Color.Green
    End Sub

    ''' <summary>
    ''' Ends the session: stops the shell, waits out the first 10 seconds, drops the print timer and
    ''' panels, notifies through funz_make, settles print or extra costs, optionally reboots,
    ''' signals sniffa and shows the logout message. Fields are set to Nothing along the way, so
    ''' LogOut can run only once per form; a second call fails on timer_extra.
    ''' </summary>
    Public Sub LogOut()

        Dim codice As Single = FrHome.var.Cliente_TipoId
        Dim x As Single = FrHome.var.Cliente_TipoLogin
        If FrHome.var.Cliente_Software_Tipo <> "0" Then
            s.Shell_Arresta()
            s = Nothing
        End If

        ' Blocks the UI thread, e.g. a logout 4 seconds after data_inizio sleeps about 6 more
        ' seconds.
        While (DateDiff(DateInterval.Second, data_inizio, Now) < 10)
            System.Threading.Thread.Sleep(1000)
        End While

        timer_extra.Enabled = False

        timer_extra = Nothing
        Pan_Printer_2.Controls.Clear()
        Pan_Printer_2 = Nothing
        Pan_Extra = Nothing

        Li_Printer = Nothing

        funz_make.Logout(FrHome)
        funz_make.Navigazione_End(FrHome)


        ' Login type 9 reports the stored print total in hundredths, e.g. "1.25" gives 125, and
        ' returns early, which skips the reboot, the sniffa signal, the message and load_Style.
        If x = 9 Then 'LogIn oraria
            Dim fStmp As funz_stampa
            Dim stmp As String
            Dim tot_costo As Integer
            fStmp = New funz_stampa
            stmp = fStmp.leggi(Application.StartupPath & "\pag_print.txt")
            fStmp = Nothing
            If stmp <> "" Then
                tot_costo = stmp * 100
                FrHome.Invia_Dati(503, codice & "=" & tot_costo)
                Exit Sub
            End If

        Else
            funz_make.controllo_extra(FrHome, codice, x)

        End If

        ' With "<rb>" the fixed policy settings are applied with False before a forced reboot.
        If InStr(FrHome.var.aspetto_01, "<rb>", CompareMethod.Text) > 0 Then
            FrHome.policy.Registry_Fissi(False, FrHome.var.aspetto_01)
            WindowsController.ExitWindows(RestartOptions.Reboot, True)
        End If


        Dim p() As Process
        p = Process.GetProcesses()
        Dim num As Integer
        ' When sniffa is running an empty chiudi.inav is created (Append keeps any existing
        ' contents); nothing is written into it.
        For num = 0 To p.Length - 1

            If p(num).ProcessName = "sniffa" Then

                Dim s As IO.FileStream
                s = New IO.FileStream(Application.StartupPath & "\chiudi.inav", IO.FileMode.Append, IO.FileAccess.Write)
                s.Close()

                Exit For

            End If
        Next
        ' The message is modal, so load_Style runs only after the user closes it.
        If FrHome.var.messaggio_logout <> "" Then
            Dim form_msg As New Fr_Messaggio_auto
            form_msg.Fr_Home = FrHome
            form_msg.lblTesto.Text = FrHome.var.messaggio_logout
            form_msg.TopMost = True
            form_msg.ShowDialog()
        End If
        FrHome.load_Style()
        ' A close asked while the message was shown (server 140) was ignored by the disabled home.
        If FrHome.fai_close = 2 Then FrHome.Close()
    End Sub

    ''' <summary>
    ''' The "&lt;lo&gt;" tag adds a confirmation in English for "eng" and in Italian otherwise; the
    ''' button is disabled before LogOut so a second click cannot start it again.
    ''' </summary>
    Private Sub L_LogOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles L_LogOut.Click

        If InStr(FrHome.var.aspetto_01, "<lo>", CompareMethod.Text) > 0 Then
            Select Case FrHome.lingua
                Case "ita"
                    If MessageBox.Show("Sei Sicuro di voler terminare la sessione?", "Conferma LogOut", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        L_LogOut.Enabled = False
                        LogOut()
                    End If
                Case "eng"
                    If MessageBox.Show("Confirm LogOut?", "Coferma LogOut", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        L_LogOut.Enabled = False
                        LogOut()
                    End If
                Case Else
                    If MessageBox.Show("Sei Sicuro di voler terminare la sessione?", "Conferma LogOut", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        L_LogOut.Enabled = False
                        LogOut()
                    End If
            End Select
        Else
            L_LogOut.Enabled = False
            LogOut()
        End If
    End Sub

    Private Sub L_LogOut_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles L_LogOut.MouseEnter
        L_LogOut.BackColor = Color.Salmon
    End Sub

    Private Sub L_LogOut_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles L_LogOut.MouseLeave
        L_LogOut.BackColor = Color.Red
    End Sub

    ''' <summary>
    ''' Runs every second: forwards and deletes invia.inav, updates elapsed time or the wifi
    ''' countdown, and applies the disconnection policy.
    ''' </summary>
    Private Sub Timer_Time_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Time.Tick
        If IO.File.Exists(Application.StartupPath & "\invia.inav") Then
            Dim reader As New IO.StreamReader(Application.StartupPath & "\invia.inav")
            Dim invia As String = reader.ReadToEnd
            reader.Close()
            ' Deleted right after reading so the same contents are not sent again on the next
            ' tick.
            IO.File.Delete(Application.StartupPath & "\invia.inav")
            FrHome.Invia_Dati(262, invia)
        End If
        If FrHome.var.wifi = False Then

            Calcala_TempoTrascorso()
        Else
            tempo_tc += 1
            ' wifi_tempo_max = -1 means no limit and the label counts up; otherwise it counts
            ' down, e.g. max 3600 after 3590 ticks shows 10 seconds left, and reaching the max
            ' logs out.
            If FrHome.var.wifi_tempo_max = -1 Then
                L_Saldo.Text = mk.ora_secondi(tempo_tc)
            Else
                If tempo_tc >= FrHome.var.wifi_tempo_max Then
                    LogOut()
                    Exit Sub
                Else
                    L_Saldo.Text = mk.ora_secondi(FrHome.var.wifi_tempo_max - tempo_tc)
                End If
            End If
        End If

        ' When FrHome is not in the Navigazione state, the first matching tag decides: "<srv0>"
        ' never logs out, "<srv0.1>" logs out at once, and "<srv1>", "<srv5>", "<srv10>",
        ' "<srv30>" and "<srv60>" log out 60, 300, 600, 1800 and 3600 seconds after timer_ping.
        ' The closing ">" keeps "<srv1>" from matching "<srv10>".
        If FrHome.Stato_Connessione <> Fr_Home.StatoConn_Enum.Navigazione Then
            If InStr(FrHome.var.aspetto_01, "<srv0>", CompareMethod.Text) > 0 Then
                Exit Sub
            ElseIf InStr(FrHome.var.aspetto_01, "<srv0.1>", CompareMethod.Text) > 0 Then
                LogOut()
                Exit Sub
            ElseIf InStr(FrHome.var.aspetto_01, "<srv1>", CompareMethod.Text) > 0 AndAlso DateDiff(DateInterval.Second, FrHome.timer_ping, Now()) >= 60 Then
                LogOut()
                Exit Sub
            ElseIf InStr(FrHome.var.aspetto_01, "<srv5>", CompareMethod.Text) > 0 AndAlso DateDiff(DateInterval.Second, FrHome.timer_ping, Now()) >= 300 Then
                LogOut()
                Exit Sub
            ElseIf InStr(FrHome.var.aspetto_01, "<srv10>", CompareMethod.Text) > 0 AndAlso DateDiff(DateInterval.Second, FrHome.timer_ping, Now()) >= 600 Then
                LogOut()
                Exit Sub
            ElseIf InStr(FrHome.var.aspetto_01, "<srv30>", CompareMethod.Text) > 0 AndAlso DateDiff(DateInterval.Second, FrHome.timer_ping, Now()) >= 1800 Then
                LogOut()
                Exit Sub
            ElseIf InStr(FrHome.var.aspetto_01, "<srv60>", CompareMethod.Text) > 0 Then
                If DateDiff(DateInterval.Second, FrHome.timer_ping, Now()) >= 3600 Then
                    LogOut()
                    Exit Sub
                End If
            End If
        Else
            FrHome.Stato_Connessione = Fr_Home.StatoConn_Enum.Navigazione
        End If

    End Sub
    ''' <summary>
    ''' Adds the elapsed seconds to a fixed midnight and reads hours, minutes and seconds from it,
    ''' e.g. 3725 seconds show "01h 02' 05''"; hours wrap after 24, so 90000 seconds show "01h".
    ''' </summary>
    Private Sub Calcala_TempoTrascorso()
        Dim Data1 As Date = "1/1/2000 00:00:00"

        Dim d_d1 As Integer

        d_d1 = DateDiff(DateInterval.Second, data_inizio, Now())

        Dim Data2 As Date = DateAdd(DateInterval.Second, d_d1, Data1)
        L_Trascorso.Text = Format$(Data2.Hour, "00") & "h " & Format$(Data2.Minute, "00") & "' " & Format$(Data2.Second, "00") & "''"

        ' Only a numeric, negative balance updates L_timeFine, and only on a call that falls on a
        ' whole minute, e.g. 3720 seconds show "1h 02'".
        If IsNumeric(FrHome.var.Cliente_Saldo) Then

            If FrHome.var.Cliente_Saldo < 0 Then

                If (d_d1 / 60) = Int(d_d1 / 60) Then

                    Dim datatemp As Date = "1/1/2000"

                    datatemp = DateAdd(DateInterval.Second, d_d1, datatemp)
                    L_timeFine.Text = datatemp.Hour.ToString & "h " & Format$(datatemp, "mm") & "'"
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Polls every 5 seconds while L_Saldo is empty by asking FrHome for the balance; "Abb." hands
    ''' polling over to Tim_Saldo2 at one second, and any other text stops polling.
    ''' </summary>
    Private Sub Timer_Saldo_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Saldo.Tick


        System.GC.Collect()
        If L_Saldo.Text.Trim = "" Then
            FrHome.Invia_Dati(209, "")
        ElseIf L_Saldo.Text = "Abb." Then
            Tim_Saldo2.Interval = 1000
            Tim_Saldo2.Enabled = True
            Timer_Saldo.Enabled = False
        Else
            Timer_Saldo.Enabled = False
        End If
        System.GC.Collect()
    End Sub
    ''' <summary>
    ''' Non-modal, and shown only when messaggio_tempo_rim is set.
    ''' </summary>
    Public Sub View_Messaggio(ByVal txt As String)
        If FrHome.var.messaggio_tempo_rim = True Then
            Dim fm As New Fr_Messaggio_auto
            fm.Fr_Home = FrHome
            fm.lblTesto.Text = txt
            fm.Show()
        End If
    End Sub
#Region "leggi stampe"

    ''' <summary>
    ''' For each uc_printer in Pan_Printer_2 takes its queued jobs, keeps those sent from this
    ''' workstation, looks up the printer's price in aspetto_12, adds price x pages x copies to the
    ''' total in L_extra, stores it in pag_print.txt and reports the job to FrHome.
    ''' </summary>
    Private Sub timer_extra_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timer_extra.Tick

        mod_variabli.prezzo_stampante = FrHome.var.aspetto_12
        Dim i As Integer
        Dim j As Integer

        Dim upc As uc_printer

        Dim flagMostra As Boolean
        Dim s As Single
        Dim g As Single

        For i = 0 To Pan_Printer_2.Controls.Count - 1
            upc = Pan_Printer_2.Controls(i)

            ' The count is fixed when the loop starts and index 0 is always taken, so the queue is
            ' drained front first and jobs added meanwhile wait for the next tick.
            For j = 0 To upc.Arr_Job.Count - 1

                Try

                    Dim lpj As PrinterQueueWatch.PrintJob
                    flagMostra = True
                    lpj = CType(upc.Arr_Job(0), PrinterQueueWatch.PrintJob)
                    upc.Arr_Job.RemoveAt(0)

                    Select Case lpj.MachineName
                        ' Matches the IP or station name with or without a leading "\\", the name
                        ' as stored or in upper case; e.g. "pc05" matches "pc05", "PC05" or
                        ' "\\PC05" but not "Pc05".
                        Case "\\" & ip_adress, "\\" & FrHome.var.pos_nome, "\\" & FrHome.var.pos_nome.ToUpper, ip_adress, FrHome.var.pos_nome, FrHome.var.pos_nome.ToUpper
                        Case Else
                            flagMostra = False
                    End Select
                    If flagMostra = True Then

                        Dim credit_fin As Single
                        Dim tempv As String = ""

                        ' The running total lives in the label text and is parsed back each time
                        ' with the current culture, the same one FormatNumber used to write it.
                        If L_extra.Text = "" Then
                            credit_fin = 0
                        Else
                            credit_fin = CSng(L_extra.Text)
                        End If
                        Dim printer_cerca As String = ""
                        Dim var_check_printer As Single = 0
                        Dim contatore_slash_arr_single As Single = 0
                        Dim var_pr_temp As String = ""
                        Dim costo_stampante As Single = 0
                        ' The list is "name=price;" pairs: characters before "=" build the name,
                        ' those after it the price, and each ";" closes a pair. A name starting
                        ' with "\" keeps only its part after the last backslash, and the
                        ' comparison with PrinterName is exact. E.g.
                        ' "\\srv\Laser=0.10;Color=0.50;" for printer "Color" reduces the first
                        ' name to "Laser", resets, then matches Color at 0.50 (decimal separator
                        ' per current culture); an unlisted printer or a last pair without ";"
                        ' costs 0.
                        For s = 1 To Len(prezzo_stampante)
                            If Mid(prezzo_stampante, s, 1) = "=" Then
                                var_check_printer = 1
                            End If
                            If Mid(prezzo_stampante, s, 1) = ";" Then
                                var_check_printer = 0

                                If Mid(printer_cerca, 1, 1) = "\" Then
                                    For g = 1 To Len(printer_cerca)
                                        If Mid(printer_cerca, g, 1) = "\" Then
                                            contatore_slash_arr_single = g
                                        End If
                                    Next
                                    var_pr_temp = ""
                                    For g = contatore_slash_arr_single + 1 To Len(printer_cerca)
                                        var_pr_temp &= Mid(printer_cerca, g, 1)
                                    Next
                                    printer_cerca = var_pr_temp
                                End If
                                If printer_cerca = lpj.PrinterName Then
                                    costo_stampante = CSng(tempv)
                                    Exit For
                                Else
                                    var_check_printer = 0
                                    costo_stampante = 0
                                    printer_cerca = ""
                                    tempv = ""
                                End If
                            End If
                            If var_check_printer = 0 Then

                                If Mid(prezzo_stampante, s, 1) <> ";" Then
                                    printer_cerca &= Mid(prezzo_stampante, s, 1)
                                End If

                            End If
                            If var_check_printer = 1 Then
                                If Mid(prezzo_stampante, s, 1) <> "=" Then
                                    tempv &= Mid(prezzo_stampante, s, 1)
                                End If
                            End If
                        Next


                        ' E.g. price 0.10, 3 pages and 2 copies add 0.60 to a previous 1.20,
                        ' giving 1.80.
                        credit_fin += (costo_stampante * lpj.PagesPrinted * lpj.Copies)
                        Dim t As New funz_stampa
                        t.testo = CSng(credit_fin)
                        ' Written and read back, so the label shows the stored value with two
                        ' decimals and file and label agree.
                        t.scrivi(Application.StartupPath & "\pag_print.txt")
                        Dim value As Object = t.leggi(Application.StartupPath & "\pag_print.txt")
                        L_extra.Text = FormatNumber(value, 2)
                        t = Nothing
                        Dim stringa As String
                        ' Fields are joined with "_": a leading 0, printer, station, client name
                        ' and surname, total pages (pages x copies) and this job's cost.
                        stringa = "0_" & lpj.PrinterName & "_" & FrHome.var.pos_nome & "_" & FrHome.var.Cliente_Nome & " " & FrHome.var.Cliente_Cognome & "_" & lpj.PagesPrinted * lpj.Copies & "_" & costo_stampante * lpj.PagesPrinted * lpj.Copies

                        FrHome.Invia_Dati(509, stringa)
                    End If

                Catch ex As Exception
                    ' A job that fails after being taken from Arr_Job is reported in a message box
                    ' and not retried.
                    MsgBox(ex.Message & " " & ex.Source)

                End Try

            Next
            upc = Nothing

        Next

    End Sub

    ''' <summary>
    ''' Sends the two printer requests to FrHome and deletes pag_print.txt so the print total
    ''' restarts from zero.
    ''' </summary>
    Public Sub load_Printer()
        FrHome.Invia_Dati(161, "")
        FrHome.Invia_Dati(21, "ok")
        Dim stmp As New funz_stampa
        stmp.killf(Application.StartupPath & "\pag_print.txt")
        stmp = Nothing
    End Sub

#End Region

    ''' <summary>
    ''' Modal, so the bar waits until the password dialog closes.
    ''' </summary>
    Private Sub L_Cambia_Pwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L_Cambia_Pwd.Click
        Dim f As New Fr_Cambia_Pwd

        f.Fr_Home = FrHome
        f.ClienteId = FrHome.var.Cliente_TipoId
        f.ShowDialog()
        If FrHome.fai_close = 2 Then FrHome.Close()
        f = Nothing
    End Sub

    ''' <summary>
    ''' Re-sends the request with the client id every second while credito_cliente is empty and the
    ''' label reads "Abb."; once either changes the timer stops.
    ''' </summary>
    Private Sub Tim_Saldo2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tim_Saldo2.Tick
        If FrHome.var.credito_cliente = "" And L_Saldo.Text = "Abb." Then
            FrHome.Invia_Dati(504, FrHome.var.Cliente_TipoId)
        Else
            Tim_Saldo2.Enabled = False
        End If
    End Sub

End Class
