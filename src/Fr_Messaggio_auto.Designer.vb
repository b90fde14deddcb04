Partial Class Fr_Messaggio_auto
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents lblTesto As System.Windows.Forms.Label
    Friend WithEvents B_Chiudi As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblTesto = New System.Windows.Forms.Label
        Me.B_Chiudi = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblTesto
        '
        Me.lblTesto.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTesto.Location = New System.Drawing.Point(8, 8)
        Me.lblTesto.Name = "lblTesto"
        Me.lblTesto.Size = New System.Drawing.Size(728, 176)
        Me.lblTesto.TabIndex = 0
        Me.lblTesto.Text = "Label1"
        '
        'B_Chiudi
        '
        Me.B_Chiudi.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Chiudi.Location = New System.Drawing.Point(128, 192)
        Me.B_Chiudi.Name = "B_Chiudi"
        Me.B_Chiudi.Size = New System.Drawing.Size(456, 32)
        Me.B_Chiudi.TabIndex = 1
        Me.B_Chiudi.Text = "Chiudi"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Fr_Messaggio_auto
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.ClientSize = New System.Drawing.Size(744, 232)
        Me.Controls.Add(Me.B_Chiudi)
        Me.Controls.Add(Me.lblTesto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Fr_Messaggio_auto"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
End Class
