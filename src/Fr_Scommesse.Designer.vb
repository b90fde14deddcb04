Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Scommesse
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

    Friend WithEvents Btn_Naviga As InterNavClient.FxButton
    Friend WithEvents Btn_Scommetti As InterNavClient.FxButton
    Friend WithEvents Timer_close As System.Windows.Forms.Timer
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificare nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Btn_Naviga = New InterNavClient.FxButton(Me.components)
        Me.Btn_Scommetti = New InterNavClient.FxButton(Me.components)
        Me.Timer_close = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Btn_Naviga
        '
        Me.Btn_Naviga.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Naviga.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Naviga.Image_BackColor = System.Drawing.Color.ForestGreen
        Me.Btn_Naviga.Image_Disable = Nothing
        Me.Btn_Naviga.Image_OverColor = System.Drawing.Color.PaleGreen
        Me.Btn_Naviga.Image_Width = 0
        Me.Btn_Naviga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Naviga.Location = New System.Drawing.Point(15, 15)
        Me.Btn_Naviga.Name = "Btn_Naviga"
        Me.Btn_Naviga.Size = New System.Drawing.Size(175, 30)
        Me.Btn_Naviga.TabIndex = 205
        Me.Btn_Naviga.Text = "Naviga"
        '
        'Btn_Scommetti
        '
        Me.Btn_Scommetti.BorderShadow = InterNavClient.FxButton.ShadowEnum.No
        Me.Btn_Scommetti.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Scommetti.Image_BackColor = System.Drawing.Color.ForestGreen
        Me.Btn_Scommetti.Image_Disable = Nothing
        Me.Btn_Scommetti.Image_OverColor = System.Drawing.Color.PaleGreen
        Me.Btn_Scommetti.Image_Width = 0
        Me.Btn_Scommetti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Scommetti.Location = New System.Drawing.Point(210, 15)
        Me.Btn_Scommetti.Name = "Btn_Scommetti"
        Me.Btn_Scommetti.Size = New System.Drawing.Size(175, 30)
        Me.Btn_Scommetti.TabIndex = 206
        Me.Btn_Scommetti.Text = "Scommetti"
        '
        'Timer_close
        '
        Me.Timer_close.Enabled = True
        Me.Timer_close.Interval = 5000
        '
        'Fr_Scommesse
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(400, 63)
        Me.Controls.Add(Me.Btn_Naviga)
        Me.Controls.Add(Me.Btn_Scommetti)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Fr_Scommesse"
        Me.ShowInTaskbar = False
        Me.Text = "Naviga o Scommetti?"
        Me.ResumeLayout(False)

    End Sub

End Class
