<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Fr_Cliente_Uid
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Friend WithEvents Btn_Ricarica As FxButton
    Friend WithEvents L_Prepagata_1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Timer_close As System.Windows.Forms.Timer
    Friend WithEvents T_Uid As System.Windows.Forms.TextBox
    Friend WithEvents T_Pwd As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Cliente_Uid))
        Me.Btn_Ricarica = New FxButton(Me.components)
        Me.T_Uid = New System.Windows.Forms.TextBox()
        Me.L_Prepagata_1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.T_Pwd = New System.Windows.Forms.TextBox()
        Me.Timer_close = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Btn_Ricarica
        '
        Me.Btn_Ricarica.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Ricarica.Image = CType(resources.GetObject("Btn_Ricarica.Image"), System.Drawing.Image)
        Me.Btn_Ricarica.Image_BackColor = System.Drawing.Color.ForestGreen
        Me.Btn_Ricarica.Image_Disable = Nothing
        Me.Btn_Ricarica.Image_OverColor = System.Drawing.Color.PaleGreen
        Me.Btn_Ricarica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ricarica.Location = New System.Drawing.Point(90, 105)
        Me.Btn_Ricarica.Name = "Btn_Ricarica"
        Me.Btn_Ricarica.Size = New System.Drawing.Size(195, 22)
        Me.Btn_Ricarica.TabIndex = 2
        Me.Btn_Ricarica.Text = "Autentifica"
        '
        'T_Uid
        '
        Me.T_Uid.Location = New System.Drawing.Point(90, 50)
        Me.T_Uid.MaxLength = 30
        Me.T_Uid.Name = "T_Uid"
        Me.T_Uid.Size = New System.Drawing.Size(195, 22)
        Me.T_Uid.TabIndex = 0
        Me.T_Uid.Text = ""
        '
        'L_Prepagata_1
        '
        Me.L_Prepagata_1.Location = New System.Drawing.Point(10, 10)
        Me.L_Prepagata_1.Name = "L_Prepagata_1"
        Me.L_Prepagata_1.Size = New System.Drawing.Size(285, 35)
        Me.L_Prepagata_1.TabIndex = 206
        Me.L_Prepagata_1.Text = "Inserite la Vostra UserId e Password  per Autentificare la Prepagata."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 22)
        Me.Label1.TabIndex = 207
        Me.Label1.Text = "User Id:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(5, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 22)
        Me.Label2.TabIndex = 209
        Me.Label2.Text = "Password:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Pwd
        '
        Me.T_Pwd.Location = New System.Drawing.Point(90, 75)
        Me.T_Pwd.MaxLength = 30
        Me.T_Pwd.Name = "T_Pwd"
        Me.T_Pwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_Pwd.Size = New System.Drawing.Size(195, 22)
        Me.T_Pwd.TabIndex = 1
        Me.T_Pwd.Text = ""
        '
        'Timer_close
        '
        Me.Timer_close.Enabled = True
        Me.Timer_close.Interval = 5000
        '
        'Fr_Cliente_Uid
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(299, 138)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.T_Pwd)
        Me.Controls.Add(Me.T_Uid)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Btn_Ricarica)
        Me.Controls.Add(Me.L_Prepagata_1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Cliente_Uid"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Autentificazione Cliente"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
End Class
