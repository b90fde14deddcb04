''' <summary>
''' Compares the typed password with pin; on a match it sends the main window's SmartCard_tx,
''' encrypted, through Invia_Dati, and otherwise it sets the main window's login-error message.
''' Either way the form closes after one attempt. Idle ticks counted in t close it, typing resets t,
''' and closing clears FrHome.FrPin.
''' </summary>
Public Class Fr_Pin
    Public FrHome As Fr_Home
    Public pin As String = ""
    Private t As Integer = 0

    Private Sub FrClient_Pin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        T_Pin.Focus()

        ' The designer's 5000 ms interval is kept, so ten idle ticks close the form after about 50
        ' seconds.
        Timer_close.Enabled = True
    End Sub
    Private Sub FrClient_Pin_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        FrHome.FrPin = Nothing
        Exit Sub
    End Sub

    Private Sub T_Pin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Pin.KeyDown
        Select Case e.KeyData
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
        ' pin starts empty and empty input is rejected above, so nothing matches unless the caller
        ' sets pin.
        If pin = T_Pin.Text.Trim Then
            ' Code 216 is sent while Pan_Gettoniera is visible and 202 otherwise, with the same
            ' payload.
            If FrHome.Pan_Gettoniera.Visible Then
                FrHome.Invia_Dati(216, EncryptString128Bit(FrHome.SmartCard_tx, TipoCri.Reg_File))
            Else
                FrHome.Invia_Dati(202, EncryptString128Bit(FrHome.SmartCard_tx, TipoCri.Reg_File))
            End If

        Else
            FrHome.Messaggio = Fr_Home.Messaggi_Enum.Cliente_ErroreLoginPin
        End If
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
