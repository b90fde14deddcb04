Imports MySql.Data.MySqlClient

''' <summary>
''' The hotspot's radius database, on the InterNav server's host.
''' </summary>
Public Class cl_mysql

    Public Fr_Home As Fr_Home
    Private conn As MySqlConnection

    Public Sub apri_conn()
        Dim csb As New MySqlConnectionStringBuilder
        csb.Server = Fr_Home.var.tcp_srv_ip
        csb.Database = "radius"
        csb.UserID = "internav"
        csb.Password = "internav"
        csb.SslMode = MySqlSslMode.Disabled
        conn = New MySqlConnection(csb.ConnectionString)
        conn.Open()
    End Sub

    Public Sub chiudi_conn()
        If Not IsNothing(conn) Then conn.Close()
    End Sub

    ''' <summary>The first column of the first row of sql; "" when there is none.</summary>
    Public Function dettagli_tessera(ByVal sql As String) As String
        Using cmd As New MySqlCommand(sql, conn)
            Dim valore As Object = cmd.ExecuteScalar()
            If IsNothing(valore) OrElse IsDBNull(valore) Then Return ""
            Return CStr(valore)
        End Using
    End Function

End Class
