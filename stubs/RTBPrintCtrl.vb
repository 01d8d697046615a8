' 替身（stand-in）：原程序使用的外部控件 RTBPrintCtrl.dll 不在本仓库中，而且它通过 Windows 的
' EM_FORMATRANGE 打印，在 Mono 下无法使用。这里是一个可以工作的替代：一个 RichTextBox，
' 其 Print 方法把 charFrom 起的文字画到页面的边距之内，并返回第一个没有打印的字符位置。
Imports System.Drawing.Printing

Namespace Global.RTBPrintCtrl.RTBPrintCtrl

    Public Class RTBPrintCtrl
        Inherits RichTextBox

        '打印从 charFrom 到 charTo 的文字，返回下一页开始的字符位置（总是向前推进）
        Public Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As PrintPageEventArgs) As Integer
            Dim strText As String = Me.Text
            If charTo > strText.Length Then charTo = strText.Length
            If charFrom >= charTo Then Return charTo
            Dim strPage As String = strText.Substring(charFrom, charTo - charFrom)
            Dim rectPage As RectangleF = e.MarginBounds
            Dim intFitted, intLines As Integer
            Using fmt As New StringFormat(StringFormat.GenericTypographic)
                fmt.FormatFlags = fmt.FormatFlags Or StringFormatFlags.LineLimit
                fmt.Trimming = StringTrimming.Word
                e.Graphics.MeasureString(strPage, Me.Font, rectPage.Size, fmt, intFitted, intLines)
                If intFitted < 1 Then intFitted = 1
                e.Graphics.DrawString(strPage.Substring(0, intFitted), Me.Font, Brushes.Black, rectPage, fmt)
            End Using
            Return charFrom + intFitted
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

    End Class

End Namespace
