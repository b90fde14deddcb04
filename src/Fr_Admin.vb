Imports Microsoft.Win32

Public Class Fr_Admin
    ''' <summary>
    ''' Must be set by the caller before the form is shown: Load reads FrHome.var straight away, so
    ''' a Nothing reference here throws on opening. OK writes its changes back into the same object.
    ''' </summary>
    Public FrHome As Fr_Home

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

    Private Sub FrClient_Admin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        Me.Text = "Postazione Ip: " & funz_info.Pc_Ip
        Dim a As Array = Split(FrHome.var.tcp_srv_ip & "....", ".", -1, CompareMethod.Text)
        Me.T_Srv_Ip1.Text = a(0)
        Me.T_Srv_Ip2.Text = a(1)
        Me.T_Srv_Ip3.Text = a(2)
        Me.T_Srv_Ip4.Text = a(3)
        ' A stored port of 0 or less appears as an empty box; OK turns an empty box back into 0,
        ' so an unset port survives a round trip.
        If FrHome.var.tcp_srv_porta > 0 Then
            Me.T_Srv_Porta.Text = FrHome.var.tcp_srv_porta
        Else
            Me.T_Srv_Porta.Text = ""
        End If
        Me.T_Srv_Chiave.Text = FrHome.var.tcp_srv_key
        ' A VB string comparison treats Nothing like "", so a name that is missing or empty falls
        ' back to funz_info.NomePc.
        If FrHome.var.pos_nome > "" Then
            Me.T_Pos_Nome.Text = FrHome.var.pos_nome
        Else
            Me.T_Pos_Nome.Text = funz_info.NomePc
        End If
        '--- gettoniera
        If FrHome.var.gettoniera > "" Then
            ' Setting Checked raises CheckedChanged only when the value actually changes; that
            ' handler is what enables the radio buttons and the configuration button.
            Me.Check_Gettoniera.Checked = True
            ' Any unknown or empty type is loaded as "navigazione". Radio_Gettoniera_01 is hidden
            ' by the designer, so in that case no visible option is shown as selected.
            Select Case FrHome.var.gettoniera_tipo
                Case "navigazione"
                    Me.Radio_Gettoniera_01.Checked = True
                Case "ricarica"
                    Me.Radio_Gettoniera_02.Checked = True
                Case Else
                    Me.Radio_Gettoniera_01.Checked = True
            End Select
            Me.Radio_Gettoniera_01.Enabled = True
            Me.Radio_Gettoniera_02.Enabled = True
        Else
            Me.Check_Gettoniera.Checked = False
            ' The choice is reset to the first option even while disabled; OK ignores it when the
            ' coin box is off and clears the type.
            Me.Radio_Gettoniera_01.Checked = True
            Me.Radio_Gettoniera_01.Enabled = False
            Me.Radio_Gettoniera_02.Enabled = False
        End If
        Me.Cursor = Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Digits, backspace (8) and tab (9) pass through untouched. A dot moves focus to the next
    ''' octet, so an address can be typed in one run. Any other key beeps and is swallowed by
    ''' setting Handled.
    ''' </summary>
    Private Sub T_Srv_Ip1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Srv_Ip1.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c
            Case Chr(8), Chr(9)
            Case "."c
                Me.T_Srv_Ip2.Focus()
                e.Handled = True
            Case Else
                Beep()
                e.Handled = True
        End Select
    End Sub

    Private Sub T_Srv_Ip2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Srv_Ip2.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c
            Case Chr(8), Chr(9)
            Case "."c
                Me.T_Srv_Ip3.Focus()
                e.Handled = True
            Case Else
                Beep()
                e.Handled = True
        End Select
    End Sub

    Private Sub T_Srv_Ip3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Srv_Ip3.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c
            Case Chr(8), Chr(9)
            Case "."c
                Me.T_Srv_Ip4.Focus()
                e.Handled = True
            Case Else
                Beep()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' On the last octet, the dot moves on to the port box instead.
    ''' </summary>
    Private Sub T_Srv_Ip4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Srv_Ip4.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c
            Case Chr(8), Chr(9)
            Case "."c
                Me.T_Srv_Porta.Focus()
                e.Handled = True
            Case Else
                Beep()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' The port accepts digits only. With MaxLength 7, the largest value that can be typed is
    ''' 9999999, which still fits the Integer that CInt produces on OK.
    ''' </summary>
    Private Sub T_Srv_Porta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Srv_Porta.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c
            Case Chr(8), Chr(9)
            Case Else
                Beep()
                e.Handled = True
        End Select
    End Sub

    Private Sub T_Pos_Porta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Select Case e.KeyChar
            Case "0"c To "9"c
            Case Chr(9)
            Case Else
                Beep()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Selecting the whole text on entry lets the operator retype a field at once. A length of 1000
    ''' exceeds every MaxLength used (the largest is 20), so it always covers the full text. The
    ''' properties are reached late-bound through the Object sender.
    ''' </summary>
    Private Sub T_xxx_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T_Srv_Ip2.GotFocus, T_Srv_Ip3.GotFocus, T_Srv_Ip4.GotFocus, T_Srv_Ip1.GotFocus, T_Srv_Porta.GotFocus, T_Pos_Nome.GotFocus
        sender.SelectionStart = 0
        sender.SelectionLength = 1000
    End Sub

#Region " BOTTONI "


    ''' <summary>
    ''' Checks run in a fixed order: octets 1 to 4, then the station name. The first failure shows
    ''' an error, focuses the bad field and leaves the sub, so nothing is written to FrHome.var
    ''' unless every check passes.
    ''' </summary>
    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Dim n As Integer

        If Me.T_Srv_Ip1.Text.Trim > "" AndAlso IsNumeric(Me.T_Srv_Ip1.Text.Trim) Then
            ' IsNumeric has already ruled out text that is not a number. CInt turns the
            ' text into a whole number, e.g. "300" gives 300, which falls into Case Else and is
            ' rejected.
            n = CInt(Me.T_Srv_Ip1.Text.Trim)
            Select Case n
                Case 0 To 255
                Case Else
                    MessageBox.Show("Il valore deve essere compreso da 0 a 255", "errore indirizzo ip server", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.T_Srv_Ip1.Focus()
                    Exit Sub
            End Select
        Else
            MessageBox.Show("Il valore deve essere compreso da 0 a 255", "errore indirizzo ip server", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.T_Srv_Ip1.Focus()
            Exit Sub
        End If
        '--
        If Me.T_Srv_Ip2.Text.Trim > "" AndAlso IsNumeric(Me.T_Srv_Ip2.Text.Trim) Then
            n = CInt(Me.T_Srv_Ip2.Text.Trim)
            Select Case n
                Case 0 To 255
                Case Else
                    MessageBox.Show("Il valore deve essere compreso da 0 a 255", "errore indirizzo ip server", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.T_Srv_Ip2.Focus()
                    Exit Sub
            End Select
        Else
            MessageBox.Show("Il valore deve essere compreso da 0 a 255", "errore indirizzo ip server", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.T_Srv_Ip2.Focus()
            Exit Sub
        End If
        '--
        If Me.T_Srv_Ip3.Text.Trim > "" AndAlso IsNumeric(Me.T_Srv_Ip3.Text.Trim) Then
            n = CInt(Me.T_Srv_Ip3.Text.Trim)
            Select Case n
                Case 0 To 255
                Case Else
                    MessageBox.Show("Il valore deve essere compreso da 0 a 255", "errore indirizzo ip server", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.T_Srv_Ip3.Focus()
                    Exit Sub
            End Select
        Else
            MessageBox.Show("Il valore deve essere compreso da 0 a 255", "errore indirizzo ip server", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.T_Srv_Ip3.Focus()
            Exit Sub
        End If
        '--
        If Me.T_Srv_Ip4.Text.Trim > "" AndAlso IsNumeric(Me.T_Srv_Ip4.Text.Trim) Then
            n = CInt(Me.T_Srv_Ip4.Text.Trim)
            Select Case n
                Case 0 To 255
                Case Else
                    MessageBox.Show("Il valore deve essere compreso da 0 a 255", "errore indirizzo ip server", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.T_Srv_Ip4.Focus()
                    Exit Sub
            End Select
        Else
            MessageBox.Show("Il valore deve essere compreso da 0 a 255", "errore indirizzo ip server", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.T_Srv_Ip4.Focus()
            Exit Sub
        End If
        '--
        If Me.T_Pos_Nome.Text.Trim = "" Then
            MessageBox.Show("Il campo NOME POSTAZIONE è obbligatorio", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.T_Pos_Nome.Focus()
            Exit Sub
        End If

        If Val(Me.T_Srv_Porta.Text.Trim) > 65535 Then
            MessageBox.Show("Il valore deve essere compreso da 0 a 65535", "errore porta server", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.T_Srv_Porta.Focus()
            Exit Sub
        End If

        FrHome.var.pos_nome = Me.T_Pos_Nome.Text.Trim
        ' The octets are joined exactly as typed after trimming, so "010" stays "010" in the
        ' stored address.
        FrHome.var.tcp_srv_ip = Me.T_Srv_Ip1.Text.Trim & "." & Me.T_Srv_Ip2.Text.Trim & "." & Me.T_Srv_Ip3.Text.Trim & "." & Me.T_Srv_Ip4.Text.Trim
        ' Only digits can be typed into the port box, so CInt here receives a plain number. An
        ' empty box is stored as 0.
        If Me.T_Srv_Porta.Text.Trim > "" Then
            FrHome.var.tcp_srv_porta = CInt(Me.T_Srv_Porta.Text.Trim)
        Else
            FrHome.var.tcp_srv_porta = 0
        End If
        ' Unlike the other fields, the key is stored without trimming.
        FrHome.var.tcp_srv_key = Me.T_Srv_Chiave.Text

        '--- Permesso di esecuzione iniziale
        ' Without the rights to write the machine's Run key the autostart is left as it is.
        Try
        If Me.Check_RegEdit.Checked = True Then
            Dim key As RegistryKey
            ' The HKLM Run key starts the listed program at Windows logon. The value named
            ' "Internavclient" points at the executable in the application's own folder, so a
            ' moved install is picked up the next time OK is pressed.
            key = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run\", True)
            key.SetValue("Internavclient", Application.StartupPath & "\internavclient.exe")
            key.Close()
        Else
            '--- Tolgo permesso di esecuzione iniziale
            Dim key As RegistryKey
            key = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run\", True)
            ' DeleteValue throws when the value is absent. Swallowing the exception makes
            ' unchecking harmless when autostart was never registered.
            Try : key.DeleteValue("Internavclient") : Catch ex As Exception : End Try
            key.Close()
        End If
        Catch ex As Exception
        End Try

        '--- gettoniera
        If Me.Check_Gettoniera.Checked = True Then
            ' The coin-box port is always recorded as "LPT1"; only the type depends on the
            ' selected radio button.
            FrHome.var.gettoniera = "LPT1"
            If Me.Radio_Gettoniera_01.Checked = True Then
                FrHome.var.gettoniera_tipo = "navigazione"
            Else
                FrHome.var.gettoniera_tipo = "ricarica"
            End If
        Else
            FrHome.var.gettoniera = ""
            FrHome.var.gettoniera_tipo = ""
        End If
        ' Persists through funz_client_ini.SalvaIni, passing FrHome with the name, address, port,
        ' key and coin box set above.
        funz_client_ini.SalvaIni(FrHome)

        ' The form closes only after every check passed and every value was applied.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes without touching FrHome.var, so any edits in the boxes are discarded.
    ''' </summary>
    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        Me.Close()
    End Sub


#End Region

    Private Sub T_Srv_Porta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Srv_Porta.TextChanged

    End Sub

    ''' <summary>
    ''' Keeps both options and the configuration button usable only while coin-box top-up is ticked.
    ''' </summary>
    Private Sub Check_Gettoniera_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_Gettoniera.CheckedChanged
        Me.Radio_Gettoniera_01.Enabled = Me.Check_Gettoniera.Checked
        Me.Radio_Gettoniera_02.Enabled = Me.Check_Gettoniera.Checked
        Me.Btn_Gettoniera_Config.Enabled = Me.Check_Gettoniera.Checked
    End Sub


    Private Sub Btn_Gettoniera_Config_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Gettoniera_Config.Click
        Dim frm As New Fr_Gettoniera()
        ' Passes along the same FrHome reference, so the sub-dialog works on the same settings
        ' object as this form.
        frm.FrHome = Me.FrHome
        frm.ShowDialog()
        Me.FrHome.Timer_Gettoniera.Enabled = frm.HomeTimer
    End Sub

End Class
