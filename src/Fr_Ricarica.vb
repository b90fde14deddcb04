''' <summary>
''' Takes a 12-character prepaid PIN, entered with Enter in the box or with the button, passes it to
''' the owning Fr_Home through Invia_Dati, then closes. Fr_Home must be set before any event fires,
''' and every close path clears its FrRic reference. An idle counter closes the window after five
''' 5-second ticks unless typing resets it.
''' </summary>
Public Class Fr_Ricarica
    Inherits System.Windows.Forms.Form
    Public FrHome As Fr_Home
    Dim prep As String

    Public txt As String
    Public id_cliente As Single

    Public Enum FadeFlag
        FADEIN = 0
        FADEOUT = 1
    End Enum
    Public Status As FadeFlag = FadeFlag.FADEIN
    Dim intTransitionStep As Integer = 0
    ''' <summary>
    ''' Idle tick count. Five ticks at 5000 ms close the window after about 25 seconds with no text
    ''' change.
    ''' </summary>
    Public t As Integer = 0

    Private Sub FrClient_Ricarica_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Timer_close.Enabled = True
    End Sub

    Private Sub T_Pin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Pin.KeyDown
        Select Case e.KeyData
            Case Keys.Enter
                prepagata2()
        End Select
    End Sub
    Private Sub Btn_Ricarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ricarica.Click
        prepagata2()
    End Sub

    ''' <summary>
    ''' Because MaxLength is 12, only exactly 12 characters pass the check. If cod_prepagata is not
    ''' empty, the PIN is sent with it as a prefix. Otherwise the client id and PIN are sent, for
    ''' example "7=123456789012" for id_cliente 7, and the UI thread then blocks for 3 seconds.
    ''' </summary>
    Public Sub prepagata2()
        'funzione creata per sostituire la vecchia prepagata
        If Len(T_Pin.Text) < 12 Then
            MsgBox("Il codice inserito, non è corretto")
            Exit Sub
        End If

        If FrHome.cod_prepagata <> "" Then
            prep = FrHome.cod_prepagata + T_Pin.Text
            FrHome.Invia_Dati(508, prep)
        Else
            FrHome.Invia_Dati(506, id_cliente & "=" & T_Pin.Text)
            System.Threading.Thread.Sleep(3000)
        End If


        ' If txt starts with "uid" and a tab, those four characters are cut off and the rest is
        ' encrypted and sent. Any other txt only raises SmartCard_Changed.
        If Mid(txt, 1, 4) = "uid" & vbTab Then
            FrHome.Invia_Dati(201, funz_txt.EncryptString128Bit(Mid(txt, 5), funz_txt.TipoCri.Reg_File))
        Else
            FrHome.SmartCard_Changed = True
        End If
        FrHome.FrRic = Nothing
        Me.Close()


    End Sub

    Private Sub Prepagata()
        'RICARICA a partire da PIN PREPAGATA

        If Len(T_Pin.Text.Trim()) <> 12 Then
            ' The warning follows the checked language menu. If neither is checked, no message
            ' shows, but focus still returns to the box.
            Select Case True
                Case FrHome.Menu_Ita.Checked
                    MessageBox.Show("Il PIN non è stato inserito correttamente!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case FrHome.Menu_Eng.Checked
                    MessageBox.Show("LoginCode has not been inserted correctly!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Select
            T_Pin.Focus()
            Exit Sub
        End If

        prep = Mid(T_Pin.Text.Trim(), 1, 12)
        ' A non-empty txt is encrypted after the trimmed PIN and a tab. An empty one sends the PIN
        ' and a trailing tab alone.
        If txt > "" Then
            FrHome.Invia_Dati(220, funz_txt.EncryptString128Bit(prep & vbTab & txt, funz_txt.TipoCri.Reg_File))
            System.Threading.Thread.Sleep(3000)
            If Mid(txt, 1, 4) = "uid" & vbTab Then
                FrHome.Invia_Dati(201, funz_txt.EncryptString128Bit(Mid(txt, 5), funz_txt.TipoCri.Reg_File))
            Else
                FrHome.SmartCard_Changed = True
            End If
        Else
            FrHome.Invia_Dati(220, funz_txt.EncryptString128Bit(prep & vbTab, funz_txt.TipoCri.Reg_File))
        End If


        FrHome.FrRic = Nothing
        Me.Close()

    End Sub
    Private Sub FadeTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FadeTimer.Tick
        Select Case Status
            Case FadeFlag.FADEIN
                If Me.Opacity >= 1 Then
                    FadeTimer.Enabled = False
                    Status = FadeFlag.FADEOUT
                Else
                    ' Each 5 ms tick moves opacity by intTransitionStep hundredths, so 5 gives
                    ' 0.05. Fade-in stops at full opacity and arms fade-out. Fade-out hides the
                    ' window at 0.5 and arms fade-in again.
                    Me.Opacity += (intTransitionStep / 100)
                End If
            Case FadeFlag.FADEOUT
                If Me.Opacity <= 0.5 Then
                    FadeTimer.Enabled = False
                    Status = FadeFlag.FADEIN
                    Me.Hide()
                Else
                    Me.Opacity -= (intTransitionStep / 100)
                End If
        End Select
    End Sub

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        FrHome.FrRic = Nothing
        Me.Close()

    End Sub

    Private Sub Timer_close_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_close.Tick
        t = t + 1
        If t >= 5 Then
            FrHome.FrRic = Nothing
            Me.Close()
        End If

    End Sub

    Private Sub T_Pin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Pin.TextChanged
        t = 0
    End Sub
End Class
