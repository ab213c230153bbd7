'Stand-in for FTDI's D2XX USB driver (FTD2XX), a device driver that can't be had here. Only the calls that
'modMyFTDI makes. The devices come from the setting FTDI_DEVICES (an environment variable):
'"description,serial,port;description,serial,port…", each device played by a program listening on
'127.0.0.1:port. Opening a device connects there, writing sends, reading returns what has arrived and
'waits no longer than the read timeout; once the other end has closed, the queue status is an error
'(the device was unplugged). No setting, no devices.
Imports System.Net.Sockets

Friend NotInheritable Class D2XX

    Public Const FT_OK As Integer = 0
    Public Const FT_INVALID_HANDLE As Integer = 1
    Public Const FT_DEVICE_NOT_FOUND As Integer = 2
    Public Const FT_DEVICE_NOT_OPENED As Integer = 3
    Public Const FT_IO_ERROR As Integer = 4

    Private Class Device
        Public Connection As TcpClient
        Public ReadTimeout As Integer
    End Class

    Private Shared ReadOnly opened As New Dictionary(Of Integer, Device)
    Private Shared lastHandle As Integer

    Private Shared Function Listed() As String()()
        Dim setting As String = Environment.GetEnvironmentVariable("FTDI_DEVICES")
        If String.IsNullOrEmpty(setting) Then Return New String()() {}
        Return setting.Split(";"c).Select(Function(d) d.Split(","c)).ToArray
    End Function

    Private Shared Function Find(ByVal handle As Integer) As Device
        SyncLock opened
            If opened.ContainsKey(handle) Then Return opened(handle)
        End SyncLock
        Return Nothing
    End Function

    Public Shared Function FT_CreateDeviceInfoList(ByRef numDevs As Integer) As Integer
        ' Counts every listed device whether or not anything listens on its port, unlike the real
        ' driver, which lists only attached devices; a listed device with no listener fails only
        ' at FT_Open, with FT_DEVICE_NOT_OPENED.
        numDevs = Listed.Length
        Return FT_OK
    End Function

    Public Shared Function FT_GetDeviceInfoDetail(ByVal index As Integer, ByRef serialNumber As String, ByRef description As String) As Integer
        Dim devices()() As String = Listed()
        If index < 0 OrElse index >= devices.Length Then Return FT_DEVICE_NOT_FOUND
        description = devices(index)(0)
        serialNumber = devices(index)(1)
        Return FT_OK
    End Function

    Public Shared Function FT_Open(ByVal index As Integer, ByRef handle As Integer) As Integer
        Dim devices()() As String = Listed()
        If index < 0 OrElse index >= devices.Length Then Return FT_DEVICE_NOT_FOUND
        Dim connection As New TcpClient
        Try
            connection.Connect("127.0.0.1", CInt(devices(index)(2)))
        Catch ex As SocketException
            Return FT_DEVICE_NOT_OPENED
        End Try
        SyncLock opened
            ' Handles here are small sequential numbers starting at 1, not the driver's pointers
            ' as in the real D2XX.
            lastHandle += 1
            handle = lastHandle
            opened(handle) = New Device With {.Connection = connection}
        End SyncLock
        Return FT_OK
    End Function

    Public Shared Function FT_Close(ByVal handle As Integer) As Integer
        Dim dev As Device = Find(handle)
        If dev Is Nothing Then Return FT_INVALID_HANDLE
        SyncLock opened
            opened.Remove(handle)
        End SyncLock
        dev.Connection.Close()
        Return FT_OK
    End Function

    'A read timeout of 0 waits until all the bytes asked for have arrived
    Public Shared Function FT_SetTimeouts(ByVal handle As Integer, ByVal readTimeout As Integer, ByVal writeTimeout As Integer) As Integer
        Dim dev As Device = Find(handle)
        If dev Is Nothing Then Return FT_INVALID_HANDLE
        dev.ReadTimeout = readTimeout
        dev.Connection.SendTimeout = writeTimeout
        Return FT_OK
    End Function

    Public Shared Function FT_GetQueueStatus(ByVal handle As Integer, ByRef amountInRxQueue As Integer) As Integer
        Dim dev As Device = Find(handle)
        If dev Is Nothing Then Return FT_INVALID_HANDLE
        Dim sock As Socket = dev.Connection.Client
        Try
            amountInRxQueue = sock.Available
            If amountInRxQueue = 0 AndAlso sock.Poll(0, SelectMode.SelectRead) Then Return FT_IO_ERROR
        Catch ex As Exception
            Return FT_IO_ERROR
        End Try
        Return FT_OK
    End Function

    Public Shared Function FT_Read(ByVal handle As Integer, ByVal buffer() As Byte, ByVal bytesToRead As Integer, ByRef bytesReturned As Integer) As Integer
        bytesReturned = 0
        Dim dev As Device = Find(handle)
        If dev Is Nothing Then Return FT_INVALID_HANDLE
        Dim sock As Socket = dev.Connection.Client
        Dim deadline As DateTime = DateTime.Now.AddMilliseconds(dev.ReadTimeout)
        Try
            Do While bytesReturned < bytesToRead
                If sock.Available > 0 Then
                    bytesReturned += sock.Receive(buffer, bytesReturned, Math.Min(sock.Available, bytesToRead - bytesReturned), SocketFlags.None)
                ElseIf sock.Poll(0, SelectMode.SelectRead) OrElse (dev.ReadTimeout > 0 AndAlso DateTime.Now >= deadline) Then
                    Exit Do
                Else
                    Threading.Thread.Sleep(5)
                End If
            Loop
        Catch ex As Exception
            Return FT_IO_ERROR
        End Try
        Return FT_OK
    End Function

    Public Shared Function FT_Write(ByVal handle As Integer, ByVal buffer() As Byte, ByVal bytesToWrite As Integer, ByRef bytesWritten As Integer) As Integer
        bytesWritten = 0
        Dim dev As Device = Find(handle)
        If dev Is Nothing Then Return FT_INVALID_HANDLE
        Try
            bytesWritten = dev.Connection.Client.Send(buffer, 0, bytesToWrite, SocketFlags.None)
        Catch ex As Exception
            Return FT_IO_ERROR
        End Try
        Return FT_OK
    End Function

End Class
