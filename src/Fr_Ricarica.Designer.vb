<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Ricarica
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents T_Pin As System.Windows.Forms.TextBox
    Friend WithEvents L_Prepagata_1 As System.Windows.Forms.Label
    Friend WithEvents Btn_Ricarica As InterNavClient.FxButton
    Friend WithEvents FadeTimer As System.Windows.Forms.Timer
    Friend WithEvents FxPanel1 As InterNavClient.FxPanel
    Friend WithEvents Btn_Close As InterNavClient.FxButton
    Friend WithEvents Timer_close As System.Windows.Forms.Timer

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: per modificare Progettazione Windows Form è possibile utilizzare la procedura descritta di seguito.
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Ricarica))
        Me.T_Pin = New System.Windows.Forms.TextBox
        Me.L_Prepagata_1 = New System.Windows.Forms.Label
        Me.Btn_Ricarica = New InterNavClient.FxButton(Me.components)
        Me.Btn_Close = New InterNavClient.FxButton(Me.components)
        Me.FadeTimer = New System.Windows.Forms.Timer(Me.components)
        Me.FxPanel1 = New InterNavClient.FxPanel
        Me.Timer_close = New System.Windows.Forms.Timer(Me.components)
        Me.FxPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'T_Pin
        '
        Me.T_Pin.Location = New System.Drawing.Point(120, 25)
        Me.T_Pin.MaxLength = 12
        Me.T_Pin.Name = "T_Pin"
        Me.T_Pin.Size = New System.Drawing.Size(150, 22)
        Me.T_Pin.TabIndex = 0
        Me.T_Pin.Text = ""
        '
        'L_Prepagata_1
        '
        Me.L_Prepagata_1.Location = New System.Drawing.Point(5, 25)
        Me.L_Prepagata_1.Name = "L_Prepagata_1"
        Me.L_Prepagata_1.Size = New System.Drawing.Size(110, 25)
        Me.L_Prepagata_1.TabIndex = 203
        Me.L_Prepagata_1.Text = "Pin Prepagata:"
        Me.L_Prepagata_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Btn_Ricarica
        '
        Me.Btn_Ricarica.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Ricarica.Image = CType(resources.GetObject("Btn_Ricarica.Image"), System.Drawing.Image)
        Me.Btn_Ricarica.Image_BackColor = System.Drawing.Color.ForestGreen
        Me.Btn_Ricarica.Image_Disable = Nothing
        Me.Btn_Ricarica.Image_OverColor = System.Drawing.Color.PaleGreen
        Me.Btn_Ricarica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ricarica.Location = New System.Drawing.Point(280, 25)
        Me.Btn_Ricarica.Name = "Btn_Ricarica"
        Me.Btn_Ricarica.Size = New System.Drawing.Size(110, 22)
        Me.Btn_Ricarica.TabIndex = 204
        Me.Btn_Ricarica.Text = "Ricarica"
        '
        'Btn_Close
        '
        Me.Btn_Close.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Btn_Close.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Close.Image = CType(resources.GetObject("Btn_Close.Image"), System.Drawing.Image)
        Me.Btn_Close.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Close.Image_Disable = Nothing
        Me.Btn_Close.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Close.Location = New System.Drawing.Point(370, 2)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(25, 15)
        Me.Btn_Close.TabIndex = 205
        '
        'FadeTimer
        '
        Me.FadeTimer.Enabled = True
        Me.FadeTimer.Interval = 5
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.L_Prepagata_1)
        Me.FxPanel1.Controls.Add(Me.T_Pin)
        Me.FxPanel1.Controls.Add(Me.Btn_Ricarica)
        Me.FxPanel1.Controls.Add(Me.Btn_Close)
        Me.FxPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(400, 55)
        Me.FxPanel1.TabIndex = 206
        Me.FxPanel1.Titolo = "Ricarica Credito Cliente con Prepagata"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "18"
        '
        'Timer_close
        '
        Me.Timer_close.Enabled = True
        Me.Timer_close.Interval = 5000
        '
        'Fr_Ricarica
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(400, 55)
        Me.Controls.Add(Me.FxPanel1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Ricarica"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Ricarica"
        Me.TopMost = True
        Me.FxPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
