' Stand-in for the InterNav server, which commands the stations (see README). It accepts stations
' on every address of this machine with the framing of the socket stand-in, pings them, answers
' logins, top-ups and balances from the plain files of its data folder (kept in memory: changes
' last until it stops), logs every packet it gets (enc() payloads decrypted with funz_txt), sends
' whatever its operator types, and serves the two pages of the web service over HTTP on 127.0.0.1.
' Without operator input (started by a station in kiosk mode) it serves until it is stopped.
' Usage: mono internav.exe [port 9074] [web port 8074] [data folder]
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Server

    Class Stazione
        Public Id As Integer
        Public Client As TcpClient
        Public Nome As String = ""
        Public Cliente As Cliente
    End Class

    Class Cliente
        Public Id, Uid, Pwd, Nome, Cognome, Carta As String
        Public Saldo, TipoLogin As Integer
        Public Provvisoria As Boolean
    End Class

    Class Prepagata
        Public Pin, ClienteId As String
        Public Attiva As Boolean
        Public Valore As Integer
    End Class

    Private dati As String
    Private ReadOnly clienti As New List(Of Cliente)
    Private ReadOnly prepagate As New List(Of Prepagata)
    Private ReadOnly stazioni As New List(Of Stazione)
    Private movimento As Integer = 0

    Sub Main(ByVal args As String())
        Dim porta As Integer = If(args.Length > 0, CInt(args(0)), 9074)
        Dim portaWeb As Integer = If(args.Length > 1, CInt(args(1)), 8074)
        dati = If(args.Length > 2, args(2), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"))
        For Each r As String() In Righe("clienti.txt")
            clienti.Add(New Cliente With {.Id = r(0), .Uid = r(1), .Pwd = r(2), .Nome = r(3), .Cognome = r(4),
                .Saldo = CInt(r(5)), .TipoLogin = CInt(r(6)), .Provvisoria = r(7) = "S", .Carta = r(8)})
        Next
        For Each r As String() In Righe("prepagate.txt")
            prepagate.Add(New Prepagata With {.Pin = r(0), .Attiva = r(1) = "S", .ClienteId = r(2), .Valore = CInt(r(3))})
        Next
        Dim ascolto As New TcpListener(IPAddress.Any, porta)
        Try
            ascolto.Start()
        Catch ex As SocketException
            Console.WriteLine("internav: port " & porta & " taken, " & ex.Message)
            Return
        End Try
        Avvia(Sub() Accetta(ascolto))
        Avvia(Sub() Web(portaWeb))
        Avvia(AddressOf Ping)
        Console.WriteLine("internav: stations on port " & porta & " of every address, web service on http://127.0.0.1:" & portaWeb & "/")
        Console.WriteLine("commands: list | send CODE TEXT (\t \n, @file; 302: a file's bytes) | quit")
        Do
            Dim riga As String = Console.ReadLine()
            If riga Is Nothing Then Thread.Sleep(Timeout.Infinite)
            If riga = "quit" Then Exit Do
            Comando(riga)
        Loop
        ascolto.Stop()
    End Sub

    Private Sub Avvia(ByVal lavoro As ThreadStart)
        Dim t As New Thread(lavoro)
        t.IsBackground = True
        t.Start()
    End Sub

    ''' <summary>The tab-separated rows of a data file (none when it is missing).</summary>
    Private Function Righe(ByVal nome As String) As IEnumerable(Of String())
        Dim f As String = Path.Combine(dati, nome)
        If Not File.Exists(f) Then Return New String()() {}
        Return File.ReadAllLines(f).Where(Function(l) l.Trim() <> "" AndAlso Not l.StartsWith("#")).Select(Function(l) (l & vbTab & vbTab & vbTab & vbTab).Split(CChar(vbTab)))
    End Function

    Private Function Testo(ByVal nome As String) As String
        Dim f As String = Path.Combine(dati, nome)
        Return If(File.Exists(f), File.ReadAllText(f).TrimEnd(CChar(vbCr), CChar(vbLf)), "")
    End Function

    Private Sub Accetta(ByVal ascolto As TcpListener)
        Do
            Dim s As New Stazione
            Try
                s.Client = ascolto.AcceptTcpClient()
            Catch ex As SocketException
                Return
            End Try
            SyncLock stazioni
                s.Id = If(stazioni.Count = 0, 1, stazioni.Max(Function(x) x.Id) + 1)
                stazioni.Add(s)
            End SyncLock
            Console.WriteLine("[" & s.Id & "] connected")
            Avvia(Sub() Servi(s))
        Loop
    End Sub

    Private Sub Servi(ByVal s As Stazione)
        Try
            Invia(s, 100, Now.ToString("yyyyMMddHHmmss"))
            Dim aspetto As String = Testo("aspetto.txt")
            If aspetto <> "" Then Invia(s, 110, String.Join(vbTab & "divisione" & vbTab, aspetto.Replace(vbCr, "").Split(CChar(vbLf))))
            For Each r As String() In Righe("impostazioni.txt")
                Dim valore As String = r(1).Replace("\t", vbTab).Replace("\n", vbCrLf)
                ' The station keeps its unlock and data passwords as ciphers (the data one after a flag).
                If r(0) = "pwd_sblocco" Then valore = EncryptString128Bit(valore, TipoCri.Pwd)
                If r(0) = "pwd_dati" Then valore = "S" & EncryptString128Bit(valore, TipoCri.Pwd)
                Invia(s, 111, r(0) & vbTab & valore)
            Next
            Dim br As New BinaryReader(s.Client.GetStream())
            Do
                Dim codice As Integer = br.ReadInt32()
                Dim dato As String = Encoding.UTF8.GetString(br.ReadBytes(br.ReadInt32()))
                Dim chiaro As String = DecryptString128Bit(dato, TipoCri.Reg_File)
                Console.WriteLine("[" & s.Id & "] " & codice & " " & If(chiaro <> "", "enc(" & chiaro & ")", dato).Replace(vbTab, "\t").Replace(vbCr, "").Replace(vbLf, "\n"))
                Rispondi(s, codice, dato, chiaro)
            Loop
        Catch ex As Exception
        End Try
        SyncLock stazioni
            stazioni.Remove(s)
        End SyncLock
        Console.WriteLine("[" & s.Id & "] disconnected")
    End Sub

    Private Sub Invia(ByVal s As Stazione, ByVal codice As Integer, ByVal dato As String)
        Invia(s, codice, Encoding.UTF8.GetBytes(dato))
    End Sub

    Private Sub Invia(ByVal s As Stazione, ByVal codice As Integer, ByVal dato As Byte())
        Dim pacchetto As New MemoryStream()
        Dim bw As New BinaryWriter(pacchetto)
        bw.Write(codice)
        bw.Write(dato.Length)
        bw.Write(dato)
        SyncLock s
            s.Client.GetStream().Write(pacchetto.ToArray(), 0, CInt(pacchetto.Length))
        End SyncLock
    End Sub

    Private Sub Ping()
        Do
            Thread.Sleep(10000)
            For Each s As Stazione In Elenco()
                Try
                    Invia(s, 101, "")
                Catch ex As Exception
                End Try
            Next
        Loop
    End Sub

    Private Function Elenco() As List(Of Stazione)
        SyncLock stazioni
            Return stazioni.ToList()
        End SyncLock
    End Function

    Private Function Euro(ByVal centesimi As Integer) As String
        Return (centesimi \ 100) & "," & (Math.Abs(centesimi) Mod 100).ToString("00")
    End Function

    ''' <summary>The customer on a card: the first 40 characters of its decrypted memory hold the user id.</summary>
    Private Function DaCarta(ByVal carta As String) As Cliente
        Dim memoria As String = DecryptString128Bit(carta.Trim(), TipoCri.Sc)
        Dim uid As String = Strings.Left(memoria, 40).Trim()
        Return clienti.FirstOrDefault(Function(c) uid <> "" AndAlso c.Uid = uid)
    End Function

    Private Function DaId(ByVal id As String) As Cliente
        Return clienti.FirstOrDefault(Function(c) c.Id = id.Trim())
    End Function

    ''' <summary>Logs customer c in (200; a card login is login type 1) or says why not (201).</summary>
    Private Sub Accesso(ByVal s As Stazione, ByVal c As Cliente, ByVal pwd As String, Optional ByVal tipoLogin As Integer = 0)
        If c Is Nothing Then
            Invia(s, 201, "24")
        ElseIf pwd IsNot Nothing AndAlso c.Pwd <> pwd Then
            Invia(s, 201, "26")
        ElseIf c.Saldo <= 0 Then
            Invia(s, 201, "20" & vbTab & c.Id)
        Else
            s.Cliente = c
            movimento += 1
            Invia(s, 200, String.Join(vbTab, c.Id, If(tipoLogin > 0, tipoLogin, c.TipoLogin), c.Nome, c.Cognome, c.Saldo, Residuo(c), "", "0", "", "", "N", movimento))
        End If
    End Sub

    ''' <summary>End of the time the balance buys (one euro an hour), then now.</summary>
    Private Function Residuo(ByVal c As Cliente) As String
        Return Now.AddSeconds(c.Saldo * 36).ToString("yyyyMMddHHmmss") & Now.ToString("yyyyMMddHHmmss")
    End Function

    Private Sub Ricarica(ByVal c As Cliente, ByVal pin As String)
        Dim p As Prepagata = prepagate.FirstOrDefault(Function(x) x.Pin = pin.Replace("-", "").Trim())
        If c Is Nothing OrElse p Is Nothing OrElse Not p.Attiva OrElse p.Valore = 0 Then Return
        c.Saldo += p.Valore
        p.Valore = 0
        Console.WriteLine("    " & c.Uid & " topped up: " & Euro(c.Saldo))
    End Sub

    Private Sub Rispondi(ByVal s As Stazione, ByVal codice As Integer, ByVal dato As String, ByVal chiaro As String)
        Dim f As String() = (chiaro & vbTab & vbTab & vbTab & vbTab).Split(CChar(vbTab))
        Select Case codice
            Case 100
                s.Nome = dato.Split(CChar(vbTab))(0)
            Case 201
                Accesso(s, clienti.FirstOrDefault(Function(c) c.Uid = f(0)), f(1))
            Case 202
                If dato.StartsWith("CRS") Then
                    Dim parti As String() = Split(Mid(dato, 4), "__")
                    Accesso(s, clienti.FirstOrDefault(Function(c) c.Carta <> "" AndAlso c.Carta = parti(0)), If(parti.Length > 1, parti(1), ""))
                Else
                    Accesso(s, DaCarta(chiaro), Nothing, 1)
                End If
            Case 203
                Dim p As Prepagata = prepagate.FirstOrDefault(Function(x) x.Pin = chiaro)
                If p Is Nothing Then
                    Invia(s, 201, "21")
                ElseIf Not p.Attiva Then
                    Invia(s, 201, "22")
                ElseIf p.ClienteId = "" Then
                    Invia(s, 201, "23")
                Else
                    Accesso(s, DaId(p.ClienteId), Nothing)
                End If
            Case 204, 211
                Dim p As Prepagata = prepagate.FirstOrDefault(Function(x) x.Pin = f(0))
                Dim c As Cliente
                If codice = 204 Then
                    Dim campi As String() = chiaro.Split(CChar(vbTab))
                    c = New Cliente With {.Id = CStr(clienti.Max(Function(x) CInt(x.Id)) + 1), .Nome = campi(1), .Cognome = campi(2),
                        .Uid = campi(campi.Length - 3), .Pwd = campi(campi.Length - 2), .Carta = ""}
                    clienti.Add(c)
                Else
                    c = clienti.FirstOrDefault(Function(x) x.Uid = f(1))
                    If c IsNot Nothing AndAlso c.Pwd <> f(2) Then Invia(s, 201, "26") : Return
                End If
                If p Is Nothing OrElse c Is Nothing Then Invia(s, 201, "24") : Return
                p.ClienteId = c.Id
                Ricarica(c, p.Pin)
                Accesso(s, c, Nothing)
            Case 209
                If s.Cliente IsNot Nothing Then Invia(s, 209, Euro(s.Cliente.Saldo) & vbTab & Residuo(s.Cliente))
            Case 215, 216
                Dim c As Cliente = If(codice = 215, clienti.FirstOrDefault(Function(x) x.Uid = f(0)), DaCarta(chiaro))
                If c Is Nothing Then
                    Invia(s, 201, "24")
                ElseIf codice = 215 AndAlso c.Pwd <> f(1) Then
                    Invia(s, 201, "26")
                Else
                    Invia(s, 215, String.Join(vbTab, c.Id, c.TipoLogin, c.Nome, c.Cognome, c.Saldo))
                End If
            Case 217
                Dim c As Cliente = DaId(f(2))
                If c Is Nothing Then Return
                c.Saldo += CInt(f(1))
                Invia(s, 217, CStr(c.Saldo))
            Case 218
                Dim c As Cliente = DaId(f(0))
                If c IsNot Nothing AndAlso c.Pwd = f(1) Then c.Pwd = f(2) : c.Provvisoria = False
            Case 219
                Dim c As Cliente = DaId(dato)
                If c IsNot Nothing AndAlso c.Provvisoria Then Invia(s, 219, "")
            Case 220
                Dim c As Cliente = If(f(1) = "uid", clienti.FirstOrDefault(Function(x) x.Uid = f(2)), DaCarta(f(1)))
                Ricarica(c, f(0))
            Case 240
                Invia(s, 240, String.Join(vbTab, 0, 3, "Tessera", dato, "-1", "", "", "0", "", "", "N", 0))
            Case 161
                Invia(s, 161, Testo("stampanti.txt"))
            Case 504
                Dim c As Cliente = DaId(dato)
                If c IsNot Nothing Then Invia(s, 504, CStr(c.Saldo))
            Case 506
                Dim parti As String() = dato.Split("="c)
                Ricarica(DaId(parti(0)), parti(1))
            Case 507
                Dim p As Prepagata = prepagate.FirstOrDefault(Function(x) x.Pin = dato.Replace("-", ""))
                If p IsNot Nothing Then Invia(s, 507, CStr(p.Valore))
            Case 508
                Dim p As Prepagata = prepagate.FirstOrDefault(Function(x) x.Pin = Strings.Left(dato.Replace("-", ""), 12))
                If p IsNot Nothing Then Ricarica(DaId(p.ClienteId), Mid(dato.Replace("-", ""), 13))
        End Select
    End Sub

    ''' <summary>An operator's line: list, or send CODE TEXT to every station.</summary>
    Private Sub Comando(ByVal riga As String)
        If riga = "list" Then
            For Each s As Stazione In Elenco()
                Console.WriteLine("[" & s.Id & "] " & s.Nome & " " & s.Client.Client.RemoteEndPoint.ToString() & If(s.Cliente IsNot Nothing, " " & s.Cliente.Uid, ""))
            Next
            Return
        End If
        Dim parti As String() = riga.Split(New Char() {" "c}, 3)
        If parti(0) <> "send" OrElse parti.Length < 2 OrElse Not IsNumeric(parti(1)) Then
            Console.WriteLine("?")
            Return
        End If
        Dim testo As String = If(parti.Length > 2, parti(2), "")
        Dim dato As Byte()
        If parti(1) = "302" Then
            dato = File.ReadAllBytes(testo)
        Else
            If testo.StartsWith("@") Then testo = File.ReadAllText(testo.Substring(1)) Else testo = testo.Replace("\t", vbTab).Replace("\n", vbCrLf)
            dato = Encoding.UTF8.GetBytes(testo)
        End If
        For Each s As Stazione In Elenco()
            Invia(s, CInt(parti(1)), dato)
        Next
        Console.WriteLine("sent to " & Elenco().Count & " station(s)")
    End Sub

    ''' <summary>The web service behind websrv: internavlive.asp and internav_pwd.asp?x=sblok.</summary>
    Private Sub Web(ByVal porta As Integer)
        Dim http As New HttpListener()
        http.Prefixes.Add("http://127.0.0.1:" & porta & "/")
        http.Start()
        Do
            Dim ctx As HttpListenerContext = http.GetContext()
            Dim pagina As String = ctx.Request.Url.AbsolutePath.ToLower()
            Dim risposta As String = Nothing
            If pagina.EndsWith("/internavlive.asp") Then risposta = "ok"
            If pagina.EndsWith("/internav_pwd.asp") AndAlso ctx.Request.QueryString("x") = "sblok" Then risposta = "ok" & Testo("web.txt")
            Dim corpo As Byte() = Encoding.UTF8.GetBytes(If(risposta, "not found"))
            ctx.Response.StatusCode = If(risposta Is Nothing, 404, 200)
            ctx.Response.OutputStream.Write(corpo, 0, corpo.Length)
            ctx.Response.Close()
        Loop
    End Sub

End Module
