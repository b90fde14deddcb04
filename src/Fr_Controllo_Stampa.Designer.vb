<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Controllo_Stampa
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Co_Stampante As System.Windows.Forms.ComboBox
    Friend WithEvents T_Pag As System.Windows.Forms.TextBox
    Friend WithEvents T_Copie As System.Windows.Forms.TextBox
    Friend WithEvents T_Totale As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Ok As InterNavClient.FxButton
    Friend WithEvents Btn_Annulla As InterNavClient.FxButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Print_Pagina_Report As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'Nota: la procedura che segue è richiesta da Windows Form Designer
    'Può essere modificata in Windows Form Designer.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Controllo_Stampa))
        Me.Co_Stampante = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.T_Pag = New System.Windows.Forms.TextBox
        Me.T_Copie = New System.Windows.Forms.TextBox
        Me.T_Totale = New System.Windows.Forms.TextBox
        Me.Btn_Ok = New InterNavClient.FxButton(Me.components)
        Me.Btn_Annulla = New InterNavClient.FxButton(Me.components)
        Me.Label5 = New System.Windows.Forms.Label
        Me.Print_Pagina_Report = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.SuspendLayout()
        '
        'Co_Stampante
        '
        Me.Co_Stampante.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Stampante.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Co_Stampante.Location = New System.Drawing.Point(120, 16)
        Me.Co_Stampante.Name = "Co_Stampante"
        Me.Co_Stampante.Size = New System.Drawing.Size(232, 24)
        Me.Co_Stampante.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Stampante:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Pag:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Copie:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Totale:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Pag
        '
        Me.T_Pag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Pag.Location = New System.Drawing.Point(120, 48)
        Me.T_Pag.Name = "T_Pag"
        Me.T_Pag.ReadOnly = True
        Me.T_Pag.Size = New System.Drawing.Size(224, 22)
        Me.T_Pag.TabIndex = 5
        Me.T_Pag.Text = "0"
        Me.T_Pag.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T_Copie
        '
        Me.T_Copie.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Copie.Location = New System.Drawing.Point(120, 76)
        Me.T_Copie.Name = "T_Copie"
        Me.T_Copie.ReadOnly = True
        Me.T_Copie.Size = New System.Drawing.Size(224, 22)
        Me.T_Copie.TabIndex = 6
        Me.T_Copie.Text = "0"
        Me.T_Copie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T_Totale
        '
        Me.T_Totale.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Totale.Location = New System.Drawing.Point(120, 104)
        Me.T_Totale.Name = "T_Totale"
        Me.T_Totale.ReadOnly = True
        Me.T_Totale.Size = New System.Drawing.Size(224, 22)
        Me.T_Totale.TabIndex = 7
        Me.T_Totale.Text = "0"
        Me.T_Totale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Btn_Ok
        '
        Me.Btn_Ok.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.Image_OverColor = System.Drawing.Color.Gray
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(144, 192)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(96, 22)
        Me.Btn_Ok.TabIndex = 8
        Me.Btn_Ok.Text = "Conferma"
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Annulla.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.DarkRed
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(248, 192)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(96, 22)
        Me.Btn_Annulla.TabIndex = 9
        Me.Btn_Annulla.Text = "Annulla"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(344, 32)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Attenzione, è possibile stampare per un massimo di 10 pagine "
        '
        'Print_Pagina_Report
        '
        '
        'PrintDialog1
        '
        '
        'Fr_Controllo_Stampa
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(368, 224)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.T_Totale)
        Me.Controls.Add(Me.T_Copie)
        Me.Controls.Add(Me.T_Pag)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Co_Stampante)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Controllo_Stampa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Conferma Stampa"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
