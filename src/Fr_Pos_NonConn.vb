''' <summary>
''' Each second, logs out Fr_Home's Nav01 session whenever one exists and swallows any error.
''' Fr_Home must be assigned before the timer's first tick.
''' </summary>
Public Class Fr_Pos_NonConn
    Inherits System.Windows.Forms.Form
    Public Fr_Home As Fr_Home


    Private Sub Fr_Pos_NonConn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If IsNothing(Fr_Home.Nav01) = False Then
            Try
                Fr_Home.Nav01.LogOut()
            Catch ex As System.Exception

            End Try
        End If

    End Sub
End Class
