Imports System.Collections.Generic
Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Plays the InterNav server for one station on a loopback port, with the framing of
''' shared/protocol.md: keeps every packet the station sends (enc() payloads decrypted).
''' </summary>
Public Class Server
    Implements IDisposable

    Public ReadOnly Porta As Integer
    Private ReadOnly ascolto As New TcpListener(IPAddress.Loopback, 0)
    Private stazione As TcpClient
    Private ReadOnly ricevuti As New List(Of KeyValuePair(Of Integer, String))

    Public Sub New()
        ascolto.Start()
        Porta = CType(ascolto.LocalEndpoint, IPEndPoint).Port
    End Sub

    ''' <summary>Starts the station at this server and accepts it with 100.</summary>
    Public Function Avvia() As Fr_Home
        Dim home As Fr_Home = Ui.Avvia(Ini(Porta))
        Accetta()
        Invia(100, "")
        Attendi(Function() home.Messaggio = Fr_Home.Messaggi_Enum.Postazione_Libera)
        Return home
    End Function

    ''' <summary>Logs a customer in by user and password (Mario unless told); the server accepts with 200.</summary>
    Public Sub Entra(ByVal home As Fr_Home, Optional ByVal uid As String = "mario", Optional ByVal accettato As String = Nothing)
        home.T_Uid.Text = uid : home.T_Pwd.Text = uid & "1"
        home.Btn_Password.PerformClick()
        Ricevi(201)
        Invia(200, If(accettato, LoginTests.Mario))
        Attendi(Function() home.Nav01 IsNot Nothing AndAlso home.Nav01.Visible)
    End Sub

    ''' <summary>Ends the session by the server's 130, past the bar's first 10 seconds; the station sends 251.</summary>
    Public Sub Esci(ByVal home As Fr_Home)
        home.Nav01.data_inizio = Now.AddSeconds(-11)
        Invia(130, "")
        Ricevi(251)
    End Sub

    ''' <summary>Waits for the station to connect.</summary>
    Public Sub Accetta()
        Attendi(Function() ascolto.Pending())
        stazione = ascolto.AcceptTcpClient()
        Dim client As TcpClient = stazione
        Dim lettore As New Threading.Thread(
            Sub()
                Try
                    Dim br As New IO.BinaryReader(client.GetStream())
                    Do
                        Dim codice As Integer = br.ReadInt32()

                        Dim dato As String = Encoding.UTF8.GetString(br.ReadBytes(br.ReadInt32()))
                        Dim chiaro As String = funz_txt.DecryptString128Bit(dato, funz_txt.TipoCri.Reg_File)
                        SyncLock ricevuti
                            ricevuti.Add(New KeyValuePair(Of Integer, String)(codice, If(chiaro <> "", chiaro, dato)))
                        End SyncLock
                    Loop
                Catch ex As Exception
                End Try
            End Sub)
        lettore.IsBackground = True
        lettore.Start()
    End Sub

    Public Sub Invia(ByVal codice As Integer, ByVal dato As String)
        Dim dati As Byte() = Encoding.UTF8.GetBytes(dato)
        Dim bw As New IO.BinaryWriter(stazione.GetStream())
        bw.Write(codice)
        bw.Write(dati.Length)
        bw.Write(dati)
    End Sub

    ''' <summary>The payload of the first packet with that code not taken yet; fails when none comes.</summary>
    Public Function Ricevi(ByVal codice As Integer, Optional ByVal ms As Integer = 15000) As String
        Dim trovato As String = Nothing
        Attendi(Function()
                    SyncLock ricevuti
                        Dim i As Integer = ricevuti.FindIndex(Function(p) p.Key = codice)
                        If i < 0 Then Return False
                        trovato = ricevuti(i).Value
                        ricevuti.RemoveAt(i)
                        Return True
                    End SyncLock
                End Function, ms)
        Return trovato
    End Function

    ''' <summary>Whether the station sent a packet with that code (none taken).</summary>
    Public Function HaRicevuto(ByVal codice As Integer) As Boolean
        SyncLock ricevuti
            Return ricevuti.Any(Function(p) p.Key = codice)
        End SyncLock
    End Function

    ''' <summary>Drops the station's connection, as a server that stops.</summary>
    Public Sub Chiudi()
        stazione.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If stazione IsNot Nothing Then stazione.Close()
        ascolto.Stop()
    End Sub

End Class
