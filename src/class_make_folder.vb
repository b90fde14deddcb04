Imports System.IO

''' <summary>
''' Creates the print spool folder and shares it on the network.
''' </summary>
Public Class class_make_folder

    ''' <summary>0 when the folder was created now, 1 when it was there already, -1 on error.</summary>
    Public Function crea_folder(ByVal percorso As String) As Integer
        Try
            If Directory.Exists(percorso) Then Return 1
            Directory.CreateDirectory(percorso)
            Return 0
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>Shares the folder as nome with Windows' net share; where it is missing the folder stays unshared.</summary>
    Public Sub condividi_folder(ByVal percorso As String, ByVal nome As String, ByVal FrHome As Fr_Home)
        Try
            Dim info As New ProcessStartInfo("net", "share " & nome & "=""" & percorso & """ /GRANT:Everyone,FULL")
            info.UseShellExecute = False
            info.CreateNoWindow = True
            Process.Start(info).WaitForExit(10000)
        Catch ex As Exception
        End Try
    End Sub

End Class
