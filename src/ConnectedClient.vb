Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

'One network card reader connected to the TCP/IP server of FrmBonus_point
Public Class ConnectedClient

    Public Class ClientData
        Public Waiting As String
        Public Category As String
        Public Queue As String
    End Class

    Public Delegate Sub dataReceivedEventHandler(ByVal sender As ConnectedClient, ByVal Message As String)
    ''' <summary>
    ''' Holds every added handler combined into one delegate; it is Nothing until the first
    ''' AddHandler and again after the last one is removed, which RaiseEvent checks for.
    ''' </summary>
    Private dataReceivedHandlers As dataReceivedEventHandler

    'Reading starts once the form handles what is read, so nothing the reader sends first is lost
    Public Custom Event dataReceived As dataReceivedEventHandler
        AddHandler(ByVal value As dataReceivedEventHandler)
            dataReceivedHandlers = CType([Delegate].Combine(dataReceivedHandlers, value), dataReceivedEventHandler)
            ' Only the first handler starts the thread: once started, its state is no longer
            ' Unstarted, and a second Start would throw ThreadStateException.
            If (readThread.ThreadState And ThreadState.Unstarted) <> 0 Then readThread.Start()
        End AddHandler
        RemoveHandler(ByVal value As dataReceivedEventHandler)
            dataReceivedHandlers = CType([Delegate].Remove(dataReceivedHandlers, value), dataReceivedEventHandler)
        End RemoveHandler
        RaiseEvent(ByVal sender As ConnectedClient, ByVal Message As String)
            ' Handlers run on the background read thread, not on the form's UI thread.
            If dataReceivedHandlers IsNot Nothing Then dataReceivedHandlers(sender, Message)
        End RaiseEvent
    End Event

    Public Username As String

    Private ReadOnly client As TcpClient
    Private ReadOnly parent As FrmBonus_point
    Private ReadOnly readThread As Thread

    Public Sub New(ByVal client As TcpClient, ByVal parent As FrmBonus_point)
        Me.client = client
        Me.parent = parent
        Username = client.Client.RemoteEndPoint.ToString
        readThread = New Thread(AddressOf DoRead)
        ' Background, so an open connection does not keep the process alive after the form exits.
        readThread.IsBackground = True
    End Sub

    'Reads what the reader sends until it closes the connection
    Private Sub DoRead()
        Dim buffer(8191) As Byte
        Try
            Dim stream As NetworkStream = client.GetStream
            Do
                ' Each read is decoded on its own: one message may arrive split over several
                ' events, or several may come in one, and a UTF-8 character cut at a chunk edge
                ' does not decode intact.
                Dim count As Integer = stream.Read(buffer, 0, buffer.Length)
                If count = 0 Then Exit Do
                RaiseEvent dataReceived(Me, Encoding.UTF8.GetString(buffer, 0, count))
            Loop
        Catch ex As Exception
        End Try
        ' Reached after a clean close and after any read error alike; the form drops this client
        ' while still on the read thread.
        client.Close()
        parent.removeClient(Me)
    End Sub

    Public Sub SendMessage(ByVal text As String)
        Dim data() As Byte = Encoding.UTF8.GetBytes(text)
        ' Locking on the client keeps writes from different threads from interleaving their bytes.
        SyncLock client
            client.GetStream.Write(data, 0, data.Length)
        End SyncLock
    End Sub

End Class
