Public Class Fr_Scommetti_Dati

    ''' <summary>
    ''' Set by the caller before the form loads, because Load, the save button and Closing all use
    ''' it for card data, login and clearing its reference.
    ''' </summary>
    Public FrHome As Fr_Home
    Public sito_id As Integer = 0
    ''' <summary>
    ''' Counts Timer_close ticks of 5000 ms each, so the form closes after 10 ticks (50 seconds)
    ''' unless typing resets it to zero.
    ''' </summary>
    Dim t As Integer = 0

    Private Sub Fr_Scommetti_Dati_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            T_Uid.Focus()
            Timer_close.Enabled = True
            Dim stringa As String = DecryptString128Bit(FrHome.SmartCard_tx, TipoCri.Sc)
            ' Riempimento da smartcrd
            If Len(stringa) > 69 Then
                ' The decrypted card text keeps a fixed 70-character block first, then user id and
                ' password separated by tabs. If a part is absent, the exception goes to the empty
                ' Catch and the fields already set stay as they are.
                Dim parti() As String = Split(Mid(stringa, 71), vbTab)
                'UserID
                T_Uid.Text = parti(0)
                T_Pwd1.Text = parti(1)
                T_Pwd2.Text = parti(1)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each failed check shows a message, puts focus back on the user id field and stops before
    ''' anything is written to the card.
    ''' </summary>
    Private Sub Btn_Memorizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Memorizza.Click
        'controlli
        If T_Uid.Text.Trim = "" Then
            MessageBox.Show("Il campo USERID non è compilato", "Errore Compilazione", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            T_Uid.Focus() : Exit Sub
        End If
        'Pwd
        If T_Pwd1.Text.Trim = "" Then
            MessageBox.Show("Il campo PASSWORD non è compilato", "Errore Compilazione", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            T_Uid.Focus() : Exit Sub
        End If
        If T_Pwd1.Text.Trim <> T_Pwd2.Text.Trim Then
            MessageBox.Show("Il campi PASSWORD non coincidono", "Errore Compilazione", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            T_Uid.Focus() : Exit Sub
        End If

        Dim d As String = DecryptString128Bit(FrHome.SmartCard_tx, TipoCri.Sc)
        'Leggo la smartcard e modifico i dati
        d = Mid(d, 1, 70)
        If Len(d) < 70 Then
            d = d & Space(70 - Len(d))
        End If
        d = d & T_Uid.Text.Trim & vbTab & T_Pwd1.Text.Trim & vbTab

        ' A result of 0 means the card was written, and only then is the login started. The form
        ' closes either way.
        Dim ris As Integer = funz_sc.Write(d, "")

        If ris = 0 Then
            ' Make_Login reads the user and password from the card text just written.
            FrHome.SmartCard_tx = funz_sc.Read()
            FrHome.Make_Login()
            Me.Close() : Exit Sub
        Else
            MessageBox.Show("Si sono verificati degli errori durante la fase di salvataggio")
            Me.Close() : Exit Sub
        End If

    End Sub

    Private Sub Timer_close_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_close.Tick
        t += 1 : If t >= 10 Then Me.Close()
    End Sub

    Private Sub T_Pin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Uid.TextChanged, T_Pwd1.TextChanged, T_Pwd2.TextChanged
        t = 0
    End Sub

    Private Sub Fr_Scommetti_Dati_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Clears FrHome's reference so it knows this form is no longer open.
        FrHome.FrBetDati = Nothing
    End Sub
End Class
