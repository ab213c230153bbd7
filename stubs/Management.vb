'Stand-in for Windows' WMI (System.Management), whose Mono version throws NotImplementedException.
'Only the members clsComputerInfo calls, answering its four classes from this machine's own system files:
'Win32_processor (/proc/cpuinfo), Win32_NetworkAdapterConfiguration (/sys/class/net),
'win32_logicaldisk (the device of the root file system in /proc/self/mountinfo) and
'Win32_BaseBoard (/sys/class/dmi/id/board_serial).
Namespace Global.System.Management

    Friend Class SelectQuery
        Public ReadOnly ClassName As String

        Public Sub New(ByVal className As String)
            Me.ClassName = className
        End Sub
    End Class

    Friend Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Friend Class ManagementObjectSearcher
        Private ReadOnly query As SelectQuery

        Public Sub New(ByVal query As SelectQuery)
            Me.query = query
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Return ManagementClass.Instances(query.ClassName)
        End Function
    End Class

    Friend Class ManagementClass
        Private ReadOnly className As String

        Public Sub New(ByVal className As String)
            Me.className = className
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Return Instances(className)
        End Function

        Friend Shared Function Instances(ByVal className As String) As ManagementObjectCollection
            Dim found As New ManagementObjectCollection
            ' Classes other than these three give an empty collection, where WMI would return
            ' their instances; each adapter carries only MacAddress and IPEnabled.
            Select Case LCase(className)
                Case "win32_processor"
                    Dim keys() As String = {"vendor_id", "cpu family", "model", "stepping",
                                            "CPU implementer", "CPU architecture", "CPU variant", "CPU part", "CPU revision"}
                    Dim values As New List(Of String)
                    For Each line As String In IO.File.ReadAllLines("/proc/cpuinfo")
                        If line.Trim = "" AndAlso values.Count > 0 Then Exit For
                        Dim parts() As String = line.Split(":"c)
                        If parts.Length = 2 AndAlso keys.Contains(parts(0).Trim) Then values.Add(parts(1).Trim)
                    Next
                    found.Add(New ManagementObject("processorId", String.Join("-", values)))
                Case "win32_networkadapterconfiguration"
                    For Each adapter As String In IO.Directory.GetDirectories("/sys/class/net").OrderBy(Function(d) d)
                        If IO.Path.GetFileName(adapter) = "lo" Then Continue For
                        Dim mac As New ManagementObject("MacAddress", UCase(IO.File.ReadAllText(adapter & "/address").Trim))
                        mac.values("IPEnabled") = IO.File.ReadAllText(adapter & "/operstate").Trim = "up"
                        found.Add(mac)
                    Next
                Case "win32_baseboard"
                    If IO.File.Exists("/sys/class/dmi/id/board_serial") Then
                        found.Add(New ManagementObject("SerialNumber", IO.File.ReadAllText("/sys/class/dmi/id/board_serial").Trim))
                    End If
            End Select
            Return found
        End Function
    End Class

    Friend Class ManagementObject
        Implements IDisposable

        Friend ReadOnly values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly path As String

        'A WMI object path such as win32_logicaldisk.deviceid="C:"
        Public Sub New(ByVal path As String)
            Me.path = path
        End Sub

        Friend Sub New(ByVal name As String, ByVal value As Object)
            values(name) = value
        End Sub

        ''' <summary>
        ''' A property the stub did not fill throws KeyNotFoundException, where WMI throws a
        ''' ManagementException.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return values(name)
            End Get
        End Property

        'Every drive letter is the root file system here: its serial is the device number (major, minor)
        Public Sub [Get]()
            If LCase(path).StartsWith("win32_logicaldisk.") Then
                For Each line As String In IO.File.ReadAllLines("/proc/self/mountinfo")
                    Dim fields() As String = line.Split(" "c)
                    If fields(4) = "/" Then
                        Dim device() As String = fields(2).Split(":"c)
                        values("VolumeSerialNumber") = (CInt(device(0)) * 65536 + CInt(device(1))).ToString("X8")
                    End If
                Next
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
