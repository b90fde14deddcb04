' Stand-in for InterNavClientAgg, the updater that the client starts when the server sends an
' update (302): it waits for the client that started it to end, puts client.agg in place of
' InterNavClient.exe beside it, and starts the client again.
Imports System.Diagnostics
Imports System.IO
Imports System.Threading

Module Aggiorna

    Sub Main()
        Dim cartella As String = AppDomain.CurrentDomain.BaseDirectory
        ' The client is this process's parent (field 4 of /proc/self/stat).
        Dim padre As String = File.ReadAllText("/proc/self/stat").Split(")"c)(1).Trim().Split(" "c)(1)
        Dim fine As Date = Now.AddSeconds(60)
        Do While Directory.Exists("/proc/" & padre) AndAlso Now < fine
            Thread.Sleep(200)
        Loop
        Dim nuovo As String = Path.Combine(cartella, "client.agg")
        If Not File.Exists(nuovo) Then Return
        File.Copy(nuovo, Path.Combine(cartella, "InterNavClient.exe"), True)
        File.Delete(nuovo)
        Console.WriteLine("InterNavClientAgg: client updated, starting it again")
        Process.Start(New ProcessStartInfo("mono", "InterNavClient.exe") With {.WorkingDirectory = cartella, .UseShellExecute = False})
    End Sub

End Module
