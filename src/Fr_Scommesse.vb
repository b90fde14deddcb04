Public Class Fr_Scommesse
    Inherits System.Windows.Forms.Form

    Public FrHome As Fr_Home
    Dim t As Integer = 0

    ''' <summary>
    ''' The browse choice sends the card data, encrypted for Reg_File, to Invia_Dati. It uses code
    ''' 216 when Pan_Gettoniera is visible and 202 otherwise.
    ''' </summary>
    Private Sub Btn_Naviga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Naviga.Click
        If FrHome.Pan_Gettoniera.Visible = True Then
            FrHome.Invia_Dati(216, EncryptString128Bit(FrHome.SmartCard_tx, TipoCri.Reg_File))
        Else
            FrHome.Invia_Dati(202, EncryptString128Bit(FrHome.SmartCard_tx, TipoCri.Reg_File))
        End If
        FrHome.FrBet = Nothing : Me.Close() : Exit Sub
    End Sub

    ''' <summary>
    ''' The bet choice swaps the background panel for Pan_WalletGarden and opens the Scommesse_txt
    ''' address.
    ''' </summary>
    Private Sub Btn_Scommetti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scommetti.Click
        FrHome.Pan_Sfondo.Visible = False : FrHome.Pan_WalletGarden.Visible = True
        FrHome.BrowseLink_Bet(FrHome.var.Scommesse_txt)
        FrHome.FrBet = Nothing : Me.Close()
    End Sub

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FrHome.FrBet = Nothing : Me.Close() : Exit Sub
    End Sub

    Private Sub Timer_close_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_close.Tick
        ' Nothing resets t, so after 10 ticks of 5000 ms (50 seconds) the browse path runs as if
        ' Naviga were pressed.
        t += 1
        If t >= 10 Then
            If FrHome.Pan_Gettoniera.Visible = True Then
                FrHome.Invia_Dati(216, EncryptString128Bit(FrHome.SmartCard_tx, TipoCri.Reg_File))
            Else
                FrHome.Invia_Dati(202, EncryptString128Bit(FrHome.SmartCard_tx, TipoCri.Reg_File))
            End If
            FrHome.FrBet = Nothing : Me.Close() : Exit Sub
        End If
    End Sub

    Private Sub Fr_Scommesse_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps the question above the home window so it cannot be hidden behind it.
        Me.TopMost = True
    End Sub
End Class
