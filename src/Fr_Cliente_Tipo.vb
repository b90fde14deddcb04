Public Class Fr_Cliente_Tipo
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

#End Region

    ''' <summary>
    ''' Must be set before Show, since Load reads its lingua and Closing writes its FrTip.
    ''' </summary>
    Public FrHome As Fr_Home

    Private Sub FrClient_Cliente_Tipo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Texts change only for "eng"; every other value leaves the Italian designer texts.
        Select Case FrHome.lingua
            Case "ita"

            Case "eng"
                Me.Text = "Login Code"
                Btn_Archivio.Text = "Archives Customer"
                Btn_Nuovo.Text = "New Customer"
                Btn_Annulla.Text = "Deleted"
        End Select
    End Sub


    Private Sub FrClient_Cliente_Tipo_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        FrHome.FrTip = Nothing
    End Sub


    ''' <summary>
    ''' Each tick is 5000 ms, so the tenth tick closes the chooser about 50 seconds after it starts.
    ''' </summary>
    Dim t As Integer = 0
    Private Sub Timer_close_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_close.Tick
        t = t + 1
        If t >= 10 Then Me.Close()
    End Sub

    Private Sub Btn_Archivio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Archivio.Click
        ' FrUid is Nothing only when no sign-in form is open, because its Closing handler clears
        ' it; otherwise the open one is raised.
        If IsNothing(FrHome.FrUid) = True Then
            FrHome.FrUid = New Fr_Cliente_Uid
            ' FrHome is passed on before Show because the new form's Load reads it.
            FrHome.FrUid.FrHome = FrHome
            FrHome.FrUid.StartPosition = Windows.Forms.FormStartPosition.CenterScreen
            FrHome.FrUid.Show()
        Else
            FrHome.FrUid.BringToFront()
        End If
        ' Closing here runs the Closing handler, which clears FrHome.FrTip.
        Me.Close()
    End Sub

    Private Sub Btn_Nuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Nuovo.Click
        ' Unlike the archive button, FrNew is not checked first, so each click replaces the
        ' reference with a new form.
        FrHome.FrNew = New Fr_Cliente_New
        FrHome.FrNew.FrHome = FrHome
        FrHome.FrNew.StartPosition = Windows.Forms.FormStartPosition.CenterScreen
        FrHome.FrNew.Show()
        Me.Close()
    End Sub

    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        Me.Close()
    End Sub

End Class
