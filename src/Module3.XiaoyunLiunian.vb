' Builds two text tables from module-level state. Xiaoyun lays out 80 years from NYear in eight
' rows of ten, pairing each year with the stem and branch already held at positions 1 to 80 of
' XiaoYun_Gan and XiaoYun_Zhi, and stores the result in StrXiaoYun. LiunianLiuyue lists 84 years
' from Gyear, each with its sixty-cycle name from LiuNianGZh and twelve month pairs, into
' StrLiunianLiuyue. For each year it calls NianQiYue with the first character of that name, then
' reads IntYueGan to derive the month stems. Neither sub fills the arrays or year fields it reads,
' and each rebuilds its string from scratch.
Partial Module Module3
    Public Sub Xiaoyun()

        ' Clearing first means a repeated call replaces the table rather than appending to it.
        StrXiaoYun = ""
        ' Each block writes a row of ten years and then a row of their pairs. Year NYear+k lines
        ' up with index k+1, so NYear+79 pairs with index 80. Every block but the last ends with
        ' four spaces, which is the indent the next year row relies on.
        StrXiaoYun = StrXiaoYun & "排小运(80年)：" & vbCrLf & _
                                    "    " & NYear & "    " & CStr(NYear + 1) & "    " & CStr(NYear + 2) & "    " & CStr(NYear + 3) & "    " & CStr(NYear + 4) & "    " & CStr(NYear + 5) & "    " & CStr(NYear + 6) & "    " & CStr(NYear + 7) & "    " & CStr(NYear + 8) & "    " & CStr(NYear + 9) & vbCrLf & _
                                    "    " & XiaoYun_Gan(1) & XiaoYun_Zhi(1) & "    " & XiaoYun_Gan(2) & XiaoYun_Zhi(2) & "    " & XiaoYun_Gan(3) & XiaoYun_Zhi(3) & "    " & XiaoYun_Gan(4) & XiaoYun_Zhi(4) & "    " & XiaoYun_Gan(5) & XiaoYun_Zhi(5) & "    " & XiaoYun_Gan(6) & XiaoYun_Zhi(6) & "    " & XiaoYun_Gan(7) & XiaoYun_Zhi(7) & "    " & XiaoYun_Gan(8) & XiaoYun_Zhi(8) & "    " & XiaoYun_Gan(9) & XiaoYun_Zhi(9) & "    " & XiaoYun_Gan(10) & XiaoYun_Zhi(10) & vbCrLf & _
                                    "    "
        ' Here + binds tighter than &, so NYear + 10 is summed before it is turned into text. The
        ' first block uses CStr to get the same result.
        StrXiaoYun = StrXiaoYun & NYear + 10 & "    " & NYear + 11 & "    " & NYear + 12 & "    " & NYear + 13 & "    " & NYear + 14 & "    " & NYear + 15 & "    " & NYear + 16 & "    " & NYear + 17 & "    " & NYear + 18 & "    " & NYear + 19 & vbCrLf & _
                                    "    " & XiaoYun_Gan(11) & XiaoYun_Zhi(11) & "    " & XiaoYun_Gan(12) & XiaoYun_Zhi(12) & "    " & XiaoYun_Gan(13) & XiaoYun_Zhi(13) & "    " & XiaoYun_Gan(14) & XiaoYun_Zhi(14) & "    " & XiaoYun_Gan(15) & XiaoYun_Zhi(15) & "    " & XiaoYun_Gan(16) & XiaoYun_Zhi(16) & "    " & XiaoYun_Gan(17) & XiaoYun_Zhi(17) & "    " & XiaoYun_Gan(18) & XiaoYun_Zhi(18) & "    " & XiaoYun_Gan(19) & XiaoYun_Zhi(19) & "    " & XiaoYun_Gan(20) & XiaoYun_Zhi(20) & vbCrLf & _
                                    "    "
        StrXiaoYun = StrXiaoYun & NYear + 20 & "    " & NYear + 21 & "    " & NYear + 22 & "    " & NYear + 23 & "    " & NYear + 24 & "    " & NYear + 25 & "    " & NYear + 26 & "    " & NYear + 27 & "    " & NYear + 28 & "    " & NYear + 29 & vbCrLf & _
                                    "    " & XiaoYun_Gan(21) & XiaoYun_Zhi(21) & "    " & XiaoYun_Gan(22) & XiaoYun_Zhi(22) & "    " & XiaoYun_Gan(23) & XiaoYun_Zhi(23) & "    " & XiaoYun_Gan(24) & XiaoYun_Zhi(24) & "    " & XiaoYun_Gan(25) & XiaoYun_Zhi(25) & "    " & XiaoYun_Gan(26) & XiaoYun_Zhi(26) & "    " & XiaoYun_Gan(27) & XiaoYun_Zhi(27) & "    " & XiaoYun_Gan(28) & XiaoYun_Zhi(28) & "    " & XiaoYun_Gan(29) & XiaoYun_Zhi(29) & "    " & XiaoYun_Gan(30) & XiaoYun_Zhi(30) & vbCrLf & _
                                    "    "
        StrXiaoYun = StrXiaoYun & NYear + 30 & "    " & NYear + 31 & "    " & NYear + 32 & "    " & NYear + 33 & "    " & NYear + 34 & "    " & NYear + 35 & "    " & NYear + 36 & "    " & NYear + 37 & "    " & NYear + 38 & "    " & NYear + 39 & vbCrLf & _
                                    "    " & XiaoYun_Gan(31) & XiaoYun_Zhi(31) & "    " & XiaoYun_Gan(32) & XiaoYun_Zhi(32) & "    " & XiaoYun_Gan(33) & XiaoYun_Zhi(33) & "    " & XiaoYun_Gan(34) & XiaoYun_Zhi(34) & "    " & XiaoYun_Gan(35) & XiaoYun_Zhi(35) & "    " & XiaoYun_Gan(36) & XiaoYun_Zhi(36) & "    " & XiaoYun_Gan(37) & XiaoYun_Zhi(37) & "    " & XiaoYun_Gan(38) & XiaoYun_Zhi(38) & "    " & XiaoYun_Gan(39) & XiaoYun_Zhi(39) & "    " & XiaoYun_Gan(40) & XiaoYun_Zhi(40) & vbCrLf & _
                                    "    "
        StrXiaoYun = StrXiaoYun & NYear + 40 & "    " & NYear + 41 & "    " & NYear + 42 & "    " & NYear + 43 & "    " & NYear + 44 & "    " & NYear + 45 & "    " & NYear + 46 & "    " & NYear + 47 & "    " & NYear + 48 & "    " & NYear + 49 & vbCrLf & _
                                    "    " & XiaoYun_Gan(41) & XiaoYun_Zhi(41) & "    " & XiaoYun_Gan(42) & XiaoYun_Zhi(42) & "    " & XiaoYun_Gan(43) & XiaoYun_Zhi(43) & "    " & XiaoYun_Gan(44) & XiaoYun_Zhi(44) & "    " & XiaoYun_Gan(45) & XiaoYun_Zhi(45) & "    " & XiaoYun_Gan(46) & XiaoYun_Zhi(46) & "    " & XiaoYun_Gan(47) & XiaoYun_Zhi(47) & "    " & XiaoYun_Gan(48) & XiaoYun_Zhi(48) & "    " & XiaoYun_Gan(49) & XiaoYun_Zhi(49) & "    " & XiaoYun_Gan(50) & XiaoYun_Zhi(50) & vbCrLf & _
                                    "    "
        StrXiaoYun = StrXiaoYun & NYear + 50 & "    " & NYear + 51 & "    " & NYear + 52 & "    " & NYear + 53 & "    " & NYear + 54 & "    " & NYear + 55 & "    " & NYear + 56 & "    " & NYear + 57 & "    " & NYear + 58 & "    " & NYear + 59 & vbCrLf & _
                                    "    " & XiaoYun_Gan(51) & XiaoYun_Zhi(51) & "    " & XiaoYun_Gan(52) & XiaoYun_Zhi(52) & "    " & XiaoYun_Gan(53) & XiaoYun_Zhi(53) & "    " & XiaoYun_Gan(54) & XiaoYun_Zhi(54) & "    " & XiaoYun_Gan(55) & XiaoYun_Zhi(55) & "    " & XiaoYun_Gan(56) & XiaoYun_Zhi(56) & "    " & XiaoYun_Gan(57) & XiaoYun_Zhi(57) & "    " & XiaoYun_Gan(58) & XiaoYun_Zhi(58) & "    " & XiaoYun_Gan(59) & XiaoYun_Zhi(59) & "    " & XiaoYun_Gan(60) & XiaoYun_Zhi(60) & vbCrLf & _
                                    "    "
        StrXiaoYun = StrXiaoYun & NYear + 60 & "    " & NYear + 61 & "    " & NYear + 62 & "    " & NYear + 63 & "    " & NYear + 64 & "    " & NYear + 65 & "    " & NYear + 66 & "    " & NYear + 67 & "    " & NYear + 68 & "    " & NYear + 69 & vbCrLf & _
                                    "    " & XiaoYun_Gan(61) & XiaoYun_Zhi(61) & "    " & XiaoYun_Gan(62) & XiaoYun_Zhi(62) & "    " & XiaoYun_Gan(63) & XiaoYun_Zhi(63) & "    " & XiaoYun_Gan(64) & XiaoYun_Zhi(64) & "    " & XiaoYun_Gan(65) & XiaoYun_Zhi(65) & "    " & XiaoYun_Gan(66) & XiaoYun_Zhi(66) & "    " & XiaoYun_Gan(67) & XiaoYun_Zhi(67) & "    " & XiaoYun_Gan(68) & XiaoYun_Zhi(68) & "    " & XiaoYun_Gan(69) & XiaoYun_Zhi(69) & "    " & XiaoYun_Gan(70) & XiaoYun_Zhi(70) & vbCrLf & _
                                    "    "
        ' The last block ends with a plain line break and no trailing indent, which closes the
        ' table.
        StrXiaoYun = StrXiaoYun & NYear + 70 & "    " & NYear + 71 & "    " & NYear + 72 & "    " & NYear + 73 & "    " & NYear + 74 & "    " & NYear + 75 & "    " & NYear + 76 & "    " & NYear + 77 & "    " & NYear + 78 & "    " & NYear + 79 & vbCrLf & _
                                    "    " & XiaoYun_Gan(71) & XiaoYun_Zhi(71) & "    " & XiaoYun_Gan(72) & XiaoYun_Zhi(72) & "    " & XiaoYun_Gan(73) & XiaoYun_Zhi(73) & "    " & XiaoYun_Gan(74) & XiaoYun_Zhi(74) & "    " & XiaoYun_Gan(75) & XiaoYun_Zhi(75) & "    " & XiaoYun_Gan(76) & XiaoYun_Zhi(76) & "    " & XiaoYun_Gan(77) & XiaoYun_Zhi(77) & "    " & XiaoYun_Gan(78) & XiaoYun_Zhi(78) & "    " & XiaoYun_Gan(79) & XiaoYun_Zhi(79) & "    " & XiaoYun_Gan(80) & XiaoYun_Zhi(80) & vbCrLf

    End Sub

    ''' <summary>
    ''' Maps a year to its entry in ArrLiuShiJiaZi at positions 1 to 60, with 1864 falling on
    ''' position 1.
    ''' </summary>
    Public Function LiuNianGZh(ByRef n As Short) As String
        Dim r As Short
        ' VB Mod keeps the sign of the dividend, so some years give a zero or negative remainder.
        ' For example, 1923 gives 60 Mod 60 = 0, and 1800 gives -63 Mod 60 = -3.
        r = (n - 1864 + 1) Mod 60
        ' Adding 60 lifts those remainders into range: 0 becomes 60 and -3 becomes 57. Since the
        ' remainder lies in -59..59, the index always ends up in 1..60.
        If r <= 0 Then
            r = r + 60
        End If
        Return (ArrLiuShiJiaZi(r))
    End Function

    Public Sub LiunianLiuyue()

        Dim LNInt As Short, LYInt As Short
        ' The upper bound of 12 gives indexes 0 to 12. Only 1 to 12 are written, one per month.
        Dim ArrYueGan(12) As Short
        Dim ArrYueZhi(12) As Short

        ' Starts with two line breaks and discards any earlier content.
        StrLiunianLiuyue = vbCrLf & vbCrLf

        StrLiunianLiuyue = StrLiunianLiuyue & "流年流月(84年):一    二    三    四    五    六    七    八    九    十   十一  十二" & vbCrLf & vbCrLf

        ' The 84 passes cover Gyear through Gyear + 83, writing one output line each.
        For LNInt = 0 To 83
            StrLiunianLiuyue = StrLiunianLiuyue & Gyear + LNInt & "(" & LiuNianGZh(Gyear + LNInt) & "): "

            ' Only the first character of the year's name is passed. This call sits before the
            ' month loop, which reads IntYueGan for the month stems.
            NianQiYue(Mid(LiuNianGZh(Gyear + LNInt), 1, 1))


            For LYInt = 0 To 11

                ' Stems step forward from IntYueGan and wrap after 10. Mod gives 0 for the tenth
                ' stem, so that value is mapped back to 10. For example, IntYueGan = 9 gives 9,
                ' 10, 1, 2 and so on across the twelve months.
                ArrYueGan(LYInt + 1) = (IntYueGan + LYInt) Mod 10
                If ArrYueGan(LYInt + 1) = 0 Then
                    ArrYueGan(LYInt + 1) = 10
                End If

                ' Branches do not depend on the year. The first month takes index 3, then 4 up to
                ' 11, then 12 (mapped from 0), 1 and 2.
                ArrYueZhi(LYInt + 1) = (LYInt + 3) Mod 12
                If ArrYueZhi(LYInt + 1) = 0 Then
                    ArrYueZhi(LYInt + 1) = 12
                End If

                ' Each pair is preceded by a full-width space and built from ArrTiangan and
                ' ArrDizhi, both read at 1-based indexes.
                StrLiunianLiuyue = StrLiunianLiuyue & "　" & ArrTiangan(ArrYueGan(LYInt + 1)) & ArrDizhi(ArrYueZhi(LYInt + 1))

            Next

            ' Ends the year's line after its twelve month pairs.
            StrLiunianLiuyue = StrLiunianLiuyue & vbCrLf

        Next

    End Sub


End Module
