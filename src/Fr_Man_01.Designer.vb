<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Man_01
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ImageList_Freccia As System.Windows.Forms.ImageList

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Man_01))
        Me.ImageList_Freccia = New System.Windows.Forms.ImageList(Me.components)
        Me.Pan_Menu = New System.Windows.Forms.Panel
        Me.L_Freccia = New System.Windows.Forms.Label
        Me.L_Saldo = New System.Windows.Forms.Label
        Me.L_Time = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.L_LogOut = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer_Tempo = New System.Windows.Forms.Timer(Me.components)
        Me.Pan_Menu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList_Freccia
        '
        Me.ImageList_Freccia.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.ImageList_Freccia.ImageSize = New System.Drawing.Size(14, 14)
        Me.ImageList_Freccia.ImageStream = CType(resources.GetObject("ImageList_Freccia.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Freccia.TransparentColor = System.Drawing.Color.Transparent
        '
        'Pan_Menu
        '
        Me.Pan_Menu.BackColor = System.Drawing.Color.White
        Me.Pan_Menu.BackgroundImage = CType(resources.GetObject("Pan_Menu.BackgroundImage"), System.Drawing.Image)
        Me.Pan_Menu.Controls.Add(Me.L_Freccia)
        Me.Pan_Menu.Controls.Add(Me.L_Saldo)
        Me.Pan_Menu.Controls.Add(Me.L_Time)
        Me.Pan_Menu.Controls.Add(Me.Label2)
        Me.Pan_Menu.Controls.Add(Me.L_LogOut)
        Me.Pan_Menu.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_Menu.Location = New System.Drawing.Point(0, -1)
        Me.Pan_Menu.Name = "Pan_Menu"
        Me.Pan_Menu.Size = New System.Drawing.Size(399, 24)
        Me.Pan_Menu.TabIndex = 1
        '
        'L_Freccia
        '
        Me.L_Freccia.BackColor = System.Drawing.Color.Transparent
        Me.L_Freccia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.L_Freccia.ImageIndex = 0
        Me.L_Freccia.ImageList = Me.ImageList_Freccia
        Me.L_Freccia.Location = New System.Drawing.Point(10, 5)
        Me.L_Freccia.Name = "L_Freccia"
        Me.L_Freccia.Size = New System.Drawing.Size(14, 14)
        Me.L_Freccia.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.L_Freccia, "Apri Menu")
        Me.L_Freccia.Visible = False
        '
        'L_Saldo
        '
        Me.L_Saldo.BackColor = System.Drawing.Color.Transparent
        Me.L_Saldo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Saldo.ForeColor = System.Drawing.Color.White
        Me.L_Saldo.Location = New System.Drawing.Point(110, 5)
        Me.L_Saldo.Name = "L_Saldo"
        Me.L_Saldo.Size = New System.Drawing.Size(100, 16)
        Me.L_Saldo.TabIndex = 2
        Me.L_Saldo.Text = "Manutenzione"
        Me.L_Saldo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.L_Saldo, "Credito Residuo")
        '
        'L_Time
        '
        Me.L_Time.BackColor = System.Drawing.Color.Transparent
        Me.L_Time.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Time.ForeColor = System.Drawing.Color.White
        Me.L_Time.Location = New System.Drawing.Point(220, 5)
        Me.L_Time.Name = "L_Time"
        Me.L_Time.Size = New System.Drawing.Size(80, 16)
        Me.L_Time.TabIndex = 11
        Me.L_Time.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.L_Time, "Tempo Rimanente")
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(10, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "InterBiblio"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_LogOut
        '
        Me.L_LogOut.BackColor = System.Drawing.Color.Red
        Me.L_LogOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.L_LogOut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.L_LogOut.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_LogOut.ForeColor = System.Drawing.Color.White
        Me.L_LogOut.Location = New System.Drawing.Point(310, 3)
        Me.L_LogOut.Name = "L_LogOut"
        Me.L_LogOut.Size = New System.Drawing.Size(75, 18)
        Me.L_LogOut.TabIndex = 1
        Me.L_LogOut.Text = "Esci"
        Me.L_LogOut.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.L_LogOut, "Chiudi Navigazione")
        '
        'Timer_Tempo
        '
        Me.Timer_Tempo.Enabled = True
        Me.Timer_Tempo.Interval = 10000
        '
        'Fr_Man_01
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(399, 23)
        Me.Controls.Add(Me.Pan_Menu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Fr_Man_01"
        Me.ShowInTaskbar = False
        Me.Text = "FrClient_Man_01"
        Me.Pan_Menu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pan_Menu As System.Windows.Forms.Panel
    Friend WithEvents L_Freccia As System.Windows.Forms.Label
    Friend WithEvents L_Saldo As System.Windows.Forms.Label
    Friend WithEvents L_Time As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents L_LogOut As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer_Tempo As System.Windows.Forms.Timer
End Class
