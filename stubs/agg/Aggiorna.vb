' Stand-in for InterNavClientAgg, the updater that the client starts when the server sends an
' update (302): it waits for the client that started it to end, puts client.agg in place of
' InterNavClient.exe beside it, and starts the client again (by the copy of the Mono runtime named
' InterNavClient beside it when there is one, as start.sh does).
Imports System.Diagnostics
Imports System.IO
Imports System.Threading

Module Aggiorna

    Sub Main()
        ' The client starts it by a Windows path: its folder is what stands before the last \ or /.
        Dim cartella As String = Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\", "/"))
        ' The client is this process's parent; it has ended when its entry is gone or left as a
        ' zombie (state Z).
        Dim padre As String = Stato("self")(1)
        Dim fine As Date = Now.AddSeconds(60)
        Do While Now < fine AndAlso Stato(padre)(0) <> "Z"
            Thread.Sleep(200)
        Loop
        Dim nuovo As String = Path.Combine(cartella, "client.agg")
        If Not File.Exists(nuovo) Then Return
        File.Copy(nuovo, Path.Combine(cartella, "InterNavClient.exe"), True)
        File.Delete(nuovo)
        Console.WriteLine("InterNavClientAgg: client updated, starting it again")
        Dim runtime As String = Path.Combine(cartella, "InterNavClient")
        Process.Start(New ProcessStartInfo(If(File.Exists(runtime), runtime, "mono"), "InterNavClient.exe") With {.WorkingDirectory = cartella, .UseShellExecute = False})
    End Sub

    ''' <summary>State and parent of a process (fields 3 and 4 of /proc/PID/stat).</summary>
    Private Function Stato(ByVal pid As String) As String()
        Try
            Return File.ReadAllText("/proc/" & pid & "/stat").Split(")"c)(1).Trim().Split(" "c)
        Catch ex As IOException
            Return New String() {"Z", ""}
        End Try
    End Function

End Module
