' Tests print confirmation, print billing from a printer queue and paying extras at log-out, each
' on a home form logged in through Server.Entra. Conferma builds the confirmation form by hand for
' 2 pages and 3 copies, and its printers and prices come from aspetto_13 as Name=price; pairs.
' Billing writes job files into PrinterQueueWatch's spool folder for the printer, and only jobs
' naming this station's machine are expected to reach 509. The extras total passes from the bar to
' the log-out steps through pag_print.txt in the startup folder.
Imports System.Linq
Imports System.Reflection

''' <summary>Jobs 17, 18 and the extras of 14: print confirmation, print billing, paying the extras.</summary>
Public Class PrintTests

    Private Shared Function Conferma(ByVal home As Fr_Home) As Fr_Controllo_Stampa
        ' As Nav01.FillInfo opens it for a job of 2 pages.
        Dim sc As New Fr_Controllo_Stampa With {.Fr_Home = home, .Nav = home.Nav01, .pagine = 2, .copie = 3}
        sc.Show()
        Return sc
    End Function

    <Fact>
    Public Sub PrintConfirmation_PricesOfAspetto13_OkSends521522AndPrintsTheReport()
        Dim pdf As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        ' The PDF folder's file count is taken first, so a new file there can count as the printed
        ' report.
        Dim prima As Integer = If(Directory.Exists(pdf), Directory.GetFiles(pdf).Length, 0)
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            s.Entra(home)
            home.var.aspetto_13 = "InterPrinter=0,10;Laser=0,25;"
            Dim sc As Fr_Controllo_Stampa = Conferma(home)
            ' Each pair becomes "name - price €" in the selector, keeping the comma decimals.
            Assert.Equal({"InterPrinter - 0,10 €", "Laser - 0,25 €"}, sc.Co_Stampante.Items.Cast(Of Object).Select(Function(x) CStr(x)).ToArray())
            sc.Co_Stampante.SelectedIndex = 1
            ' Laser at 0,25 for 2 pages gives 0,5; the 3 copies set by Conferma do not enter this
            ' total.
            Assert.Equal("0,5", sc.T_Totale.Text)
            sc.Btn_Ok.PerformClick()
            ' After OK, 521 names the chosen printer and 522 sends "1".
            Assert.Equal("Laser", s.Ricevi(521))
            Assert.Equal("1", s.Ricevi(522))
            Attendi(Function() Directory.Exists(pdf) AndAlso Directory.GetFiles(pdf).Length > prima, 30000)
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub PrintConfirmation_RefusesNoPrinterAndTooLowBalanceUnlessOnDebt()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            s.Entra(home)
            Rispondi(DialogResult.OK)
            Dim sc As Fr_Controllo_Stampa = Conferma(home)
            ' With no printer chosen, OK gives the first warning. Next, Laser with Cliente_Saldo
            ' at 10 is expected to give the no-credit warning, and no 521 is sent.
            sc.Btn_Ok.PerformClick()
            sc.Close()
            home.var.aspetto_13 = "Laser=0,25;"
            home.var.Cliente_Saldo = 10
            sc = Conferma(home)
            sc.Co_Stampante.SelectedIndex = 0
            sc.Btn_Ok.PerformClick()
            Assert.Equal({"Errore, devi selezionare una stampante", "Errore, non hai credito disponibile per la stampa"}, Messaggi.ToArray())
            Assert.False(s.HaRicevuto(521))
            ' With Cliente_a_debito set to "S", the same job and balance are let through to 521.
            home.var.Cliente_a_debito = "S"
            sc = Conferma(home)
            sc.Co_Stampante.SelectedIndex = 0
            sc.Btn_Ok.PerformClick()
            Assert.Equal("Laser", s.Ricevi(521))
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub ReportJob_GoesStraightTo521And522()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            s.Entra(home)
            Dim ini As String = Path.Combine(Application.StartupPath, "job.ini")
            ' A job file whose [Document] is named Report, with 2 pages, 1 copy and one PDF. It is
            ' expected to go straight to 521 as "RE-" plus the printer, with no confirmation form.
            File.WriteAllText(ini, "[Document]" & vbCrLf & "Name=Report" & vbCrLf & "Pages=2" & vbCrLf & "Copies=1" & vbCrLf & "[PDF]" & vbCrLf & "Count=1" & vbCrLf & "File0=report.pdf" & vbCrLf)
            ' The private field and method are reached by reflection so that FillInfo reads this
            ' file.
            GetType(Fr_Nav_01).GetField("_sInputIniFilePath", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(home.Nav01, ini)
            home.var.stampa_stampante = "Laser"
            GetType(Fr_Nav_01).GetMethod("FillInfo", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(home.Nav01, Nothing)
            Assert.Equal("RE-Laser", s.Ricevi(521))
            Assert.Equal("1", s.Ricevi(522))
            ' stampa_tot takes Pages=2, and stampa_array_file holds File0's name.
            Assert.Equal(2, home.var.stampa_tot)
            Assert.Equal({"report.pdf"}, home.var.stampa_array_file.Cast(Of String).ToArray())
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub PrintBilling_JobOfThisStationBilledAtItsPrinterPrice_OthersLeftOut()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            s.Entra(home)
            ' Prices are keyed by full share path. The queue named in 161 is Ufficio, priced at
            ' 0,10.
            home.var.aspetto_12 = "\\server\Colori=0,50;\\server\Ufficio=0,10;"
            s.Invia(161, "Ufficio" & vbCrLf)
            Attendi(Function() home.Nav01.timer_extra.Enabled)
            Dim coda As String = PrinterQueueWatch.PrinterMonitorComponent.SpoolFolder("Ufficio")
            ' The first job names another machine and is expected to bill nothing.
            File.WriteAllText(Path.Combine(coda, "altra"), "machine=POS-99" & vbLf & "pages=4" & vbLf)
            File.WriteAllText(Path.Combine(coda, "nostra"), "machine=POS-01" & vbLf & "pages=3" & vbLf & "copies=2" & vbLf)
            ' Fields are joined by underscores, and 6 pages (3 pages times 2 copies) at 0,10 gives
            ' 0,6.
            Assert.Equal("0_Ufficio_POS-01_Mario Rossi_6_0,6", s.Ricevi(509))
            Assert.Equal("0,60", home.Nav01.L_extra.Text)
            ' pag_print.txt holds 0,6 as computed, while the label shows two decimals, 0,60.
            Assert.Equal("0,6", File.ReadAllText(Path.Combine(Application.StartupPath, "pag_print.txt")))
            Assert.False(s.HaRicevuto(509))
            ' A second session: the first bar's printer, dropped at log-out, still watches the queue.
            s.Esci(home)
            s.Entra(home)
            s.Invia(161, "Ufficio" & vbCrLf)
            Attendi(Function() home.Nav01.timer_extra.Enabled)
            File.WriteAllText(Path.Combine(coda, "seconda"), "machine=POS-01" & vbLf & "pages=1" & vbLf)
            ' 1 page at 0,10 gives 0,1. The file then holds only this session's 0,1, not 0,7.
            Assert.Equal("0_Ufficio_POS-01_Mario Rossi_1_0,1", s.Ricevi(509))
            Assert.Equal("0,10", home.Nav01.L_extra.Text)
            Assert.Equal("0,1", File.ReadAllText(Path.Combine(Application.StartupPath, "pag_print.txt")))
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub LogOutWithExtras_OpensPaymentForm_DeskPaymentSends503()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            s.Entra(home)
            ' A stored extra of 0,6 is expected to make log-out open the payment form.
            File.WriteAllText(Path.Combine(Application.StartupPath, "pag_print.txt"), "0,6")
            s.Esci(home)
            Attendi(Function() Application.OpenForms.OfType(Of Fr_stampa).Any())
            Dim pagamento As Fr_stampa = Application.OpenForms.OfType(Of Fr_stampa).First()
            s.Invia(504, "50")
            Attendi(Function() pagamento.txtDebito.Text = "0,6")
            ' The 504 value of "50" shows as credit 0,50, below the 0,6 due.
            Assert.Equal("0,50", pagamento.txtCredito.Text)
            Rispondi(DialogResult.OK)
            ' Paying from credit is refused with a warning, and no 501 is expected.
            pagamento.cmdContanti.PerformClick()
            Assert.Equal({"Il credito non copre il totale del tuo extra"}, Messaggi.ToArray())
            Assert.False(s.HaRicevuto(501))
            pagamento.Button1.PerformClick()
            ' Desk payment sends 503 as the welcome record's first field, "=", then 0,6 in
            ' hundredths: "1=60".
            Assert.Equal("1=60", s.Ricevi(503))
            Chiudi(home)
        End Using
    End Sub

    <Fact>
    Public Sub HourlyLogOut_SendsPrintTotal503WithoutPaymentForm()
        Using s As New Server
            Dim home As Fr_Home = s.Avvia()
            ' This welcome record's first field is 5, so the total of 1,25 in pag_print.txt is
            ' expected as "5=125".
            s.Entra(home, "ospite", String.Join(vbTab, "5", "9", "Ospite", "Orario", "1000", "", "", "0", "", "", "N", "9"))
            File.WriteAllText(Path.Combine(Application.StartupPath, "pag_print.txt"), "1,25")
            home.Nav01.data_inizio = Now.AddSeconds(-11)
            ' Message 130 ends the hourly session. The total is sent at once, and no payment form
            ' is expected.
            s.Invia(130, "")
            Assert.Equal("5=125", s.Ricevi(503))
            Assert.Empty(Application.OpenForms.OfType(Of Fr_stampa))
            Chiudi(home)
        End Using
    End Sub

End Class
