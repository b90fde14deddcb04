<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Sblocca
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label

    Friend WithEvents T_Pwd As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Ok As FxButton
    Friend WithEvents Btn_Chiudi As FxButton
    Friend WithEvents Btn_Annulla As FxButton

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Btn_Riavvia As FxButton
    Friend WithEvents Btn_Spegni As FxButton

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Sblocca))
        Me.T_Pwd = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Btn_Ok = New InterNavClient.FxButton(Me.components)
        Me.Btn_Chiudi = New InterNavClient.FxButton(Me.components)
        Me.Btn_Annulla = New InterNavClient.FxButton(Me.components)
        Me.Btn_Riavvia = New InterNavClient.FxButton(Me.components)
        Me.Btn_Spegni = New InterNavClient.FxButton(Me.components)
        Me.Btn_Impostazioni = New InterNavClient.FxButton(Me.components)
        Me.Btn_Manutenzone = New InterNavClient.FxButton(Me.components)
        Me.Btn_Server1 = New InterNavClient.FxButton(Me.components)
        Me.Btn_Processi = New InterNavClient.FxButton(Me.components)
        Me.T_Processi = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'T_Pwd
        '
        Me.T_Pwd.Location = New System.Drawing.Point(80, 10)
        Me.T_Pwd.MaxLength = 30
        Me.T_Pwd.Name = "T_Pwd"
        Me.T_Pwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_Pwd.Size = New System.Drawing.Size(70, 22)
        Me.T_Pwd.TabIndex = 0
        Me.T_Pwd.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(10, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 22)
        Me.Label5.TabIndex = 152
        Me.Label5.Text = "Password:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Btn_Ok
        '
        Me.Btn_Ok.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(155, 10)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(65, 20)
        Me.Btn_Ok.TabIndex = 1
        Me.Btn_Ok.Text = "OK"
        '
        'Btn_Chiudi
        '
        Me.Btn_Chiudi.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Chiudi.Image = CType(resources.GetObject("Btn_Chiudi.Image"), System.Drawing.Image)
        Me.Btn_Chiudi.Image_Disable = Nothing
        Me.Btn_Chiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Chiudi.Location = New System.Drawing.Point(10, 90)
        Me.Btn_Chiudi.Name = "Btn_Chiudi"
        Me.Btn_Chiudi.Size = New System.Drawing.Size(210, 20)
        Me.Btn_Chiudi.TabIndex = 4
        Me.Btn_Chiudi.Text = "Chiudi "
        Me.Btn_Chiudi.Visible = False
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(10, 190)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(210, 20)
        Me.Btn_Annulla.TabIndex = 8
        Me.Btn_Annulla.Text = "Annulla"
        Me.Btn_Annulla.Visible = False
        '
        'Btn_Riavvia
        '
        Me.Btn_Riavvia.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Riavvia.Image = CType(resources.GetObject("Btn_Riavvia.Image"), System.Drawing.Image)
        Me.Btn_Riavvia.Image_Disable = Nothing
        Me.Btn_Riavvia.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Riavvia.Location = New System.Drawing.Point(10, 140)
        Me.Btn_Riavvia.Name = "Btn_Riavvia"
        Me.Btn_Riavvia.Size = New System.Drawing.Size(210, 20)
        Me.Btn_Riavvia.TabIndex = 6
        Me.Btn_Riavvia.Text = "Riavvia PC"
        Me.Btn_Riavvia.Visible = False
        '
        'Btn_Spegni
        '
        Me.Btn_Spegni.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Spegni.Image = CType(resources.GetObject("Btn_Spegni.Image"), System.Drawing.Image)
        Me.Btn_Spegni.Image_Disable = Nothing
        Me.Btn_Spegni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Spegni.Location = New System.Drawing.Point(10, 115)
        Me.Btn_Spegni.Name = "Btn_Spegni"
        Me.Btn_Spegni.Size = New System.Drawing.Size(210, 20)
        Me.Btn_Spegni.TabIndex = 5
        Me.Btn_Spegni.Text = "Spegni PC"
        Me.Btn_Spegni.Visible = False
        '
        'Btn_Impostazioni
        '
        Me.Btn_Impostazioni.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Impostazioni.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Impostazioni.Image = CType(resources.GetObject("Btn_Impostazioni.Image"), System.Drawing.Image)
        Me.Btn_Impostazioni.Image_Disable = Nothing
        Me.Btn_Impostazioni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Impostazioni.Location = New System.Drawing.Point(10, 65)
        Me.Btn_Impostazioni.Name = "Btn_Impostazioni"
        Me.Btn_Impostazioni.Size = New System.Drawing.Size(210, 20)
        Me.Btn_Impostazioni.TabIndex = 3
        Me.Btn_Impostazioni.Text = "Impostazioni"
        Me.Btn_Impostazioni.Visible = False
        '
        'Btn_Manutenzone
        '
        Me.Btn_Manutenzone.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Manutenzone.Image = CType(resources.GetObject("Btn_Manutenzone.Image"), System.Drawing.Image)
        Me.Btn_Manutenzone.Image_Disable = Nothing
        Me.Btn_Manutenzone.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Manutenzone.Location = New System.Drawing.Point(10, 40)
        Me.Btn_Manutenzone.Name = "Btn_Manutenzone"
        Me.Btn_Manutenzone.Size = New System.Drawing.Size(210, 20)
        Me.Btn_Manutenzone.TabIndex = 154
        Me.Btn_Manutenzone.Text = "Manutenzione"
        Me.Btn_Manutenzone.Visible = False
        '
        'Btn_Server1
        '
        Me.Btn_Server1.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Server1.Image = CType(resources.GetObject("Btn_Server1.Image"), System.Drawing.Image)
        Me.Btn_Server1.Image_Disable = Nothing
        Me.Btn_Server1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Server1.Location = New System.Drawing.Point(10, 40)
        Me.Btn_Server1.Name = "Btn_Server1"
        Me.Btn_Server1.Size = New System.Drawing.Size(210, 20)
        Me.Btn_Server1.TabIndex = 2
        Me.Btn_Server1.Text = "Visualizza Server"
        Me.Btn_Server1.Visible = False
        '
        'Btn_Processi
        '
        Me.Btn_Processi.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Processi.Image = CType(resources.GetObject("Btn_Processi.Image"), System.Drawing.Image)
        Me.Btn_Processi.Image_Disable = Nothing
        Me.Btn_Processi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Processi.Location = New System.Drawing.Point(10, 165)
        Me.Btn_Processi.Name = "Btn_Processi"
        Me.Btn_Processi.Size = New System.Drawing.Size(210, 20)
        Me.Btn_Processi.TabIndex = 7
        Me.Btn_Processi.Text = "Controllo Processi"
        Me.Btn_Processi.Visible = False
        '
        'T_Processi
        '
        Me.T_Processi.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Processi.Location = New System.Drawing.Point(230, 10)
        Me.T_Processi.Multiline = True
        Me.T_Processi.Name = "T_Processi"
        Me.T_Processi.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_Processi.Size = New System.Drawing.Size(185, 200)
        Me.T_Processi.TabIndex = 155
        Me.T_Processi.Text = ""
        Me.T_Processi.Visible = False
        '
        'Fr_Sblocca
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(229, 216)
        Me.Controls.Add(Me.T_Processi)
        Me.Controls.Add(Me.Btn_Processi)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Btn_Chiudi)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Btn_Riavvia)
        Me.Controls.Add(Me.Btn_Spegni)
        Me.Controls.Add(Me.Btn_Impostazioni)
        Me.Controls.Add(Me.T_Pwd)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Btn_Server1)
        Me.Controls.Add(Me.Btn_Manutenzone)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Fr_Sblocca"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sblocco"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_Impostazioni As FxButton
    Friend WithEvents Btn_Manutenzone As FxButton
    Friend WithEvents Btn_Server1 As FxButton
    Friend WithEvents Btn_Processi As FxButton
    Friend WithEvents T_Processi As System.Windows.Forms.TextBox
End Class
