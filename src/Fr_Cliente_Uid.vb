Public Class Fr_Cliente_Uid
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

#End Region

    ''' <summary>
    ''' Must be assigned before Show, because the Load and Closing handlers dereference it;
    ''' Fr_Cliente_Tipo assigns it right after construction.
    ''' </summary>
    Public FrHome As Fr_Home

    Private Sub FrClient_Cliente_Uid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only "eng" rewrites the texts; "ita" or any other value keeps the Italian texts set in
        ' the designer.
        Select Case FrHome.lingua
            Case "ita"

            Case "eng"
                Me.Text = "Authenticates Customer"
                L_Prepagata_1.Text = "Insert your UserId and Password to authenticates the Card"
                Btn_Ricarica.Text = "Authenticates"
        End Select
    End Sub


    Private Sub FrClient_Cliente_Uid_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Clearing the reference lets Fr_Cliente_Tipo see that no sign-in form is open and build a
        ' fresh one next time.
        FrHome.FrUid = Nothing
    End Sub

    ''' <summary>
    ''' Counts timer ticks; with the 5000 ms interval, ten ticks close the form about 50 seconds
    ''' after it starts, since nothing here resets the count.
    ''' </summary>
    Dim t As Integer = 0
    Private Sub Timer_close_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_close.Tick
        t = t + 1
        If t >= 10 Then Me.Close()
    End Sub

    Private Sub T_xxx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Pwd.KeyDown, T_Uid.KeyDown
        ' KeyData matches Keys.Enter only when no modifier key is held, so Shift+Enter does
        ' nothing.
        Select Case e.KeyData
            Case Keys.Enter
                Autentifica()
        End Select
    End Sub

    Private Sub Btn_Ricarica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Ricarica.Click
        Autentifica()
    End Sub

    Private Sub Autentifica()
        ' The user ID is checked before the password, and both are trimmed, so input made only of
        ' spaces counts as empty.
        If Len(T_Uid.Text.Trim) <= 0 Then
            MessageBox.Show("La USER ID è un campo obbligatorio!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Uid.Focus()
            Exit Sub
        End If

        If Len(T_Pwd.Text.Trim) <= 0 Then
            MessageBox.Show("La PASSWORD è un campo obbligatorio!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Pwd.Focus()
            Exit Sub
        End If
        ' Builds the string prep, tab, user ID, tab, password, for example "P1" + tab + "abc" +
        ' tab + "pw". It encrypts that string in Reg_File mode and hands it to Invia_Dati with
        ' code 211.
        FrHome.Invia_Dati(211, funz_txt.EncryptString128Bit(FrHome.prep & vbTab & T_Uid.Text.Trim & vbTab & T_Pwd.Text.Trim, funz_txt.TipoCri.Reg_File))
        Me.Close()
    End Sub
End Class
