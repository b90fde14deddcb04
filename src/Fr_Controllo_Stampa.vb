Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Public Class Fr_Controllo_Stampa
    ''' <summary>
    ''' Fr_Home must be assigned before the form is shown, because Load reads the printer list and
    ''' Btn_Ok reads the customer's balance, debt flag and login type through it.
    ''' </summary>
    Public Fr_Home As Fr_Home
    Public Nav As Fr_Nav_01
    ''' <summary>
    ''' Set by the caller before showing; Load caps it at 10, and the total and the printed report
    ''' both use the capped value.
    ''' </summary>
    Public pagine As Integer
    Public copie As Integer
    Public saldo As Integer

    ''' <summary>
    ''' ar_nome and ar_prezzo stay parallel to Co_Stampante.Items: one name, one price and one
    ''' display text are added together, so SelectedIndex addresses all three.
    ''' </summary>
    Dim ar_nome As New ArrayList
    Dim ar_prezzo As New ArrayList

    Private Sub Fr_Controllo_Stampa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim carattere As Byte
        Dim nome As String
        Dim prezzo As String
        Dim i As Integer
        Dim lettera As String
        Dim spare As String

        Co_Stampante.Items.Clear()
        ar_nome.Clear()
        ar_prezzo.Clear()

        carattere = 0
        nome = ""
        prezzo = ""
        spare = ""
        ' aspetto_13 is read as "name=price;" entries, e.g. "A=0,10;B=0,00;" lists only "A - 0,10
        ' €". Characters after the last ";" are dropped.
        For i = 1 To Len(Fr_Home.Var.aspetto_13)
            lettera = Mid(Fr_Home.Var.aspetto_13, i, 1)
            If lettera = "=" Then
                carattere = 1
            Else
                If lettera = ";" Then
                    ' This is an exact text match, so only a price written as "0,00" hides a
                    ' printer.
                    If prezzo <> "0,00" Then
                        ' spare keeps the first listed entry so it can become the default
                        ' selection.
                        If spare = "" Then
                            spare = nome & " - " & prezzo & " €"
                        End If

                        ar_nome.Add(nome)
                        ar_prezzo.Add(prezzo)
                        Co_Stampante.Items.Add(nome & " - " & prezzo & " €")
                    End If
                    carattere = 0
                    nome = ""
                    prezzo = ""
                Else
                    If carattere = 0 Then
                        nome = nome & Mid(Fr_Home.Var.aspetto_13, i, 1)
                    Else
                        prezzo = prezzo & Mid(Fr_Home.Var.aspetto_13, i, 1)
                    End If
                End If
            End If
        Next i

        If pagine > 10 Then
            pagine = 10
        End If

        ' Copies are always reset to 1, whatever the caller set.
        Me.copie = 1

        T_Copie.Text = copie
        T_Pag.Text = pagine

        ' Setting Text on a DropDownList selects the matching item, which raises
        ' SelectedIndexChanged and fills T_Totale. With no printers, T_Totale stays "0".
        If spare > "" Then
            Co_Stampante.Text = spare
        End If
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Dim saldo As Integer

        If Co_Stampante.Text > "" Then
            ' The total is turned into hundredths before it is compared with the balance, e.g.
            ' "0,3" gives 30.
            saldo = Fr_Home.Var.Cliente_Saldo - CInt(T_Totale.Text * 100)
            ' Any one of the three conditions allows printing, even when the balance would go
            ' negative.
            If saldo >= 0 Or Fr_Home.Var.Cliente_a_debito = "S" Or Fr_Home.Var.Cliente_TipoLogin = 9 Then

                Fr_Home.Invia_Dati(521, ar_nome(Co_Stampante.SelectedIndex))
                Fr_Home.Invia_Dati(522, 1)
                Fr_Home.Var.stampa_stampante = ar_nome(Co_Stampante.SelectedIndex)

                PrintDialog1.Document = Print_Pagina_Report
                PrintDialog1.Document.DefaultPageSettings.Landscape = False
                PrintDialog1.AllowPrintToFile = False
                ' The dialog is never shown; the report always goes to "InterPrinter".
                PrintDialog1.PrinterSettings.PrinterName = "InterPrinter"
                PrintDialog1.Document.DocumentName = "Report"
                PrintDialog1.Document.Print()
            Else
                MsgBox("Errore, non hai credito disponibile per la stampa", MsgBoxStyle.Critical, "Errore")
            End If
            ' The form closes both after printing and after a credit refusal; it stays open only
            ' when no printer is chosen.
            Me.Close()
        Else
            MsgBox("Errore, devi selezionare una stampante", MsgBoxStyle.Critical, "Errore")
        End If
    End Sub

    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        Me.Close()
    End Sub

    Private Sub Co_Stampante_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Co_Stampante.SelectedIndexChanged
        Dim prezzo As Single
        ' The price text is parsed as a number using the current culture, e.g. 1 copy × 3 pages ×
        ' 0,10 shows 0,3.
        prezzo = ar_prezzo(Co_Stampante.SelectedIndex)
        T_Totale.Text = copie * pagine * prezzo
    End Sub

    Private Sub Print_Pagina_Report_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Print_Pagina_Report.PrintPage
        ' All the coordinates below are in millimetres.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        Dim myPen As Pen = New Pen(Drawing.Color.Black, 0.1)
        Dim myPenS As Pen = New Pen(Drawing.Color.Black, 0.3)
        Dim myBrushGray As SolidBrush = New SolidBrush(Drawing.Color.FromArgb(220, 220, 220))
        Dim Fnt_Titolo As New System.Drawing.Font("Verdana", 20, FontStyle.Bold)
        Dim Fnt_Field As New System.Drawing.Font("Verdana", 20, FontStyle.Regular)
        Dim Fnt_Titolo_B As New System.Drawing.Font("Verdana", 18, FontStyle.Bold)
        Dim Fnt_Field_B As New System.Drawing.Font("Verdana", 18, FontStyle.Regular)

        ' The heading is centred in a 180 mm band that starts 15 mm from the left. For example, a
        ' width of 120 gives x = 15 + 30 = 45.
        e.Graphics.DrawString("REPORT PAGINE STAMPATE", Fnt_Titolo, Brushes.Black, 15 + ((180 - e.Graphics.MeasureString("REPORT PAGINE STAMPATE", Fnt_Titolo).Width) / 2), 40)
        e.Graphics.DrawString("Cliente: " & Fr_Home.Var.Cliente_Nome & " " & Fr_Home.Var.Cliente_Cognome, Fnt_Field, Brushes.Black, 10, 55)
        e.Graphics.DrawString("Pagine stampate: " & copie * pagine, Fnt_Field, Brushes.Black, 10, 70)
        e.Graphics.DrawString("Ora: " & Date.Now, Fnt_Field, Brushes.Black, 10, 85)

        ' The report is always a single page.
        e.HasMorePages = False
        myPen.Dispose() : myPenS.Dispose() : myBrushGray.Dispose()
        Fnt_Titolo.Dispose() : Fnt_Field.Dispose() : Fnt_Titolo_B.Dispose() : Fnt_Field_B.Dispose()
    End Sub
End Class
