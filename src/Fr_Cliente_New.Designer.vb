<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Cliente_New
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents T_Doc_Scadenza As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Doc_Scadenza As System.Windows.Forms.Label
    Friend WithEvents T_Doc_Rilasc_il As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Doc_Rilasc_il As System.Windows.Forms.Label
    Friend WithEvents T_Doc_Rilasc_da As System.Windows.Forms.TextBox
    Friend WithEvents L_Doc_Rilasc_da As System.Windows.Forms.Label
    Friend WithEvents T_Doc_Numero As System.Windows.Forms.TextBox
    Friend WithEvents L_Doc_Numero As System.Windows.Forms.Label
    Friend WithEvents T_Doc_Tipo As System.Windows.Forms.TextBox
    Friend WithEvents L_Doc_Tipo As System.Windows.Forms.Label
    Friend WithEvents L_Res_Indirizzo As System.Windows.Forms.Label
    Friend WithEvents T_Nazione As System.Windows.Forms.TextBox
    Friend WithEvents L_Res_Nazione As System.Windows.Forms.Label
    Friend WithEvents T_Prov As System.Windows.Forms.TextBox
    Friend WithEvents T_Citta As System.Windows.Forms.TextBox
    Friend WithEvents T_Cap As System.Windows.Forms.TextBox
    Friend WithEvents L_Res_Cap As System.Windows.Forms.Label
    Friend WithEvents T_Indirizzo As System.Windows.Forms.TextBox
    Friend WithEvents T_EMail As System.Windows.Forms.TextBox
    Friend WithEvents L_Rec_EMail As System.Windows.Forms.Label
    Friend WithEvents T_Telefono As System.Windows.Forms.TextBox
    Friend WithEvents L_Rec_Telefono As System.Windows.Forms.Label
    Friend WithEvents L_Res_Citta As System.Windows.Forms.Label
    Friend WithEvents L_Res_Prov As System.Windows.Forms.Label
    Friend WithEvents Pan_Login As System.Windows.Forms.Panel
    Friend WithEvents T_Pwd2 As System.Windows.Forms.TextBox
    Friend WithEvents L_Log_Password2 As System.Windows.Forms.Label
    Friend WithEvents T_Pwd As System.Windows.Forms.TextBox
    Friend WithEvents L_Log_Password As System.Windows.Forms.Label
    Friend WithEvents T_Uid As System.Windows.Forms.TextBox
    Friend WithEvents L_Log_UserId As System.Windows.Forms.Label
    Friend WithEvents Titolo_Login As System.Windows.Forms.Label
    Friend WithEvents Btn_Ok As FxButton
    Friend WithEvents Btn_Annulla As FxButton
    Friend WithEvents Check_Privacy As System.Windows.Forms.CheckBox
    Friend WithEvents T_Pwd_Admin As System.Windows.Forms.TextBox
    Friend WithEvents T_Nazionalita As System.Windows.Forms.TextBox
    Friend WithEvents L_Nazionalita As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Radio_Sesso_F As System.Windows.Forms.RadioButton
    Friend WithEvents Radio_Sesso_M As System.Windows.Forms.RadioButton
    Friend WithEvents L_Sesso As System.Windows.Forms.Label
    Friend WithEvents T_DataNascita As System.Windows.Forms.DateTimePicker
    Friend WithEvents T_LuogoNascita As System.Windows.Forms.TextBox
    Friend WithEvents L_Nascita_Luogo As System.Windows.Forms.Label
    Friend WithEvents L_Nascita_Data As System.Windows.Forms.Label
    Friend WithEvents T_Cognome As System.Windows.Forms.TextBox
    Friend WithEvents L_Cognome As System.Windows.Forms.Label
    Friend WithEvents T_Nome As System.Windows.Forms.TextBox
    Friend WithEvents L_Nome As System.Windows.Forms.Label
    Friend WithEvents FxPanel2 As FxPanel
    Friend WithEvents FxButton1 As FxButton
    Friend WithEvents FxButton2 As FxButton
    Friend WithEvents T_Password As System.Windows.Forms.TextBox
    Friend WithEvents T_UserId As System.Windows.Forms.TextBox
    Friend WithEvents L_Password As System.Windows.Forms.Label
    Friend WithEvents Pan_Dati As FxPanel
    Friend WithEvents Pan_Res As FxPanel
    Friend WithEvents Pan_Doc As FxPanel
    Friend WithEvents Pan_Rec As FxPanel
    Friend WithEvents Pan_User As FxPanel
    Friend WithEvents L_Pwd As System.Windows.Forms.Label
    Friend WithEvents L_UserId As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Cliente_New))
        Me.T_Doc_Scadenza = New System.Windows.Forms.DateTimePicker
        Me.L_Doc_Scadenza = New System.Windows.Forms.Label
        Me.T_Doc_Rilasc_il = New System.Windows.Forms.DateTimePicker
        Me.L_Doc_Rilasc_il = New System.Windows.Forms.Label
        Me.T_Doc_Rilasc_da = New System.Windows.Forms.TextBox
        Me.L_Doc_Rilasc_da = New System.Windows.Forms.Label
        Me.T_Doc_Numero = New System.Windows.Forms.TextBox
        Me.L_Doc_Numero = New System.Windows.Forms.Label
        Me.T_Doc_Tipo = New System.Windows.Forms.TextBox
        Me.L_Doc_Tipo = New System.Windows.Forms.Label
        Me.L_Res_Prov = New System.Windows.Forms.Label
        Me.L_Res_Citta = New System.Windows.Forms.Label
        Me.L_Res_Indirizzo = New System.Windows.Forms.Label
        Me.T_Nazione = New System.Windows.Forms.TextBox
        Me.L_Res_Nazione = New System.Windows.Forms.Label
        Me.T_Prov = New System.Windows.Forms.TextBox
        Me.T_Citta = New System.Windows.Forms.TextBox
        Me.T_Cap = New System.Windows.Forms.TextBox
        Me.L_Res_Cap = New System.Windows.Forms.Label
        Me.T_Indirizzo = New System.Windows.Forms.TextBox
        Me.T_EMail = New System.Windows.Forms.TextBox
        Me.L_Rec_EMail = New System.Windows.Forms.Label
        Me.T_Telefono = New System.Windows.Forms.TextBox
        Me.L_Rec_Telefono = New System.Windows.Forms.Label
        Me.Pan_Login = New System.Windows.Forms.Panel
        Me.T_Pwd2 = New System.Windows.Forms.TextBox
        Me.L_Log_Password2 = New System.Windows.Forms.Label
        Me.T_Pwd = New System.Windows.Forms.TextBox
        Me.L_Log_Password = New System.Windows.Forms.Label
        Me.T_Uid = New System.Windows.Forms.TextBox
        Me.L_Log_UserId = New System.Windows.Forms.Label
        Me.Titolo_Login = New System.Windows.Forms.Label
        Me.Btn_Ok = New FxButton(Me.components)
        Me.Btn_Annulla = New FxButton(Me.components)
        Me.Check_Privacy = New System.Windows.Forms.CheckBox
        Me.T_Pwd_Admin = New System.Windows.Forms.TextBox
        Me.L_Password = New System.Windows.Forms.Label
        Me.Pan_Dati = New FxPanel
        Me.T_Nazionalita = New System.Windows.Forms.TextBox
        Me.L_Nazionalita = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Radio_Sesso_F = New System.Windows.Forms.RadioButton
        Me.Radio_Sesso_M = New System.Windows.Forms.RadioButton
        Me.L_Sesso = New System.Windows.Forms.Label
        Me.T_DataNascita = New System.Windows.Forms.DateTimePicker
        Me.T_LuogoNascita = New System.Windows.Forms.TextBox
        Me.L_Nascita_Luogo = New System.Windows.Forms.Label
        Me.L_Nascita_Data = New System.Windows.Forms.Label
        Me.T_Cognome = New System.Windows.Forms.TextBox
        Me.L_Cognome = New System.Windows.Forms.Label
        Me.T_Nome = New System.Windows.Forms.TextBox
        Me.L_Nome = New System.Windows.Forms.Label
        Me.FxPanel2 = New FxPanel
        Me.FxButton2 = New FxButton(Me.components)
        Me.FxButton1 = New FxButton(Me.components)
        Me.Pan_Res = New FxPanel
        Me.Pan_Doc = New FxPanel
        Me.Pan_Rec = New FxPanel
        Me.T_Password = New System.Windows.Forms.TextBox
        Me.L_Pwd = New System.Windows.Forms.Label
        Me.T_UserId = New System.Windows.Forms.TextBox
        Me.L_UserId = New System.Windows.Forms.Label
        Me.Pan_User = New FxPanel
        Me.Pan_Login.SuspendLayout()
        Me.Pan_Dati.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.FxPanel2.SuspendLayout()
        Me.Pan_Res.SuspendLayout()
        Me.Pan_Doc.SuspendLayout()
        Me.Pan_Rec.SuspendLayout()
        Me.Pan_User.SuspendLayout()
        Me.SuspendLayout()
        '
        'T_Doc_Scadenza
        '
        Me.T_Doc_Scadenza.Checked = False
        Me.T_Doc_Scadenza.CustomFormat = "dd MMM yyyy"
        Me.T_Doc_Scadenza.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.T_Doc_Scadenza.Location = New System.Drawing.Point(120, 125)
        Me.T_Doc_Scadenza.Name = "T_Doc_Scadenza"
        Me.T_Doc_Scadenza.ShowCheckBox = True
        Me.T_Doc_Scadenza.Size = New System.Drawing.Size(215, 22)
        Me.T_Doc_Scadenza.TabIndex = 25
        '
        'L_Doc_Scadenza
        '
        Me.L_Doc_Scadenza.ForeColor = System.Drawing.Color.Red
        Me.L_Doc_Scadenza.Location = New System.Drawing.Point(5, 125)
        Me.L_Doc_Scadenza.Name = "L_Doc_Scadenza"
        Me.L_Doc_Scadenza.Size = New System.Drawing.Size(110, 22)
        Me.L_Doc_Scadenza.TabIndex = 16
        Me.L_Doc_Scadenza.Text = "Scadenza:"
        Me.L_Doc_Scadenza.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Doc_Rilasc_il
        '
        Me.T_Doc_Rilasc_il.Checked = False
        Me.T_Doc_Rilasc_il.CustomFormat = "dd MMM yyyy"
        Me.T_Doc_Rilasc_il.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.T_Doc_Rilasc_il.Location = New System.Drawing.Point(120, 100)
        Me.T_Doc_Rilasc_il.Name = "T_Doc_Rilasc_il"
        Me.T_Doc_Rilasc_il.ShowCheckBox = True
        Me.T_Doc_Rilasc_il.Size = New System.Drawing.Size(215, 22)
        Me.T_Doc_Rilasc_il.TabIndex = 24
        '
        'L_Doc_Rilasc_il
        '
        Me.L_Doc_Rilasc_il.ForeColor = System.Drawing.Color.Red
        Me.L_Doc_Rilasc_il.Location = New System.Drawing.Point(5, 100)
        Me.L_Doc_Rilasc_il.Name = "L_Doc_Rilasc_il"
        Me.L_Doc_Rilasc_il.Size = New System.Drawing.Size(110, 22)
        Me.L_Doc_Rilasc_il.TabIndex = 14
        Me.L_Doc_Rilasc_il.Text = "Rilasciata il:"
        Me.L_Doc_Rilasc_il.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Doc_Rilasc_da
        '
        Me.T_Doc_Rilasc_da.Location = New System.Drawing.Point(120, 75)
        Me.T_Doc_Rilasc_da.MaxLength = 30
        Me.T_Doc_Rilasc_da.Name = "T_Doc_Rilasc_da"
        Me.T_Doc_Rilasc_da.Size = New System.Drawing.Size(215, 22)
        Me.T_Doc_Rilasc_da.TabIndex = 23
        Me.T_Doc_Rilasc_da.Text = ""
        '
        'L_Doc_Rilasc_da
        '
        Me.L_Doc_Rilasc_da.ForeColor = System.Drawing.Color.Red
        Me.L_Doc_Rilasc_da.Location = New System.Drawing.Point(5, 75)
        Me.L_Doc_Rilasc_da.Name = "L_Doc_Rilasc_da"
        Me.L_Doc_Rilasc_da.Size = New System.Drawing.Size(110, 22)
        Me.L_Doc_Rilasc_da.TabIndex = 13
        Me.L_Doc_Rilasc_da.Text = "Rilasciata da:"
        Me.L_Doc_Rilasc_da.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Doc_Numero
        '
        Me.T_Doc_Numero.Location = New System.Drawing.Point(120, 50)
        Me.T_Doc_Numero.MaxLength = 20
        Me.T_Doc_Numero.Name = "T_Doc_Numero"
        Me.T_Doc_Numero.Size = New System.Drawing.Size(215, 22)
        Me.T_Doc_Numero.TabIndex = 22
        Me.T_Doc_Numero.Text = ""
        '
        'L_Doc_Numero
        '
        Me.L_Doc_Numero.ForeColor = System.Drawing.Color.Red
        Me.L_Doc_Numero.Location = New System.Drawing.Point(5, 50)
        Me.L_Doc_Numero.Name = "L_Doc_Numero"
        Me.L_Doc_Numero.Size = New System.Drawing.Size(110, 22)
        Me.L_Doc_Numero.TabIndex = 11
        Me.L_Doc_Numero.Text = "Numero:"
        Me.L_Doc_Numero.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Doc_Tipo
        '
        Me.T_Doc_Tipo.Location = New System.Drawing.Point(120, 25)
        Me.T_Doc_Tipo.MaxLength = 20
        Me.T_Doc_Tipo.Name = "T_Doc_Tipo"
        Me.T_Doc_Tipo.Size = New System.Drawing.Size(215, 22)
        Me.T_Doc_Tipo.TabIndex = 21
        Me.T_Doc_Tipo.Text = ""
        '
        'L_Doc_Tipo
        '
        Me.L_Doc_Tipo.ForeColor = System.Drawing.Color.Red
        Me.L_Doc_Tipo.Location = New System.Drawing.Point(5, 25)
        Me.L_Doc_Tipo.Name = "L_Doc_Tipo"
        Me.L_Doc_Tipo.Size = New System.Drawing.Size(110, 22)
        Me.L_Doc_Tipo.TabIndex = 9
        Me.L_Doc_Tipo.Text = "Tipologia:"
        Me.L_Doc_Tipo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Res_Prov
        '
        Me.L_Res_Prov.ForeColor = System.Drawing.Color.Red
        Me.L_Res_Prov.Location = New System.Drawing.Point(5, 100)
        Me.L_Res_Prov.Name = "L_Res_Prov"
        Me.L_Res_Prov.Size = New System.Drawing.Size(110, 22)
        Me.L_Res_Prov.TabIndex = 27
        Me.L_Res_Prov.Text = "Provincia:"
        Me.L_Res_Prov.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Res_Citta
        '
        Me.L_Res_Citta.ForeColor = System.Drawing.Color.Red
        Me.L_Res_Citta.Location = New System.Drawing.Point(5, 75)
        Me.L_Res_Citta.Name = "L_Res_Citta"
        Me.L_Res_Citta.Size = New System.Drawing.Size(110, 22)
        Me.L_Res_Citta.TabIndex = 26
        Me.L_Res_Citta.Text = "Città:"
        Me.L_Res_Citta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Res_Indirizzo
        '
        Me.L_Res_Indirizzo.ForeColor = System.Drawing.Color.Red
        Me.L_Res_Indirizzo.Location = New System.Drawing.Point(5, 25)
        Me.L_Res_Indirizzo.Name = "L_Res_Indirizzo"
        Me.L_Res_Indirizzo.Size = New System.Drawing.Size(110, 22)
        Me.L_Res_Indirizzo.TabIndex = 13
        Me.L_Res_Indirizzo.Text = "Indirizzo:"
        Me.L_Res_Indirizzo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Nazione
        '
        Me.T_Nazione.Location = New System.Drawing.Point(120, 125)
        Me.T_Nazione.MaxLength = 50
        Me.T_Nazione.Name = "T_Nazione"
        Me.T_Nazione.Size = New System.Drawing.Size(225, 22)
        Me.T_Nazione.TabIndex = 15
        Me.T_Nazione.Text = ""
        '
        'L_Res_Nazione
        '
        Me.L_Res_Nazione.ForeColor = System.Drawing.Color.Red
        Me.L_Res_Nazione.Location = New System.Drawing.Point(5, 125)
        Me.L_Res_Nazione.Name = "L_Res_Nazione"
        Me.L_Res_Nazione.Size = New System.Drawing.Size(110, 22)
        Me.L_Res_Nazione.TabIndex = 19
        Me.L_Res_Nazione.Text = "Nazione:"
        Me.L_Res_Nazione.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Prov
        '
        Me.T_Prov.Location = New System.Drawing.Point(120, 100)
        Me.T_Prov.MaxLength = 2
        Me.T_Prov.Name = "T_Prov"
        Me.T_Prov.Size = New System.Drawing.Size(50, 22)
        Me.T_Prov.TabIndex = 14
        Me.T_Prov.Text = ""
        '
        'T_Citta
        '
        Me.T_Citta.Location = New System.Drawing.Point(120, 75)
        Me.T_Citta.MaxLength = 50
        Me.T_Citta.Name = "T_Citta"
        Me.T_Citta.Size = New System.Drawing.Size(225, 22)
        Me.T_Citta.TabIndex = 13
        Me.T_Citta.Text = ""
        '
        'T_Cap
        '
        Me.T_Cap.Location = New System.Drawing.Point(120, 50)
        Me.T_Cap.MaxLength = 5
        Me.T_Cap.Name = "T_Cap"
        Me.T_Cap.Size = New System.Drawing.Size(50, 22)
        Me.T_Cap.TabIndex = 12
        Me.T_Cap.Text = ""
        '
        'L_Res_Cap
        '
        Me.L_Res_Cap.ForeColor = System.Drawing.Color.Red
        Me.L_Res_Cap.Location = New System.Drawing.Point(5, 50)
        Me.L_Res_Cap.Name = "L_Res_Cap"
        Me.L_Res_Cap.Size = New System.Drawing.Size(110, 22)
        Me.L_Res_Cap.TabIndex = 15
        Me.L_Res_Cap.Text = "Cap:"
        Me.L_Res_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Indirizzo
        '
        Me.T_Indirizzo.Location = New System.Drawing.Point(120, 25)
        Me.T_Indirizzo.MaxLength = 50
        Me.T_Indirizzo.Name = "T_Indirizzo"
        Me.T_Indirizzo.Size = New System.Drawing.Size(225, 22)
        Me.T_Indirizzo.TabIndex = 11
        Me.T_Indirizzo.Text = ""
        '
        'T_EMail
        '
        Me.T_EMail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_EMail.Location = New System.Drawing.Point(120, 50)
        Me.T_EMail.MaxLength = 100
        Me.T_EMail.Name = "T_EMail"
        Me.T_EMail.Size = New System.Drawing.Size(225, 22)
        Me.T_EMail.TabIndex = 32
        Me.T_EMail.Text = ""
        '
        'L_Rec_EMail
        '
        Me.L_Rec_EMail.Location = New System.Drawing.Point(5, 50)
        Me.L_Rec_EMail.Name = "L_Rec_EMail"
        Me.L_Rec_EMail.Size = New System.Drawing.Size(110, 22)
        Me.L_Rec_EMail.TabIndex = 6
        Me.L_Rec_EMail.Text = "E-Mail"
        Me.L_Rec_EMail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Telefono
        '
        Me.T_Telefono.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Telefono.Location = New System.Drawing.Point(120, 25)
        Me.T_Telefono.MaxLength = 20
        Me.T_Telefono.Name = "T_Telefono"
        Me.T_Telefono.Size = New System.Drawing.Size(225, 22)
        Me.T_Telefono.TabIndex = 31
        Me.T_Telefono.Text = ""
        '
        'L_Rec_Telefono
        '
        Me.L_Rec_Telefono.Location = New System.Drawing.Point(5, 25)
        Me.L_Rec_Telefono.Name = "L_Rec_Telefono"
        Me.L_Rec_Telefono.Size = New System.Drawing.Size(110, 22)
        Me.L_Rec_Telefono.TabIndex = 0
        Me.L_Rec_Telefono.Text = "Telefono:"
        Me.L_Rec_Telefono.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Pan_Login
        '
        Me.Pan_Login.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Pan_Login.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pan_Login.Controls.Add(Me.T_Pwd2)
        Me.Pan_Login.Controls.Add(Me.L_Log_Password2)
        Me.Pan_Login.Controls.Add(Me.T_Pwd)
        Me.Pan_Login.Controls.Add(Me.L_Log_Password)
        Me.Pan_Login.Controls.Add(Me.T_Uid)
        Me.Pan_Login.Controls.Add(Me.L_Log_UserId)
        Me.Pan_Login.Controls.Add(Me.Titolo_Login)
        Me.Pan_Login.Location = New System.Drawing.Point(785, 190)
        Me.Pan_Login.Name = "Pan_Login"
        Me.Pan_Login.Size = New System.Drawing.Size(350, 105)
        Me.Pan_Login.TabIndex = 51
        Me.Pan_Login.Visible = False
        '
        'T_Pwd2
        '
        Me.T_Pwd2.Location = New System.Drawing.Point(130, 75)
        Me.T_Pwd2.MaxLength = 50
        Me.T_Pwd2.Name = "T_Pwd2"
        Me.T_Pwd2.PasswordChar = Microsoft.VisualBasic.ChrW(42)
        Me.T_Pwd2.Size = New System.Drawing.Size(205, 22)
        Me.T_Pwd2.TabIndex = 53
        Me.T_Pwd2.Text = ""
        '
        'L_Log_Password2
        '
        Me.L_Log_Password2.Location = New System.Drawing.Point(5, 75)
        Me.L_Log_Password2.Name = "L_Log_Password2"
        Me.L_Log_Password2.Size = New System.Drawing.Size(120, 22)
        Me.L_Log_Password2.TabIndex = 21
        Me.L_Log_Password2.Text = "Ridigita Password:"
        Me.L_Log_Password2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Pwd
        '
        Me.T_Pwd.Location = New System.Drawing.Point(130, 50)
        Me.T_Pwd.MaxLength = 50
        Me.T_Pwd.Name = "T_Pwd"
        Me.T_Pwd.PasswordChar = Microsoft.VisualBasic.ChrW(42)
        Me.T_Pwd.Size = New System.Drawing.Size(205, 22)
        Me.T_Pwd.TabIndex = 52
        Me.T_Pwd.Text = ""
        '
        'L_Log_Password
        '
        Me.L_Log_Password.Location = New System.Drawing.Point(5, 50)
        Me.L_Log_Password.Name = "L_Log_Password"
        Me.L_Log_Password.Size = New System.Drawing.Size(120, 22)
        Me.L_Log_Password.TabIndex = 19
        Me.L_Log_Password.Text = "Password:"
        Me.L_Log_Password.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Uid
        '
        Me.T_Uid.Location = New System.Drawing.Point(130, 25)
        Me.T_Uid.MaxLength = 50
        Me.T_Uid.Name = "T_Uid"
        Me.T_Uid.Size = New System.Drawing.Size(205, 22)
        Me.T_Uid.TabIndex = 51
        Me.T_Uid.Text = ""
        '
        'L_Log_UserId
        '
        Me.L_Log_UserId.Location = New System.Drawing.Point(5, 25)
        Me.L_Log_UserId.Name = "L_Log_UserId"
        Me.L_Log_UserId.Size = New System.Drawing.Size(120, 22)
        Me.L_Log_UserId.TabIndex = 18
        Me.L_Log_UserId.Text = "UserId:"
        Me.L_Log_UserId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Titolo_Login
        '
        Me.Titolo_Login.BackColor = System.Drawing.Color.Black
        Me.Titolo_Login.Dock = System.Windows.Forms.DockStyle.Top
        Me.Titolo_Login.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Titolo_Login.ForeColor = System.Drawing.Color.White
        Me.Titolo_Login.Location = New System.Drawing.Point(0, 0)
        Me.Titolo_Login.Name = "Titolo_Login"
        Me.Titolo_Login.Size = New System.Drawing.Size(348, 20)
        Me.Titolo_Login.TabIndex = 8
        Me.Titolo_Login.Text = " Accesso con UserId e Password"
        Me.Titolo_Login.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Ok
        '
        Me.Btn_Ok.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.Image_OverColor = System.Drawing.Color.Gray
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(515, 395)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(100, 22)
        Me.Btn_Ok.TabIndex = 41
        Me.Btn_Ok.Text = "OK"
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.DarkRed
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(620, 395)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(100, 22)
        Me.Btn_Annulla.TabIndex = 42
        Me.Btn_Annulla.Text = "Annulla"
        '
        'Check_Privacy
        '
        Me.Check_Privacy.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Check_Privacy.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Privacy.Location = New System.Drawing.Point(10, 345)
        Me.Check_Privacy.Name = "Check_Privacy"
        Me.Check_Privacy.Size = New System.Drawing.Size(715, 50)
        Me.Check_Privacy.TabIndex = 40
        Me.Check_Privacy.Text = "Sottoscrivendo la presente si da espressamente il consenso al trattamento dei dati e si dichiara di aver preso visione (per Sua comodità una copia è disponibile presso il banco dell’Internet-Point) dell’Art  7 del D.lgs. 196/2003, recante il ""Diritto di accesso ai dati personali ed altri diritti""."
        Me.Check_Privacy.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'T_Pwd_Admin
        '
        Me.T_Pwd_Admin.Location = New System.Drawing.Point(300, 395)
        Me.T_Pwd_Admin.MaxLength = 50
        Me.T_Pwd_Admin.Name = "T_Pwd_Admin"
        Me.T_Pwd_Admin.PasswordChar = Microsoft.VisualBasic.ChrW(42)
        Me.T_Pwd_Admin.Size = New System.Drawing.Size(205, 22)
        Me.T_Pwd_Admin.TabIndex = 40
        Me.T_Pwd_Admin.Text = ""
        '
        'L_Password
        '
        Me.L_Password.ForeColor = System.Drawing.Color.Red
        Me.L_Password.Location = New System.Drawing.Point(10, 395)
        Me.L_Password.Name = "L_Password"
        Me.L_Password.Size = New System.Drawing.Size(280, 22)
        Me.L_Password.TabIndex = 207
        Me.L_Password.Text = "Password Amministratore Controllo Dati:"
        Me.L_Password.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pan_Dati
        '
        Me.Pan_Dati.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Pan_Dati.BorderSize = 1
        Me.Pan_Dati.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Dati.Controls.Add(Me.T_Nazionalita)
        Me.Pan_Dati.Controls.Add(Me.L_Nazionalita)
        Me.Pan_Dati.Controls.Add(Me.Panel1)
        Me.Pan_Dati.Controls.Add(Me.T_DataNascita)
        Me.Pan_Dati.Controls.Add(Me.T_LuogoNascita)
        Me.Pan_Dati.Controls.Add(Me.L_Nascita_Luogo)
        Me.Pan_Dati.Controls.Add(Me.L_Nascita_Data)
        Me.Pan_Dati.Controls.Add(Me.T_Cognome)
        Me.Pan_Dati.Controls.Add(Me.L_Cognome)
        Me.Pan_Dati.Controls.Add(Me.T_Nome)
        Me.Pan_Dati.Controls.Add(Me.L_Nome)
        Me.Pan_Dati.Location = New System.Drawing.Point(10, 10)
        Me.Pan_Dati.Name = "Pan_Dati"
        Me.Pan_Dati.Size = New System.Drawing.Size(345, 155)
        Me.Pan_Dati.TabIndex = 0
        Me.Pan_Dati.Titolo = "Dati Cliente"
        Me.Pan_Dati.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Dati.Titolo_Height = "20"
        '
        'T_Nazionalita
        '
        Me.T_Nazionalita.Location = New System.Drawing.Point(120, 125)
        Me.T_Nazionalita.MaxLength = 50
        Me.T_Nazionalita.Name = "T_Nazionalita"
        Me.T_Nazionalita.Size = New System.Drawing.Size(215, 22)
        Me.T_Nazionalita.TabIndex = 5
        Me.T_Nazionalita.Text = ""
        '
        'L_Nazionalita
        '
        Me.L_Nazionalita.ForeColor = System.Drawing.Color.Red
        Me.L_Nazionalita.Location = New System.Drawing.Point(5, 125)
        Me.L_Nazionalita.Name = "L_Nazionalita"
        Me.L_Nazionalita.Size = New System.Drawing.Size(110, 22)
        Me.L_Nazionalita.TabIndex = 32
        Me.L_Nazionalita.Text = "Nazionalità:"
        Me.L_Nazionalita.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Radio_Sesso_F)
        Me.Panel1.Controls.Add(Me.Radio_Sesso_M)
        Me.Panel1.Controls.Add(Me.L_Sesso)
        Me.Panel1.Location = New System.Drawing.Point(255, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(90, 50)
        Me.Panel1.TabIndex = 6
        '
        'Radio_Sesso_F
        '
        Me.Radio_Sesso_F.Location = New System.Drawing.Point(50, 25)
        Me.Radio_Sesso_F.Name = "Radio_Sesso_F"
        Me.Radio_Sesso_F.Size = New System.Drawing.Size(35, 24)
        Me.Radio_Sesso_F.TabIndex = 8
        Me.Radio_Sesso_F.Text = "F"
        '
        'Radio_Sesso_M
        '
        Me.Radio_Sesso_M.Location = New System.Drawing.Point(5, 25)
        Me.Radio_Sesso_M.Name = "Radio_Sesso_M"
        Me.Radio_Sesso_M.Size = New System.Drawing.Size(40, 24)
        Me.Radio_Sesso_M.TabIndex = 7
        Me.Radio_Sesso_M.Text = "M"
        '
        'L_Sesso
        '
        Me.L_Sesso.Location = New System.Drawing.Point(5, 0)
        Me.L_Sesso.Name = "L_Sesso"
        Me.L_Sesso.Size = New System.Drawing.Size(80, 20)
        Me.L_Sesso.TabIndex = 1
        Me.L_Sesso.Text = "Sesso:"
        Me.L_Sesso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_DataNascita
        '
        Me.T_DataNascita.Checked = False
        Me.T_DataNascita.CustomFormat = "dd MMMM yyyy"
        Me.T_DataNascita.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.T_DataNascita.Location = New System.Drawing.Point(120, 75)
        Me.T_DataNascita.Name = "T_DataNascita"
        Me.T_DataNascita.ShowCheckBox = True
        Me.T_DataNascita.Size = New System.Drawing.Size(215, 22)
        Me.T_DataNascita.TabIndex = 3
        '
        'T_LuogoNascita
        '
        Me.T_LuogoNascita.Location = New System.Drawing.Point(120, 100)
        Me.T_LuogoNascita.MaxLength = 50
        Me.T_LuogoNascita.Name = "T_LuogoNascita"
        Me.T_LuogoNascita.Size = New System.Drawing.Size(215, 22)
        Me.T_LuogoNascita.TabIndex = 4
        Me.T_LuogoNascita.Text = ""
        '
        'L_Nascita_Luogo
        '
        Me.L_Nascita_Luogo.ForeColor = System.Drawing.Color.Red
        Me.L_Nascita_Luogo.Location = New System.Drawing.Point(5, 100)
        Me.L_Nascita_Luogo.Name = "L_Nascita_Luogo"
        Me.L_Nascita_Luogo.Size = New System.Drawing.Size(110, 22)
        Me.L_Nascita_Luogo.TabIndex = 29
        Me.L_Nascita_Luogo.Text = "Luogo di Nasc.:"
        Me.L_Nascita_Luogo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Nascita_Data
        '
        Me.L_Nascita_Data.ForeColor = System.Drawing.Color.Red
        Me.L_Nascita_Data.Location = New System.Drawing.Point(5, 75)
        Me.L_Nascita_Data.Name = "L_Nascita_Data"
        Me.L_Nascita_Data.Size = New System.Drawing.Size(110, 22)
        Me.L_Nascita_Data.TabIndex = 26
        Me.L_Nascita_Data.Text = "Data di Nascita:"
        Me.L_Nascita_Data.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Cognome
        '
        Me.T_Cognome.Location = New System.Drawing.Point(120, 50)
        Me.T_Cognome.MaxLength = 50
        Me.T_Cognome.Name = "T_Cognome"
        Me.T_Cognome.Size = New System.Drawing.Size(130, 22)
        Me.T_Cognome.TabIndex = 2
        Me.T_Cognome.Text = ""
        '
        'L_Cognome
        '
        Me.L_Cognome.ForeColor = System.Drawing.Color.Red
        Me.L_Cognome.Location = New System.Drawing.Point(5, 50)
        Me.L_Cognome.Name = "L_Cognome"
        Me.L_Cognome.Size = New System.Drawing.Size(110, 22)
        Me.L_Cognome.TabIndex = 25
        Me.L_Cognome.Text = "Cognome:"
        Me.L_Cognome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Nome
        '
        Me.T_Nome.BackColor = System.Drawing.Color.White
        Me.T_Nome.Location = New System.Drawing.Point(120, 25)
        Me.T_Nome.MaxLength = 50
        Me.T_Nome.Name = "T_Nome"
        Me.T_Nome.Size = New System.Drawing.Size(130, 22)
        Me.T_Nome.TabIndex = 1
        Me.T_Nome.Text = ""
        '
        'L_Nome
        '
        Me.L_Nome.ForeColor = System.Drawing.Color.Red
        Me.L_Nome.Location = New System.Drawing.Point(5, 25)
        Me.L_Nome.Name = "L_Nome"
        Me.L_Nome.Size = New System.Drawing.Size(110, 22)
        Me.L_Nome.TabIndex = 22
        Me.L_Nome.Text = "Nome:"
        Me.L_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FxPanel2
        '
        Me.FxPanel2.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.FxPanel2.BorderSize = 1
        Me.FxPanel2.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FxPanel2.Controls.Add(Me.FxButton2)
        Me.FxPanel2.Controls.Add(Me.FxButton1)
        Me.FxPanel2.Location = New System.Drawing.Point(810, 80)
        Me.FxPanel2.Name = "FxPanel2"
        Me.FxPanel2.Size = New System.Drawing.Size(255, 100)
        Me.FxPanel2.TabIndex = 209
        Me.FxPanel2.Titolo = "Seleziona Tipologia Cliente"
        Me.FxPanel2.Titolo_Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel2.Titolo_Height = "20"
        Me.FxPanel2.Visible = False
        '
        'FxButton2
        '
        Me.FxButton2.BorderShadow = FxButton.ShadowEnum.No
        Me.FxButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FxButton2.Image = CType(resources.GetObject("FxButton2.Image"), System.Drawing.Image)
        Me.FxButton2.Image_Disable = Nothing
        Me.FxButton2.Image_OverColor = System.Drawing.Color.Gray
        Me.FxButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FxButton2.Location = New System.Drawing.Point(10, 65)
        Me.FxButton2.Name = "FxButton2"
        Me.FxButton2.Size = New System.Drawing.Size(230, 22)
        Me.FxButton2.TabIndex = 205
        Me.FxButton2.Text = "Cliente in Archivio"
        '
        'FxButton1
        '
        Me.FxButton1.BorderShadow = FxButton.ShadowEnum.No
        Me.FxButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FxButton1.Image = CType(resources.GetObject("FxButton1.Image"), System.Drawing.Image)
        Me.FxButton1.Image_Disable = Nothing
        Me.FxButton1.Image_OverColor = System.Drawing.Color.Gray
        Me.FxButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FxButton1.Location = New System.Drawing.Point(10, 35)
        Me.FxButton1.Name = "FxButton1"
        Me.FxButton1.Size = New System.Drawing.Size(230, 22)
        Me.FxButton1.TabIndex = 204
        Me.FxButton1.Text = "Nuovo Cliente"
        '
        'Pan_Res
        '
        Me.Pan_Res.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Pan_Res.BorderSize = 1
        Me.Pan_Res.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Res.Controls.Add(Me.T_Nazione)
        Me.Pan_Res.Controls.Add(Me.L_Res_Nazione)
        Me.Pan_Res.Controls.Add(Me.T_Prov)
        Me.Pan_Res.Controls.Add(Me.L_Res_Cap)
        Me.Pan_Res.Controls.Add(Me.T_Citta)
        Me.Pan_Res.Controls.Add(Me.T_Cap)
        Me.Pan_Res.Controls.Add(Me.T_Indirizzo)
        Me.Pan_Res.Controls.Add(Me.L_Res_Prov)
        Me.Pan_Res.Controls.Add(Me.L_Res_Citta)
        Me.Pan_Res.Controls.Add(Me.L_Res_Indirizzo)
        Me.Pan_Res.Location = New System.Drawing.Point(365, 10)
        Me.Pan_Res.Name = "Pan_Res"
        Me.Pan_Res.Size = New System.Drawing.Size(355, 155)
        Me.Pan_Res.TabIndex = 10
        Me.Pan_Res.Titolo = "Residenza"
        Me.Pan_Res.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Res.Titolo_Height = "20"
        '
        'Pan_Doc
        '
        Me.Pan_Doc.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Pan_Doc.BorderSize = 1
        Me.Pan_Doc.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Doc.Controls.Add(Me.L_Doc_Scadenza)
        Me.Pan_Doc.Controls.Add(Me.T_Doc_Rilasc_il)
        Me.Pan_Doc.Controls.Add(Me.L_Doc_Rilasc_il)
        Me.Pan_Doc.Controls.Add(Me.T_Doc_Rilasc_da)
        Me.Pan_Doc.Controls.Add(Me.L_Doc_Rilasc_da)
        Me.Pan_Doc.Controls.Add(Me.T_Doc_Numero)
        Me.Pan_Doc.Controls.Add(Me.L_Doc_Numero)
        Me.Pan_Doc.Controls.Add(Me.T_Doc_Tipo)
        Me.Pan_Doc.Controls.Add(Me.L_Doc_Tipo)
        Me.Pan_Doc.Controls.Add(Me.T_Doc_Scadenza)
        Me.Pan_Doc.Location = New System.Drawing.Point(10, 170)
        Me.Pan_Doc.Name = "Pan_Doc"
        Me.Pan_Doc.Size = New System.Drawing.Size(345, 165)
        Me.Pan_Doc.TabIndex = 20
        Me.Pan_Doc.Titolo = "Documento di Riconoscimento"
        Me.Pan_Doc.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Doc.Titolo_Height = "20"
        '
        'Pan_Rec
        '
        Me.Pan_Rec.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Pan_Rec.BorderSize = 1
        Me.Pan_Rec.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Rec.Controls.Add(Me.T_EMail)
        Me.Pan_Rec.Controls.Add(Me.L_Rec_EMail)
        Me.Pan_Rec.Controls.Add(Me.T_Telefono)
        Me.Pan_Rec.Controls.Add(Me.L_Rec_Telefono)
        Me.Pan_Rec.Location = New System.Drawing.Point(365, 170)
        Me.Pan_Rec.Name = "Pan_Rec"
        Me.Pan_Rec.Size = New System.Drawing.Size(355, 80)
        Me.Pan_Rec.TabIndex = 30
        Me.Pan_Rec.Titolo = "Recapiti"
        Me.Pan_Rec.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Rec.Titolo_Height = "20"
        '
        'T_Password
        '
        Me.T_Password.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Password.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Password.Location = New System.Drawing.Point(120, 50)
        Me.T_Password.MaxLength = 16
        Me.T_Password.Name = "T_Password"
        Me.T_Password.PasswordChar = Microsoft.VisualBasic.ChrW(42)
        Me.T_Password.Size = New System.Drawing.Size(225, 22)
        Me.T_Password.TabIndex = 42
        Me.T_Password.Text = ""
        '
        'L_Pwd
        '
        Me.L_Pwd.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Pwd.Location = New System.Drawing.Point(5, 50)
        Me.L_Pwd.Name = "L_Pwd"
        Me.L_Pwd.Size = New System.Drawing.Size(110, 22)
        Me.L_Pwd.TabIndex = 6
        Me.L_Pwd.Text = "Password:"
        Me.L_Pwd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_UserId
        '
        Me.T_UserId.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_UserId.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_UserId.Location = New System.Drawing.Point(120, 25)
        Me.T_UserId.MaxLength = 16
        Me.T_UserId.Name = "T_UserId"
        Me.T_UserId.Size = New System.Drawing.Size(225, 22)
        Me.T_UserId.TabIndex = 41
        Me.T_UserId.Text = ""
        '
        'L_UserId
        '
        Me.L_UserId.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_UserId.Location = New System.Drawing.Point(5, 25)
        Me.L_UserId.Name = "L_UserId"
        Me.L_UserId.Size = New System.Drawing.Size(110, 22)
        Me.L_UserId.TabIndex = 0
        Me.L_UserId.Text = "UserId:"
        Me.L_UserId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Pan_User
        '
        Me.Pan_User.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Pan_User.BorderSize = 1
        Me.Pan_User.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_User.Controls.Add(Me.T_Password)
        Me.Pan_User.Controls.Add(Me.L_Pwd)
        Me.Pan_User.Controls.Add(Me.T_UserId)
        Me.Pan_User.Controls.Add(Me.L_UserId)
        Me.Pan_User.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_User.Location = New System.Drawing.Point(365, 255)
        Me.Pan_User.Name = "Pan_User"
        Me.Pan_User.Size = New System.Drawing.Size(355, 80)
        Me.Pan_User.TabIndex = 40
        Me.Pan_User.Titolo = "Userid Cliente"
        Me.Pan_User.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_User.Titolo_Height = "20"
        '
        'Fr_Cliente_New
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(729, 428)
        Me.Controls.Add(Me.Pan_User)
        Me.Controls.Add(Me.Pan_Rec)
        Me.Controls.Add(Me.Pan_Doc)
        Me.Controls.Add(Me.Pan_Res)
        Me.Controls.Add(Me.FxPanel2)
        Me.Controls.Add(Me.Pan_Dati)
        Me.Controls.Add(Me.Check_Privacy)
        Me.Controls.Add(Me.L_Password)
        Me.Controls.Add(Me.T_Pwd_Admin)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Pan_Login)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Cliente_New"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Registrazioni Nuovo Cliente"
        Me.TopMost = True
        Me.Pan_Login.ResumeLayout(False)
        Me.Pan_Dati.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.FxPanel2.ResumeLayout(False)
        Me.Pan_Res.ResumeLayout(False)
        Me.Pan_Doc.ResumeLayout(False)
        Me.Pan_Rec.ResumeLayout(False)
        Me.Pan_User.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
