''' <summary>
''' Forwards a typed smart-card password, without checking it, by appending it to testo_ini and
''' passing that to the main window's Invia_Dati. Enter and the button both run Sc_Pin. The close
''' timer counts idle ticks in t, and typing resets t. Closing clears FrHome.FrPin, so FrHome must
''' be set before the form is shown.
''' </summary>
Public Class Fr_Pin_Crs
    Public FrHome As Fr_Home
    Public pin As String = ""
    Public testo_ini As String = ""
    Private t As Integer = 0

    Private Sub FrClient_Pin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        T_Pin.Focus()

        Timer_close.Enabled = True
        ' Replaces the designer's 5000 ms, so ten idle ticks close the form after about 20
        ' seconds.
        Timer_close.Interval = 2000
    End Sub
    Private Sub FrClient_Pin_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        FrHome.FrPin = Nothing
        Exit Sub
    End Sub

    Private Sub T_Pin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Pin.KeyDown
        Select Case e.KeyData
            ' KeyData carries modifiers, so only a bare Enter submits.
            Case 13
                Sc_Pin()
        End Select
    End Sub
    Private Sub Btn_Ricarica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Ricarica.Click
        Sc_Pin()
    End Sub

    Private Sub Sc_Pin()
        If Len(T_Pin.Text.Trim) <= 0 Then
            MessageBox.Show("La PASSWORD è un campo obbligatorio!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Pin.Focus()
            Exit Sub
        End If
      
        ' The untrimmed text is sent; e.g. testo_ini "abc" and input "12" give "abc__12".
        testo_ini = testo_ini & "__" & T_Pin.Text
        FrHome.Invia_Dati(202, testo_ini)
        Me.Close()
    End Sub

    Private Sub Timer_close_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_close.Tick
        t += 1
        If t >= 10 Then
            Me.Close()
        End If
    End Sub

    Private Sub T_Pin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T_Pin.TextChanged
        t = 0
    End Sub
End Class
