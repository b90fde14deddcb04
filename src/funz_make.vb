Public Class funz_make

#Region "Variabili"


#End Region

#Region "Estrapola Risorse"
    ''' <summary>
    ''' Copies the embedded resource named "&lt;assembly name&gt;.&lt;pResourceID&gt;" byte for byte
    ''' into pNewFileName and returns the text "ok" once the copy ends; the resource must exist
    ''' under exactly that dotted name.
    ''' </summary>
    Public Function EsportaResource(ByVal pResourceID As String, ByVal pNewFileName As String)
        Dim assemblyName As String = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name.ToString()
        ' Any earlier file at the target path is removed first, so the output holds only the
        ' resource's bytes.
        If System.IO.File.Exists(pNewFileName) Then System.IO.File.Delete(pNewFileName)

        Dim BinaryData() As Byte
        Dim S As System.IO.Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(assemblyName & "." & pResourceID)
        Dim FS As New System.IO.FileStream(pNewFileName, System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.Write)

        ' A 32768-byte buffer is reused on each pass; only the BytesRead bytes of each read are
        ' written, so the last short read adds no stray bytes.
        BinaryData = New Byte(((32768) - 1)) {}
        Do
            Dim BytesRead As Integer = S.Read(BinaryData, 0, BinaryData.Length)
            If BytesRead <= 0 Then
                Exit Do
            End If
            FS.Write(BinaryData, 0, BytesRead)
        Loop

        FS.Close()
        S.Close()
        Return "ok"
    End Function
#End Region

#Region "orario"
    ''' <summary>
    ''' Formats a count of seconds as "HH:MM:SS", e.g. 3725 gives ore 1, minuti (3725-3600)\60 = 2,
    ''' secondi 5, so "01:02:05".
    ''' </summary>
    Function ora_secondi(ByVal secondil As Single) As String
        ' The Single goes through Val and into a Long, so any fraction is rounded to whole seconds
        ' before the split.
        Dim secondi As Long = Val(secondil)
        Dim ore As Long
        Dim minuti As Long
        ore = secondi \ 3600
        minuti = (secondi - (ore * 3600)) \ 60
        secondi = secondi Mod 60

        Dim i As String

        ' Each part below 10 gets a leading zero; hours of 100 or more print in full, e.g. 360000
        ' seconds gives "100:00:00".
        If ore >= 0 And ore <= 9 Then
            i = "0" & CStr(ore) & ":"
        Else
            i = CStr(ore) & ":"
        End If

        If minuti >= 0 And minuti <= 9 Then
            i = i & "0" & CStr(minuti) & ":"
        Else
            i = i & CStr(minuti) & ":"
        End If

        If secondi >= 0 And secondi <= 9 Then
            i = i & "0" & CStr(secondi)
        Else
            i = i & CStr(secondi)
        End If

        Return i

    End Function
#End Region

#Region "controllo extra"
    Public Shared Sub controllo_extra(ByVal fr As Fr_Home, ByVal id_cliente As Single, ByVal tipo_login As Single)
        ' The extras of the session (pag_print.txt, written by the print billing) are paid in
        ' Fr_stampa; nothing to pay when the file is absent or 0.
        Dim stmp As New funz_stampa
        Dim debito As String = stmp.leggi(Application.StartupPath & "\pag_print.txt")
        If debito = "" OrElse CDbl(debito) = 0 Then Exit Sub
        Dim frm As New Fr_stampa
        frm.FrHome = fr
        frm.id_cliente = id_cliente
        frm.tipo_login = tipo_login
        frm.debito = debito
        frm.Show()
    End Sub
#End Region

#Region "Logout"
    ''' <summary>
    ''' Clears every customer field held in Fr.var, so the station no longer carries the last
    ''' customer's name, balance, security profile or printer price.
    ''' </summary>
    Public Shared Sub Logout(ByVal Fr As Fr_Home)
        Fr.var.wifi = False
        Fr.var.Cliente_TipoId = 0
        Fr.var.Cliente_TipoLogin = 0
        Fr.var.Cliente_Cognome = ""
        Fr.var.Cliente_Nome = ""
        Fr.var.Cliente_Saldo = 0
        Fr.var.Cliente_Residuo = ""
        Fr.var.Cliente_Sicurezza = ""
        Fr.var.Cliente_Software_Tipo = ""
        Fr.var.Cliente_Software_Txt = ""
        Fr.var.prezzo_stampante = ""
        Fr.var.Cliente_a_debito = ""
        ' Only a browsing state drops back to Connesso; any other connection state is kept as it
        ' is.
        If Fr.Stato_Connessione = Fr_Home.StatoConn_Enum.Navigazione Then
            Fr.Stato_Connessione = Fr_Home.StatoConn_Enum.Connesso
        End If
        ' Any exception raised while the message is set is swallowed, so Logout always returns.
        Try
            Fr.Messaggio = Fr_Home.Messaggi_Enum.Postazione_Libera
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Navigazione"
    ''' <summary>
    ''' Starts a browsing session: takes a desktop snapshot, tells the server with code 250, applies
    ''' the customer's policies and shows the Nav01 session window. With reinvia True only the
    ''' server notice and the window steps run again.
    ''' </summary>
    Public Shared Sub Navigazione_Go(ByVal Fr As Fr_Home, ByVal reinvia As Boolean)
        Fr.Stato_Connessione = Fr_Home.StatoConn_Enum.Navigazione

        If Not reinvia Then
            ' Desktop file names and folder full paths are recorded here; Navigazione_End deletes
            ' anything on the desktop that is not in these lists.
            Fr.Desktop_File.Clear()
            Dim dir_Desktop As IO.DirectoryInfo = New IO.DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
            For Each file As IO.FileInfo In dir_Desktop.GetFiles("*.*")
                Fr.Desktop_File.Add(file.Name)
            Next
            Fr.Desktop_Dir.Clear()
            For Each dir As IO.DirectoryInfo In dir_Desktop.GetDirectories("*")
                Fr.Desktop_Dir.Add(dir.FullName)
            Next
            If Not Fr.isTest Then
                ' For login type 10 the customer's surname is appended to the greeting text sent
                ' with code 250.
                If Fr.var.Cliente_TipoLogin = 10 Then
                    Fr.Invia_Dati(250, "ciao" & Fr.var.Cliente_Cognome)
                Else
                    Fr.Invia_Dati(250, "ciao")
                End If

                ' The process closing and registry policies are skipped in test mode; there only
                ' the server notice is sent.
                funz_policy.Processi_Chiudi(10, Fr.var.aspetto_08, Fr.var.processo_client)

                Fr.policy.Registry_Fissi(True, "")
                Fr.policy.Registry_User(Fr.var.Cliente_Sicurezza)
                Fr.policy.Aggiorna_Explorer()

            Else
                If Fr.var.Cliente_TipoLogin = 10 Then
                    Fr.Invia_Dati(250, "ciao" & Fr.var.Cliente_Cognome)
                Else
                    Fr.Invia_Dati(250, "ciao")
                End If

            End If
            ' An existing Nav01 is reused; otherwise a new one is created and linked back to Fr.
            ' Either way the balance timer starts and the start time is reset to now.
            If Not IsNothing(Fr.Nav01) Then
                Fr.Nav01.BringToFront()
                Fr.Nav01.Visible = True
                Fr.Nav01.Timer_Saldo.Enabled = True
                Fr.Nav01.data_inizio = Now
                Fr.Nav01.L_Inizio.Text = Format(Now, "dd/MM/yy HH:mm:ss")
            Else
                Fr.Nav01 = New Fr_Nav_01
                Fr.Nav01.FrHome = Fr
                Fr.Nav01.Show()
                Fr.Nav01.Timer_Saldo.Enabled = True
                Fr.Nav01.data_inizio = Now
                Fr.Nav01.L_Inizio.Text = Format(Now, "dd/MM/yy HH:mm:ss")

            End If

        Else
            ' On a resend the snapshot and policies are left as they were, but data_inizio is
            ' still reset, so elapsed time counts from this call.
            If Fr.var.Cliente_TipoLogin = 10 Then
                Fr.Invia_Dati(250, "ciao" & Fr.var.Cliente_Cognome)
            Else
                Fr.Invia_Dati(250, "ciao")
            End If
            If Not IsNothing(Fr.Nav01) Then
                Fr.Nav01.BringToFront()
                Fr.Nav01.Visible = True
                Fr.Nav01.Timer_Saldo.Enabled = True
                Fr.Nav01.data_inizio = Now
                Fr.Nav01.L_Inizio.Text = Format(Now, "dd/MM/yy HH:mm:ss")
            Else
                Fr.Nav01 = New Fr_Nav_01
                Fr.Nav01.FrHome = Fr
                Fr.Nav01.Show()
                Fr.Nav01.Timer_Saldo.Enabled = True
                Fr.Nav01.data_inizio = Now
                Fr.Nav01.L_Inizio.Text = Format(Now, "dd/MM/yy HH:mm:ss")
            End If
        End If

        ' The home form is hidden for as long as the session window is in use.
        Fr.Visible = False
    End Sub
    ''' <summary>
    ''' Same steps as Navigazione_Go, but the text sent with code 250 is supplied by the caller
    ''' instead of being built from the login type.
    ''' </summary>
    Public Shared Sub Navigazione_Go_wifi(ByVal Fr As Fr_Home, ByVal reinvia As Boolean, ByVal testo As String)
        Fr.Stato_Connessione = Fr_Home.StatoConn_Enum.Navigazione

        If Not reinvia Then
            Fr.Desktop_File.Clear()
            Dim dir_Desktop As IO.DirectoryInfo = New IO.DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
            For Each file As IO.FileInfo In dir_Desktop.GetFiles("*.*")
                Fr.Desktop_File.Add(file.Name)
            Next
            Fr.Desktop_Dir.Clear()
            For Each dir As IO.DirectoryInfo In dir_Desktop.GetDirectories("*")
                Fr.Desktop_Dir.Add(dir.FullName)
            Next
            If Not Fr.isTest Then

                Fr.Invia_Dati(250, testo)

                funz_policy.Processi_Chiudi(10, Fr.var.aspetto_08, Fr.var.processo_client)

                Fr.policy.Registry_Fissi(True, "")
                Fr.policy.Registry_User(Fr.var.Cliente_Sicurezza)
                Fr.policy.Aggiorna_Explorer()

            Else
                Fr.Invia_Dati(250, testo)

            End If
            If Not IsNothing(Fr.Nav01) Then
                Fr.Nav01.BringToFront()
                Fr.Nav01.Visible = True
                Fr.Nav01.Timer_Saldo.Enabled = True
                Fr.Nav01.data_inizio = Now
                Fr.Nav01.L_Inizio.Text = Format(Now, "dd/MM/yy HH:mm:ss")
            Else
                Fr.Nav01 = New Fr_Nav_01
                Fr.Nav01.FrHome = Fr
                Fr.Nav01.Show()
                Fr.Nav01.Timer_Saldo.Enabled = True
                Fr.Nav01.data_inizio = Now
                Fr.Nav01.L_Inizio.Text = Format(Now, "dd/MM/yy HH:mm:ss")

            End If

        Else

            Fr.Invia_Dati(250, testo)
            If Not IsNothing(Fr.Nav01) Then
                Fr.Nav01.BringToFront()
                Fr.Nav01.Visible = True
                Fr.Nav01.Timer_Saldo.Enabled = True
                Fr.Nav01.data_inizio = Now
                Fr.Nav01.L_Inizio.Text = Format(Now, "dd/MM/yy HH:mm:ss")
            Else
                Fr.Nav01 = New Fr_Nav_01
                Fr.Nav01.FrHome = Fr
                Fr.Nav01.Show()
                Fr.Nav01.Timer_Saldo.Enabled = True
                Fr.Nav01.data_inizio = Now
                Fr.Nav01.L_Inizio.Text = Format(Now, "dd/MM/yy HH:mm:ss")
            End If
        End If

        Fr.Visible = False
    End Sub
    ''' <summary>
    ''' Ends a session: cleans the desktop, relocks the station, closes Nav01, clears history and
    ''' reports a record to the server or queues it in log_err.
    ''' </summary>
    Public Shared Sub Navigazione_End(ByVal Fr As Fr_Home)
        Dim protocollo As String

        If Not Fr.isTest Then

            ' Files are matched to the snapshot by name and folders by full path; if no snapshot
            ' was taken the lists are empty and everything on the desktop is deleted.
            Dim dir_Desktop As IO.DirectoryInfo = New IO.DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
            For Each file As IO.FileInfo In dir_Desktop.GetFiles("*.*")
                Dim trovato As Boolean = False
                For i As Integer = 0 To Fr.Desktop_File.Count - 1
                    If file.Name = Fr.Desktop_File.Item(i) Then
                        trovato = True
                        Exit For
                    End If
                Next i
                If Not trovato Then
                    IO.File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & file.Name)
                End If
            Next
            For Each dir As IO.DirectoryInfo In dir_Desktop.GetDirectories("*")
                Dim trovato As Boolean = False
                For i As Integer = 0 To Fr.Desktop_Dir.Count - 1
                    If dir.FullName = Fr.Desktop_Dir.Item(i) Then
                        trovato = True
                        Exit For
                    End If
                Next i
                If Not trovato Then
                    ' Unknown folders are deleted recursively with all their contents.
                    IO.Directory.Delete(dir.FullName, True)
                End If
            Next

        End If


        If Not Fr.isTest Then
            ' Outside test mode the taskbar and desktop are hidden and the fixed registry policies
            ' are reversed, with "[all]" passed for the user policies.
            funz_policy.Processi_Chiudi(10, Fr.var.aspetto_08, Fr.var.processo_client)
            funz_policy.Taskbar_Hide()
            funz_policy.Desktop_Hide()

            Fr.policy.Registry_Fissi(False, "")
            Fr.policy.Registry_User("[all]")
        End If
        If Not IsNothing(Fr.Nav01) Then
            Fr.Nav01.Close()
            Fr.Nav01 = Nothing
        End If

        ' The value from funz_history.Delete_ALL is the default record; if registro.inav exists
        ' its whole text replaces it and the file is deleted.
        protocollo = funz_history.Delete_ALL(True)
        If IO.File.Exists(Application.StartupPath & "\registro.inav") Then
            Dim sr As IO.StreamReader = IO.File.OpenText(Application.StartupPath & "\registro.inav")
            Dim a As String = sr.ReadToEnd
            sr.Close()
            ' The pauses before and after the delete give the file time to be released.
            System.Threading.Thread.Sleep(500)
            IO.File.Delete(Application.StartupPath & "\registro.inav")
            System.Threading.Thread.Sleep(500)
            protocollo = a
        End If

        ' This method does not change Stato_Connessione, so the state set by the caller decides
        ' whether code 251 is sent now.
        Select Case Fr.Stato_Connessione
            Case Fr_Home.StatoConn_Enum.Connesso, Fr_Home.StatoConn_Enum.Navigazione
                Fr.Invia_Dati(251, protocollo)
            ' When not connected, the session identifiers and the record are added to log_err in a
            ' fixed order of five entries.
            Case Else
                Fr.log_err.Add(Fr.log_movid)
                Fr.log_err.Add(Fr.log_ip)
                Fr.log_err.Add(Fr.log_tipologin)
                Fr.log_err.Add(Fr.log_tipoid)
                Fr.log_err.Add(protocollo)
        End Select

        Try
            Dim registro As Microsoft.Win32.RegistryKey
            registro = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Internet Explorer\TypedURLs\", True)
            ' Each pass re-reads the value names and deletes the last one, so after ValueCount
            ' passes all typed addresses are gone; a missing key or error is swallowed.
            For i As Integer = 0 To registro.ValueCount - 1
                registro.DeleteValue(registro.GetValueNames()(registro.ValueCount - 1))
            Next
            registro.Close()
        Catch ex As Exception

        End Try


        ' The home form returns before the mouse is reset after a short pause.
        Fr.Visible = True
        System.Threading.Thread.Sleep(500)

        funz_policy.MouseReset()
    End Sub
    ''' <summary>
    ''' Updates the remaining-time and end-time labels on Nav01 from Cliente_Residuo; agg = 1 asks
    ''' for the remaining-time labels to be refreshed.
    ''' </summary>
    Public Shared Sub Residuo(ByVal Fr As Fr_Home, ByVal agg As Integer)

        ' A TipoId of 0 means no customer is loaded, so nothing is shown.
        If Fr.var.Cliente_TipoId = 0 Then Exit Sub

        Try
            ' A negative balance means pay-per-use, with no end time to work out.
            If Fr.var.Cliente_Saldo < 0 Then
                Fr.Nav01.L_Fine.Text = "Navigazione a Consumo"
                Exit Sub
            End If

            Dim durata_giorni As Integer
            ' Cliente_Residuo holds two yyyyMMddHHmmss stamps, at characters 1-14 and 15-28; each
            ' is rebuilt as "dd/MM/yyyy HH:mm:ss" text for CDate.
            Dim data_ini As DateTime = CDate(Mid(Fr.var.Cliente_Residuo, 7, 2) & "/" & Mid(Fr.var.Cliente_Residuo, 5, 2) & "/" & Mid(Fr.var.Cliente_Residuo, 1, 4) & " " & Mid(Fr.var.Cliente_Residuo, 9, 2) & ":" & Mid(Fr.var.Cliente_Residuo, 11, 2) & ":" & Mid(Fr.var.Cliente_Residuo, 13, 2))
            Dim data_fin As DateTime = CDate(Mid(Fr.var.Cliente_Residuo, 21, 2) & "/" & Mid(Fr.var.Cliente_Residuo, 19, 2) & "/" & Mid(Fr.var.Cliente_Residuo, 15, 4) & " " & Mid(Fr.var.Cliente_Residuo, 23, 2) & ":" & Mid(Fr.var.Cliente_Residuo, 25, 2) & ":" & Mid(Fr.var.Cliente_Residuo, 27, 2))

            ' The value is in minutes despite its name: the first stamp minus the second, e.g.
            ' first 90 minutes after second gives 90.
            durata_giorni = CInt(DateDiff(DateInterval.Minute, data_fin, data_ini))
            Select Case durata_giorni
                ' Elapsed time since data_inizio is added to a midnight base date to split it into
                ' hours and minutes, so hours wrap after 24.
                Case Is < 0
                    'illimitata a consumo
                    durata_giorni = CInt(DateDiff(DateInterval.Second, Fr.Nav01.data_inizio, Now))
                    Dim data_inizio As DateTime = CDate("1/1/2000")
                    data_inizio = DateAdd(DateInterval.Second, durata_giorni, data_inizio)
                    Fr.Nav01.L_timeFine.Text = "-" & data_inizio.Hour.ToString & "h " & Format(data_inizio, "mm") & "'"
                    Fr.Nav01.L_Fine.Text = "Navigazione a Consumo"
                ' The second 1440 bound keeps the exact countdown for short values; anything at or
                ' above it shows "+ 24h".
                Case Is < 1440
                    ' E.g. 125 minutes added to the midnight base read 2 hours and 05 minutes, so
                    ' the label shows "2h 05'" and the end is now plus 125 minutes.
                    If agg = 1 Then
                        Dim data_inizio As DateTime = CDate("1/1/2000")
                        data_inizio = DateAdd(DateInterval.Minute, durata_giorni, data_inizio)

                        Fr.Nav01.L_timeFine.Text = data_inizio.Hour.ToString & "h " & Format(data_inizio, "mm") & "'"

                        Fr.Nav01.L_Fine.Text = Format(DateAdd(DateInterval.Minute, durata_giorni, Now), "dd/MM/yy HH:mm:ss")
                    End If
                    ' Warnings fire only when the value is exactly 1, 3 or 5. Only "ita" and "eng"
                    ' get a message, and any other lingua shows none.
                    Select Case durata_giorni
                        Case 1
                            Select Case Fr.lingua
                                Case "ita"
                                    Fr.Nav01.View_Messaggio("ATTENZIONE, Tra 1 minuto la vostra sessione terminerà")
                                Case "eng"
                                    Fr.Nav01.View_Messaggio("ATTENTION, Between 1 minute your session will finish")
                            End Select
                        Case Is = 3
                            Select Case Fr.lingua
                                Case "ita"
                                    Fr.Nav01.View_Messaggio("ATTENZIONE, Tra 3 minuti la vostra sessione terminerà")
                                Case "eng"
                                    Fr.Nav01.View_Messaggio("ATTENTION, Between 3 minutes your session will finish")
                            End Select
                        Case Is = 5
                            Select Case Fr.lingua
                                Case "ita"
                                    Fr.Nav01.View_Messaggio("ATTENZIONE, Tra 5 minuti la vostra sessione terminerà")
                                Case "eng"
                                    Fr.Nav01.View_Messaggio("ATTENTION, Between 5 minutes your session will finish")
                            End Select

                    End Select
                Case Else
                    Fr.Nav01.L_timeFine.Text = "+ 24h"
                    Fr.Nav01.L_Fine.Text = Format(DateAdd(DateInterval.Minute, durata_giorni, Now), "dd/MM/yy HH:mm:ss")
            End Select


        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Manutenzione"
    ''' <summary>
    ''' Enters maintenance: sets the state first, releases the keyboard hook, sends code 252 and
    ''' shows the Man01 window.
    ''' </summary>
    Public Shared Sub Manutenzone_Go(ByVal Fr As Fr_Home)
        Fr.Stato_Connessione = Fr_Home.StatoConn_Enum.Manutenzione
        funz_hook.UnhookKeyboard()
        ' Unlike a browsing session, no registry policies are applied here; outside test mode
        ' processes are closed and Explorer is refreshed.
        If Not Fr.isTest Then
            Fr.Invia_Dati(252, "ciao")
            funz_policy.Processi_Chiudi(10, Fr.var.aspetto_08, Fr.var.processo_client)
            Fr.policy.Aggiorna_Explorer()

        Else
            Fr.Invia_Dati(252, "ciao")

        End If
        ' An existing Man01 is brought back; otherwise a new one is created and linked to Fr.
        If Not IsNothing(Fr.Man01) Then
            Fr.Man01.BringToFront()
            Fr.Man01.Visible = True
        Else
            Fr.Man01 = New Fr_Man_01
            Fr.Man01.FrHome = Fr
            Fr.Man01.Show()
            Fr.Visible = False
        End If

        Fr.Visible = False
    End Sub
    ''' <summary>
    ''' Leaves maintenance by hooking the keyboard again and closing Man01, then sends code 253.
    ''' </summary>
    Public Shared Sub Manutenzone_End(ByVal Fr As Fr_Home)

        funz_hook.HookKeyboard()
        If Not IsNothing(Fr.Man01) Then
            Fr.Man01.Close()
            Fr.Man01 = Nothing
        End If
        Fr.Visible = True
        Fr.Invia_Dati(253, "ciao")
        ' The state is always set to Connesso, whatever it was before maintenance.
        Fr.Stato_Connessione = Fr_Home.StatoConn_Enum.Connesso
    End Sub
#End Region

End Class
