Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Scommetti_Dati
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents L_Prepagata_1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Btn_Memorizza As InterNavClient.FxButton
    Friend WithEvents T_Uid As System.Windows.Forms.TextBox
    Friend WithEvents T_Pwd1 As System.Windows.Forms.TextBox
    Friend WithEvents T_Pwd2 As System.Windows.Forms.TextBox
    Friend WithEvents Timer_close As System.Windows.Forms.Timer
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificare nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Scommetti_Dati))
        Me.Btn_Memorizza = New InterNavClient.FxButton(Me.components)
        Me.T_Uid = New System.Windows.Forms.TextBox
        Me.L_Prepagata_1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.T_Pwd1 = New System.Windows.Forms.TextBox
        Me.T_Pwd2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Timer_close = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Btn_Memorizza
        '
        Me.Btn_Memorizza.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Memorizza.Image = CType(resources.GetObject("Btn_Memorizza.Image"), System.Drawing.Image)
        Me.Btn_Memorizza.Image_BackColor = System.Drawing.Color.ForestGreen
        Me.Btn_Memorizza.Image_Disable = Nothing
        Me.Btn_Memorizza.Image_OverColor = System.Drawing.Color.PaleGreen
        Me.Btn_Memorizza.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Memorizza.Location = New System.Drawing.Point(50, 185)
        Me.Btn_Memorizza.Name = "Btn_Memorizza"
        Me.Btn_Memorizza.Size = New System.Drawing.Size(195, 22)
        Me.Btn_Memorizza.TabIndex = 3
        Me.Btn_Memorizza.Text = "Memorizza Dati"
        '
        'T_Uid
        '
        Me.T_Uid.Location = New System.Drawing.Point(115, 45)
        Me.T_Uid.MaxLength = 30
        Me.T_Uid.Name = "T_Uid"
        Me.T_Uid.Size = New System.Drawing.Size(155, 22)
        Me.T_Uid.TabIndex = 0
        Me.T_Uid.Text = ""
        '
        'L_Prepagata_1
        '
        Me.L_Prepagata_1.Location = New System.Drawing.Point(4, 5)
        Me.L_Prepagata_1.Name = "L_Prepagata_1"
        Me.L_Prepagata_1.Size = New System.Drawing.Size(285, 35)
        Me.L_Prepagata_1.TabIndex = 206
        Me.L_Prepagata_1.Text = "Inserire la UserId e la Password per memorizzarla sulla vostra SmartCard."
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(10, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 22)
        Me.Label5.TabIndex = 207
        Me.Label5.Text = "User-Id:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 22)
        Me.Label1.TabIndex = 208
        Me.Label1.Text = "Password:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Pwd1
        '
        Me.T_Pwd1.Location = New System.Drawing.Point(115, 75)
        Me.T_Pwd1.MaxLength = 30
        Me.T_Pwd1.Name = "T_Pwd1"
        Me.T_Pwd1.PasswordChar = Microsoft.VisualBasic.ChrW(42)
        Me.T_Pwd1.Size = New System.Drawing.Size(155, 22)
        Me.T_Pwd1.TabIndex = 1
        Me.T_Pwd1.Text = ""
        '
        'T_Pwd2
        '
        Me.T_Pwd2.Location = New System.Drawing.Point(115, 105)
        Me.T_Pwd2.MaxLength = 30
        Me.T_Pwd2.Name = "T_Pwd2"
        Me.T_Pwd2.PasswordChar = Microsoft.VisualBasic.ChrW(42)
        Me.T_Pwd2.Size = New System.Drawing.Size(155, 22)
        Me.T_Pwd2.TabIndex = 2
        Me.T_Pwd2.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 22)
        Me.Label2.TabIndex = 210
        Me.Label2.Text = "Riscrivi Pass:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(5, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(285, 35)
        Me.Label3.TabIndex = 212
        Me.Label3.Text = "ATTENZIONE non togliere la smart card dal lettore"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer_close
        '
        Me.Timer_close.Enabled = True
        Me.Timer_close.Interval = 5000
        '
        'Fr_Scommetti_Dati
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(292, 218)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.T_Pwd2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.T_Pwd1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Btn_Memorizza)
        Me.Controls.Add(Me.T_Uid)
        Me.Controls.Add(Me.L_Prepagata_1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Fr_Scommetti_Dati"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Memorizza Dati Accesso"
        Me.ResumeLayout(False)

    End Sub

End Class
