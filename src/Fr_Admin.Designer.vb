<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Admin
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Admin))
        Me.FxPanel1 = New InterNavClient.FxPanel
        Me.T_Srv_Chiave = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.T_Srv_Porta = New System.Windows.Forms.TextBox
        Me.T_Srv_Ip2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.T_Srv_Ip4 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.T_Srv_Ip3 = New System.Windows.Forms.TextBox
        Me.L_BakLocale_TitoloPath = New System.Windows.Forms.Label
        Me.T_Srv_Ip1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Btn_Annulla = New InterNavClient.FxButton(Me.components)
        Me.Btn_Ok = New InterNavClient.FxButton(Me.components)
        Me.Label10 = New System.Windows.Forms.Label
        Me.T_Pos_Nome = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.FxPanel2 = New InterNavClient.FxPanel
        Me.Check_RegEdit = New System.Windows.Forms.CheckBox
        Me.FxPanel3 = New InterNavClient.FxPanel
        Me.Btn_Gettoniera_Config = New InterNavClient.FxButton(Me.components)
        Me.Radio_Gettoniera_02 = New System.Windows.Forms.RadioButton
        Me.Radio_Gettoniera_01 = New System.Windows.Forms.RadioButton
        Me.Check_Gettoniera = New System.Windows.Forms.CheckBox
        Me.FxPanel1.SuspendLayout()
        Me.FxPanel2.SuspendLayout()
        Me.FxPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.T_Srv_Chiave)
        Me.FxPanel1.Controls.Add(Me.Label5)
        Me.FxPanel1.Controls.Add(Me.T_Srv_Porta)
        Me.FxPanel1.Controls.Add(Me.T_Srv_Ip2)
        Me.FxPanel1.Controls.Add(Me.Label3)
        Me.FxPanel1.Controls.Add(Me.T_Srv_Ip4)
        Me.FxPanel1.Controls.Add(Me.Label2)
        Me.FxPanel1.Controls.Add(Me.T_Srv_Ip3)
        Me.FxPanel1.Controls.Add(Me.L_BakLocale_TitoloPath)
        Me.FxPanel1.Controls.Add(Me.T_Srv_Ip1)
        Me.FxPanel1.Controls.Add(Me.Label4)
        Me.FxPanel1.Controls.Add(Me.Label1)
        Me.FxPanel1.Controls.Add(Me.Label6)
        Me.FxPanel1.Location = New System.Drawing.Point(10, 10)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(335, 115)
        Me.FxPanel1.TabIndex = 0
        Me.FxPanel1.Titolo = "Impostazione Server"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "20"
        '
        'T_Srv_Chiave
        '
        Me.T_Srv_Chiave.Location = New System.Drawing.Point(140, 80)
        Me.T_Srv_Chiave.MaxLength = 7
        Me.T_Srv_Chiave.Name = "T_Srv_Chiave"
        Me.T_Srv_Chiave.Size = New System.Drawing.Size(80, 22)
        Me.T_Srv_Chiave.TabIndex = 149
        Me.T_Srv_Chiave.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(10, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(125, 22)
        Me.Label5.TabIndex = 150
        Me.Label5.Text = "Chiave di Sicurezza:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Srv_Porta
        '
        Me.T_Srv_Porta.Location = New System.Drawing.Point(140, 55)
        Me.T_Srv_Porta.MaxLength = 7
        Me.T_Srv_Porta.Name = "T_Srv_Porta"
        Me.T_Srv_Porta.Size = New System.Drawing.Size(80, 22)
        Me.T_Srv_Porta.TabIndex = 5
        Me.T_Srv_Porta.Text = ""
        '
        'T_Srv_Ip2
        '
        Me.T_Srv_Ip2.Location = New System.Drawing.Point(185, 30)
        Me.T_Srv_Ip2.MaxLength = 3
        Me.T_Srv_Ip2.Name = "T_Srv_Ip2"
        Me.T_Srv_Ip2.Size = New System.Drawing.Size(35, 22)
        Me.T_Srv_Ip2.TabIndex = 2
        Me.T_Srv_Ip2.Text = ""
        Me.T_Srv_Ip2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(265, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 22)
        Me.Label3.TabIndex = 147
        Me.Label3.Text = "."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'T_Srv_Ip4
        '
        Me.T_Srv_Ip4.Location = New System.Drawing.Point(275, 30)
        Me.T_Srv_Ip4.MaxLength = 3
        Me.T_Srv_Ip4.Name = "T_Srv_Ip4"
        Me.T_Srv_Ip4.Size = New System.Drawing.Size(35, 22)
        Me.T_Srv_Ip4.TabIndex = 4
        Me.T_Srv_Ip4.Text = ""
        Me.T_Srv_Ip4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(220, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(10, 22)
        Me.Label2.TabIndex = 146
        Me.Label2.Text = "."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'T_Srv_Ip3
        '
        Me.T_Srv_Ip3.Location = New System.Drawing.Point(230, 30)
        Me.T_Srv_Ip3.MaxLength = 3
        Me.T_Srv_Ip3.Name = "T_Srv_Ip3"
        Me.T_Srv_Ip3.Size = New System.Drawing.Size(35, 22)
        Me.T_Srv_Ip3.TabIndex = 3
        Me.T_Srv_Ip3.Text = ""
        Me.T_Srv_Ip3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'L_BakLocale_TitoloPath
        '
        Me.L_BakLocale_TitoloPath.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_BakLocale_TitoloPath.Location = New System.Drawing.Point(5, 30)
        Me.L_BakLocale_TitoloPath.Name = "L_BakLocale_TitoloPath"
        Me.L_BakLocale_TitoloPath.Size = New System.Drawing.Size(130, 22)
        Me.L_BakLocale_TitoloPath.TabIndex = 111
        Me.L_BakLocale_TitoloPath.Text = "Indirizzo IP Server:"
        Me.L_BakLocale_TitoloPath.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Srv_Ip1
        '
        Me.T_Srv_Ip1.Location = New System.Drawing.Point(140, 30)
        Me.T_Srv_Ip1.MaxLength = 3
        Me.T_Srv_Ip1.Name = "T_Srv_Ip1"
        Me.T_Srv_Ip1.Size = New System.Drawing.Size(35, 22)
        Me.T_Srv_Ip1.TabIndex = 1
        Me.T_Srv_Ip1.Text = ""
        Me.T_Srv_Ip1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(85, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 22)
        Me.Label4.TabIndex = 148
        Me.Label4.Text = "Porta:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(175, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(10, 22)
        Me.Label1.TabIndex = 145
        Me.Label1.Text = "."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(315, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 22)
        Me.Label6.TabIndex = 141
        Me.Label6.Text = "*"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(245, 360)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Annulla.TabIndex = 21
        Me.Btn_Annulla.Text = "Annulla"
        '
        'Btn_Ok
        '
        Me.Btn_Ok.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(135, 360)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Ok.TabIndex = 20
        Me.Btn_Ok.Text = "OK"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(130, 22)
        Me.Label10.TabIndex = 111
        Me.Label10.Text = "Nome Postazione:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Pos_Nome
        '
        Me.T_Pos_Nome.Location = New System.Drawing.Point(140, 30)
        Me.T_Pos_Nome.MaxLength = 20
        Me.T_Pos_Nome.Name = "T_Pos_Nome"
        Me.T_Pos_Nome.Size = New System.Drawing.Size(170, 22)
        Me.T_Pos_Nome.TabIndex = 11
        Me.T_Pos_Nome.Text = ""
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(315, 30)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 22)
        Me.Label13.TabIndex = 141
        Me.Label13.Text = "*"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FxPanel2
        '
        Me.FxPanel2.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.FxPanel2.BorderSize = 1
        Me.FxPanel2.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FxPanel2.Controls.Add(Me.Check_RegEdit)
        Me.FxPanel2.Controls.Add(Me.Label10)
        Me.FxPanel2.Controls.Add(Me.T_Pos_Nome)
        Me.FxPanel2.Controls.Add(Me.Label13)
        Me.FxPanel2.Location = New System.Drawing.Point(10, 135)
        Me.FxPanel2.Name = "FxPanel2"
        Me.FxPanel2.Size = New System.Drawing.Size(335, 90)
        Me.FxPanel2.TabIndex = 10
        Me.FxPanel2.Titolo = "Impostazione Postazione"
        Me.FxPanel2.Titolo_Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel2.Titolo_Height = "20"
        '
        'Check_RegEdit
        '
        Me.Check_RegEdit.Checked = True
        Me.Check_RegEdit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_RegEdit.Location = New System.Drawing.Point(10, 60)
        Me.Check_RegEdit.Name = "Check_RegEdit"
        Me.Check_RegEdit.Size = New System.Drawing.Size(320, 24)
        Me.Check_RegEdit.TabIndex = 13
        Me.Check_RegEdit.Text = "Consenti Esecuzione Automatica"
        '
        'FxPanel3
        '
        Me.FxPanel3.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.FxPanel3.BorderSize = 1
        Me.FxPanel3.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FxPanel3.Controls.Add(Me.Btn_Gettoniera_Config)
        Me.FxPanel3.Controls.Add(Me.Radio_Gettoniera_02)
        Me.FxPanel3.Controls.Add(Me.Radio_Gettoniera_01)
        Me.FxPanel3.Controls.Add(Me.Check_Gettoniera)
        Me.FxPanel3.Location = New System.Drawing.Point(10, 235)
        Me.FxPanel3.Name = "FxPanel3"
        Me.FxPanel3.Size = New System.Drawing.Size(335, 115)
        Me.FxPanel3.TabIndex = 22
        Me.FxPanel3.Titolo = "Gettoniera"
        Me.FxPanel3.Titolo_Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel3.Titolo_Height = "20"
        '
        'Btn_Gettoniera_Config
        '
        Me.Btn_Gettoniera_Config.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Gettoniera_Config.Image = CType(resources.GetObject("Btn_Gettoniera_Config.Image"), System.Drawing.Image)
        Me.Btn_Gettoniera_Config.Image_Disable = Nothing
        Me.Btn_Gettoniera_Config.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Gettoniera_Config.Location = New System.Drawing.Point(25, 80)
        Me.Btn_Gettoniera_Config.Name = "Btn_Gettoniera_Config"
        Me.Btn_Gettoniera_Config.Size = New System.Drawing.Size(295, 20)
        Me.Btn_Gettoniera_Config.TabIndex = 16
        Me.Btn_Gettoniera_Config.Text = "Configura Gettoniera"
        '
        'Radio_Gettoniera_02
        '
        Me.Radio_Gettoniera_02.Checked = True
        Me.Radio_Gettoniera_02.Location = New System.Drawing.Point(30, 50)
        Me.Radio_Gettoniera_02.Name = "Radio_Gettoniera_02"
        Me.Radio_Gettoniera_02.Size = New System.Drawing.Size(300, 24)
        Me.Radio_Gettoniera_02.TabIndex = 15
        Me.Radio_Gettoniera_02.TabStop = True
        Me.Radio_Gettoniera_02.Text = "Solo Ricarica"
        '
        'Radio_Gettoniera_01
        '
        Me.Radio_Gettoniera_01.Location = New System.Drawing.Point(30, 50)
        Me.Radio_Gettoniera_01.Name = "Radio_Gettoniera_01"
        Me.Radio_Gettoniera_01.Size = New System.Drawing.Size(300, 24)
        Me.Radio_Gettoniera_01.TabIndex = 14
        Me.Radio_Gettoniera_01.Text = "Ricarica solo durante navigazione"
        Me.Radio_Gettoniera_01.Visible = False
        '
        'Check_Gettoniera
        '
        Me.Check_Gettoniera.Location = New System.Drawing.Point(10, 25)
        Me.Check_Gettoniera.Name = "Check_Gettoniera"
        Me.Check_Gettoniera.Size = New System.Drawing.Size(320, 24)
        Me.Check_Gettoniera.TabIndex = 13
        Me.Check_Gettoniera.Text = "Attiva Ricarica con Gettoniera"
        '
        'Fr_Admin
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(362, 393)
        Me.Controls.Add(Me.FxPanel3)
        Me.Controls.Add(Me.FxPanel2)
        Me.Controls.Add(Me.FxPanel1)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Admin"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impostazioni Postazione"
        Me.FxPanel1.ResumeLayout(False)
        Me.FxPanel2.ResumeLayout(False)
        Me.FxPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FxPanel1 As InterNavClient.FxPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents L_BakLocale_TitoloPath As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Btn_Gettoniera_Config As InterNavClient.FxButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents T_Pos_Nome As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents FxPanel2 As InterNavClient.FxPanel
    Friend WithEvents T_Srv_Porta As System.Windows.Forms.TextBox
    Friend WithEvents T_Srv_Ip2 As System.Windows.Forms.TextBox
    Friend WithEvents Radio_Gettoniera_01 As System.Windows.Forms.RadioButton
    Friend WithEvents T_Srv_Ip4 As System.Windows.Forms.TextBox
    Friend WithEvents T_Srv_Ip3 As System.Windows.Forms.TextBox
    Friend WithEvents T_Srv_Ip1 As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Annulla As InterNavClient.FxButton
    Friend WithEvents Radio_Gettoniera_02 As System.Windows.Forms.RadioButton
    Friend WithEvents Btn_Ok As InterNavClient.FxButton
    Friend WithEvents Check_RegEdit As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents T_Srv_Chiave As System.Windows.Forms.TextBox
    Friend WithEvents FxPanel3 As InterNavClient.FxPanel
    Friend WithEvents Check_Gettoniera As System.Windows.Forms.CheckBox
End Class
