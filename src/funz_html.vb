''' <summary>
''' Reads pages of the InterNav web service.
''' </summary>
Public Class funz_html

    ''' <summary>The body of a GET of url; "" when it can't be fetched.</summary>
    Public Shared Function Leggi(ByVal url As String) As String
        Try
            Using client As New System.Net.WebClient
                Return client.DownloadString(url)
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
