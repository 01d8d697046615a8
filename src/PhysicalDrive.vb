Option Strict Off
Option Explicit On
Imports System.IO

''' <summary>
''' 读取物理硬盘的序列号（系统不提供时返回空串）。
''' </summary>
Public Class PhysicalDrive
    '第 drive 个物理硬盘的序列号
    Public Shared Function GetSerialNumber1(ByVal drive As Integer) As String
        ' Reads the Linux sysfs block-device folders. Where /sys/block does not exist, this
        ' throws, the empty Catch swallows it, and the function returns the empty string.
        Try
            Dim strDisks() As String = Directory.GetDirectories("/sys/block")
            Array.Sort(strDisks)
            Dim i As Integer = 0
            For Each strDisk As String In strDisks
                Dim strSerial As String = Path.Combine(strDisk, "device/serial")
                If Not File.Exists(strSerial) Then strSerial = Path.Combine(strDisk, "serial")
                ' Only devices that expose a serial file are counted, so drive 0 is the first such
                ' device in sorted name order.
                If File.Exists(strSerial) Then
                    If i = drive Then Return File.ReadAllText(strSerial).Trim()
                    i += 1
                End If
            Next
        Catch ex As Exception
        End Try
        Return ""
    End Function
End Class
