Partial Class Fr_Nav_01
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Pan_Menu As System.Windows.Forms.Panel
    Friend WithEvents ImageList_Freccia As System.Windows.Forms.ImageList
    Friend WithEvents L_Freccia As System.Windows.Forms.Label
    Friend WithEvents L_LogOut As System.Windows.Forms.Label
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents L_Saldo As System.Windows.Forms.Label
    Friend WithEvents L_Ricarica As System.Windows.Forms.Label
    Friend WithEvents Pan_Extra As System.Windows.Forms.Panel
    Friend WithEvents L_Fine As System.Windows.Forms.Label
    Friend WithEvents L_Inizio As System.Windows.Forms.Label
    Friend WithEvents L_Trascorso As System.Windows.Forms.Label
    Friend WithEvents Timer_Time As System.Windows.Forms.Timer
    Friend WithEvents Timer_Saldo As System.Windows.Forms.Timer
    Friend WithEvents L_Ora_Fine As System.Windows.Forms.Label
    Friend WithEvents L_Ora_Inizio As System.Windows.Forms.Label
    Friend WithEvents L_extra As System.Windows.Forms.Label
    Friend WithEvents timer_extra As System.Windows.Forms.Timer
    Friend WithEvents Pan_Printer_2 As System.Windows.Forms.Panel
    Friend WithEvents Li_Printer As System.Windows.Forms.ListView
    Friend WithEvents Col_DataOra As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Printer As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Postazione As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Cliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Importo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Pagine As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Info As System.Windows.Forms.ColumnHeader
    Friend WithEvents L_tempo As System.Windows.Forms.Label
    Friend WithEvents L_timeFine As System.Windows.Forms.Label
    Friend WithEvents L_Cambia_Pwd As System.Windows.Forms.Label
    Friend WithEvents Tim_Saldo2 As System.Windows.Forms.Timer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Nav_01))
        Me.Pan_Menu = New System.Windows.Forms.Panel
        Me.L_Cambia_Pwd = New System.Windows.Forms.Label
        Me.L_extra = New System.Windows.Forms.Label
        Me.L_LogOut = New System.Windows.Forms.Label
        Me.L_Ricarica = New System.Windows.Forms.Label
        Me.L_Freccia = New System.Windows.Forms.Label
        Me.ImageList_Freccia = New System.Windows.Forms.ImageList(Me.components)
        Me.L_Saldo = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.L_timeFine = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer_Time = New System.Windows.Forms.Timer(Me.components)
        Me.Pan_Extra = New System.Windows.Forms.Panel
        Me.Pan_Printer_2 = New System.Windows.Forms.Panel
        Me.Li_Printer = New System.Windows.Forms.ListView
        Me.Col_DataOra = New System.Windows.Forms.ColumnHeader
        Me.Col_Printer = New System.Windows.Forms.ColumnHeader
        Me.Col_Postazione = New System.Windows.Forms.ColumnHeader
        Me.Col_Cliente = New System.Windows.Forms.ColumnHeader
        Me.Col_Importo = New System.Windows.Forms.ColumnHeader
        Me.Col_Pagine = New System.Windows.Forms.ColumnHeader
        Me.Col_Info = New System.Windows.Forms.ColumnHeader
        Me.L_Trascorso = New System.Windows.Forms.Label
        Me.L_Fine = New System.Windows.Forms.Label
        Me.L_Inizio = New System.Windows.Forms.Label
        Me.L_tempo = New System.Windows.Forms.Label
        Me.L_Ora_Fine = New System.Windows.Forms.Label
        Me.L_Ora_Inizio = New System.Windows.Forms.Label
        Me.Timer_Saldo = New System.Windows.Forms.Timer(Me.components)
        Me.timer_extra = New System.Windows.Forms.Timer(Me.components)
        Me.Tim_Saldo2 = New System.Windows.Forms.Timer(Me.components)
        Me.Pan_Menu.SuspendLayout()
        Me.Pan_Extra.SuspendLayout()
        Me.Pan_Printer_2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan_Menu
        '
        Me.Pan_Menu.BackColor = System.Drawing.Color.White
        Me.Pan_Menu.BackgroundImage = CType(resources.GetObject("Pan_Menu.BackgroundImage"), System.Drawing.Image)
        Me.Pan_Menu.Controls.Add(Me.L_Cambia_Pwd)
        Me.Pan_Menu.Controls.Add(Me.L_extra)
        Me.Pan_Menu.Controls.Add(Me.L_LogOut)
        Me.Pan_Menu.Controls.Add(Me.L_Ricarica)
        Me.Pan_Menu.Controls.Add(Me.L_Freccia)
        Me.Pan_Menu.Controls.Add(Me.L_Saldo)
        Me.Pan_Menu.Controls.Add(Me.Label2)
        Me.Pan_Menu.Controls.Add(Me.L_timeFine)
        Me.Pan_Menu.Location = New System.Drawing.Point(5, 70)
        Me.Pan_Menu.Name = "Pan_Menu"
        Me.Pan_Menu.Size = New System.Drawing.Size(720, 25)
        Me.Pan_Menu.TabIndex = 0
        '
        'L_Cambia_Pwd
        '
        Me.L_Cambia_Pwd.BackColor = System.Drawing.Color.Green
        Me.L_Cambia_Pwd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.L_Cambia_Pwd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.L_Cambia_Pwd.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Cambia_Pwd.ForeColor = System.Drawing.Color.White
        Me.L_Cambia_Pwd.Location = New System.Drawing.Point(420, 5)
        Me.L_Cambia_Pwd.Name = "L_Cambia_Pwd"
        Me.L_Cambia_Pwd.Size = New System.Drawing.Size(95, 15)
        Me.L_Cambia_Pwd.TabIndex = 18
        Me.L_Cambia_Pwd.Text = "Password"
        Me.L_Cambia_Pwd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.L_Cambia_Pwd, "Cambia la tua password")
        '
        'L_extra
        '
        Me.L_extra.BackColor = System.Drawing.Color.Transparent
        Me.L_extra.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_extra.ForeColor = System.Drawing.Color.White
        Me.L_extra.Location = New System.Drawing.Point(345, 5)
        Me.L_extra.Name = "L_extra"
        Me.L_extra.Size = New System.Drawing.Size(70, 16)
        Me.L_extra.TabIndex = 13
        Me.L_extra.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.L_extra, "Costo Stampe")
        '
        'L_LogOut
        '
        Me.L_LogOut.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.L_LogOut.BackColor = System.Drawing.Color.Red
        Me.L_LogOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.L_LogOut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.L_LogOut.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_LogOut.ForeColor = System.Drawing.Color.White
        Me.L_LogOut.Location = New System.Drawing.Point(622, 5)
        Me.L_LogOut.Name = "L_LogOut"
        Me.L_LogOut.Size = New System.Drawing.Size(90, 15)
        Me.L_LogOut.TabIndex = 1
        Me.L_LogOut.Text = "LogOut"
        Me.L_LogOut.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.L_LogOut, "Chiudi Navigazione")
        '
        'L_Ricarica
        '
        Me.L_Ricarica.BackColor = System.Drawing.Color.Green
        Me.L_Ricarica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.L_Ricarica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.L_Ricarica.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Ricarica.ForeColor = System.Drawing.Color.White
        Me.L_Ricarica.Location = New System.Drawing.Point(520, 5)
        Me.L_Ricarica.Name = "L_Ricarica"
        Me.L_Ricarica.Size = New System.Drawing.Size(95, 15)
        Me.L_Ricarica.TabIndex = 12
        Me.L_Ricarica.Text = "Ricarica"
        Me.L_Ricarica.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.L_Ricarica, "Chiudi Navigazione")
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
        '
        'ImageList_Freccia
        '
        Me.ImageList_Freccia.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.ImageList_Freccia.ImageSize = New System.Drawing.Size(14, 14)
        Me.ImageList_Freccia.ImageStream = CType(resources.GetObject("ImageList_Freccia.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Freccia.TransparentColor = System.Drawing.Color.Transparent
        '
        'L_Saldo
        '
        Me.L_Saldo.BackColor = System.Drawing.Color.Transparent
        Me.L_Saldo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Saldo.ForeColor = System.Drawing.Color.White
        Me.L_Saldo.Location = New System.Drawing.Point(110, 5)
        Me.L_Saldo.Name = "L_Saldo"
        Me.L_Saldo.Size = New System.Drawing.Size(125, 16)
        Me.L_Saldo.TabIndex = 2
        Me.L_Saldo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.L_Saldo, "Credito Residuo")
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
        'L_timeFine
        '
        Me.L_timeFine.BackColor = System.Drawing.Color.Transparent
        Me.L_timeFine.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_timeFine.ForeColor = System.Drawing.Color.White
        Me.L_timeFine.Location = New System.Drawing.Point(255, 5)
        Me.L_timeFine.Name = "L_timeFine"
        Me.L_timeFine.Size = New System.Drawing.Size(75, 16)
        Me.L_timeFine.TabIndex = 17
        Me.L_timeFine.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.L_timeFine, "Tempo residuo")
        '
        'Timer_Time
        '
        Me.Timer_Time.Interval = 1000
        '
        'Pan_Extra
        '
        Me.Pan_Extra.Controls.Add(Me.Pan_Printer_2)
        Me.Pan_Extra.Controls.Add(Me.L_Trascorso)
        Me.Pan_Extra.Controls.Add(Me.L_Fine)
        Me.Pan_Extra.Controls.Add(Me.L_Inizio)
        Me.Pan_Extra.Controls.Add(Me.L_tempo)
        Me.Pan_Extra.Controls.Add(Me.L_Ora_Fine)
        Me.Pan_Extra.Controls.Add(Me.L_Ora_Inizio)
        Me.Pan_Extra.Controls.Add(Me.Pan_Menu)
        Me.Pan_Extra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pan_Extra.ForeColor = System.Drawing.Color.White
        Me.Pan_Extra.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Extra.Name = "Pan_Extra"
        Me.Pan_Extra.Size = New System.Drawing.Size(725, 100)
        Me.Pan_Extra.TabIndex = 1
        '
        'Pan_Printer_2
        '
        Me.Pan_Printer_2.AutoScroll = True
        Me.Pan_Printer_2.BackColor = System.Drawing.Color.White
        Me.Pan_Printer_2.Controls.Add(Me.Li_Printer)
        Me.Pan_Printer_2.Location = New System.Drawing.Point(15, 120)
        Me.Pan_Printer_2.Name = "Pan_Printer_2"
        Me.Pan_Printer_2.Size = New System.Drawing.Size(450, 55)
        Me.Pan_Printer_2.TabIndex = 16
        Me.Pan_Printer_2.Visible = False
        '
        'Li_Printer
        '
        Me.Li_Printer.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Col_DataOra, Me.Col_Printer, Me.Col_Postazione, Me.Col_Cliente, Me.Col_Importo, Me.Col_Pagine, Me.Col_Info})
        Me.Li_Printer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Li_Printer.GridLines = True
        Me.Li_Printer.Location = New System.Drawing.Point(0, 0)
        Me.Li_Printer.Name = "Li_Printer"
        Me.Li_Printer.Size = New System.Drawing.Size(450, 55)
        Me.Li_Printer.TabIndex = 17
        Me.Li_Printer.View = System.Windows.Forms.View.Details
        '
        'Col_DataOra
        '
        Me.Col_DataOra.Text = "Data Ora"
        Me.Col_DataOra.Width = 100
        '
        'Col_Printer
        '
        Me.Col_Printer.Text = "Stampante"
        Me.Col_Printer.Width = 120
        '
        'Col_Postazione
        '
        Me.Col_Postazione.Text = "Postazione"
        Me.Col_Postazione.Width = 120
        '
        'Col_Cliente
        '
        Me.Col_Cliente.Text = "Cliente"
        Me.Col_Cliente.Width = 120
        '
        'Col_Importo
        '
        Me.Col_Importo.Text = "Importo"
        Me.Col_Importo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col_Importo.Width = 70
        '
        'Col_Pagine
        '
        Me.Col_Pagine.Text = "Pag"
        Me.Col_Pagine.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col_Pagine.Width = 50
        '
        'Col_Info
        '
        Me.Col_Info.Text = "Descrizione Stampa"
        Me.Col_Info.Width = 150
        '
        'L_Trascorso
        '
        Me.L_Trascorso.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Trascorso.Location = New System.Drawing.Point(175, 45)
        Me.L_Trascorso.Name = "L_Trascorso"
        Me.L_Trascorso.Size = New System.Drawing.Size(200, 20)
        Me.L_Trascorso.TabIndex = 5
        Me.L_Trascorso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Fine
        '
        Me.L_Fine.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Fine.Location = New System.Drawing.Point(175, 25)
        Me.L_Fine.Name = "L_Fine"
        Me.L_Fine.Size = New System.Drawing.Size(200, 20)
        Me.L_Fine.TabIndex = 4
        Me.L_Fine.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Inizio
        '
        Me.L_Inizio.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Inizio.Location = New System.Drawing.Point(175, 5)
        Me.L_Inizio.Name = "L_Inizio"
        Me.L_Inizio.Size = New System.Drawing.Size(200, 20)
        Me.L_Inizio.TabIndex = 3
        Me.L_Inizio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_tempo
        '
        Me.L_tempo.Location = New System.Drawing.Point(5, 45)
        Me.L_tempo.Name = "L_tempo"
        Me.L_tempo.Size = New System.Drawing.Size(165, 20)
        Me.L_tempo.TabIndex = 2
        Me.L_tempo.Text = "Tempo Trascorso:"
        Me.L_tempo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Ora_Fine
        '
        Me.L_Ora_Fine.Location = New System.Drawing.Point(5, 25)
        Me.L_Ora_Fine.Name = "L_Ora_Fine"
        Me.L_Ora_Fine.Size = New System.Drawing.Size(165, 20)
        Me.L_Ora_Fine.TabIndex = 1
        Me.L_Ora_Fine.Text = "Ora Fine Prevista:"
        Me.L_Ora_Fine.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Ora_Inizio
        '
        Me.L_Ora_Inizio.Location = New System.Drawing.Point(5, 5)
        Me.L_Ora_Inizio.Name = "L_Ora_Inizio"
        Me.L_Ora_Inizio.Size = New System.Drawing.Size(165, 20)
        Me.L_Ora_Inizio.TabIndex = 0
        Me.L_Ora_Inizio.Text = "Ora Inizio Navigazione:"
        Me.L_Ora_Inizio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer_Saldo
        '
        Me.Timer_Saldo.Interval = 5000
        '
        'timer_extra
        '
        Me.timer_extra.Interval = 1000
        '
        'Tim_Saldo2
        '
        '
        'Fr_Nav_02
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(725, 100)
        Me.Controls.Add(Me.Pan_Extra)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Fr_Nav_01"
        Me.ShowInTaskbar = False
        Me.Text = "Fr_Nav_02"
        Me.TopMost = True
        Me.Pan_Menu.ResumeLayout(False)
        Me.Pan_Extra.ResumeLayout(False)
        Me.Pan_Printer_2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
