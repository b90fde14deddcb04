<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Pin
	Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Timer_close As System.Windows.Forms.Timer
    Friend WithEvents Btn_Ricarica As FxButton
    Friend WithEvents L_Prepagata_1 As System.Windows.Forms.Label
    Friend WithEvents FadeTimer As System.Windows.Forms.Timer
    Friend WithEvents T_Pin As System.Windows.Forms.TextBox
    'Richiesto da Progettazione Windows Form
	Private components As System.ComponentModel.IContainer

	'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
	'Può essere modificata in Progettazione Windows Form.  
	'Non modificarla mediante l'editor del codice.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Pin))
        Me.Timer_close = New System.Windows.Forms.Timer(Me.components)
        Me.L_Prepagata_1 = New System.Windows.Forms.Label
        Me.T_Pin = New System.Windows.Forms.TextBox
        Me.Btn_Ricarica = New InterNavClient.FxButton(Me.components)
        Me.FadeTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Timer_close
        '
        Me.Timer_close.Enabled = True
        Me.Timer_close.Interval = 5000
        '
        'L_Prepagata_1
        '
        Me.L_Prepagata_1.Location = New System.Drawing.Point(10, 5)
        Me.L_Prepagata_1.Name = "L_Prepagata_1"
        Me.L_Prepagata_1.Size = New System.Drawing.Size(285, 35)
        Me.L_Prepagata_1.TabIndex = 203
        Me.L_Prepagata_1.Text = "Inserire la password per l'autentificazione della smart card"
        '
        'T_Pin
        '
        Me.T_Pin.Location = New System.Drawing.Point(10, 45)
        Me.T_Pin.MaxLength = 20
        Me.T_Pin.Name = "T_Pin"
        Me.T_Pin.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_Pin.Size = New System.Drawing.Size(155, 22)
        Me.T_Pin.TabIndex = 0
        Me.T_Pin.Text = ""
        '
        'Btn_Ricarica
        '
        Me.Btn_Ricarica.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Ricarica.Image = CType(resources.GetObject("Btn_Ricarica.Image"), System.Drawing.Image)
        Me.Btn_Ricarica.Image_BackColor = System.Drawing.Color.ForestGreen
        Me.Btn_Ricarica.Image_Disable = Nothing
        Me.Btn_Ricarica.Image_OverColor = System.Drawing.Color.PaleGreen
        Me.Btn_Ricarica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ricarica.Location = New System.Drawing.Point(175, 45)
        Me.Btn_Ricarica.Name = "Btn_Ricarica"
        Me.Btn_Ricarica.Size = New System.Drawing.Size(110, 22)
        Me.Btn_Ricarica.TabIndex = 1
        Me.Btn_Ricarica.Text = "Autentifica"
        '
        'FadeTimer
        '
        Me.FadeTimer.Enabled = True
        Me.FadeTimer.Interval = 5
        '
        'Fr_Pin
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(294, 78)
        Me.Controls.Add(Me.Btn_Ricarica)
        Me.Controls.Add(Me.T_Pin)
        Me.Controls.Add(Me.L_Prepagata_1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Pin"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Autentificazione Smart Card"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
