Imports System.Drawing.Drawing2D
Public Class Fr_Man_01

    ''' <summary>
    ''' Bar height in pixels; Stile forces the form to this same 24, so in the top layout the
    ''' vertical position Hbtn - Me.Height comes out as 0.
    ''' </summary>
    Private Hbtn As Integer = 24
    Private curv1 As Integer = 9
    ''' <summary>
    ''' Diameter of the corner arcs; curv1 is half of it, so the straight side edges stop exactly
    ''' where each arc begins.
    ''' </summary>
    Private curv2 As Integer = 18
    Public FrHome As Fr_Home
    Private tempo As DateTime


    ''' <summary>
    ''' The position set here is provisional: Stile, called next, sets the final location and shape;
    ''' tempo then marks the session start.
    ''' </summary>
    Private Sub Fr_Man_01_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim W As Integer = Screen.PrimaryScreen.WorkingArea.Width
        Dim H As Integer = Screen.PrimaryScreen.WorkingArea.Height
        Select Case FrHome.var.style_nav
            Case sw_var.StyleNav_Enum.Sopra
                ' Centres horizontally: with a 1920-pixel working area and a 399-pixel form, (1920
                ' - 399) / 2 = 760.5 becomes 760.
                Me.Location = New Point((W - Me.Width) / 2, (Me.Height - Hbtn) * -1)
            Case sw_var.StyleNav_Enum.Sotto
                Me.Location = New Point((W - Me.Width) / 2, (Me.Height - Hbtn) * -1)
        End Select
        Stile()
        tempo = Now
    End Sub
    ''' <summary>
    ''' Fixes the height, docks the panel toward the screen edge, then clips the form to a path: the
    ''' screen-side edge stays straight and the two opposite corners are rounded.
    ''' </summary>
    Private Sub Stile()
        Dim Path As New GraphicsPath
        Dim h, w As Integer
        Me.Height = 24
        w = Me.Width
        h = Me.Height
        Select Case FrHome.var.style_nav
            Case sw_var.StyleNav_Enum.Sopra
                Pan_Menu.Dock = DockStyle.Top
                Me.Location = New Point((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2, Hbtn - Me.Height)
                Path.Reset()
                Path.AddLine(0, 0, w, 0)
                Path.AddLine(w, 0, w, h - curv1)
                Path.AddArc(w - curv2, h - curv2, curv2, curv2, 0, 90)
                Path.AddArc(0, h - curv2, curv2, curv2, 90, 90)
                Path.AddLine(0, h - curv1, 0, 0)
                Path.CloseFigure()
            Case sw_var.StyleNav_Enum.Sotto
                Pan_Menu.Dock = DockStyle.Bottom
                Me.Location = New Point((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2, FrHome.Height - 16)
                Path.Reset()
                Path.AddArc(w - curv2, 0, curv2, curv2, 270, 90)
                Path.AddLine(w, curv2, w, h)
                Path.AddLine(0, h, 0, curv1)
                Path.AddArc(0, 0, curv2, curv2, 180, 90)
                Path.CloseFigure()
        End Select
        ' Outside the region the form is neither drawn nor clickable.
        Me.Region = New Region(Path)
    End Sub

    Private Sub L_LogOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L_LogOut.Click

        ' Notifies the main form before maintenance mode ends and the bar closes.
        FrHome.Invia_Dati(253, "ok")
        Manutenzone_End(FrHome)
        Me.Close()
    End Sub

    Private Sub L_LogOut_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles L_LogOut.MouseEnter
        L_LogOut.BackColor = Color.Salmon
    End Sub

    Private Sub L_LogOut_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles L_LogOut.MouseLeave
        L_LogOut.BackColor = Color.Red
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Tempo.Tick

        ' Counts minute boundaries crossed; the 10-second timer lets the label lag up to that
        ' long.
        Dim m As Integer = DateDiff(DateInterval.Minute, tempo, Now)
        ' Hours are never split out: 75 minutes shows as "0h 75'", 5 as "0h 05'".
        L_Time.Text = "0h " & Format(m, "00") & "'"

    End Sub
    Public Sub View_Messaggio(ByVal txt As String)
        Dim frmess As New Fr_Messaggio_auto
        frmess.Fr_Home = FrHome
        frmess.lblTesto.Text = txt
        frmess.Show()

    End Sub
End Class
