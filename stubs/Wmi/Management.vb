' Stand-in for WMI (System.Management), which Mono does not implement: a device query, so a plain stand-in.
' The program asks only "SELECT * FROM Win32_DiskDrive" and reads SerialNumber: one object per disk that Linux
' lists under /sys/block, with the serial number Linux reports ("" where it reports none).
Imports System.IO

Namespace Global.System.Management

    Public Class ManagementObject
        Private ReadOnly serial As String

        Friend Sub New(ByVal serialNumber As String)
            serial = serialNumber
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return If(propertyName.Equals("SerialNumber", StringComparison.OrdinalIgnoreCase), serial, Nothing)
            End Get
        End Property
    End Class

    Public Class ManagementObjectSearcher
        Public Sub New(ByVal queryString As String)
        End Sub

        Public Function [Get]() As List(Of ManagementObject)
            Dim found As New List(Of ManagementObject)
            If Not Directory.Exists("/sys/block") Then Return found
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
                found.Add(New ManagementObject(serial))
            Next
            Return found
        End Function
    End Class

End Namespace
