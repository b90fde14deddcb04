Public Class Fr_Messaggio_auto
    ''' <summary>
    ''' Counts elapsed Timer1 ticks; with the designer's 1000 ms interval each tick is one second,
    ''' and Load resets it to zero.
    ''' </summary>
    Dim ti As Byte
    Public Fr_Home As Fr_Home

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Fr_Messaggio_auto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Timer1.Enabled = True
        ti = 0
    End Sub

    Private Sub B_Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Chiudi.Click
        ' Fr_Home must be assigned before the form is shown, or this line throws a
        ' NullReferenceException.
        Me.Fr_Home.var.mex = False
        Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ti = ti + 1
        ' The tenth tick closes the form after about ten seconds, without clearing the flag.
        If ti >= 10 Then
            Timer1.Enabled = False
            Close()
        End If
    End Sub
End Class
