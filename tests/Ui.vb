Imports System.Collections.Generic
Imports System.Linq

''' <summary>
''' Drives the program's windows as a person would: pumps their messages, answers the message
''' boxes they open (keeping the texts) and acts on a dialog when it opens.
''' </summary>
Module Ui

    Public ReadOnly Messaggi As New List(Of String)
    Private risposta As DialogResult = DialogResult.OK
    Private WithEvents Risponditore As New Timer With {.Interval = 100}

    ''' <summary>From now on every message box is answered with r.</summary>
    Sub Rispondi(ByVal r As DialogResult)
        risposta = r
        Messaggi.Clear()
        Risponditore.Start()
    End Sub

    Private Sub Risponditore_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Risponditore.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Messaggi.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                f.DialogResult = risposta
            End If
        Next
    End Sub

    ''' <summary>Runs azione once, on the first form of type T that opens (a modal one too).</summary>
    Sub Quando(Of T As Form)(ByVal azione As Action(Of T))
        Dim attesa As New Timer With {.Interval = 100}
        AddHandler attesa.Tick, Sub()
                                    Dim f As T = Application.OpenForms.OfType(Of T).FirstOrDefault()
                                    If f Is Nothing OrElse Not f.Visible Then Return
                                    attesa.Stop()
                                    azione(f)
                                End Sub
        attesa.Start()
    End Sub

    ''' <summary>Pumps the messages until condizione holds; fails after ms.</summary>
    Sub Attendi(ByVal condizione As Func(Of Boolean), Optional ByVal ms As Integer = 15000)
        Dim fine As Date = Now.AddMilliseconds(ms)
        Do Until condizione()
            Assert.True(Now < fine, "condition not met in time")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Raises a control's event as the user's action does (OnKeyUp, OnDoubleClick, ...).</summary>
    Sub Solleva(ByVal controllo As Control, ByVal evento As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(controllo, {e})
    End Sub

    ''' <summary>The station as Main starts it, with ini (Nothing: no ini file) beside the exe.</summary>
    Function Avvia(ByVal ini As String) As Fr_Home
        Dim percorso As String = Path.Combine(Application.StartupPath, "internavclient.ini")
        File.Delete(percorso)
        File.Delete(Path.Combine(Application.StartupPath, "internavclient.dll"))
        If ini IsNot Nothing Then File.WriteAllText(percorso, ini)
        ' The socket stand-in raises its events through the thread's context, as on the UI thread.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim home As New Fr_Home
        home.Show()
        Return home
    End Function

    ''' <summary>A station built as Main builds it, but not started.</summary>
    Function Ferma() As Fr_Home
        Dim home As New Fr_Home
        home.Fr_NonConn.Timer1.Enabled = False
        Return home
    End Function

    ''' <summary>An ini that points the station at a port of this machine.</summary>
    Function Ini(ByVal porta As Integer) As String
        Return "[Postazione]" & vbCrLf & "clinome=POS-01" & vbCrLf & "[Connessione]" & vbCrLf & _
            "serverip=127.0.0.1" & vbCrLf & "serverport=" & porta & vbCrLf & "[Fine]"
    End Function

    ''' <summary>A file of the device folder that the native stand-in reads (Nothing deletes it).</summary>
    Sub Dispositivo(ByVal nome As String, ByVal testo As String)
        Dim cartella As String = Environment.GetEnvironmentVariable("INTERNAV_DEVICES")
        Directory.CreateDirectory(cartella)
        If testo Is Nothing Then File.Delete(Path.Combine(cartella, nome)) Else File.WriteAllText(Path.Combine(cartella, nome), testo)
    End Sub

    ''' <summary>Puts in a card whose memory holds text as funz_sc.Write leaves it (Nothing: takes it out).</summary>
    Sub Carta(ByVal testo As String)
        Dispositivo("card", If(testo Is Nothing, Nothing, funz_txt.EncryptString128Bit(testo, funz_txt.TipoCri.Sc).PadRight(224)))
    End Sub

    ''' <summary>A port of this machine where nothing listens.</summary>
    Function PortaLibera() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim porta As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Return porta
    End Function

    ''' <summary>Closes the station and the forms it left open, whose timers would go on.</summary>
    Sub Chiudi(ByVal home As Fr_Home)
        Risponditore.Stop()
        If home.Nav01 IsNot Nothing Then home.Nav01.Dispose()
        If home.Man01 IsNot Nothing Then home.Man01.Dispose()
        home.Close()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Application.DoEvents()
    End Sub

End Module
