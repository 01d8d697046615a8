' Recolors and re-fonts marked sections of the report held in RtbPrintCtrl1, then saves the
' formatted content as bazi.rtf in the application folder. Option Compare Text makes every InStr
' below compare as text rather than binary. ChangeColor handles each marker on its own: it finds a
' heading or a computed string, selects a span starting there, and sets its color, its font or
' both. A marker that is absent is skipped. Where spans overlap, the later step's formatting wins.
Option Compare Text
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every span works the same way. InStr returns a 1-based position, or 0 when the text is not
    ''' found. Subtracting 1 turns that position into the 0-based SelectionStart. The fixed lengths
    ''' count characters of the report layout the method expects.
    ''' </summary>
    Private Sub ChangeColor()
        Dim lngLocation As Integer
        ' With length 0 at position 0, the color and font settings here apply to the caret
        ' position only, not to existing text.
        RtbPrintCtrl1.SelectionLength = 0
        RtbPrintCtrl1.SelectionStart = 0
        RtbPrintCtrl1.SelectionColor = Color.Black
        RtbPrintCtrl1.SelectionFont = New Font("宋体", fontSize, FontStyle.Regular)

        ' Built from the font just set, so fntBold is the same regular face at fontSize but bold.
        ' The red headings further down share it.
        Dim fntBold As Font = New Font(RtbPrintCtrl1.SelectionFont, FontStyle.Bold)
        lngLocation = InStr(RtbPrintCtrl1.Text, "出生地区")
        If lngLocation <> 0 Then
            ' Starts before the marker by the trimmed name's length plus 5 more characters.
            ' Example: a marker found at 20 with a 2-character name gives SelectionStart 12, which
            ' is 7 characters before the marker's 0-based index 19.
            RtbPrintCtrl1.SelectionStart = lngLocation - 6 - Len(Trim(txtName.Text))
            ' The span covers strBaziDayun, the name and 39 further characters. Growing any of
            ' these strings widens the reset area.
            RtbPrintCtrl1.SelectionLength = Len(strBaziDayun) + 10 + Len(Trim(txtName.Text)) + 29
            RtbPrintCtrl1.SelectionFont = New Font("宋体", fontSize, FontStyle.Regular)
        End If

        ' This pattern and the two that follow find the chart line in different layouts: BaZi(1)
        ' directly followed by BaZi(2), or BaZi(1) or BaZi(7) followed by a full-width space. The
        ' span is 34 or 58 characters long. More than one pattern may match.
        lngLocation = InStr(RtbPrintCtrl1.Text, "八字：　　　" & BaZi(1) & BaZi(2))
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 34
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = New Font("宋体", fontSize, FontStyle.Regular)
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "八字：　　　" & BaZi(1) & "　")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 58
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = New Font("宋体", fontSize, FontStyle.Regular)
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "八字：　　　" & BaZi(7) & "　")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 58
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = New Font("宋体", fontSize, FontStyle.Regular)
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "    本套")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            ' The span length comes from unRegister, so the span starting at the "    本套" marker
            ' only lines up if that text appears there in full.
            RtbPrintCtrl1.SelectionLength = Len(unRegister)
            RtbPrintCtrl1.SelectionFont = New Font("宋体", fontSize, FontStyle.Regular)
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "四支旺衰")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 26
            RtbPrintCtrl1.SelectionColor = Color.Maroon
        End If

        ' If gstrJieqi is empty, InStr returns 1. The selection then becomes an empty span at
        ' position 0, so only the caret formatting turns blue.
        lngLocation = InStr(RtbPrintCtrl1.Text, gstrJieqi)
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = Len(gstrJieqi)
            RtbPrintCtrl1.SelectionColor = Color.Blue
            RtbPrintCtrl1.SelectionFont = New Font("宋体", fontSize, FontStyle.Regular)
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "大运：　　 " & dayun(0))
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 44
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = New Font("宋体", fontSize, FontStyle.Regular)
        End If

        ' Mid takes the first character of dayun(0) or dayun(7). Either pattern can match and
        ' color an 89-character span.
        lngLocation = InStr(RtbPrintCtrl1.Text, "大运：　　 " & Mid(dayun(0), 1, 1) & "　")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 89
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = New Font("宋体", fontSize, FontStyle.Regular)
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "大运：　　 " & Mid(dayun(7), 1, 1) & "　")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 89
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = New Font("宋体", fontSize, FontStyle.Regular)
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "运支旺衰")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 42
            RtbPrintCtrl1.SelectionColor = Color.Maroon
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "八字五行个数（本气）")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 100
            RtbPrintCtrl1.SelectionFont = New Font("宋体", fontSize, FontStyle.Regular)
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "八字天干藏干数量：")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 30
            RtbPrintCtrl1.SelectionFont = New Font("宋体", fontSize, FontStyle.Regular)
        End If

        ' For most red bold headings, the length equals the heading's character count. Here
        ' "《穷通宝鉴》调侯用神参考：" is 13 characters. A few headings, such as 命宫趋向 with length 9, extend
        ' past the marker.
        lngLocation = InStr(RtbPrintCtrl1.Text, "《穷通宝鉴》调侯用神参考：")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 13
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = fntBold
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "三命通会日时断：")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 8
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = fntBold
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "四柱纳音：")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 42
            RtbPrintCtrl1.SelectionColor = Color.Blue
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "年柱：")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            ' The guard keeps the length from going negative. A Sizhushensha of 10 characters
            ' gives 8, and anything shorter than 2 gives 1.
            If Len(Sizhushensha) >= 2 Then
                RtbPrintCtrl1.SelectionLength = Len(Sizhushensha) - 2
            Else
                RtbPrintCtrl1.SelectionLength = 1
            End If
            RtbPrintCtrl1.SelectionColor = Color.Blue
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "胎元神煞")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            ' The span covers 12 fixed characters plus both shensha strings, so it assumes they
            ' follow the marker in that order.
            RtbPrintCtrl1.SelectionLength = 12 + Len(Taiyuanshensha) + Len(Minggongshensha)
            RtbPrintCtrl1.SelectionColor = Color.Blue
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "常用神煞")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = Len(Changyongshensha)
            RtbPrintCtrl1.SelectionColor = Color.Blue
        End If

        ' Skipped when dayun(0) is empty, because the search would otherwise be just "：" and would
        ' match the first full-width colon anywhere in the report.
        If Len(dayun(0)) <> 0 Then
            lngLocation = InStr(RtbPrintCtrl1.Text, dayun(0) & "：")
            If lngLocation <> 0 Then
                RtbPrintCtrl1.SelectionStart = lngLocation - 1
                ' The same guard as for Sizhushensha, with an offset of 6 instead of 2.
                If Len(DaYunshensha) >= 6 Then
                    RtbPrintCtrl1.SelectionLength = Len(DaYunshensha) - 6
                Else
                    RtbPrintCtrl1.SelectionLength = 1
                End If
                RtbPrintCtrl1.SelectionColor = Color.Blue
            End If
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "终身卦（以年支数起）：")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 11
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = fntBold
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "终身卦（以年干数起）：")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 11
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = fntBold
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "六十年流年干支：")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 8
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = fntBold
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "袁天罡称骨算命：")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 8
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = fntBold
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "命宫趋向")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 9
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = fntBold
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "年需注意的日子，尤其是小孩子(以下全部为阳历日期)：")
        If lngLocation <> 0 Then
            ' Starts 4 characters before the phrase so the preceding text is included. The phrase
            ' is 26 characters, and 4 + 26 gives the length of 30.
            RtbPrintCtrl1.SelectionStart = lngLocation - 5
            RtbPrintCtrl1.SelectionLength = 30
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = fntBold
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "一生重大关口：")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 7
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = fntBold
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "性格简评：")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 5
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = fntBold
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "流年变化：")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 5
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = fntBold
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "八字、大运、流年五行综合得分：")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 15
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = fntBold
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "日干论命")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 4
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = fntBold
        End If

        lngLocation = InStr(RtbPrintCtrl1.Text, "数字命运")
        If lngLocation <> 0 Then
            RtbPrintCtrl1.SelectionStart = lngLocation - 1
            RtbPrintCtrl1.SelectionLength = 5
            RtbPrintCtrl1.SelectionColor = Color.Red
            RtbPrintCtrl1.SelectionFont = fntBold
        End If

        Dim strFile As String
        ' A path longer than 3 characters gets a backslash added. A drive root such as "C:\" is
        ' exactly 3 characters and already ends in one.
        strFile = IIf(Len(My.Application.Info.DirectoryPath) > 3, My.Application.Info.DirectoryPath + "\", My.Application.Info.DirectoryPath) + "bazi.rtf"
        Try
            ' Output mode creates or overwrites the file. If it cannot be opened, the cursor is
            ' restored and the method ends without saving. The formatting applied above stays in
            ' the control.
            FileOpen(1, strFile, OpenMode.Output)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
        ' Selecting all text makes SelectedRtf return the whole formatted document. PrintLine
        ' writes that RTF followed by a line break.
        RtbPrintCtrl1.SelectionStart = 0
        RtbPrintCtrl1.SelectionLength = Len(RtbPrintCtrl1.Text)
        PrintLine(1, RtbPrintCtrl1.SelectedRtf)
        FileClose(1)

        ' Collapsing the selection back to position 0 leaves no text highlighted. The caret is
        ' also set back to the regular font, so anything typed next is not colored.
        RtbPrintCtrl1.SelectionLength = 0
        RtbPrintCtrl1.SelectionStart = 0
        RtbPrintCtrl1.SelectionFont = New Font("宋体", fontSize, FontStyle.Regular)
        ' The default cursor is restored here and on the early exit, so both ways out leave it the
        ' same.
        Me.Cursor = Cursors.Default
    End Sub 'ChangeColor
End Class 'frmMain
