Imports System.IO

''' <summary>
''' Empties the browser's History, InternetCache and Cookies folders.
''' </summary>
Public Class funz_history

    ''' <summary>
    ''' Deletes what the three folders hold (a folder with an empty path is skipped). With registra
    ''' True the history entries removed are returned, one a line, else "".
    ''' </summary>
    Public Shared Function Delete_ALL(ByVal registra As Boolean) As String
        Dim elenco As New Text.StringBuilder
        Dim cartelle() As Environment.SpecialFolder = {Environment.SpecialFolder.History, _
            Environment.SpecialFolder.InternetCache, Environment.SpecialFolder.Cookies}
        For Each cartella As Environment.SpecialFolder In cartelle
            Dim percorso As String = Environment.GetFolderPath(cartella)
            If percorso = "" OrElse Not Directory.Exists(percorso) Then Continue For
            For Each voce As String In Directory.GetFiles(percorso, "*", SearchOption.AllDirectories)
                Try
                    File.Delete(voce)
                    If registra And cartella = Environment.SpecialFolder.History Then elenco.Append(voce & vbCrLf)
                Catch ex As Exception
                End Try
            Next
        Next
        Return elenco.ToString
    End Function

End Class
