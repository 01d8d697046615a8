' Derives per-year and per-pillar markers from the chart held in the shared BaZi array, and writes
' the results into module-level state. LiunianShensha walks 90 consecutive years from gintTrueYear
' and tests each year's ganzhi from LiuNianGZh against entries of BaZi, adding one text line per
' year to LNShensha. ShenshaWeiZhi runs the same kinds of tests on the four stem/branch pairs of
' BaZi itself and stores the results in 13 Boolean arrays. funcMadaolx builds two age-indexed
' ganzhi sequences and records in gintMadalxXusui the ages at which they clash. All three read
' BaZi, so it must be filled before any of them is called.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module Module2

    ''' <summary>
    ''' Each line of the result holds the year, its ganzhi and the markers it triggers. Most tests
    ''' compare the second character of the year's ganzhi against a chosen BaZi entry.
    ''' </summary>
    Public Sub LiunianShensha()
        Dim j As Short
        ' LNShensha is rebuilt from scratch, so calling this again replaces the earlier text
        ' rather than adding to it.
        LNShensha = vbCrLf & vbCrLf
        LNShensha = LNShensha & "流年神煞：" & vbCrLf
        For j = 0 To 89
            ' The offset begin_year - gintTrueYear marks every tenth year from that point. VB's
            ' Mod keeps the sign, so years before the offset give a negative nonzero remainder and
            ' are not marked. For example, with an offset of 3, the years j = 3, 13 and 23 show
            ' dayun(0), dayun(1) and dayun(2).
            If ((j - ((begin_year) - (gintTrueYear))) Mod 10 = 0) And ((begin_year - gintTrueYear) < 10) Then
                LNShensha = LNShensha & CStr(gintTrueYear + j) & "(" & LiuNianGZh((gintTrueYear + j)) & " 交 " & dayun(Int(j / 10)) & " 大运): "
            ElseIf (((j - ((begin_year) - (gintTrueYear))) Mod 10 = 0) And ((begin_year - gintTrueYear) >= 10)) And (j >= (begin_year - gintTrueYear)) Then
                LNShensha = LNShensha & CStr(gintTrueYear + j) & "(" & LiuNianGZh((gintTrueYear + j)) & " 交 " & dayun(Int((j - 10) / 10)) & " 大运): "
            Else
                LNShensha = LNShensha & CStr(gintTrueYear + j) & "(" & LiuNianGZh((gintTrueYear + j)) & "): "
            End If
            ' Each test calls its helper twice, once with BaZi(5) and once with BaZi(1). The two
            ' results are combined with Or, so the marker is added when either result is nonzero.
            If (tianyiguiren(BaZi(5), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1)) Or tianyiguiren(BaZi(1), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1))) <> 0 Then LNShensha = LNShensha & "天乙 "
            If (taiji(BaZi(5), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1)) Or taiji(BaZi(1), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1))) <> 0 Then LNShensha = LNShensha & "太极 "
            ' tiande and yuede test the year's stem (first character), and tiande also tests the
            ' branch, always against BaZi(4).
            If (tiande(BaZi(4), Mid(LiuNianGZh((gintTrueYear + j)), 1, 1)) Or tiande(BaZi(4), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1))) <> 0 Then LNShensha = LNShensha & "天德 "
            If yuede(BaZi(4), Mid(LiuNianGZh((gintTrueYear + j)), 1, 1)) <> 0 Then LNShensha = LNShensha & "月德 "
            If (wenchang(BaZi(5), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1)) Or wenchang(BaZi(1), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1))) <> 0 Then LNShensha = LNShensha & "文昌 "
            If (guoyin(BaZi(5), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1)) Or guoyin(BaZi(1), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1))) <> 0 Then LNShensha = LNShensha & "国印 "
            If (yima(BaZi(6), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1)) Or yima(BaZi(2), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1))) <> 0 Then LNShensha = LNShensha & "驿马 "
            If (huagai(BaZi(6), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1)) Or huagai(BaZi(2), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1))) <> 0 Then LNShensha = LNShensha & "华盖 "
            If (jiangxing(BaZi(6), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1)) Or jiangxing(BaZi(2), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1))) <> 0 Then LNShensha = LNShensha & "将星 "
            If jinyv(BaZi(5), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1)) <> 0 Then LNShensha = LNShensha & "金舆 "
            If lu(BaZi(5), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1)) <> 0 Then LNShensha = LNShensha & "禄 "
            If hongluan(BaZi(2), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1)) <> 0 Then LNShensha = LNShensha & "红鸾 "
            If tianxi(BaZi(2), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1)) <> 0 Then LNShensha = LNShensha & "天喜 "
            If (tianluo(BaZi(6), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1)) Or tianluo(BaZi(2), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1))) <> 0 Then LNShensha = LNShensha & "天罗 "
            If (diwang(BaZi(6), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1)) Or diwang(BaZi(2), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1))) <> 0 Then LNShensha = LNShensha & "地网 "
            If yangren(BaZi(5), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1)) <> 0 Then LNShensha = LNShensha & "羊刃 "
            ' kongwang receives a whole stem-plus-branch pair, BaZi(5)&BaZi(6) or BaZi(1)&BaZi(2),
            ' instead of a single character.
            If (kongwang(BaZi(5) & BaZi(6), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1)) Or kongwang(BaZi(1) & BaZi(2), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1))) <> 0 Then LNShensha = LNShensha & "空亡 "
            If (xianchi(BaZi(6), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1)) Or xianchi(BaZi(2), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1))) <> 0 Then LNShensha = LNShensha & "咸池 "
            ' Besides the branch, yuanchen also receives the value of GetIntXingbie(Xingbie) and
            ' the parity of IntDiZhishu for BaZi(2).
            If yuanchen(BaZi(2), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1), GetIntXingbie(Xingbie), (IntDiZhishu(BaZi(2)) Mod 2)) <> 0 Then LNShensha = LNShensha & "元辰 "
            If (sangmen(BaZi(6), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1)) Or sangmen(BaZi(2), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1))) <> 0 Then LNShensha = LNShensha & "丧门 "
            If (diaoke(BaZi(6), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1)) Or diaoke(BaZi(2), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1))) <> 0 Then LNShensha = LNShensha & "吊客 "
            If (pima(BaZi(6), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1)) Or pima(BaZi(2), Mid(LiuNianGZh((gintTrueYear + j)), 2, 1))) <> 0 Then LNShensha = LNShensha & "披麻 "
            LNShensha = LNShensha & vbCrLf
        Next
    End Sub

    ''' <summary>
    ''' Pillar i is BaZi(i*2-1) (stem) and BaZi(i*2) (branch), for i from 1 to 4. Index 0 of each
    ''' flag array is never touched.
    ''' </summary>
    Public Sub ShenshaWeiZhi()
        Dim i As Short
        ' The second loop only ever sets flags to True, so all 13 arrays are cleared first.
        ' Without this, flags from an earlier chart would remain set.
        For i = 1 To 4
            gbTyg(i) = False
            gbTjg(i) = False
            gbTdg(i) = False
            gbYdg(i) = False
            gbWchg(i) = False
            gbKgg(i) = False
            gbYm(i) = False
            gbHg(i) = False
            gbJx(i) = False
            gbLsh(i) = False
            gbYr(i) = False
            gbKw(i) = False
            gbXch(i) = False
        Next

        For i = 1 To 4
            If (tianyiguiren(BaZi(5), BaZi(i * 2)) Or tianyiguiren(BaZi(1), BaZi(i * 2))) <> 0 Then gbTyg(i) = True
            If (taiji(BaZi(5), BaZi(i * 2)) Or taiji(BaZi(1), BaZi(i * 2))) <> 0 Then gbTjg(i) = True
            ' tiande and yuede test both the stem and the branch of pillar i, against BaZi(4).
            If (tiande(BaZi(4), BaZi(i * 2)) Or tiande(BaZi(4), BaZi(i * 2 - 1))) <> 0 Then gbTdg(i) = True
            If (yuede(BaZi(4), BaZi(i * 2)) Or yuede(BaZi(4), BaZi(i * 2 - 1))) <> 0 Then gbYdg(i) = True
            If (wenchang(BaZi(5), BaZi(i * 2)) Or wenchang(BaZi(1), BaZi(i * 2))) <> 0 Then gbWchg(i) = True
            ' kuigang looks only at pillar i's own stem and branch.
            If kuigang(BaZi(i * 2 - 1), BaZi(i * 2)) <> 0 Then gbKgg(i) = True
            ' And binds tighter than Or, so each call is paired with its own condition. True is
            ' -1, so And-ing a nonzero result with True keeps it, while False makes it zero. This
            ' skips comparing pillar 1 or pillar 3 with itself.
            If (yima(BaZi(2), BaZi(i * 2)) And (i <> 1) Or yima(BaZi(6), BaZi(i * 2)) And (i <> 3)) <> 0 Then gbYm(i) = True
            If (huagai(BaZi(2), BaZi(i * 2)) Or huagai(BaZi(6), BaZi(i * 2))) <> 0 Then gbHg(i) = True
            If (jiangxing(BaZi(2), BaZi(i * 2)) Or jiangxing(BaZi(6), BaZi(i * 2))) <> 0 Then gbJx(i) = True
            If lu(BaZi(5), BaZi(i * 2)) <> 0 Then gbLsh(i) = True
            If yangren(BaZi(5), BaZi(i * 2)) <> 0 Then gbYr(i) = True
            ' The same exclusion applies here: pillar 3 is not tested against its own pair, and
            ' pillar 1 is not tested against its own pair either.
            If (kongwang(BaZi(5) & BaZi(6), BaZi(i * 2)) And (i <> 3) Or kongwang(BaZi(1) & BaZi(2), BaZi(i * 2)) And (i <> 1)) <> 0 Then gbKw(i) = True
            If (xianchi(BaZi(2), BaZi(i * 2)) And (i <> 1) Or xianchi(BaZi(6), BaZi(i * 2)) And (i <> 3)) <> 0 Then gbXch(i) = True
        Next
    End Sub

    ''' <summary>
    ''' Both arrays are indexed by the loop value 1..80. Which loop fills each array depends on
    ''' BaZi(5) or BaZi(7), and each loop has its own starting value and offset into the 1-based
    ''' 60-entry ArrLiuShiJiaZi.
    ''' </summary>
    Public Sub funcMadaolx()
        Dim j As Short
        Dim strJiaziInd As Short
        Dim XiaoyunJX(0 To 80) As String
        Dim DaliuJX(0 To 80) As String
        If (BaZi(5) = "甲") Or (BaZi(5) = "己") Then
            For strJiaziInd = 5 To 80
                ' The index moves forward through the 60-cycle, and 0 is mapped to 60. For 甲/己:
                ' index 5 gives j = 9, and index 56 gives 60 Mod 60 = 0, which becomes 60.
                j = (strJiaziInd + 4) Mod 60
                If j = 0 Then j = 60
                DaliuJX(strJiaziInd) = ArrLiuShiJiaZi(j)
            Next
        End If

        If (BaZi(5) = "乙") Or (BaZi(5) = "庚") Then
            For strJiaziInd = 4 To 80
                j = (strJiaziInd + 14) Mod 60
                If j = 0 Then j = 60
                DaliuJX(strJiaziInd) = ArrLiuShiJiaZi(j)
            Next
        End If
        If (BaZi(5) = "丙") Or (BaZi(5) = "辛") Then
            For strJiaziInd = 3 To 80
                j = (strJiaziInd + 30) Mod 60
                If j = 0 Then j = 60
                DaliuJX(strJiaziInd) = ArrLiuShiJiaZi(j)
            Next
        End If
        If (BaZi(5) = "丁") Or (BaZi(5) = "壬") Then
            For strJiaziInd = 2 To 80
                j = (strJiaziInd + 46) Mod 60
                If j = 0 Then j = 60
                DaliuJX(strJiaziInd) = ArrLiuShiJiaZi(j)
            Next
        End If
        If (BaZi(5) = "戊") Or (BaZi(5) = "癸") Then
            For strJiaziInd = 1 To 80
                j = (strJiaziInd + 50) Mod 60
                If j = 0 Then j = 60
                DaliuJX(strJiaziInd) = ArrLiuShiJiaZi(j)
            Next
        End If

        ' This sequence moves backward through the cycle as the index grows.
        If (BaZi(7) = "甲") Or (BaZi(7) = "己") Then
            For strJiaziInd = 5 To 80
                ' Adding 120 keeps the value non-negative for indexes up to 80 (14 - 80 + 120 =
                ' 54). For example, index 5 gives 129 Mod 60 = 9, index 6 gives 8, and index 14
                ' gives 0, which becomes 60.
                j = (14 - strJiaziInd + 120) Mod 60
                If j = 0 Then j = 60
                XiaoyunJX(strJiaziInd) = ArrLiuShiJiaZi(j)
            Next
        End If

        If (BaZi(7) = "乙") Or (BaZi(7) = "庚") Then
            For strJiaziInd = 4 To 80
                j = (22 - strJiaziInd + 120) Mod 60
                If j = 0 Then j = 60
                XiaoyunJX(strJiaziInd) = ArrLiuShiJiaZi(j)
            Next
        End If

        If (BaZi(7) = "丙") Or (BaZi(7) = "辛") Then
            For strJiaziInd = 3 To 80
                j = (36 - strJiaziInd + 120) Mod 60
                If j = 0 Then j = 60
                XiaoyunJX(strJiaziInd) = ArrLiuShiJiaZi(j)
            Next
        End If

        If (BaZi(7) = "丁") Or (BaZi(7) = "壬") Then
            For strJiaziInd = 2 To 80
                j = (50 - strJiaziInd + 120) Mod 60
                If j = 0 Then j = 60
                XiaoyunJX(strJiaziInd) = ArrLiuShiJiaZi(j)
            Next
        End If

        If (BaZi(7) = "戊") Or (BaZi(7) = "癸") Then
            For strJiaziInd = 1 To 80
                j = (52 - strJiaziInd + 120) Mod 60
                If j = 0 Then j = 60
                XiaoyunJX(strJiaziInd) = ArrLiuShiJiaZi(j)
            Next
        End If
        ' j is reused here as the next free slot in gintMadalxXusui, starting at 0.
        j = 0
        For strJiaziInd = 5 To 80
            ' An index is recorded when the two stems pass Btianganke in either argument order and
            ' the two branches pass Bdizhichong. Indexes below 5 are never checked, even when they
            ' were filled.
            If (Btianganke(Mid(XiaoyunJX(strJiaziInd), 1, 1), Mid(DaliuJX(strJiaziInd), 1, 1)) Or Btianganke(Mid(DaliuJX(strJiaziInd), 1, 1), Mid(XiaoyunJX(strJiaziInd), 1, 1))) And Bdizhichong(Mid(XiaoyunJX(strJiaziInd), 2, 1), Mid(DaliuJX(strJiaziInd), 2, 1)) Then
                gintMadalxXusui(j) = strJiaziInd
                j = j + 1
            End If
        Next
    End Sub
End Module
