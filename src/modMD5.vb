Option Strict Off
Option Explicit On

''' <summary>
''' 注册码计算用的 MD5，返回 32 位小写十六进制串。
''' </summary>
Module modMD5
    Public Function md5(ByVal s As String) As String
        Dim bytHash() As Byte
        Using hasher As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
            ' The bytes come from Encoding.Default, so the hash depends on the runtime's default
            ' encoding as well as on s. Each of the 16 hash bytes becomes two lowercase hex digits
            ' through "x2".
            bytHash = hasher.ComputeHash(System.Text.Encoding.Default.GetBytes(s))
        End Using
        Dim sb As New System.Text.StringBuilder()
        For Each b As Byte In bytHash
            sb.Append(b.ToString("x2"))
        Next
        Return sb.ToString()
    End Function
End Module
