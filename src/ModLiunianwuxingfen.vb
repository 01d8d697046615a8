' Builds a year-by-year five-element score table and a text report from chart data held in shared
' globals such as BaZi, dayun, qyy and gBaziWuxingDefen. funcLNGzhDefen first gives each year
' offset x two pillars. The governing pillar is BaZi(3)/BaZi(4) before the luck cycles start, then
' one dayun entry per ten-year window. The year pillar is counted on from BaZi(1)/BaZi(2). It
' scores both through funcGanzhiDefen, which returns its five values in gintTempWxFen, adds the
' chart's base scores, and appends one formatted line per year to gstrLNWxFen. Option Compare Text
' makes every string = here, including the sixty pillar lookups, a text comparison.
Option Compare Text

Module ModLiunianwuxingfen
    ''' <summary>
    ''' Report text rebuilt on each funcLNGzhDefen call: one heading, a header line per luck cycle
    ''' and one line per year offset.
    ''' </summary>
    Public gstrLNWxFen As String  '流年五行分
    ''' <summary>
    ''' Scores per year offset (row) and element (columns 1 to 5 in the order metal, wood, water,
    ''' fire, earth); column 0 is neither written nor read in this module.
    ''' </summary>
    Public gintLiunWxFen(90, 5) As Short
    ''' <summary>
    ''' Output slots 1 to 5 of funcGanzhiDefen, in the same element order; each call replaces them,
    ''' so the caller must read them before the next call.
    ''' </summary>
    Public gintTempWxFen(5) As Short
    ''' <summary>
    ''' Each row x ends as the governing-pillar score plus the year-pillar score plus
    ''' gBaziWuxingDefen, element by element.
    ''' </summary>
    Public Sub funcLNGzhDefen()
        Dim ii As Short, x As Short, strgan(90) As String
        Dim strzhi(90) As String, strgzgan(90) As String, strgzzhi(90) As String
        Dim tgs As Short, dzs As Short, qishiyear As Short

        ' Start offset: if (gdm, gdd) falls earlier in the year than (NMonth, NDay), one is added.
        ' For example, month 3 day 5 against month 3 day 10 gives dayun_year + 1, while an equal
        ' day keeps dayun_year.
        If gdm < NMonth Or (gdm = NMonth And gdd < NDay) Then
            qishiyear = dayun_year + 1
        Else
            qishiyear = dayun_year
        End If
        ' Rows are cleared first so the += additions in the scoring loop start from zero on
        ' repeated calls.
        For ii = 0 To 90
            gintLiunWxFen(ii, 1) = 0
            gintLiunWxFen(ii, 2) = 0
            gintLiunWxFen(ii, 3) = 0
            gintLiunWxFen(ii, 4) = 0
            gintLiunWxFen(ii, 5) = 0
        Next
        ' Assigned rather than appended, so text from a previous call is dropped.
        gstrLNWxFen = "八字、大运、流年五行综合得分：" & vbCrLf
        x = 0
        ' Fills the three string arrays for x = 0 to 79 + qishiyear, and every x falls in exactly
        ' one window below. With qishiyear = 3, offsets 0–3 use the chart pillar, 4–13 use
        ' dayun(0), 14–23 use dayun(1), and 74–82 use dayun(7). The loop stops after 82.
        Do Until x = 80 + qishiyear
            '3代表柱 
            If x <= qishiyear Then
                strgan(x) = BaZi(3)
                strzhi(x) = BaZi(4)
            End If

            If x > qishiyear And x <= qishiyear + 10 Then
                ' The first character of the dayun entry is taken as the stem and the second as
                ' the branch.
                strgan(x) = Mid(dayun(0), 1, 1)
                strzhi(x) = Mid(dayun(0), 2, 1)
            End If
            If x > qishiyear + 10 And x <= qishiyear + 20 Then
                strgan(x) = Mid(dayun(1), 1, 1)
                strzhi(x) = Mid(dayun(1), 2, 1)
            End If
            If x > qishiyear + 20 And x <= qishiyear + 30 Then
                strgan(x) = Mid(dayun(2), 1, 1)
                strzhi(x) = Mid(dayun(2), 2, 1)
            End If
            If x > qishiyear + 30 And x <= qishiyear + 40 Then
                strgan(x) = Mid(dayun(3), 1, 1)
                strzhi(x) = Mid(dayun(3), 2, 1)
            End If
            If x > qishiyear + 40 And x <= qishiyear + 50 Then
                strgan(x) = Mid(dayun(4), 1, 1)
                strzhi(x) = Mid(dayun(4), 2, 1)
            End If
            If x > qishiyear + 50 And x <= qishiyear + 60 Then
                strgan(x) = Mid(dayun(5), 1, 1)
                strzhi(x) = Mid(dayun(5), 2, 1)
            End If
            If x > qishiyear + 60 And x <= qishiyear + 70 Then
                strgan(x) = Mid(dayun(6), 1, 1)
                strzhi(x) = Mid(dayun(6), 2, 1)
            End If
            If x > qishiyear + 70 And x <= qishiyear + 80 Then
                strgan(x) = Mid(dayun(7), 1, 1)
                strzhi(x) = Mid(dayun(7), 2, 1)
            End If

            ' Counts the year stem forward from BaZi(1) by x and folds it into 1..10. With a base
            ' of 3 and x = 17, the sum is 20, and 20 Mod 10 = 0 becomes 10; a sum of exactly 10 is
            ' not above 10 and stays 10.
            tgs = IntTiganshu(BaZi(1)) + x
            If tgs > 10 Then tgs = tgs Mod 10
            If tgs = 0 Then tgs = 10
            ' Same folding into 1..12 for the branch: a base of 5 with x = 19 gives 24, and 24 Mod
            ' 12 = 0 becomes 12.
            dzs = IntDiZhishu(BaZi(2)) + x
            If dzs > 12 Then dzs = dzs Mod 12
            If dzs = 0 Then dzs = 12
            ' Stem and branch both advance by one per x, so the pair moves through the sixty-pair
            ' cycle one step per year.
            strgzgan(x) = ArrTiangan(tgs)
            strgzzhi(x) = ArrDizhi(dzs)

            x = x + 1
        Loop

        ' Same index range as the fill loop, so every array slot read here was set above.
        For x = 0 To 80 + qishiyear - 1
            '大运
            Call funcGanzhiDefen(strgan(x) & strzhi(x))
            ' The governing-pillar scores are added first. They must be copied before the
            ' year-pillar call below, because that call overwrites gintTempWxFen.
            gintLiunWxFen(x, 1) += gintTempWxFen(1)
            gintLiunWxFen(x, 2) += gintTempWxFen(2)
            gintLiunWxFen(x, 3) += gintTempWxFen(3)
            gintLiunWxFen(x, 4) += gintTempWxFen(4)
            gintLiunWxFen(x, 5) += gintTempWxFen(5)
            '流年
            Call funcGanzhiDefen(strgzgan(x) & strgzzhi(x))
            ' Adds the year-pillar scores and the chart's own base scores for each element,
            ' completing the row.
            gintLiunWxFen(x, 1) = gintLiunWxFen(x, 1) + gintTempWxFen(1) + gBaziWuxingDefen(1)
            gintLiunWxFen(x, 2) = gintLiunWxFen(x, 2) + gintTempWxFen(2) + gBaziWuxingDefen(2)
            gintLiunWxFen(x, 3) = gintLiunWxFen(x, 3) + gintTempWxFen(3) + gBaziWuxingDefen(3)
            gintLiunWxFen(x, 4) = gintLiunWxFen(x, 4) + gintTempWxFen(4) + gBaziWuxingDefen(4)
            gintLiunWxFen(x, 5) = gintLiunWxFen(x, 5) + gintTempWxFen(5) + gBaziWuxingDefen(5)
            '求同异系数
            Dim xiangtong As Short, xiangyi As Short
            ' The element of BaZi(5) decides the grouping. Its own column plus the column of the
            ' element that generates it in the five-phase cycle form xiangtong: earth for metal,
            ' water for wood, metal for water, wood for fire and fire for earth. The other three
            ' columns form xiangyi. If the element is none of the five, both stay 0.
            If StrTianganWuXing(BaZi(5)) = "金" Then
                xiangtong = gintLiunWxFen(x, 1) + gintLiunWxFen(x, 5)
                xiangyi = gintLiunWxFen(x, 2) + gintLiunWxFen(x, 3) + gintLiunWxFen(x, 4)
            End If
            If StrTianganWuXing(BaZi(5)) = "木" Then
                xiangtong = gintLiunWxFen(x, 2) + gintLiunWxFen(x, 3)
                xiangyi = gintLiunWxFen(x, 1) + gintLiunWxFen(x, 4) + gintLiunWxFen(x, 5)
            End If
            If StrTianganWuXing(BaZi(5)) = "水" Then
                xiangtong = gintLiunWxFen(x, 3) + gintLiunWxFen(x, 1)
                xiangyi = gintLiunWxFen(x, 2) + gintLiunWxFen(x, 4) + gintLiunWxFen(x, 5)
            End If
            If StrTianganWuXing(BaZi(5)) = "火" Then
                xiangtong = gintLiunWxFen(x, 4) + gintLiunWxFen(x, 2)
                xiangyi = gintLiunWxFen(x, 1) + gintLiunWxFen(x, 3) + gintLiunWxFen(x, 5)
            End If
            If StrTianganWuXing(BaZi(5)) = "土" Then
                xiangtong = gintLiunWxFen(x, 5) + gintLiunWxFen(x, 4)
                xiangyi = gintLiunWxFen(x, 1) + gintLiunWxFen(x, 2) + gintLiunWxFen(x, 3)
            End If
            ' Starts a luck-cycle section when the offset's last digit equals qyy. With qyy = 3
            ' and x = 13, this picks dayun(1) and prints the range 13-23. Concatenation binds
            ' looser than + and *, so each range bound is computed before it is joined to the
            ' text.
            If x Mod 10 = qyy Then
                gstrLNWxFen &= vbCrLf & dayun(Int(x / 10)) & "运(" & 10 * Int(x / 10) + qyy & "-" & 10 * Int(x / 10) + 10 + qyy & ")：" & vbCrLf
            End If
            ' When qyy is 10, x Mod 10 can never equal it, so the section header is written at
            ' each multiple of ten instead. x = 20 gives dayun(1) and the range 20-30.
            If x Mod 10 = 0 And qyy = 10 And x > 0 Then
                gstrLNWxFen &= vbCrLf & dayun(Int(x / 10 - 1)) & "运(" & 10 * Int(x / 10 - 1) + qyy & "-" & 10 * Int(x / 10 - 1) + 10 + qyy & ")：" & vbCrLf
            End If
            ' Each number is padded to four characters with Space. A value whose text is longer
            ' than four characters, such as -1000, gives Space a negative count, which it rejects
            ' with an exception. The last figure is xiangtong minus xiangyi and is not padded.
            gstrLNWxFen &= gintTrueYear + x & " " & strgzgan(x) & strgzzhi(x) & "年：" & "金：" & gintLiunWxFen(x, 1) & Space(4 - Len(CStr(gintLiunWxFen(x, 1)))) & "木：" _
                        & gintLiunWxFen(x, 2) & Space(4 - Len(CStr(gintLiunWxFen(x, 2)))) & "水：" & gintLiunWxFen(x, 3) & Space(4 - Len(CStr(gintLiunWxFen(x, 3)))) _
                        & "火：" & gintLiunWxFen(x, 4) & Space(4 - Len(CStr(gintLiunWxFen(x, 4)))) & "土：" & gintLiunWxFen(x, 5) & Space(4 - Len(CStr(gintLiunWxFen(x, 5)))) _
                        & "同类：" & xiangtong & Space(4 - Len(CStr(xiangtong))) & "异类：" & xiangyi & Space(4 - Len(CStr(xiangyi))) & "相差：" & xiangtong - xiangyi & vbCrLf
        Next x
    End Sub
    '干支评分
    Public Sub funcGanzhiDefen(ByRef ganzhi As String)
        '金木水火土
        If ganzhi = "癸亥" Then
            ' Every matching branch sets all five slots, so a match never keeps a value from an
            ' earlier call. The tests are separate Ifs, so all sixty run on each call, but at most
            ' one key can equal the argument. A string that matches none of them, such as an empty
            ' one, leaves gintTempWxFen as the previous call left it. ganzhi is only read, so
            ' passing it ByRef changes nothing for the caller.
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 4
            gintTempWxFen(3) = 28
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 0
        End If
        If ganzhi = "壬戌" Then
            gintTempWxFen(1) = 4
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 6
            gintTempWxFen(4) = 4
            gintTempWxFen(5) = 14
        End If
        If ganzhi = "辛酉" Then
            ' Totals differ between pairs: 辛酉 gives 28 in all, 癸亥 gives 32 and 庚申 gives 36. The
            ' sum across a row of gintLiunWxFen therefore has no fixed value.
            gintTempWxFen(1) = 28
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 0
        End If
        If ganzhi = "庚申" Then
            gintTempWxFen(1) = 28
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 4
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 4
        End If
        If ganzhi = "己未" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 4
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 6
            gintTempWxFen(5) = 25
        End If
        If ganzhi = "戊午" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 14
            gintTempWxFen(5) = 20
        End If
        If ganzhi = "丁巳" Then
            gintTempWxFen(1) = 4
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 28
            gintTempWxFen(5) = 4
        End If
        If ganzhi = "丙辰" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 4
            gintTempWxFen(3) = 4
            gintTempWxFen(4) = 6
            gintTempWxFen(5) = 11
        End If
        If ganzhi = "乙卯" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 28
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 0
        End If
        If ganzhi = "甲寅" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 28
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 4
            gintTempWxFen(5) = 4
        End If
        If ganzhi = "癸丑" Then
            gintTempWxFen(1) = 4
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 14
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 11
        End If
        If ganzhi = "壬子" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 28
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 0
        End If
        If ganzhi = "辛亥" Then
            gintTempWxFen(1) = 6
            gintTempWxFen(2) = 4
            gintTempWxFen(3) = 14
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 0
        End If
        If ganzhi = "庚戌" Then
            gintTempWxFen(1) = 14
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 4
            gintTempWxFen(5) = 14
        End If
        If ganzhi = "己酉" Then
            gintTempWxFen(1) = 14
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 6
        End If
        If ganzhi = "戊申" Then
            gintTempWxFen(1) = 14
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 4
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 11
        End If
        If ganzhi = "丁未" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 4
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 14
            gintTempWxFen(5) = 14
        End If
        If ganzhi = "丙午" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 28
            gintTempWxFen(5) = 4
        End If
        If ganzhi = "乙巳" Then
            gintTempWxFen(1) = 4
            gintTempWxFen(2) = 6
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 14
            gintTempWxFen(5) = 4
        End If
        ' Scores are small whole numbers. Two pillars plus the base scores must stay within Short
        ' and within four printed characters for the report padding above.
        If ganzhi = "甲辰" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 18
            gintTempWxFen(3) = 4
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 11
        End If
        If ganzhi = "癸卯" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 14
            gintTempWxFen(3) = 6
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 0
        End If
        If ganzhi = "壬寅" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 14
            gintTempWxFen(3) = 6
            gintTempWxFen(4) = 4
            gintTempWxFen(5) = 4
        End If
        If ganzhi = "辛丑" Then
            gintTempWxFen(1) = 14
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 6
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 11
        End If
        If ganzhi = "庚子" Then
            gintTempWxFen(1) = 6
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 14
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 0
        End If
        If ganzhi = "己亥" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 6
            gintTempWxFen(3) = 14
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 6
        End If
        If ganzhi = "戊戌" Then
            gintTempWxFen(1) = 4
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 6
            gintTempWxFen(5) = 28
        End If
        If ganzhi = "丁酉" Then
            gintTempWxFen(1) = 14
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 6
            gintTempWxFen(5) = 0
        End If
        If ganzhi = "丙申" Then
            gintTempWxFen(1) = 14
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 4
            gintTempWxFen(4) = 6
            gintTempWxFen(5) = 4
        End If
        If ganzhi = "乙未" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 11
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 6
            gintTempWxFen(5) = 14
        End If
        If ganzhi = "甲午" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 8
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 14
            gintTempWxFen(5) = 4
        End If
        If ganzhi = "癸巳" Then
            gintTempWxFen(1) = 4
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 4
            gintTempWxFen(4) = 14
            gintTempWxFen(5) = 4
        End If
        If ganzhi = "壬辰" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 4
            gintTempWxFen(3) = 14
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 11
        End If
        If ganzhi = "辛卯" Then
            gintTempWxFen(1) = 6
            gintTempWxFen(2) = 14
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 0
        End If
        If ganzhi = "庚寅" Then
            gintTempWxFen(1) = 6
            gintTempWxFen(2) = 14
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 6
            gintTempWxFen(5) = 4
        End If
        If ganzhi = "己丑" Then
            gintTempWxFen(1) = 4
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 6
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 17
        End If
        If ganzhi = "戊子" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 14
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 6
        End If
        If ganzhi = "丁亥" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 6
            gintTempWxFen(3) = 14
            gintTempWxFen(4) = 4
            gintTempWxFen(5) = 0
        End If
        If ganzhi = "丙戌" Then
            gintTempWxFen(1) = 4
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 11
            gintTempWxFen(5) = 14
        End If
        If ganzhi = "乙酉" Then
            gintTempWxFen(1) = 14
            gintTempWxFen(2) = 4
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 0
        End If
        If ganzhi = "甲申" Then
            gintTempWxFen(1) = 14
            gintTempWxFen(2) = 4
            gintTempWxFen(3) = 6
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 4
        End If
        If ganzhi = "癸未" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 4
            gintTempWxFen(3) = 4
            gintTempWxFen(4) = 6
            gintTempWxFen(5) = 11
        End If
        If ganzhi = "壬午" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 4
            gintTempWxFen(4) = 14
            gintTempWxFen(5) = 6
        End If
        If ganzhi = "辛巳" Then
            gintTempWxFen(1) = 11
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 14
            gintTempWxFen(5) = 6
        End If
        If ganzhi = "庚辰" Then
            gintTempWxFen(1) = 8
            gintTempWxFen(2) = 6
            gintTempWxFen(3) = 4
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 8
        End If
        If ganzhi = "己卯" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 14
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 6
        End If
        If ganzhi = "戊寅" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 14
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 6
            gintTempWxFen(5) = 11
        End If
        If ganzhi = "丁丑" Then
            gintTempWxFen(1) = 4
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 6
            gintTempWxFen(4) = 4
            gintTempWxFen(5) = 8
        End If
        If ganzhi = "丙子" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 14
            gintTempWxFen(4) = 4
            gintTempWxFen(5) = 0
        End If
        If ganzhi = "乙亥" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 14
            gintTempWxFen(3) = 14
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 0
        End If
        If ganzhi = "甲戌" Then
            gintTempWxFen(1) = 4
            gintTempWxFen(2) = 8
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 4
            gintTempWxFen(5) = 14
        End If
        If ganzhi = "癸酉" Then
            gintTempWxFen(1) = 14
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 11
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 0
        End If
        ' 壬申 totals 14 + 20 + 3 = 37, the largest total in the table, so it adds the most to a
        ' year's row when it is the governing or year pillar.
        If ganzhi = "壬申" Then
            gintTempWxFen(1) = 14
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 20
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 3
        End If
        If ganzhi = "辛未" Then
            gintTempWxFen(1) = 6
            gintTempWxFen(2) = 4
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 6
            gintTempWxFen(5) = 11
        End If
        If ganzhi = "庚午" Then
            gintTempWxFen(1) = 6
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 14
            gintTempWxFen(5) = 6
        End If
        If ganzhi = "己巳" Then
            gintTempWxFen(1) = 4
            gintTempWxFen(2) = 0
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 14
            gintTempWxFen(5) = 14
        End If
        If ganzhi = "戊辰" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 3
            gintTempWxFen(3) = 6
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 25
        End If
        If ganzhi = "丁卯" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 14
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 8
            gintTempWxFen(5) = 0
        End If
        If ganzhi = "丙寅" Then
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 11
            gintTempWxFen(3) = 0
            gintTempWxFen(4) = 14
            gintTempWxFen(5) = 4
        End If
        If ganzhi = "乙丑" Then
            gintTempWxFen(1) = 4
            gintTempWxFen(2) = 11
            gintTempWxFen(3) = 6
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 8
        End If
        If ganzhi = "甲子" Then
            ' If 甲子 is both the governing pillar and the year pillar, the row gets 22 wood and 28
            ' water before gBaziWuxingDefen is added.
            gintTempWxFen(1) = 0
            gintTempWxFen(2) = 11
            gintTempWxFen(3) = 14
            gintTempWxFen(4) = 0
            gintTempWxFen(5) = 0
        End If
    End Sub
End Module
