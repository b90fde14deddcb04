''' <summary>Job 1: starting the station.</summary>
Public Class StartTests

    <Fact>
    Public Sub Start_ShowsStatusLineAndVersion()
        Dim home As Fr_Home = Avvia(Ini(PortaLibera()))
        Attendi(Function() home.L_Messaggio.Text.StartsWith("Connessione al Server"))
        Assert.True(home.isTest)
        Assert.Equal("1.0.0", home.L_Build.Text)
        Assert.False(home.Pan_Menu.Visible)
        Chiudi(home)
    End Sub

    <Fact>
    Public Sub SecondInstance_AsksToStopTheFirst()
        ' A station run, as start.sh runs it, by a copy of the Mono runtime that bears this
        ' program's process name stands for the first instance.
        Dim cartella As String = Path.Combine(Path.GetTempPath(), "secondinstance")
        Directory.CreateDirectory(cartella)
        Dim nome As String = Path.Combine(cartella, Process.GetCurrentProcess().ProcessName)
        File.Copy("/usr/bin/mono", nome, True)
        Dim primo As Process = Process.Start(nome, Path.Combine(Application.StartupPath, "InterNavClient.exe"))
        Dim home As Fr_Home = Ferma()
        Try
            Rispondi(DialogResult.No)
            Assert.False(home.load_Processi())
            Assert.StartsWith("E' attualmente in esecuzione un'altro processo InterNavClient", Messaggi(0))
            Assert.False(primo.HasExited)
            Rispondi(DialogResult.Yes)
            Assert.True(home.load_Processi())
            Assert.True(primo.WaitForExit(5000))
        Finally
            If Not primo.HasExited Then primo.Kill()
            Chiudi(home)
        End Try
    End Sub

    ''' <summary>Job 27, as far as Mono's registry takes it: a customer's policies are written, and "[all]" lifts them.</summary>
    <Fact>
    Public Sub LockDown_CustomerPoliciesWrittenThenLifted()
        Dim policy As New funz_policy
        policy.ControllaSubKey()
        Dim explorer As String = "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\"
        policy.Registry_User("<NoFileMenu>")
        Assert.Equal(1, Microsoft.Win32.Registry.CurrentUser.OpenSubKey(explorer).GetValue("NoFileMenu"))
        policy.Registry_User("[all]")
        Assert.Equal(0, Microsoft.Win32.Registry.LocalMachine.OpenSubKey(explorer).GetValue("NoFileMenu"))
    End Sub

End Class
