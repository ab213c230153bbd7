Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

'A USB device of the D2XX stand-in, played on 127.0.0.1: it records what the program sends. As the card
'terminal it answers the A1 query with "Seltatro_RFID" and every other packet with "OK!" while Answering.
Public Class Device
    Implements IDisposable

    Private ReadOnly listener As TcpListener
    Private connection As Socket
    Private ReadOnly received As New List(Of Byte())
    Public Answering As Boolean

    Public Sub New(ByVal port As Integer, Optional ByVal terminal As Boolean = False)
        listener = New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Answering = terminal
        Dim accepting As New Thread(AddressOf Accept) With {.IsBackground = True}
        accepting.Start()
    End Sub

    Private Sub Accept()
        Try
            Do
                Dim client As Socket = listener.AcceptSocket
                connection = client
                Dim reading As New Thread(Sub() Receive(client)) With {.IsBackground = True}
                reading.Start()
            Loop
        Catch ex As SocketException
        End Try
    End Sub

    Private Sub Receive(ByVal client As Socket)
        Dim buffer(65535) As Byte
        Try
            Do
                Dim count As Integer = client.Receive(buffer)
                If count = 0 Then Exit Do
                Dim packet(count - 1) As Byte
                Array.Copy(buffer, packet, count)
                SyncLock received
                    received.Add(packet)
                End SyncLock
                If Answering AndAlso count >= 5 AndAlso packet(0) = &HA AndAlso packet(2) = &HAA Then
                    client.Send(Text.Encoding.ASCII.GetBytes(If(packet(4) = &HA1, "Seltatro_RFID", "OK!")))
                End If
            Loop
        Catch ex As SocketException
        End Try
    End Sub

    Public Function Connected() As Boolean
        Return connection IsNot Nothing
    End Function

    Public Sub Send(ByVal data() As Byte)
        connection.Send(data)
    End Sub

    'The packets of one command (A2 the display, A5 the printer), after the five header bytes, one char a byte
    Public Function Packets(ByVal command As Byte) As List(Of String)
        SyncLock received
            Return received.Where(Function(p) p.Length > 5 AndAlso p(0) = &HA AndAlso p(4) = command) _
                           .Select(Function(p) Text.Encoding.GetEncoding(28591).GetString(p, 5, p.Length - 5)).ToList
        End SyncLock
    End Function

    'What the display showed, each screen's two lines trimmed: "LINE1|LINE2"
    Public Function Screens() As List(Of String)
        Return Packets(&HA2).Select(Function(shown) String.Join("|", shown.TrimEnd(ChrW(4)).Split(ChrW(5)).Select(Function(l) l.Trim))).ToList
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Stop()
        If connection IsNot Nothing Then connection.Close()
    End Sub

End Class
