Imports System.IO

''' <summary>
''' The small text files of the print billing (pag_print.txt).
''' </summary>
Public Class funz_stampa

    Public testo As String = ""

    Public Sub killf(ByVal percorso As String)
        If File.Exists(percorso) Then File.Delete(percorso)
    End Sub

    Public Function leggi(ByVal percorso As String) As String
        If Not File.Exists(percorso) Then Return ""
        Return File.ReadAllText(percorso)
    End Function

    Public Sub scrivi(ByVal percorso As String)
        File.WriteAllText(percorso, testo)
    End Sub

End Class
