' Stand-in for the bsSocketLibrary ActiveX control (AxbsSocketLibrary.AxBSSockLibX): a Control
' that speaks TCP with the framing of shared/protocol.md (Int32 code, Int32 length, payload,
' little-endian). Events are raised on the thread that created the session (the UI thread).
' SecurityMode, SecretKey and UseCompression are kept, not applied.
Imports System.Collections.Generic
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Namespace AxbsSocketLibrary

    Public Class IBSSockLibXEvents_OnPacketReceivedEvent
        Public aHandle As Integer
        Public Sub New(ByVal aHandle As Integer)
            Me.aHandle = aHandle
        End Sub
    End Class

    Public Class IBSSockLibXEvents_OnSessionClosedEvent
        Public aHandle As Integer
        Public Sub New(ByVal aHandle As Integer)
            Me.aHandle = aHandle
        End Sub
    End Class

    Public Class IBSSockLibXEvents_OnSessionCreatedEvent
        Public aHandle As Integer
    End Class

    Public Class IBSSockLibXEvents_OnSessionInvokedEvent
        Public aHandle As Integer
    End Class

    Public Class IBSSockLibXEvents_OnSessionRejectedEvent
        Public aHandle As Integer
    End Class

    Public Class AxBSSockLibX
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Event OnPacketReceived(ByVal sender As Object, ByVal e As IBSSockLibXEvents_OnPacketReceivedEvent)
        Public Event OnSessionClosed(ByVal sender As Object, ByVal e As IBSSockLibXEvents_OnSessionClosedEvent)
        Public Event OnSessionCreated(ByVal sender As Object, ByVal e As IBSSockLibXEvents_OnSessionCreatedEvent)
        Public Event OnSessionInvoked(ByVal sender As Object, ByVal e As IBSSockLibXEvents_OnSessionInvokedEvent)
        Public Event OnSessionRejected(ByVal sender As Object, ByVal e As IBSSockLibXEvents_OnSessionRejectedEvent)

        ''' <summary>
        ''' This stub only stores OcxState and never applies it, unlike a generated AxHost wrapper,
        ''' which loads the persisted state it holds into the ActiveX control when that control is
        ''' created.
        ''' </summary>
        Public Property OcxState As AxHost.State
        Public Property SecurityMode As Integer
        Public Property SecretKey As String
        Public Property UseCompression As Boolean

        Private ReadOnly sessions As New Dictionary(Of Integer, TcpClient)
        Private ReadOnly outgoing As New Dictionary(Of Integer, Byte())
        Private ReadOnly received As New Dictionary(Of Integer, KeyValuePair(Of Integer, Byte()))
        Private lastHandle As Integer = 0

        ''' <summary>Invisible at run time, like the control it stands in for.</summary>
        Public Sub New()
            Visible = False
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>Connects to host:port; the handle of the new session, 0 when it fails.</summary>
        Public Function CreateSession(ByVal host As String, ByVal port As Integer) As Integer
            Dim client As New TcpClient()
            Try
                If Not client.ConnectAsync(host, port).Wait(3000) Then Throw New SocketException()
            Catch ex As Exception
                client.Close()
                Return 0
            End Try
            lastHandle += 1
            Dim handle As Integer = lastHandle
            SyncLock sessions
                sessions(handle) = client
            End SyncLock
            Dim context As SynchronizationContext = If(SynchronizationContext.Current, New SynchronizationContext())
            Dim reader As New Thread(Sub() ReadLoop(handle, client, context))
            reader.IsBackground = True
            reader.Start()
            Return handle
        End Function

        Private Sub ReadLoop(ByVal handle As Integer, ByVal client As TcpClient, ByVal context As SynchronizationContext)
            Try
                Dim br As New BinaryReader(client.GetStream())
                Do
                    Dim code As Integer = br.ReadInt32()
                    Dim data As Byte() = br.ReadBytes(br.ReadInt32())
                    context.Post(Sub(state) Deliver(handle, code, data), Nothing)
                Loop
            Catch ex As Exception
            End Try
            context.Post(Sub(state) Closed(handle, client), Nothing)
        End Sub

        Private Sub Deliver(ByVal handle As Integer, ByVal code As Integer, ByVal data As Byte())
            received(handle) = New KeyValuePair(Of Integer, Byte())(code, data)
            RaiseEvent OnPacketReceived(Me, New IBSSockLibXEvents_OnPacketReceivedEvent(handle))
        End Sub

        Private Sub Closed(ByVal handle As Integer, ByVal client As TcpClient)
            SyncLock sessions
                ' A session this side ended itself raises nothing.
                If Not sessions.ContainsKey(handle) OrElse sessions(handle) IsNot client Then Return
                sessions.Remove(handle)
            End SyncLock
            client.Close()
            RaiseEvent OnSessionClosed(Me, New IBSSockLibXEvents_OnSessionClosedEvent(handle))
        End Sub

        Public Sub TerminateSession(ByVal handle As Integer)
            Dim client As TcpClient = Nothing
            SyncLock sessions
                If sessions.TryGetValue(handle, client) Then sessions.Remove(handle)
            End SyncLock
            If client IsNot Nothing Then client.Close()
        End Sub

        ''' <summary>This control never listens: nothing to stop.</summary>
        Public Sub StopListening()
        End Sub

        Public Sub TextToBuffer(ByVal handle As Integer, ByVal text As String)
            outgoing(handle) = Encoding.UTF8.GetBytes(If(text, ""))
        End Sub

        Public Sub SendPacket(ByVal handle As Integer, ByVal code As Integer)
            Dim client As TcpClient = Nothing
            Dim data As Byte() = Nothing
            If Not outgoing.TryGetValue(handle, data) Then data = New Byte() {}
            outgoing.Remove(handle)
            SyncLock sessions
                If Not sessions.TryGetValue(handle, client) Then Throw New InvalidOperationException("no session " & handle)
            End SyncLock
            Dim packet As New MemoryStream()
            Dim bw As New BinaryWriter(packet)
            bw.Write(code)
            bw.Write(data.Length)
            bw.Write(data)
            Dim bytes As Byte() = packet.ToArray()
            client.GetStream().Write(bytes, 0, bytes.Length)
        End Sub

        Public Function GetRcvdCmnd(ByVal handle As Integer) As Integer
            Return received(handle).Key
        End Function

        Public Function TextFromBuffer(ByVal handle As Integer) As String
            Return Encoding.UTF8.GetString(received(handle).Value)
        End Function

        Public Function BytesFromBuffer(ByVal handle As Integer) As Byte()
            Return received(handle).Value
        End Function

    End Class

End Namespace
