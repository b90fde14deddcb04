<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Fr_Cliente_Tipo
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
    Friend WithEvents Btn_Archivio As FxButton
    Friend WithEvents Timer_close As System.Windows.Forms.Timer
    Friend WithEvents Btn_Annulla As FxButton
    Friend WithEvents Btn_Nuovo As FxButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Cliente_Tipo))
        Me.Btn_Archivio = New FxButton(Me.components)
        Me.Btn_Annulla = New FxButton(Me.components)
        Me.Btn_Nuovo = New FxButton(Me.components)
        Me.Timer_close = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Btn_Archivio
        '
        Me.Btn_Archivio.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Archivio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Archivio.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Archivio.Image = CType(resources.GetObject("Btn_Archivio.Image"), System.Drawing.Image)
        Me.Btn_Archivio.Image_Disable = Nothing
        Me.Btn_Archivio.Image_OverColor = System.Drawing.Color.Gray
        Me.Btn_Archivio.Image_Width = 30
        Me.Btn_Archivio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Archivio.Location = New System.Drawing.Point(10, 10)
        Me.Btn_Archivio.Name = "Btn_Archivio"
        Me.Btn_Archivio.Size = New System.Drawing.Size(200, 30)
        Me.Btn_Archivio.TabIndex = 43
        Me.Btn_Archivio.Text = "Cliente in Archivio"
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Annulla.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.DarkRed
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.Image_Width = 30
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(10, 80)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(200, 30)
        Me.Btn_Annulla.TabIndex = 44
        Me.Btn_Annulla.Text = "Annulla"
        '
        'Btn_Nuovo
        '
        Me.Btn_Nuovo.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Nuovo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Nuovo.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Nuovo.Image = CType(resources.GetObject("Btn_Nuovo.Image"), System.Drawing.Image)
        Me.Btn_Nuovo.Image_Disable = Nothing
        Me.Btn_Nuovo.Image_OverColor = System.Drawing.Color.Gray
        Me.Btn_Nuovo.Image_Width = 30
        Me.Btn_Nuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Nuovo.Location = New System.Drawing.Point(10, 45)
        Me.Btn_Nuovo.Name = "Btn_Nuovo"
        Me.Btn_Nuovo.Size = New System.Drawing.Size(200, 30)
        Me.Btn_Nuovo.TabIndex = 45
        Me.Btn_Nuovo.Text = "Nuovo Cliente"
        '
        'Timer_close
        '
        Me.Timer_close.Enabled = True
        Me.Timer_close.Interval = 5000
        '
        'Fr_Cliente_Tipo
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(219, 123)
        Me.Controls.Add(Me.Btn_Nuovo)
        Me.Controls.Add(Me.Btn_Archivio)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Cliente_Tipo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Prepagata"
        Me.ResumeLayout(False)

    End Sub
End Class
