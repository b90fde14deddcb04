''' <summary>
''' Change of the customer's (provisional) password: the new one twice, sent to the server as 218.
''' </summary>
Public Class Fr_Cambia_Pwd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by the opener before the form is shown. Ricezione_Dati code 219 assigns the home form
    ''' here and puts var.Cliente_TipoId in ClienteId, and Btn_Ok_Click needs both to build its
    ''' reply.
    ''' </summary>
    Public Fr_Home As Fr_Home
    Public ClienteId As Integer

    Friend WithEvents T_Pwd1 As New TextBox
    Friend WithEvents T_Pwd2 As New TextBox
    Friend WithEvents Btn_Ok As New Button
    Friend WithEvents Btn_Annulla As New Button

    ''' <summary>
    ''' All controls are built in code. AcceptButton and CancelButton make Enter run the OK handler
    ''' and Esc run the cancel handler.
    ''' </summary>
    Public Sub New()
        Dim L_Pwd1 As New Label, L_Pwd2 As New Label
        L_Pwd1.Text = "Nuova Password:" : L_Pwd1.SetBounds(10, 12, 120, 20)
        L_Pwd2.Text = "Ripeti Password:" : L_Pwd2.SetBounds(10, 42, 120, 20)
        T_Pwd1.PasswordChar = "*"c : T_Pwd1.SetBounds(135, 10, 140, 21)
        T_Pwd2.PasswordChar = "*"c : T_Pwd2.SetBounds(135, 40, 140, 21)
        Btn_Ok.Text = "OK" : Btn_Ok.SetBounds(115, 75, 75, 24)
        Btn_Annulla.Text = "Annulla" : Btn_Annulla.SetBounds(200, 75, 75, 24)
        Controls.AddRange(New Control() {L_Pwd1, L_Pwd2, T_Pwd1, T_Pwd2, Btn_Ok, Btn_Annulla})
        Text = "Cambia Password"
        ClientSize = New Size(290, 110)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        TopMost = True
        AcceptButton = Btn_Ok
        CancelButton = Btn_Annulla
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        ' Both checks compare trimmed text. A field holding only spaces counts as empty, and the
        ' password that is sent is the trimmed one.
        If T_Pwd1.Text.Trim = "" Then
            MessageBox.Show("Il campo PASSWORD non è compilato", "Errore Compilazione", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            T_Pwd1.Focus() : Exit Sub
        End If
        If T_Pwd1.Text.Trim <> T_Pwd2.Text.Trim Then
            MessageBox.Show("Il campi PASSWORD non coincidono", "Errore Compilazione", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            T_Pwd1.Focus() : Exit Sub
        End If
        ' The customer id, var.cambia_password and the new password are joined with tabs,
        ' encrypted with the Reg_File key and sent as code 218. The form then closes without
        ' waiting for a reply.
        Fr_Home.Invia_Dati(218, EncryptString128Bit(ClienteId & vbTab & Fr_Home.var.cambia_password & vbTab & T_Pwd1.Text.Trim, TipoCri.Reg_File))
        Me.Close()
    End Sub

    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        Me.Close()
    End Sub

End Class
