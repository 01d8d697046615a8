' Builds a 90-year report in StrChonghe, one line per year from Gyear. Each line shows the year
' and its LiuNianGZh value, plus the dayun entry at every ten-year handover counted from
' begin_year. The first and second characters of each year's value are tested against the four
' BaZi pairs and against the running dayun entry. A label is added when both halves pass a clash
' test or both pass a combine test. Option Compare Text makes string comparisons in this file use
' text rather than binary comparison.
Option Compare Text

Partial Module Module3

    Public Sub Tiankedichong()
        ' This is an assignment, not an append, so any earlier text in StrChonghe is discarded
        ' before the report is rebuilt.
        StrChonghe = vbCrLf & vbCrLf & vbCrLf
        StrChonghe = StrChonghe & "流年与大运、四柱天克地冲、天合地合：" & vbCrLf
        Dim i As Int16
        ' Ninety passes cover the years Gyear through Gyear+89, and i is the year's distance from
        ' Gyear.
        For i = 0 To 89
            ' The offset begin_year - Gyear decides where handovers fall. Below 10, they fall at i
            ' = offset, offset+10 and so on, and dayun is indexed by Int(i/10): offset 3 puts
            ' dayun(0) at i 3 and dayun(1) at i 13. For i below the offset, i - offset lies in
            ' -9..-1, so Mod never yields 0 there.
            If ((i - (begin_year - Gyear)) Mod 10 = 0 And (begin_year - Gyear) < 10) Then
                StrChonghe = StrChonghe & (Gyear + i) & "(" & LiuNianGZh(Gyear + i) & " 交 " & dayun(CInt(Int(i / 10))) & " 大运): "
            ElseIf ((i - (begin_year - Gyear)) Mod 10 = 0 And (begin_year - Gyear) >= 10 And i >= (begin_year - Gyear)) Then
                ' Offset 10 or more: the first handover falls at i = offset, and the index drops
                ' by one decade, e.g. offset 12 gives i 12→dayun(0). i >= offset blocks false
                ' matches before the first handover.
                StrChonghe = StrChonghe & (Gyear + i) & "(" & LiuNianGZh(Gyear + i) & " 交 " & dayun(CInt(Int((i - 10) / 10))) & " 大运): "
            Else
                ' Years between handovers show only the year and its LiuNianGZh value.
                StrChonghe = StrChonghe & (Gyear + i) & "(" & LiuNianGZh(Gyear + i) & "): "
            End If
            ' BaZi holds pairs at indices 1–2, 3–4, 5–6 and 7–8, checked by the four blocks in
            ' that order. Btianganke is tried in both argument orders, so a match in either
            ' direction counts. The label also needs equal Tiangan_yinyang results for the first
            ' characters and a Bdizhichong match on the second characters.
            If (Btianganke(BaZi(1), Mid(LiuNianGZh(Gyear + i), 1, 1)) Or Btianganke(Mid(LiuNianGZh(Gyear + i), 1, 1), BaZi(1))) And Tiangan_yinyang(BaZi(1)) = Tiangan_yinyang(Mid(LiuNianGZh(Gyear + i), 1, 1)) _
                   And Bdizhichong(BaZi(2), Mid(LiuNianGZh(Gyear + i), 2, 1)) Then StrChonghe = StrChonghe & "此年与年柱天克地冲 "
            If (Btianganke(BaZi(3), Mid(LiuNianGZh(Gyear + i), 1, 1)) Or Btianganke(Mid(LiuNianGZh(Gyear + i), 1, 1), BaZi(3))) And Tiangan_yinyang(BaZi(3)) = Tiangan_yinyang(Mid(LiuNianGZh(Gyear + i), 1, 1)) _
                   And Bdizhichong(BaZi(4), Mid(LiuNianGZh(Gyear + i), 2, 1)) Then StrChonghe = StrChonghe & "此年与月柱天克地冲 "
            If (Btianganke(BaZi(5), Mid(LiuNianGZh(Gyear + i), 1, 1)) Or Btianganke(Mid(LiuNianGZh(Gyear + i), 1, 1), BaZi(5))) And Tiangan_yinyang(BaZi(5)) = Tiangan_yinyang(Mid(LiuNianGZh(Gyear + i), 1, 1)) _
                   And Bdizhichong(BaZi(6), Mid(LiuNianGZh(Gyear + i), 2, 1)) Then StrChonghe = StrChonghe & "此年与日柱天克地冲 "
            If (Btianganke(BaZi(7), Mid(LiuNianGZh(Gyear + i), 1, 1)) Or Btianganke(Mid(LiuNianGZh(Gyear + i), 1, 1), BaZi(7))) And Tiangan_yinyang(BaZi(7)) = Tiangan_yinyang(Mid(LiuNianGZh(Gyear + i), 1, 1)) _
                   And Bdizhichong(BaZi(8), Mid(LiuNianGZh(Gyear + i), 2, 1)) Then StrChonghe = StrChonghe & "此年与时柱天克地冲 "
            ' Years from the offset on are compared with the running period dayun(Int((i-offset)/10));
            ' offset 3 checks i 10–12 against dayun(0) and 13–19 against dayun(1).
            If ((begin_year - Gyear < 10) And (i >= begin_year - Gyear)) And (Btianganke(Mid(dayun(CInt(Math.Abs(Int((i - (begin_year - Gyear)) / 10)))), 1, 1), Mid(LiuNianGZh(Gyear + i), 1, 1)) Or Btianganke(Mid(LiuNianGZh(Gyear + i), 1, 1), Mid(dayun(CInt(Math.Abs(Int((i - (begin_year - Gyear)) / 10)))), 1, 1))) _
                    And Tiangan_yinyang(Mid(dayun(CInt(Math.Abs(Int((i - (begin_year - Gyear)) / 10)))), 1, 1)) = Tiangan_yinyang(Mid(LiuNianGZh(Gyear + i), 1, 1)) And Bdizhichong(Mid(dayun(CInt(Math.Abs(Int((i - (begin_year - Gyear)) / 10)))), 2, 1), Mid(LiuNianGZh(Gyear + i), 2, 1)) _
            Then StrChonghe = StrChonghe & "此年与第" & (Int((i - (begin_year - Gyear)) / 10) + 1) & "步大运天克地冲"
            ' Years from the offset on use the period opened at the last handover.
            If (begin_year - Gyear >= 10 And i >= begin_year - Gyear) And (Btianganke(Mid(dayun(CInt(Math.Abs(Int((i - (begin_year - Gyear)) / 10)))), 1, 1), Mid(LiuNianGZh(Gyear + i), 1, 1)) Or Btianganke(Mid(LiuNianGZh(Gyear + i), 1, 1), Mid(dayun(CInt(Math.Abs(Int((i - (begin_year - Gyear)) / 10)))), 1, 1))) _
                And Tiangan_yinyang(Mid(dayun(CInt(Math.Abs(Int((i - (begin_year - Gyear)) / 10)))), 1, 1)) = Tiangan_yinyang(Mid(LiuNianGZh(Gyear + i), 1, 1)) And Bdizhichong(Mid(dayun(CInt(Math.Abs(Int((i - (begin_year - Gyear)) / 10)))), 2, 1), Mid(LiuNianGZh(Gyear + i), 2, 1)) _
            Then StrChonghe = StrChonghe & "此年与第" & (Int((i - (begin_year - Gyear)) / 10) + 1) & "步大运天克地冲"

            ' These combine checks mirror the clash checks above but have no Tiangan_yinyang
            ' condition. Btianganhe is again tried in both orders, and Bdizhihe is applied to the
            ' second characters.
            If (Btianganhe(BaZi(1), Mid(LiuNianGZh(Gyear + i), 1, 1)) Or Btianganhe(Mid(LiuNianGZh(Gyear + i), 1, 1), BaZi(1))) _
                  And Bdizhihe(BaZi(2), Mid(LiuNianGZh(Gyear + i), 2, 1)) Then StrChonghe = StrChonghe & "此年与年柱天合地合 "
            If (Btianganhe(BaZi(3), Mid(LiuNianGZh(Gyear + i), 1, 1)) Or Btianganhe(Mid(LiuNianGZh(Gyear + i), 1, 1), BaZi(3))) _
                  And Bdizhihe(BaZi(4), Mid(LiuNianGZh(Gyear + i), 2, 1)) Then StrChonghe = StrChonghe & "此年与月柱天合地合 "
            If (Btianganhe(BaZi(5), Mid(LiuNianGZh(Gyear + i), 1, 1)) Or Btianganhe(Mid(LiuNianGZh(Gyear + i), 1, 1), BaZi(5))) _
                  And Bdizhihe(BaZi(6), Mid(LiuNianGZh(Gyear + i), 2, 1)) Then StrChonghe = StrChonghe & "此年与日柱天合地合 "
            If (Btianganhe(BaZi(7), Mid(LiuNianGZh(Gyear + i), 1, 1)) Or Btianganhe(Mid(LiuNianGZh(Gyear + i), 1, 1), BaZi(7))) _
                  And Bdizhihe(BaZi(8), Mid(LiuNianGZh(Gyear + i), 2, 1)) Then StrChonghe = StrChonghe & "此年与时柱天合地合 "

            ' This check compares the year against the same running dayun entry as the clash
            ' check, using the same index and period number.
            If ((begin_year - Gyear < 10) And (i >= begin_year - Gyear)) And (Btianganhe(Mid(dayun(CInt(Math.Abs(Int((i - (begin_year - Gyear)) / 10)))), 1, 1), Mid(LiuNianGZh(Gyear + i), 1, 1)) Or Btianganhe(Mid(LiuNianGZh(Gyear + i), 1, 1), Mid(dayun(CInt(Math.Abs(Int((i - (begin_year - Gyear)) / 10)))), 1, 1))) _
                    And Bdizhihe(Mid(dayun(CInt(Math.Abs(Int((i - (begin_year - Gyear)) / 10)))), 2, 1), Mid(LiuNianGZh(Gyear + i), 2, 1)) _
            Then StrChonghe = StrChonghe & "此年与第" & (Int((i - (begin_year - Gyear)) / 10) + 1) & "步大运天合地合"
            ' The offset tests in this block and the previous one exclude each other, so at most
            ' one dayun combine label is added per year.
            If (begin_year - Gyear >= 10 And i >= begin_year - Gyear) And (Btianganhe(Mid(dayun(CInt(Math.Abs(Int((i - (begin_year - Gyear)) / 10)))), 1, 1), Mid(LiuNianGZh(Gyear + i), 1, 1)) Or Btianganhe(Mid(LiuNianGZh(Gyear + i), 1, 1), Mid(dayun(CInt(Math.Abs(Int((i - (begin_year - Gyear)) / 10)))), 1, 1))) _
                And Bdizhihe(Mid(dayun(CInt(Math.Abs(Int((i - (begin_year - Gyear)) / 10)))), 2, 1), Mid(LiuNianGZh(Gyear + i), 2, 1)) _
            Then StrChonghe = StrChonghe & "此年与第" & (Int((i - (begin_year - Gyear)) / 10) + 1) & "步大运天合地合"

            ' Ends the year's line. Every label found for the year sits on it, in the order
            ' pillars, then dayun, for clashes and then combines.
            StrChonghe = StrChonghe & vbCrLf
        Next i
    End Sub
End Module
