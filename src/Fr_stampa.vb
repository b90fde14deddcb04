Public Class Fr_stampa

    Public id_cliente As Single
    Public credito As String
    Public debito As String
    Public tipo_login As Integer
    Public FrHome As Fr_Home
    Public n As Single
    ''' <summary>
    ''' Counts ticks of timer_close; the countdown shown is 30 minus this value, so starting at 25
    ''' leaves five ticks before paga runs automatically and starting at 0 leaves thirty.
    ''' </summary>
    Private tic_close As Byte

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Fr_stampa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In either automatic-balance mode the manual payment buttons are locked and the countdown
        ' is shortened, so the debit is taken without user action.
        If FrHome.var.aspetto_12 = "Server - scalo saldo automatico" Or FrHome.var.aspetto_12 = "Client - scalo saldo automatico" Then
            cmdContanti.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            tic_close = 25
        Else
            Me.n = 0
            tic_close = 0
        End If
        ' Button2 is offered only when FrHome already holds a prepaid code.
        If FrHome.cod_prepagata = "" Then
            Button2.Visible = False
        Else
            Button2.Visible = True
        End If
    End Sub

    Private Sub cmdContanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContanti.Click
        ' Credit below the debit stops the payment here; the timer path calls paga directly and
        ' skips this check.
        If CDbl(txtCredito.Text) < CDbl(txtDebito.Text) Then
            MsgBox("Il credito non copre il totale del tuo extra")
            Exit Sub
        End If
        paga()
    End Sub

    Public Sub paga()
        Dim a As Single
        ' paga
        a = CDbl(txtCredito.Text) - CDbl(txtDebito.Text)
        a = Math.Round(a * 100)
        If FrHome.cod_prepagata = "" Then
            ' se non ce prepagata vado sul suo credito
            FrHome.Invia_Dati(501, CStr(id_cliente) & "=" & a.ToString & "/" & CStr(CDbl(txtDebito.Text) * 100) & "-1")
            If a < 0 Then a = a * -1
        Else
            FrHome.Invia_Dati(502, FrHome.cod_prepagata & "=" & a)
        End If
        ' Both timers are stopped before FrHome is cleared, so a late tick cannot call paga or
        ' Invia_Dati through a Nothing reference.
        timer_time.Enabled = False
        timer_close.Enabled = False
        timer_time = Nothing
        timer_close = Nothing
        FrHome = Nothing
        Me.Close()
    End Sub

    ''' <summary>
    ''' Requests the current balance by code 504 or 507 and shows the value held in FrHome.var; any
    ''' failure is swallowed and the boxes keep their last values.
    ''' </summary>
    Private Sub timer_time_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer_time.Tick
        Try
            If FrHome.cod_prepagata = "" Then
                ' credito
                FrHome.Invia_Dati(504, id_cliente.ToString)
                txtCredito.Text = FormatNumber(CDbl(FrHome.var.credito_cliente) / 100, 2)
            Else
                ' prepagata
                FrHome.Invia_Dati(507, FrHome.cod_prepagata)
                txtCredito.Text = FormatNumber(CDbl(FrHome.var.saldo_prepagata) / 100, 2)
            End If
            txtDebito.Text = debito
            FrHome.Invia_Dati(505, id_cliente.ToString)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdPagaPrepagata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPagaPrepagata.Click
        ' Codes shorter than 12 characters are rejected before anything is sent.
        If Len(txtCod.Text) < 12 Then
            MsgBox("Il codice inserito, non è corretto")
            Exit Sub
        End If
        FrHome.Invia_Dati(506, CStr(id_cliente) & "=" & txtCod.Text)
    End Sub

    Private Sub txtCod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCod.TextChanged
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim d As Integer

        ' Assigning the Double to an Integer rounds it, so the debit is sent as whole cents.
        d = CDbl(txtDebito.Text) * 100
        FrHome.Invia_Dati(503, CStr(id_cliente) & "=" & d)

        timer_close.Enabled = False

        FrHome = Nothing
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim a As String

        If Len(txtCod.Text) < 12 Then
            MsgBox("Il codice inserito, non è corretto")
            Exit Sub
        End If
        ' The stored prepaid code and the typed code are joined with no separator.
        a = FrHome.cod_prepagata & txtCod.Text
        FrHome.Invia_Dati(508, a)
    End Sub

    Private Sub timer_close_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer_close.Tick
        tic_close = tic_close + 1
        cmdContanti.Text = "Paga addebitando dal mio credito (" & 30 - tic_close & ")"
        If (30 - tic_close) = 0 Then
            timer_close.Enabled = False
            paga()
        End If
    End Sub
End Class
