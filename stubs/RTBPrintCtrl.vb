' 替身（stand-in）：原程序使用的外部控件 RTBPrintCtrl.dll 不在本仓库中，而且它通过 Windows 的
' EM_FORMATRANGE 打印，在 Mono 下无法使用。这里是一个可以工作的替代：一个 RichTextBox，
' 其 Print 方法把 charFrom 起的文字画到页面的边距之内，并返回第一个没有打印的字符位置。
' Mono 的 RichTextBox 把 127 以上的字符写成 \'XXXX（位数不定），不是合法的 RTF，读回时成了乱码：
' SelectedRtf、SaveFile 把它们改写成 \uN?，存 .txt 时用 UTF-8，复制、剪切放进剪贴板的也是改好的 RTF。
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text

Namespace Global.RTBPrintCtrl.RTBPrintCtrl

    Public Class RTBPrintCtrl
        Inherits RichTextBox

        '打印从 charFrom 到 charTo 的文字，返回下一页开始的字符位置（总是向前推进）。
        'libgdiplus 不会在汉字之间折行，所以这里自己逐行折：每一行都不超出 e.MarginBounds。
        Public Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As PrintPageEventArgs) As Integer
            Dim strText As String = Me.Text
            If charTo > strText.Length Then charTo = strText.Length
            If charFrom >= charTo Then Return charTo
            Dim rectPage As Rectangle = e.MarginBounds
            'Mono 的 libgdiplus 在打印机的页面（PostScript）上画文字时不理会 PageUnit，一个单位就是一点（1/72 英寸），
            '线条和预览的位图却是 1/100 英寸：画在打印机上时把文字缩回 1/100 英寸，才与 e.MarginBounds 一致。
            '（Mono 的各页共用一个 Graphics，所以画完恢复原状）
            Dim objZhuangtai As Drawing2D.GraphicsState = e.Graphics.Save()
            If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso e.Graphics.DpiX = e.PageSettings.PrinterResolution.X Then e.Graphics.ScaleTransform(0.72F, 0.72F)
            Dim sngHanggao As Single = Me.Font.GetHeight(e.Graphics)
            Dim sngY As Single = rectPage.Top
            Dim intWeizhi As Integer = charFrom
            Using fmt As New StringFormat(StringFormat.GenericTypographic)
                fmt.FormatFlags = fmt.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces Or StringFormatFlags.NoWrap
                '每页至少打印一行，免得页面太小时停在原地
                Do While intWeizhi < charTo AndAlso (sngY + sngHanggao <= rectPage.Bottom OrElse intWeizhi = charFrom)
                    Dim intHuanhang As Integer = strText.IndexOf(vbLf, intWeizhi, charTo - intWeizhi)
                    If intHuanhang < 0 Then intHuanhang = charTo
                    '二分查找放得下的最多字符数（至少一个）
                    Dim intZuiduo As Integer = intHuanhang - intWeizhi, intZuishao As Integer = Math.Min(1, intZuiduo)
                    Do While intZuishao < intZuiduo
                        Dim intZhong As Integer = (intZuishao + intZuiduo + 1) \ 2
                        If e.Graphics.MeasureString(strText.Substring(intWeizhi, intZhong).TrimEnd(ChrW(13)), Me.Font, PointF.Empty, fmt).Width <= rectPage.Width Then
                            intZuishao = intZhong
                        Else
                            intZuiduo = intZhong - 1
                        End If
                    Loop
                    e.Graphics.DrawString(strText.Substring(intWeizhi, intZuishao).TrimEnd(ChrW(13)), Me.Font, Brushes.Black, rectPage.Left, sngY, fmt)
                    intWeizhi += intZuishao
                    If intWeizhi = intHuanhang AndAlso intWeizhi < charTo Then intWeizhi += 1 '跳过换行符
                    sngY += sngHanggao
                Loop
            End Using
            e.Graphics.Restore(objZhuangtai)
            Return intWeizhi
        End Function

        '复制、剪切：Mono 放进剪贴板的 RTF 把汉字写坏了（粘贴出来是乱码），换成改好的 SelectedRtf 和纯文本。
        Public Shadows Sub Copy()
            Dim objShuju As New DataObject(DataFormats.Rtf, Me.SelectedRtf)
            objShuju.SetData(DataFormats.UnicodeText, Me.SelectedText)
            Clipboard.SetDataObject(objShuju)
        End Sub

        Public Shadows Sub Cut()
            Me.Copy()
            Me.SelectedText = ""
        End Sub

        Public Shadows Property SelectedRtf As String
            Get
                Return XiuzhengRtf(MyBase.SelectedRtf, Me.SelectedText)
            End Get
            Set(ByVal value As String)
                MyBase.SelectedRtf = value
            End Set
        End Property

        ''' <summary>
        ''' Plain text is written here as UTF-8 with a byte order mark, whereas the Windows
        ''' RichTextBox writes PlainText in the system ANSI code page.
        ''' </summary>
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
