' Stand-in for WMI (System.Management), which Mono does not implement: a device query, so a plain stand-in.
' Only "SELECT * FROM Win32_DiskDrive" is answered: one object per disk that Linux lists under /sys/block, with the
' serial number Linux reports ("" where it reports none). Any other class gives no objects.
Imports System.IO

Namespace Global.System.Management

    Public Class ManagementObject
        Private ReadOnly props As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ByVal values As Dictionary(Of String, Object))
            For Each kv In values
                props(kv.Key) = kv.Value
            Next
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Dim v As Object = Nothing
                props.TryGetValue(propertyName, v)
                Return v
            End Get
        End Property
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly query As String

        Public Sub New(ByVal queryString As String)
            query = queryString
        End Sub

        Public Function [Get]() As List(Of ManagementObject)
            Dim found As New List(Of ManagementObject)
            If Not query.ToLowerInvariant().Contains("win32_diskdrive") OrElse Not Directory.Exists("/sys/block") Then Return found
            Dim names = Directory.GetDirectories("/sys/block").Select(Function(d) Path.GetFileName(d)).
                Where(Function(n) Not (n.StartsWith("loop") OrElse n.StartsWith("ram") OrElse n.StartsWith("zram") OrElse n.StartsWith("dm-") OrElse n.StartsWith("sr"))).
                OrderBy(Function(n) n, StringComparer.Ordinal)
            For Each name In names
                Dim serial As String = ""
                For Each f In {"/sys/block/" & name & "/device/serial", "/sys/block/" & name & "/serial"}
                    If File.Exists(f) Then
                        serial = File.ReadAllText(f).Trim()
                        Exit For
                    End If
                Next
                found.Add(New ManagementObject(New Dictionary(Of String, Object) From {
                    {"DeviceID", "/dev/" & name}, {"SerialNumber", serial}}))
            Next
            Return found
        End Function
    End Class

End Namespace
