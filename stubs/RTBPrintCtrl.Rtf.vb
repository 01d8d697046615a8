' 替身（stand-in）RTBPrintCtrl 的一部分：Mono 的 RichTextBox 把 127 以上的字符写成 \'XXXX（十六进制位数不定），
' 这不是合法的 RTF，读回时成了乱码。这里把它们改写成 RTF 的 \uN? 形式，保存的 .rtf 才能读回；存 .txt 时用 UTF-8。
Imports System.IO
Imports System.Text

Namespace Global.RTBPrintCtrl.RTBPrintCtrl

    Partial Public Class RTBPrintCtrl

        Public Shadows Property SelectedRtf As String
            Get
                Return XiuzhengRtf(MyBase.SelectedRtf, Me.SelectedText)
            End Get
            Set(ByVal value As String)
                MyBase.SelectedRtf = value
            End Set
        End Property

        Public Shadows Sub SaveFile(ByVal path As String, ByVal fileType As RichTextBoxStreamType)
            If fileType = RichTextBoxStreamType.RichText Then
                File.WriteAllText(path, XiuzhengRtf(MyBase.Rtf, Me.Text), Encoding.ASCII)
            ElseIf fileType = RichTextBoxStreamType.PlainText Then
                'Mono 存纯文本时把汉字写成“?”，这里用 UTF-8 存
                File.WriteAllText(path, Me.Text, Encoding.UTF8)
            Else
                MyBase.SaveFile(path, fileType)
            End If
        End Sub

        '第 k 个 \' 转义对应正文里第 k 个非 ASCII 字符，由它得知转义有几位十六进制数
        Private Shared Function XiuzhengRtf(ByVal strRtf As String, ByVal strText As String) As String
            Dim chrFei As New List(Of Char)
            For Each c As Char In strText
                If AscW(c) > 127 Then chrFei.Add(c)
            Next
            Dim sb As New StringBuilder(strRtf.Length)
            Dim i As Integer = 0, k As Integer = 0
            Do While i < strRtf.Length
                If strRtf(i) = "\"c AndAlso i + 1 < strRtf.Length AndAlso strRtf(i + 1) = "\"c Then
                    sb.Append("\\") : i += 2
                ElseIf strRtf(i) = "\"c AndAlso i + 1 < strRtf.Length AndAlso strRtf(i + 1) = "'"c AndAlso k < chrFei.Count Then
                    Dim intMa As Integer = AscW(chrFei(k))
                    sb.Append("\u" & CShort(If(intMa > 32767, intMa - 65536, intMa)) & "?")
                    i += 2 + Hex(intMa).Length : k += 1
                Else
                    sb.Append(strRtf(i)) : i += 1
                End If
            Loop
            If k <> chrFei.Count Then Return strRtf
            Return sb.ToString()
        End Function

    End Class

End Namespace
