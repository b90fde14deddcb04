Partial Class Fr_stampa
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCredito As System.Windows.Forms.TextBox
    Friend WithEvents txtDebito As System.Windows.Forms.TextBox
    Friend WithEvents cmdContanti As System.Windows.Forms.Button
    Friend WithEvents cmdPagaPrepagata As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents timer_time As System.Windows.Forms.Timer
    Friend WithEvents txtCod As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents timer_close As System.Windows.Forms.Timer
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCredito = New System.Windows.Forms.TextBox
        Me.txtDebito = New System.Windows.Forms.TextBox
        Me.cmdContanti = New System.Windows.Forms.Button
        Me.cmdPagaPrepagata = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.timer_time = New System.Windows.Forms.Timer(Me.components)
        Me.txtCod = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.timer_close = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.SystemColors.Control
        Me.label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.ForeColor = System.Drawing.Color.LimeGreen
        Me.label1.Location = New System.Drawing.Point(16, 24)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(221, 22)
        Me.label1.TabIndex = 0
        Me.label1.Text = "Credito sul proprio conto"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(16, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 22)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Debito accumulato"
        '
        'txtCredito
        '
        Me.txtCredito.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCredito.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtCredito.Location = New System.Drawing.Point(256, 24)
        Me.txtCredito.Name = "txtCredito"
        Me.txtCredito.ReadOnly = True
        Me.txtCredito.Size = New System.Drawing.Size(184, 26)
        Me.txtCredito.TabIndex = 2
        Me.txtCredito.Text = "0,00"
        Me.txtCredito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDebito
        '
        Me.txtDebito.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDebito.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtDebito.Location = New System.Drawing.Point(256, 56)
        Me.txtDebito.Name = "txtDebito"
        Me.txtDebito.ReadOnly = True
        Me.txtDebito.Size = New System.Drawing.Size(184, 26)
        Me.txtDebito.TabIndex = 3
        Me.txtDebito.Text = "0,00"
        Me.txtDebito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdContanti
        '
        Me.cmdContanti.BackColor = System.Drawing.SystemColors.Control
        Me.cmdContanti.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdContanti.ForeColor = System.Drawing.Color.Black
        Me.cmdContanti.Location = New System.Drawing.Point(16, 88)
        Me.cmdContanti.Name = "cmdContanti"
        Me.cmdContanti.Size = New System.Drawing.Size(424, 32)
        Me.cmdContanti.TabIndex = 4
        Me.cmdContanti.Text = "Paga addebitando dal mio credito"
        '
        'cmdPagaPrepagata
        '
        Me.cmdPagaPrepagata.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPagaPrepagata.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPagaPrepagata.ForeColor = System.Drawing.Color.Black
        Me.cmdPagaPrepagata.Location = New System.Drawing.Point(16, 208)
        Me.cmdPagaPrepagata.Name = "cmdPagaPrepagata"
        Me.cmdPagaPrepagata.Size = New System.Drawing.Size(424, 32)
        Me.cmdPagaPrepagata.TabIndex = 5
        Me.cmdPagaPrepagata.Text = "Ricarica tramite prepagata il tuo credito"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(16, 128)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(424, 32)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Paga alla cassa"
        '
        'timer_time
        '
        Me.timer_time.Enabled = True
        Me.timer_time.Interval = 1000
        '
        'txtCod
        '
        Me.txtCod.AutoSize = False
        Me.txtCod.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtCod.Location = New System.Drawing.Point(16, 168)
        Me.txtCod.Name = "txtCod"
        Me.txtCod.Size = New System.Drawing.Size(424, 32)
        Me.txtCod.TabIndex = 7
        Me.txtCod.Text = ""
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(16, 248)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(424, 32)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Ricarica tramite prepagata la tessera che hai in uso"
        '
        'timer_close
        '
        Me.timer_close.Enabled = True
        Me.timer_close.Interval = 1000
        '
        'Fr_stampa
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(464, 320)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txtCod)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdPagaPrepagata)
        Me.Controls.Add(Me.cmdContanti)
        Me.Controls.Add(Me.txtDebito)
        Me.Controls.Add(Me.txtCredito)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.label1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_stampa"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stampante"
        Me.ResumeLayout(False)

    End Sub
End Class
