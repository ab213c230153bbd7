Imports System.Text

'USB devices (FTDI chips) through the D2XX driver.
'Text goes out and comes in one byte a character (Asc and Chr), as the packets of FrmBonus_point are built.
Public Module modMyFTDI

    Public Const FT_OK As Integer = D2XX.FT_OK

    Public Enum EnumListDevices
        FTDI_LIST_BY_NUMBER_ONLY
    End Enum

    Public TotalDevices As Integer
    Public FTDI_Describe As String

    'Read timeout (ms) of each device index, applied when the device is opened
    Private ReadOnly ReadTimeouts As New Dictionary(Of Integer, Integer)

    Private Function Describe(ByVal status As Integer) As String
        Select Case status
            Case D2XX.FT_OK : Return "FT_OK"
            Case D2XX.FT_INVALID_HANDLE : Return "FT_INVALID_HANDLE"
            Case D2XX.FT_DEVICE_NOT_FOUND : Return "FT_DEVICE_NOT_FOUND"
            Case D2XX.FT_DEVICE_NOT_OPENED : Return "FT_DEVICE_NOT_OPENED"
            Case Else : Return "FT_IO_ERROR"
        End Select
    End Function

    Public Function GetTotalDevices(ByRef Total As Integer, ByVal ListBy As EnumListDevices) As String
        Return Describe(D2XX.FT_CreateDeviceInfoList(Total))
    End Function

    Public Function GetDescription(ByVal Index As Integer, ByRef Description As String) As String
        Return Describe(D2XX.FT_GetDeviceInfoDetail(Index, "", Description))
    End Function

    Public Function GetSerialNumber(ByVal Index As Integer, ByRef Serial As String) As String
        Return Describe(D2XX.FT_GetDeviceInfoDetail(Index, Serial, ""))
    End Function

    'The card reader: reads wait until all the bytes asked for have arrived
    Public Function InitDevice(ByVal Index As Integer) As Boolean
        Return InitFTDI(Index, 0)
    End Function

    'The terminal: reads wait no longer than ReadTimeout
    Public Function InitFTDI(ByVal Index As Integer, ByVal ReadTimeout As Integer) As Boolean
        Dim Description As String = ""
        If Not GetDescription(Index, Description) = "FT_OK" Then Return False
        SyncLock ReadTimeouts
            ReadTimeouts(Index) = ReadTimeout
        End SyncLock
        Return True
    End Function

    Public Function InitGASUSB(ByVal Index As Integer, ByVal ReadTimeout As Integer) As Boolean
        Return InitFTDI(Index, ReadTimeout)
    End Function

    Public Function OpenDeviceNr(ByVal Index As Integer, ByRef Handle As String) As String
        Dim lngHandle As Integer
        Dim status As Integer = D2XX.FT_Open(Index, lngHandle)
        If status = FT_OK Then
            SyncLock ReadTimeouts
                If ReadTimeouts.ContainsKey(Index) Then D2XX.FT_SetTimeouts(lngHandle, ReadTimeouts(Index), 1000)
            End SyncLock
            Handle = CStr(lngHandle)
        End If
        Return Describe(status)
    End Function

    Public Function CloseDevice(ByVal Handle As String) As String
        Return Describe(D2XX.FT_Close(Val(Handle)))
    End Function

    Public Function FT_GetQueueStatus(ByVal Handle As String, ByRef Available As Integer) As Integer
        Return D2XX.FT_GetQueueStatus(Val(Handle), Available)
    End Function

    Public Function SendData(ByVal Handle As String, ByVal Data As String) As String
        Dim bytes(Len(Data) - 1) As Byte
        For i As Integer = 0 To bytes.Length - 1
            bytes(i) = Asc(Data(i))
        Next
        Return Describe(D2XX.FT_Write(Val(Handle), bytes, bytes.Length, 0))
    End Function

    'Fills the start of Buffer with what was read; the rest of Buffer stays as it was
    Public Function ReadData(ByVal Handle As String, ByRef Buffer As String, ByVal Length As Integer, ByRef BytesReturned As Long) As String
        Dim bytes(Length - 1) As Byte
        Dim count As Integer
        Dim status As Integer = D2XX.FT_Read(Val(Handle), bytes, Length, count)
        Dim text As New StringBuilder
        For i As Integer = 0 To count - 1
            text.Append(Chr(bytes(i)))
        Next
        BytesReturned = count
        Buffer = text.ToString & Mid(Buffer, count + 1)
        Return Describe(status)
    End Function

    'The packet as upper-case hex, two digits a byte
    Public Function ExplaneData(ByVal Packet As String) As String
        Dim hex As New StringBuilder
        For Each c As Char In Packet
            hex.Append(Asc(c).ToString("X2"))
        Next
        Return hex.ToString
    End Function

End Module
