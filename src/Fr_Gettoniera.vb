Partial Public Class Fr_Gettoniera

    ''' <summary>
    ''' Main window that supplies the stored codes on load and receives the confirmed ones on OK; it
    ''' must be set before the form is shown, because Load dereferences it.
    ''' </summary>
    Public FrHome As Fr_Home
    ''' <summary>
    ''' Records whether the main window's coin timer was running when this dialog disabled it.
    ''' </summary>
    Public HomeTimer As Boolean = False

    Private port_data As Short = 888
    ''' <summary>
    ''' Status port polled on every tick.
    ''' </summary>
    Private port_status As Short = 889      'Bit sentito
    Private port_control As Short = 890

    ''' <summary>
    ''' Last code acted on by the tick handler, so a code held steady on the port is processed only
    ''' once.
    ''' </summary>
    Private gett_stato As String = ""

    ''' <summary>
    ''' Fills each list with the codes 0 to 255 in order, so an item's index equals its code, then
    ''' selects the stored codes and starts polling.
    ''' </summary>
    Private Sub Fr_Gettoniera_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Cursor = Cursors.WaitCursor

        Co_200.Items.Clear()
        Co_100.Items.Clear()
        Co_050.Items.Clear()
        Co_020.Items.Clear()
        Co_010.Items.Clear()
        Co_Ping.Items.Clear()

        Dim i As Integer
        For i = 0 To 255

            Co_200.Items.Add(i)
            Co_100.Items.Add(i)
            Co_050.Items.Add(i)
            Co_020.Items.Add(i)
            Co_010.Items.Add(i)
            Co_Ping.Items.Add(i)

        Next

        ' An empty or non-numeric stored code falls back to index 0; a numeric value outside 0 to
        ' 255 would make SelectedIndex throw.
        If FrHome.get_200 > "" And IsNumeric(FrHome.get_200) Then
            Co_200.SelectedIndex = CDbl(FrHome.get_200)
        Else
            Co_200.SelectedIndex = 0
        End If

        If FrHome.get_100 > "" And IsNumeric(FrHome.get_100) Then
            Co_100.SelectedIndex = CDbl(FrHome.get_100)
        Else
            Co_100.SelectedIndex = 0
        End If

        If FrHome.get_050 > "" And IsNumeric(FrHome.get_050) Then
            Co_050.SelectedIndex = CDbl(FrHome.get_050)
        Else
            Co_050.SelectedIndex = 0
        End If

        If FrHome.get_020 > "" And IsNumeric(FrHome.get_020) Then
            Co_020.SelectedIndex = CDbl(FrHome.get_020)
        Else
            Co_020.SelectedIndex = 0
        End If

        If FrHome.get_010 > "" And IsNumeric(FrHome.get_010) Then
            Co_010.SelectedIndex = CDbl(FrHome.get_010)
        Else
            Co_010.SelectedIndex = 0
        End If

        If FrHome.get_ping > "" And IsNumeric(FrHome.get_ping) Then
            Co_Ping.SelectedIndex = CDbl(FrHome.get_ping)
        Else
            Co_Ping.SelectedIndex = 0
        End If

        ' The main window's polling is paused while this dialog reads the same port.
        HomeTimer = FrHome.Timer_Gettoniera.Enabled
        FrHome.Timer_Gettoniera.Enabled = False
        Timer_Gettoniera.Enabled = True

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs every 250 ms and reflects the code currently on the status port.
    ''' </summary>
    Private Sub Timer_Gettoniera_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Gettoniera.Tick

        Dim codice As String = CStr(InpOut32_Declarations.Inp(port_status))

        ' Reacts only to a code that differs from the last one handled and from the idle code; for
        ' example, with idle 120, a coin sending 56 is shown once and its list is highlighted.
        If gett_stato <> codice And CDbl(codice) <> Co_Ping.SelectedIndex Then

            L_Last.Text = codice

            gett_stato = codice

            ' Clears any earlier highlight before marking the new match.
            Co_200.BackColor = Drawing.Color.White
            Co_100.BackColor = Drawing.Color.White
            Co_050.BackColor = Drawing.Color.White
            Co_020.BackColor = Drawing.Color.White
            Co_010.BackColor = Drawing.Color.White
            Co_Ping.BackColor = Drawing.Color.White

            ' The checks run from 2,00 down, and the first match exits, so if two lists share a
            ' code only the higher value is highlighted.
            If CDbl(codice) = Co_200.SelectedIndex Then
                Co_200.BackColor = Drawing.Color.LightGreen
                Exit Sub
            End If

            If CDbl(codice) = Co_100.SelectedIndex Then
                Co_100.BackColor = Drawing.Color.LightGreen
                Exit Sub
            End If

            If CDbl(codice) = Co_050.SelectedIndex Then
                Co_050.BackColor = Drawing.Color.LightGreen
                Exit Sub
            End If

            If CDbl(codice) = Co_020.SelectedIndex Then
                Co_020.BackColor = Drawing.Color.LightGreen
                Exit Sub
            End If

            If CDbl(codice) = Co_010.SelectedIndex Then
                Co_010.BackColor = Drawing.Color.LightGreen
                Exit Sub
            End If

            If CDbl(codice) = Co_Ping.SelectedIndex Then
                Co_Ping.BackColor = Drawing.Color.LightGreen
                Exit Sub
            End If

        End If

    End Sub

    ''' <summary>
    ''' Because index equals code, the selected indices are handed back as the code strings.
    ''' </summary>
    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click

        ' Ok
        FrHome.get_200 = CStr(Co_200.SelectedIndex)
        FrHome.get_100 = CStr(Co_100.SelectedIndex)
        FrHome.get_050 = CStr(Co_050.SelectedIndex)
        FrHome.get_020 = CStr(Co_020.SelectedIndex)
        FrHome.get_010 = CStr(Co_010.SelectedIndex)
        FrHome.get_ping = CStr(Co_Ping.SelectedIndex)

        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes without writing anything back to the main window.
    ''' </summary>
    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        Me.Close()
    End Sub

End Class
