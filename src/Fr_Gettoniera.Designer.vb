<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Gettoniera
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Btn_Ok As FxButton
    Friend WithEvents Btn_Annulla As FxButton
    Friend WithEvents L_Rec_Telefono As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Co_200 As System.Windows.Forms.ComboBox
    Friend WithEvents Co_100 As System.Windows.Forms.ComboBox
    Friend WithEvents Co_050 As System.Windows.Forms.ComboBox
    Friend WithEvents Co_020 As System.Windows.Forms.ComboBox
    Friend WithEvents Co_010 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents L_Last As System.Windows.Forms.Label
    Friend WithEvents Co_Ping As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Timer_Gettoniera As System.Windows.Forms.Timer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Gettoniera))
        Me.Btn_Ok = New FxButton(Me.components)
        Me.Btn_Annulla = New FxButton(Me.components)
        Me.L_Rec_Telefono = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Co_200 = New System.Windows.Forms.ComboBox
        Me.Co_100 = New System.Windows.Forms.ComboBox
        Me.Co_050 = New System.Windows.Forms.ComboBox
        Me.Co_020 = New System.Windows.Forms.ComboBox
        Me.Co_010 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.L_Last = New System.Windows.Forms.Label
        Me.Co_Ping = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Timer_Gettoniera = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Btn_Ok
        '
        Me.Btn_Ok.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.Image_OverColor = System.Drawing.Color.Gray
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(75, 315)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(100, 22)
        Me.Btn_Ok.TabIndex = 43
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
        Me.Btn_Annulla.Location = New System.Drawing.Point(180, 315)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(100, 22)
        Me.Btn_Annulla.TabIndex = 44
        Me.Btn_Annulla.Text = "Annulla"
        '
        'L_Rec_Telefono
        '
        Me.L_Rec_Telefono.Location = New System.Drawing.Point(10, 5)
        Me.L_Rec_Telefono.Name = "L_Rec_Telefono"
        Me.L_Rec_Telefono.Size = New System.Drawing.Size(275, 55)
        Me.L_Rec_Telefono.TabIndex = 45
        Me.L_Rec_Telefono.Text = "Ad ogni moneta è associato un codice che la gettoniera invia al computer. Impostare" & _
            " i codici corretti per ogni moneta."
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(15, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 22)
        Me.Label5.TabIndex = 151
        Me.Label5.Text = "2,00:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 22)
        Me.Label1.TabIndex = 152
        Me.Label1.Text = "1,00:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 115)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 22)
        Me.Label2.TabIndex = 153
        Me.Label2.Text = "0,50:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 22)
        Me.Label3.TabIndex = 154
        Me.Label3.Text = "0,20:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 165)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 22)
        Me.Label4.TabIndex = 155
        Me.Label4.Text = "0,10:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Co_200
        '
        Me.Co_200.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_200.Location = New System.Drawing.Point(95, 65)
        Me.Co_200.Name = "Co_200"
        Me.Co_200.Size = New System.Drawing.Size(115, 22)
        Me.Co_200.TabIndex = 156
        '
        'Co_100
        '
        Me.Co_100.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_100.Location = New System.Drawing.Point(95, 90)
        Me.Co_100.Name = "Co_100"
        Me.Co_100.Size = New System.Drawing.Size(115, 22)
        Me.Co_100.TabIndex = 157
        '
        'Co_050
        '
        Me.Co_050.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_050.Location = New System.Drawing.Point(95, 115)
        Me.Co_050.Name = "Co_050"
        Me.Co_050.Size = New System.Drawing.Size(115, 22)
        Me.Co_050.TabIndex = 158
        '
        'Co_020
        '
        Me.Co_020.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_020.Location = New System.Drawing.Point(95, 140)
        Me.Co_020.Name = "Co_020"
        Me.Co_020.Size = New System.Drawing.Size(115, 22)
        Me.Co_020.TabIndex = 159
        '
        'Co_010
        '
        Me.Co_010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_010.Location = New System.Drawing.Point(95, 165)
        Me.Co_010.Name = "Co_010"
        Me.Co_010.Size = New System.Drawing.Size(115, 22)
        Me.Co_010.TabIndex = 160
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 225)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(275, 40)
        Me.Label6.TabIndex = 161
        Me.Label6.Text = "Inserite una moneta nella gettoniera per conoscere il codice associato."
        '
        'L_Last
        '
        Me.L_Last.BackColor = System.Drawing.Color.White
        Me.L_Last.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.L_Last.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Last.Location = New System.Drawing.Point(95, 270)
        Me.L_Last.Name = "L_Last"
        Me.L_Last.Size = New System.Drawing.Size(100, 30)
        Me.L_Last.TabIndex = 162
        Me.L_Last.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Co_Ping
        '
        Me.Co_Ping.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Ping.Location = New System.Drawing.Point(95, 190)
        Me.Co_Ping.Name = "Co_Ping"
        Me.Co_Ping.Size = New System.Drawing.Size(115, 22)
        Me.Co_Ping.TabIndex = 164
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(15, 190)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 22)
        Me.Label7.TabIndex = 163
        Me.Label7.Text = "Attesa:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer_Gettoniera
        '
        Me.Timer_Gettoniera.Interval = 250
        '
        'Fr_Gettoniera
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(292, 348)
        Me.Controls.Add(Me.Co_Ping)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.L_Last)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Co_010)
        Me.Controls.Add(Me.Co_020)
        Me.Controls.Add(Me.Co_050)
        Me.Controls.Add(Me.Co_100)
        Me.Controls.Add(Me.Co_200)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.L_Rec_Telefono)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Gettoniera"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configura Gettoniera"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
