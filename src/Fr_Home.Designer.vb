Option Explicit On 

Imports MySql.Data.MySqlClient

Partial Public Class Fr_Home
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Home))
        Me.SockLib = New AxbsSocketLibrary.AxBSSockLibX
        Me.L_Messaggio = New System.Windows.Forms.Label
        Me.Timer_Postazione = New System.Windows.Forms.Timer(Me.components)
        Me.L_Admin = New System.Windows.Forms.Label
        Me.Pan_Sfondo = New System.Windows.Forms.Panel
        Me.Pic_Sfondo = New System.Windows.Forms.PictureBox
        Me.Pan_Menu = New System.Windows.Forms.Panel
        Me.Pan_Right_Link = New System.Windows.Forms.Panel
        Me.L_Build = New System.Windows.Forms.Label
        Me.Pan_Top_Accesso = New System.Windows.Forms.Panel
        Me.Pan_Prepagate = New System.Windows.Forms.Panel
        Me.L_Titolo_Prepagate = New System.Windows.Forms.Label
        Me.T_Pin = New System.Windows.Forms.TextBox
        Me.L_Prepagata_1 = New System.Windows.Forms.Label
        Me.Btn_Prepagate = New System.Windows.Forms.Button
        Me.Pan_UserId = New System.Windows.Forms.Panel
        Me.Btn_Password = New System.Windows.Forms.Button
        Me.T_Pwd = New System.Windows.Forms.TextBox
        Me.T_Uid = New System.Windows.Forms.TextBox
        Me.L_Password = New System.Windows.Forms.Label
        Me.L_Uid = New System.Windows.Forms.Label
        Me.L_Titolo_Password = New System.Windows.Forms.Label
        Me.Pan_Lingua = New System.Windows.Forms.Panel
        Me.Pan_Lingua2 = New System.Windows.Forms.Panel
        Me.L_Lingua = New System.Windows.Forms.Label
        Me.CMenu_Language = New System.Windows.Forms.ContextMenu
        Me.Menu_Ita = New System.Windows.Forms.MenuItem
        Me.Menu_Eng = New System.Windows.Forms.MenuItem
        Me.Pic_Lingua = New System.Windows.Forms.PictureBox
        Me.L_NomeClient = New System.Windows.Forms.Label
        Me.Pan_Top_Personalizzazione = New System.Windows.Forms.Panel
        Me.L_Titolo = New System.Windows.Forms.Label
        Me.Pic_Logo = New System.Windows.Forms.PictureBox
        Me.L_SottoTitolo = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Pan_Menu_Top = New System.Windows.Forms.Panel
        Me.Img_Lingue = New System.Windows.Forms.ImageList(Me.components)
        Me.Img_SfondoMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.Pan_WalletGarden = New System.Windows.Forms.Panel
        Me.L_Web_Id = New System.Windows.Forms.Label
        Me.T_Indirizzo = New System.Windows.Forms.TextBox
        Me.Btn_Web = New FxButton(Me.components)
        Me.Btn_Scommetti = New FxButton(Me.components)
        Me.webbrowser = New AxSHDocVw.AxWebBrowser
        Me.Label1 = New System.Windows.Forms.Label
        Me.Pan_Gettoniera = New System.Windows.Forms.Panel
        Me.L_Gettoniera_No = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.L_Gettoniera_Desc = New System.Windows.Forms.Label
        Me.Pan_Gettoniera_Login = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Btn_Gettoniera_Password = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.T_Gettoniera_Uid = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.T_Gettoniera_Pwd = New System.Windows.Forms.TextBox
        Me.Pan_Gettoniera_Credito = New System.Windows.Forms.Panel
        Me.Btn_Gettoniera_Logout = New System.Windows.Forms.Button
        Me.L_Gettoniera_Credito = New System.Windows.Forms.Label
        Me.L_Gettoniere_Credito = New System.Windows.Forms.Label
        Me.L_Gettoniere_Nome = New System.Windows.Forms.Label
        Me.Timer_Gettoniera = New System.Windows.Forms.Timer(Me.components)
        Me.Img_Menu_Top = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.SockLib, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_Sfondo.SuspendLayout()
        Me.Pan_Menu.SuspendLayout()
        Me.Pan_Top_Accesso.SuspendLayout()
        Me.Pan_Prepagate.SuspendLayout()
        Me.Pan_UserId.SuspendLayout()
        Me.Pan_Lingua.SuspendLayout()
        Me.Pan_Lingua2.SuspendLayout()
        Me.Pan_Top_Personalizzazione.SuspendLayout()
        Me.Pan_WalletGarden.SuspendLayout()
        CType(Me.webbrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_Gettoniera.SuspendLayout()
        Me.Pan_Gettoniera_Login.SuspendLayout()
        Me.Pan_Gettoniera_Credito.SuspendLayout()
        Me.SuspendLayout()
        '
        'SockLib
        '
        Me.SockLib.Location = New System.Drawing.Point(25, 295)
        Me.SockLib.Name = "SockLib"
        Me.SockLib.OcxState = CType(resources.GetObject("SockLib.OcxState"), System.Windows.Forms.AxHost.State)
        Me.SockLib.Size = New System.Drawing.Size(280, 20)
        Me.SockLib.TabIndex = 0
        '
        'L_Messaggio
        '
        Me.L_Messaggio.BackColor = System.Drawing.Color.White
        Me.L_Messaggio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.L_Messaggio.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.L_Messaggio.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Messaggio.ForeColor = System.Drawing.Color.Black
        Me.L_Messaggio.Location = New System.Drawing.Point(0, 546)
        Me.L_Messaggio.Name = "L_Messaggio"
        Me.L_Messaggio.Size = New System.Drawing.Size(430, 24)
        Me.L_Messaggio.TabIndex = 46
        Me.L_Messaggio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer_Postazione
        '
        Me.Timer_Postazione.Interval = 1000
        '
        'L_Admin
        '
        Me.L_Admin.BackColor = System.Drawing.Color.Transparent
        Me.L_Admin.Location = New System.Drawing.Point(0, 0)
        Me.L_Admin.Name = "L_Admin"
        Me.L_Admin.Size = New System.Drawing.Size(5, 5)
        Me.L_Admin.TabIndex = 51
        '
        'Pan_Sfondo
        '
        Me.Pan_Sfondo.Controls.Add(Me.Pic_Sfondo)
        Me.Pan_Sfondo.Location = New System.Drawing.Point(345, 165)
        Me.Pan_Sfondo.Name = "Pan_Sfondo"
        Me.Pan_Sfondo.Size = New System.Drawing.Size(141, 95)
        Me.Pan_Sfondo.TabIndex = 201
        '
        'Pic_Sfondo
        '
        Me.Pic_Sfondo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pic_Sfondo.Image = CType(resources.GetObject("Pic_Sfondo.Image"), System.Drawing.Image)
        Me.Pic_Sfondo.Location = New System.Drawing.Point(0, 0)
        Me.Pic_Sfondo.Name = "Pic_Sfondo"
        Me.Pic_Sfondo.Size = New System.Drawing.Size(141, 95)
        Me.Pic_Sfondo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic_Sfondo.TabIndex = 33
        Me.Pic_Sfondo.TabStop = False
        '
        'Pan_Menu
        '
        Me.Pan_Menu.Controls.Add(Me.Pan_Right_Link)
        Me.Pan_Menu.Controls.Add(Me.L_Build)
        Me.Pan_Menu.Controls.Add(Me.Pan_Top_Accesso)
        Me.Pan_Menu.Controls.Add(Me.Pan_Lingua)
        Me.Pan_Menu.Controls.Add(Me.L_NomeClient)
        Me.Pan_Menu.Controls.Add(Me.Pan_Top_Personalizzazione)
        Me.Pan_Menu.Controls.Add(Me.Pan_Menu_Top)
        Me.Pan_Menu.Dock = System.Windows.Forms.DockStyle.Right
        Me.Pan_Menu.Location = New System.Drawing.Point(430, 0)
        Me.Pan_Menu.Name = "Pan_Menu"
        Me.Pan_Menu.Size = New System.Drawing.Size(150, 570)
        Me.Pan_Menu.TabIndex = 53
        Me.Pan_Menu.Visible = False
        '
        'Pan_Right_Link
        '
        Me.Pan_Right_Link.AutoScroll = True
        Me.Pan_Right_Link.BackColor = System.Drawing.Color.Transparent
        Me.Pan_Right_Link.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pan_Right_Link.Location = New System.Drawing.Point(0, 500)
        Me.Pan_Right_Link.Name = "Pan_Right_Link"
        Me.Pan_Right_Link.Size = New System.Drawing.Size(150, 55)
        Me.Pan_Right_Link.TabIndex = 54
        '
        'L_Build
        '
        Me.L_Build.BackColor = System.Drawing.Color.Transparent
        Me.L_Build.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.L_Build.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Build.ForeColor = System.Drawing.Color.White
        Me.L_Build.Location = New System.Drawing.Point(0, 555)
        Me.L_Build.Name = "L_Build"
        Me.L_Build.Size = New System.Drawing.Size(150, 15)
        Me.L_Build.TabIndex = 40
        Me.L_Build.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pan_Top_Accesso
        '
        Me.Pan_Top_Accesso.BackColor = System.Drawing.Color.Transparent
        Me.Pan_Top_Accesso.Controls.Add(Me.Pan_Prepagate)
        Me.Pan_Top_Accesso.Controls.Add(Me.Pan_UserId)
        Me.Pan_Top_Accesso.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_Top_Accesso.Location = New System.Drawing.Point(0, 240)
        Me.Pan_Top_Accesso.Name = "Pan_Top_Accesso"
        Me.Pan_Top_Accesso.Size = New System.Drawing.Size(150, 260)
        Me.Pan_Top_Accesso.TabIndex = 39
        '
        'Pan_Prepagate
        '
        Me.Pan_Prepagate.BackColor = System.Drawing.Color.White
        Me.Pan_Prepagate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pan_Prepagate.Controls.Add(Me.L_Titolo_Prepagate)
        Me.Pan_Prepagate.Controls.Add(Me.T_Pin)
        Me.Pan_Prepagate.Controls.Add(Me.L_Prepagata_1)
        Me.Pan_Prepagate.Controls.Add(Me.Btn_Prepagate)
        Me.Pan_Prepagate.Location = New System.Drawing.Point(10, 5)
        Me.Pan_Prepagate.Name = "Pan_Prepagate"
        Me.Pan_Prepagate.Size = New System.Drawing.Size(130, 100)
        Me.Pan_Prepagate.TabIndex = 100
        '
        'L_Titolo_Prepagate
        '
        Me.L_Titolo_Prepagate.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.L_Titolo_Prepagate.Dock = System.Windows.Forms.DockStyle.Top
        Me.L_Titolo_Prepagate.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Titolo_Prepagate.ForeColor = System.Drawing.Color.White
        Me.L_Titolo_Prepagate.Location = New System.Drawing.Point(0, 0)
        Me.L_Titolo_Prepagate.Name = "L_Titolo_Prepagate"
        Me.L_Titolo_Prepagate.Size = New System.Drawing.Size(128, 23)
        Me.L_Titolo_Prepagate.TabIndex = 202
        Me.L_Titolo_Prepagate.Text = "Tessere Prepagate"
        Me.L_Titolo_Prepagate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'T_Pin
        '
        Me.T_Pin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Pin.Location = New System.Drawing.Point(10, 45)
        Me.T_Pin.MaxLength = 12
        Me.T_Pin.Name = "T_Pin"
        Me.T_Pin.Size = New System.Drawing.Size(110, 21)
        Me.T_Pin.TabIndex = 101
        Me.T_Pin.Text = ""
        Me.T_Pin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'L_Prepagata_1
        '
        Me.L_Prepagata_1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Prepagata_1.Location = New System.Drawing.Point(10, 25)
        Me.L_Prepagata_1.Name = "L_Prepagata_1"
        Me.L_Prepagata_1.Size = New System.Drawing.Size(110, 20)
        Me.L_Prepagata_1.TabIndex = 103
        Me.L_Prepagata_1.Text = "Pin Prepagata:"
        Me.L_Prepagata_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Prepagate
        '
        Me.Btn_Prepagate.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Btn_Prepagate.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Prepagate.ForeColor = System.Drawing.Color.White
        Me.Btn_Prepagate.Location = New System.Drawing.Point(10, 70)
        Me.Btn_Prepagate.Name = "Btn_Prepagate"
        Me.Btn_Prepagate.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Prepagate.TabIndex = 201
        Me.Btn_Prepagate.Text = "OK"
        '
        'Pan_UserId
        '
        Me.Pan_UserId.BackColor = System.Drawing.Color.White
        Me.Pan_UserId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pan_UserId.Controls.Add(Me.Btn_Password)
        Me.Pan_UserId.Controls.Add(Me.T_Pwd)
        Me.Pan_UserId.Controls.Add(Me.T_Uid)
        Me.Pan_UserId.Controls.Add(Me.L_Password)
        Me.Pan_UserId.Controls.Add(Me.L_Uid)
        Me.Pan_UserId.Controls.Add(Me.L_Titolo_Password)
        Me.Pan_UserId.Location = New System.Drawing.Point(10, 110)
        Me.Pan_UserId.Name = "Pan_UserId"
        Me.Pan_UserId.Size = New System.Drawing.Size(130, 145)
        Me.Pan_UserId.TabIndex = 200
        '
        'Btn_Password
        '
        Me.Btn_Password.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Btn_Password.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Password.ForeColor = System.Drawing.Color.White
        Me.Btn_Password.Location = New System.Drawing.Point(10, 115)
        Me.Btn_Password.Name = "Btn_Password"
        Me.Btn_Password.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Password.TabIndex = 204
        Me.Btn_Password.Text = "OK"
        '
        'T_Pwd
        '
        Me.T_Pwd.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Pwd.Location = New System.Drawing.Point(10, 90)
        Me.T_Pwd.Name = "T_Pwd"
        Me.T_Pwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_Pwd.Size = New System.Drawing.Size(110, 21)
        Me.T_Pwd.TabIndex = 202
        Me.T_Pwd.Text = ""
        '
        'T_Uid
        '
        Me.T_Uid.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Uid.Location = New System.Drawing.Point(10, 45)
        Me.T_Uid.Name = "T_Uid"
        Me.T_Uid.Size = New System.Drawing.Size(110, 21)
        Me.T_Uid.TabIndex = 201
        Me.T_Uid.Text = ""
        '
        'L_Password
        '
        Me.L_Password.Location = New System.Drawing.Point(10, 70)
        Me.L_Password.Name = "L_Password"
        Me.L_Password.Size = New System.Drawing.Size(110, 20)
        Me.L_Password.TabIndex = 203
        Me.L_Password.Text = "Password:"
        Me.L_Password.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Uid
        '
        Me.L_Uid.Location = New System.Drawing.Point(10, 25)
        Me.L_Uid.Name = "L_Uid"
        Me.L_Uid.Size = New System.Drawing.Size(110, 20)
        Me.L_Uid.TabIndex = 202
        Me.L_Uid.Text = "UserId:"
        Me.L_Uid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Titolo_Password
        '
        Me.L_Titolo_Password.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.L_Titolo_Password.Dock = System.Windows.Forms.DockStyle.Top
        Me.L_Titolo_Password.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Titolo_Password.ForeColor = System.Drawing.Color.White
        Me.L_Titolo_Password.Location = New System.Drawing.Point(0, 0)
        Me.L_Titolo_Password.Name = "L_Titolo_Password"
        Me.L_Titolo_Password.Size = New System.Drawing.Size(128, 23)
        Me.L_Titolo_Password.TabIndex = 201
        Me.L_Titolo_Password.Text = "UserId e Password"
        Me.L_Titolo_Password.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pan_Lingua
        '
        Me.Pan_Lingua.BackColor = System.Drawing.Color.Transparent
        Me.Pan_Lingua.Controls.Add(Me.Pan_Lingua2)
        Me.Pan_Lingua.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_Lingua.Location = New System.Drawing.Point(0, 205)
        Me.Pan_Lingua.Name = "Pan_Lingua"
        Me.Pan_Lingua.Size = New System.Drawing.Size(150, 35)
        Me.Pan_Lingua.TabIndex = 49
        '
        'Pan_Lingua2
        '
        Me.Pan_Lingua2.BackColor = System.Drawing.Color.White
        Me.Pan_Lingua2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pan_Lingua2.Controls.Add(Me.L_Lingua)
        Me.Pan_Lingua2.Controls.Add(Me.Pic_Lingua)
        Me.Pan_Lingua2.Location = New System.Drawing.Point(10, 5)
        Me.Pan_Lingua2.Name = "Pan_Lingua2"
        Me.Pan_Lingua2.Size = New System.Drawing.Size(130, 25)
        Me.Pan_Lingua2.TabIndex = 45
        '
        'L_Lingua
        '
        Me.L_Lingua.ContextMenu = Me.CMenu_Language
        Me.L_Lingua.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Lingua.Location = New System.Drawing.Point(25, 2)
        Me.L_Lingua.Name = "L_Lingua"
        Me.L_Lingua.TabIndex = 104
        Me.L_Lingua.Text = "Italiano"
        Me.L_Lingua.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CMenu_Language
        '
        Me.CMenu_Language.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Ita, Me.Menu_Eng})
        '
        'Menu_Ita
        '
        Me.Menu_Ita.Index = 0
        Me.Menu_Ita.Text = "Italiano"
        '
        'Menu_Eng
        '
        Me.Menu_Eng.Index = 1
        Me.Menu_Eng.Text = "English"
        '
        'Pic_Lingua
        '
        Me.Pic_Lingua.ContextMenu = Me.CMenu_Language
        Me.Pic_Lingua.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pic_Lingua.Image = CType(resources.GetObject("Pic_Lingua.Image"), System.Drawing.Image)
        Me.Pic_Lingua.Location = New System.Drawing.Point(8, 8)
        Me.Pic_Lingua.Name = "Pic_Lingua"
        Me.Pic_Lingua.Size = New System.Drawing.Size(15, 9)
        Me.Pic_Lingua.TabIndex = 45
        Me.Pic_Lingua.TabStop = False
        '
        'L_NomeClient
        '
        Me.L_NomeClient.BackColor = System.Drawing.Color.Transparent
        Me.L_NomeClient.Dock = System.Windows.Forms.DockStyle.Top
        Me.L_NomeClient.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_NomeClient.ForeColor = System.Drawing.Color.White
        Me.L_NomeClient.Location = New System.Drawing.Point(0, 185)
        Me.L_NomeClient.Name = "L_NomeClient"
        Me.L_NomeClient.Size = New System.Drawing.Size(150, 20)
        Me.L_NomeClient.TabIndex = 41
        Me.L_NomeClient.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pan_Top_Personalizzazione
        '
        Me.Pan_Top_Personalizzazione.BackColor = System.Drawing.Color.Transparent
        Me.Pan_Top_Personalizzazione.Controls.Add(Me.L_Titolo)
        Me.Pan_Top_Personalizzazione.Controls.Add(Me.Pic_Logo)
        Me.Pan_Top_Personalizzazione.Controls.Add(Me.L_SottoTitolo)
        Me.Pan_Top_Personalizzazione.Controls.Add(Me.Label9)
        Me.Pan_Top_Personalizzazione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pan_Top_Personalizzazione.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_Top_Personalizzazione.Location = New System.Drawing.Point(0, 80)
        Me.Pan_Top_Personalizzazione.Name = "Pan_Top_Personalizzazione"
        Me.Pan_Top_Personalizzazione.Size = New System.Drawing.Size(150, 105)
        Me.Pan_Top_Personalizzazione.TabIndex = 38
        Me.Pan_Top_Personalizzazione.Visible = False
        '
        'L_Titolo
        '
        Me.L_Titolo.BackColor = System.Drawing.Color.Transparent
        Me.L_Titolo.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Titolo.ForeColor = System.Drawing.Color.White
        Me.L_Titolo.Location = New System.Drawing.Point(5, 60)
        Me.L_Titolo.Name = "L_Titolo"
        Me.L_Titolo.Size = New System.Drawing.Size(140, 20)
        Me.L_Titolo.TabIndex = 23
        Me.L_Titolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pic_Logo
        '
        Me.Pic_Logo.BackColor = System.Drawing.Color.Transparent
        Me.Pic_Logo.Cursor = System.Windows.Forms.Cursors.Default
        Me.Pic_Logo.Location = New System.Drawing.Point(45, 5)
        Me.Pic_Logo.Name = "Pic_Logo"
        Me.Pic_Logo.Size = New System.Drawing.Size(50, 50)
        Me.Pic_Logo.TabIndex = 25
        Me.Pic_Logo.TabStop = False
        '
        'L_SottoTitolo
        '
        Me.L_SottoTitolo.BackColor = System.Drawing.Color.Transparent
        Me.L_SottoTitolo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_SottoTitolo.ForeColor = System.Drawing.Color.White
        Me.L_SottoTitolo.Location = New System.Drawing.Point(5, 80)
        Me.L_SottoTitolo.Name = "L_SottoTitolo"
        Me.L_SottoTitolo.Size = New System.Drawing.Size(140, 20)
        Me.L_SottoTitolo.TabIndex = 24
        Me.L_SottoTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(145, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(5, 5)
        Me.Label9.TabIndex = 1
        '
        'Pan_Menu_Top
        '
        Me.Pan_Menu_Top.BackColor = System.Drawing.Color.Transparent
        Me.Pan_Menu_Top.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pan_Menu_Top.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_Menu_Top.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Menu_Top.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Menu_Top.Name = "Pan_Menu_Top"
        Me.Pan_Menu_Top.Size = New System.Drawing.Size(150, 80)
        Me.Pan_Menu_Top.TabIndex = 18
        '
        'Img_Lingue
        '
        Me.Img_Lingue.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Img_Lingue.ImageSize = New System.Drawing.Size(15, 9)
        Me.Img_Lingue.ImageStream = CType(resources.GetObject("Img_Lingue.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Img_Lingue.TransparentColor = System.Drawing.Color.Transparent
        '
        'Img_SfondoMenu
        '
        Me.Img_SfondoMenu.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Img_SfondoMenu.ImageSize = New System.Drawing.Size(150, 80)
        Me.Img_SfondoMenu.ImageStream = CType(resources.GetObject("Img_SfondoMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Img_SfondoMenu.TransparentColor = System.Drawing.Color.Transparent
        '
        'Pan_WalletGarden
        '
        Me.Pan_WalletGarden.BackColor = System.Drawing.SystemColors.Desktop
        Me.Pan_WalletGarden.Controls.Add(Me.L_Web_Id)
        Me.Pan_WalletGarden.Controls.Add(Me.T_Indirizzo)
        Me.Pan_WalletGarden.Controls.Add(Me.Btn_Web)
        Me.Pan_WalletGarden.Controls.Add(Me.Btn_Scommetti)
        Me.Pan_WalletGarden.Controls.Add(Me.webbrowser)
        Me.Pan_WalletGarden.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_WalletGarden.Location = New System.Drawing.Point(15, 45)
        Me.Pan_WalletGarden.Name = "Pan_WalletGarden"
        Me.Pan_WalletGarden.Size = New System.Drawing.Size(335, 200)
        Me.Pan_WalletGarden.TabIndex = 10
        Me.Pan_WalletGarden.Visible = False
        '
        'L_Web_Id
        '
        Me.L_Web_Id.Location = New System.Drawing.Point(5, 140)
        Me.L_Web_Id.Name = "L_Web_Id"
        Me.L_Web_Id.TabIndex = 17
        Me.L_Web_Id.Visible = False
        '
        'T_Indirizzo
        '
        Me.T_Indirizzo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Indirizzo.Enabled = False
        Me.T_Indirizzo.Location = New System.Drawing.Point(10, 10)
        Me.T_Indirizzo.Name = "T_Indirizzo"
        Me.T_Indirizzo.Size = New System.Drawing.Size(255, 21)
        Me.T_Indirizzo.TabIndex = 11
        Me.T_Indirizzo.Text = ""
        Me.T_Indirizzo.Visible = False
        '
        'Btn_Web
        '
        Me.Btn_Web.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Web.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Web.Image = CType(resources.GetObject("Btn_Web.Image"), System.Drawing.Image)
        Me.Btn_Web.Image_Disable = Nothing
        Me.Btn_Web.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Web.Location = New System.Drawing.Point(270, 10)
        Me.Btn_Web.Name = "Btn_Web"
        Me.Btn_Web.Size = New System.Drawing.Size(65, 22)
        Me.Btn_Web.TabIndex = 12
        Me.Btn_Web.Text = "VAI"
        Me.Btn_Web.Visible = False
        '
        'Btn_Scommetti
        '
        Me.Btn_Scommetti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Scommetti.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Scommetti.Enabled = False
        Me.Btn_Scommetti.Image_Disable = Nothing
        Me.Btn_Scommetti.Image_Width = 0
        Me.Btn_Scommetti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Scommetti.Location = New System.Drawing.Point(225, 10)
        Me.Btn_Scommetti.Name = "Btn_Scommetti"
        Me.Btn_Scommetti.Size = New System.Drawing.Size(110, 22)
        Me.Btn_Scommetti.TabIndex = 16
        Me.Btn_Scommetti.Text = "REGISTRA DATI"
        Me.Btn_Scommetti.Visible = False
        '
        'webbrowser
        '
        Me.webbrowser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.webbrowser.ContainingControl = Me
        Me.webbrowser.Enabled = True
        Me.webbrowser.Location = New System.Drawing.Point(10, 15)
        Me.webbrowser.OcxState = CType(resources.GetObject("webbrowser.OcxState"), System.Windows.Forms.AxHost.State)
        Me.webbrowser.Size = New System.Drawing.Size(325, 185)
        Me.webbrowser.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(25, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(335, 23)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'Pan_Gettoniera
        '
        Me.Pan_Gettoniera.BackColor = System.Drawing.Color.White
        Me.Pan_Gettoniera.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pan_Gettoniera.Controls.Add(Me.L_Gettoniera_No)
        Me.Pan_Gettoniera.Controls.Add(Me.Label3)
        Me.Pan_Gettoniera.Controls.Add(Me.L_Gettoniera_Desc)
        Me.Pan_Gettoniera.Controls.Add(Me.Pan_Gettoniera_Login)
        Me.Pan_Gettoniera.Controls.Add(Me.Pan_Gettoniera_Credito)
        Me.Pan_Gettoniera.Location = New System.Drawing.Point(55, 250)
        Me.Pan_Gettoniera.Name = "Pan_Gettoniera"
        Me.Pan_Gettoniera.Size = New System.Drawing.Size(295, 250)
        Me.Pan_Gettoniera.TabIndex = 200
        Me.Pan_Gettoniera.Visible = False
        '
        'L_Gettoniera_No
        '
        Me.L_Gettoniera_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_Gettoniera_No.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Gettoniera_No.ForeColor = System.Drawing.Color.Red
        Me.L_Gettoniera_No.Location = New System.Drawing.Point(5, 215)
        Me.L_Gettoniera_No.Name = "L_Gettoniera_No"
        Me.L_Gettoniera_No.Size = New System.Drawing.Size(285, 30)
        Me.L_Gettoniera_No.TabIndex = 204
        Me.L_Gettoniera_No.Text = "Non inserire monete nella gettoniera"
        Me.L_Gettoniera_No.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(293, 23)
        Me.Label3.TabIndex = 202
        Me.Label3.Text = "Ricarica Credito"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_Gettoniera_Desc
        '
        Me.L_Gettoniera_Desc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_Gettoniera_Desc.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Gettoniera_Desc.Location = New System.Drawing.Point(5, 30)
        Me.L_Gettoniera_Desc.Name = "L_Gettoniera_Desc"
        Me.L_Gettoniera_Desc.Size = New System.Drawing.Size(285, 65)
        Me.L_Gettoniera_Desc.TabIndex = 104
        Me.L_Gettoniera_Desc.Text = "Effettuare il login, con Smart Card oppure con UserId e Password, e inserire le m" & _
        "onete nella gettoniera per ricaricare il Vostro credito."
        '
        'Pan_Gettoniera_Login
        '
        Me.Pan_Gettoniera_Login.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pan_Gettoniera_Login.Controls.Add(Me.Label8)
        Me.Pan_Gettoniera_Login.Controls.Add(Me.Btn_Gettoniera_Password)
        Me.Pan_Gettoniera_Login.Controls.Add(Me.Label5)
        Me.Pan_Gettoniera_Login.Controls.Add(Me.T_Gettoniera_Uid)
        Me.Pan_Gettoniera_Login.Controls.Add(Me.Label4)
        Me.Pan_Gettoniera_Login.Controls.Add(Me.T_Gettoniera_Pwd)
        Me.Pan_Gettoniera_Login.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Gettoniera_Login.Location = New System.Drawing.Point(50, 100)
        Me.Pan_Gettoniera_Login.Name = "Pan_Gettoniera_Login"
        Me.Pan_Gettoniera_Login.Size = New System.Drawing.Size(195, 110)
        Me.Pan_Gettoniera_Login.TabIndex = 201
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Red
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(193, 23)
        Me.Label8.TabIndex = 208
        Me.Label8.Text = "Effettuare il Login"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_Gettoniera_Password
        '
        Me.Btn_Gettoniera_Password.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Btn_Gettoniera_Password.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Gettoniera_Password.ForeColor = System.Drawing.Color.White
        Me.Btn_Gettoniera_Password.Location = New System.Drawing.Point(75, 80)
        Me.Btn_Gettoniera_Password.Name = "Btn_Gettoniera_Password"
        Me.Btn_Gettoniera_Password.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Gettoniera_Password.TabIndex = 204
        Me.Btn_Gettoniera_Password.Text = "OK"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(5, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 21)
        Me.Label5.TabIndex = 205
        Me.Label5.Text = "UserId:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Gettoniera_Uid
        '
        Me.T_Gettoniera_Uid.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Gettoniera_Uid.Location = New System.Drawing.Point(75, 30)
        Me.T_Gettoniera_Uid.Name = "T_Gettoniera_Uid"
        Me.T_Gettoniera_Uid.Size = New System.Drawing.Size(110, 21)
        Me.T_Gettoniera_Uid.TabIndex = 202
        Me.T_Gettoniera_Uid.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(5, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 21)
        Me.Label4.TabIndex = 207
        Me.Label4.Text = "Password:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Gettoniera_Pwd
        '
        Me.T_Gettoniera_Pwd.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Gettoniera_Pwd.Location = New System.Drawing.Point(75, 55)
        Me.T_Gettoniera_Pwd.Name = "T_Gettoniera_Pwd"
        Me.T_Gettoniera_Pwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_Gettoniera_Pwd.Size = New System.Drawing.Size(110, 21)
        Me.T_Gettoniera_Pwd.TabIndex = 203
        Me.T_Gettoniera_Pwd.Text = ""
        '
        'Pan_Gettoniera_Credito
        '
        Me.Pan_Gettoniera_Credito.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pan_Gettoniera_Credito.Controls.Add(Me.Btn_Gettoniera_Logout)
        Me.Pan_Gettoniera_Credito.Controls.Add(Me.L_Gettoniera_Credito)
        Me.Pan_Gettoniera_Credito.Controls.Add(Me.L_Gettoniere_Credito)
        Me.Pan_Gettoniera_Credito.Controls.Add(Me.L_Gettoniere_Nome)
        Me.Pan_Gettoniera_Credito.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Gettoniera_Credito.Location = New System.Drawing.Point(50, 100)
        Me.Pan_Gettoniera_Credito.Name = "Pan_Gettoniera_Credito"
        Me.Pan_Gettoniera_Credito.Size = New System.Drawing.Size(195, 110)
        Me.Pan_Gettoniera_Credito.TabIndex = 203
        Me.Pan_Gettoniera_Credito.Visible = False
        '
        'Btn_Gettoniera_Logout
        '
        Me.Btn_Gettoniera_Logout.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Btn_Gettoniera_Logout.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Gettoniera_Logout.ForeColor = System.Drawing.Color.White
        Me.Btn_Gettoniera_Logout.Location = New System.Drawing.Point(45, 85)
        Me.Btn_Gettoniera_Logout.Name = "Btn_Gettoniera_Logout"
        Me.Btn_Gettoniera_Logout.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Gettoniera_Logout.TabIndex = 211
        Me.Btn_Gettoniera_Logout.Text = "Logout"
        '
        'L_Gettoniera_Credito
        '
        Me.L_Gettoniera_Credito.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Gettoniera_Credito.Location = New System.Drawing.Point(5, 50)
        Me.L_Gettoniera_Credito.Name = "L_Gettoniera_Credito"
        Me.L_Gettoniera_Credito.Size = New System.Drawing.Size(185, 30)
        Me.L_Gettoniera_Credito.TabIndex = 210
        Me.L_Gettoniera_Credito.Text = "34,55"
        Me.L_Gettoniera_Credito.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_Gettoniere_Credito
        '
        Me.L_Gettoniere_Credito.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Gettoniere_Credito.Location = New System.Drawing.Point(5, 25)
        Me.L_Gettoniere_Credito.Name = "L_Gettoniere_Credito"
        Me.L_Gettoniere_Credito.Size = New System.Drawing.Size(185, 21)
        Me.L_Gettoniere_Credito.TabIndex = 209
        Me.L_Gettoniere_Credito.Text = "Credito"
        Me.L_Gettoniere_Credito.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_Gettoniere_Nome
        '
        Me.L_Gettoniere_Nome.BackColor = System.Drawing.Color.DarkGreen
        Me.L_Gettoniere_Nome.Dock = System.Windows.Forms.DockStyle.Top
        Me.L_Gettoniere_Nome.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Gettoniere_Nome.ForeColor = System.Drawing.Color.White
        Me.L_Gettoniere_Nome.Location = New System.Drawing.Point(0, 0)
        Me.L_Gettoniere_Nome.Name = "L_Gettoniere_Nome"
        Me.L_Gettoniere_Nome.Size = New System.Drawing.Size(193, 23)
        Me.L_Gettoniere_Nome.TabIndex = 208
        Me.L_Gettoniere_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer_Gettoniera
        '
        Me.Timer_Gettoniera.Interval = 250
        '
        'Img_Menu_Top
        '
        Me.Img_Menu_Top.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Img_Menu_Top.ImageSize = New System.Drawing.Size(150, 80)
        Me.Img_Menu_Top.ImageStream = CType(resources.GetObject("Img_Menu_Top.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Img_Menu_Top.TransparentColor = System.Drawing.Color.Transparent
        '
        'Fr_Home
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.SystemColors.Desktop
        Me.ClientSize = New System.Drawing.Size(580, 570)
        Me.Controls.Add(Me.SockLib)
        Me.Controls.Add(Me.Pan_Gettoniera)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.L_Admin)
        Me.Controls.Add(Me.Pan_WalletGarden)
        Me.Controls.Add(Me.L_Messaggio)
        Me.Controls.Add(Me.Pan_Menu)
        Me.Controls.Add(Me.Pan_Sfondo)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Fr_Home"
        Me.Text = "InterNavClient"
        Me.TopMost = True
        CType(Me.SockLib, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_Sfondo.ResumeLayout(False)
        Me.Pan_Menu.ResumeLayout(False)
        Me.Pan_Top_Accesso.ResumeLayout(False)
        Me.Pan_Prepagate.ResumeLayout(False)
        Me.Pan_UserId.ResumeLayout(False)
        Me.Pan_Lingua.ResumeLayout(False)
        Me.Pan_Lingua2.ResumeLayout(False)
        Me.Pan_Top_Personalizzazione.ResumeLayout(False)
        Me.Pan_WalletGarden.ResumeLayout(False)
        CType(Me.webbrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_Gettoniera.ResumeLayout(False)
        Me.Pan_Gettoniera_Login.ResumeLayout(False)
        Me.Pan_Gettoniera_Credito.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
