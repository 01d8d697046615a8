' Builds display text listing the named signs (神煞) found in a chart held in BaZi(1..8), plus the
' chart's 胎元 (Taiyuan) and 命宫 (minggong) characters and its eight dayun periods. Sizhushsh walks
' the eight natal positions, appending sign names to Sizhushensha, Taiyuanshensha and
' Minggongshensha and setting module-level g* counters and flags. Dayunshsh runs a shorter set of
' the same tests for each dayun entry into DaYunshensha. Both rely on BaZi, dayun, Taiyuan,
' minggong, Xingbie and gsSizhu being filled before they are called, and each rebuilds its output
' strings from empty on every call.
Partial Module Module2

    '****************************四柱神煞    查询四柱各神煞


    Sub Sizhushsh()
        ' Index 0 is set to empty so that wzsz(Sz - 1) is valid when Sz = 1, and index 9 exists so
        ' that wzsz(Sz + 1) is valid when Sz = 8; index 9 is never assigned.
        Dim wzsz(9) As String
        ' All three outputs are built only by appending inside the loop, so they must start empty
        ' or a second call would repeat the previous chart's text.
        Sizhushensha = ""
        Taiyuanshensha = ""
        Minggongshensha = ""
        ' The loop only ever raises these values and never lowers them, so they are all zeroed
        ' here. Those updated with += count matching positions (for example gTyg = 3 if three
        ' positions match), while those set to 1 are plain yes/no flags.
        gTyg = 0
        gTjg = 0
        gTdg = 0
        gYdg = 0
        gWchg = 0
        gKgg = 0
        gYm = 0
        gHg = 0
        gJx = 0
        gLsh = 0
        gYr = 0
        gKw = 0
        gXch = 0
        gSqg = 0
        gGyg = 0
        gXt = 0
        gCg = 0
        gJsh = 0
        gTy = 0
        gTsh = 0
        gHl = 0
        gTx = 0
        gTl = 0
        gDw = 0
        gJsha = 0
        gZsh = 0
        gGsh = 0
        gJosh = 0
        gGch = 0
        gGx = 0
        GWSH = 0
        gYch = 0
        gShb = 0
        gGlsh = 0
        gYy = 0
        gSf = 0
        gSm = 0
        gDk = 0
        gPm = 0
        wzsz(0) = ""
        wzsz(1) = BaZi(1)
        wzsz(2) = BaZi(2)
        wzsz(3) = BaZi(3)
        wzsz(4) = BaZi(4)
        wzsz(5) = BaZi(5)
        wzsz(6) = BaZi(6)
        wzsz(7) = BaZi(7)
        wzsz(8) = BaZi(8)
        '三奇贵人
        If sanqi(BaZi(1), BaZi(3), BaZi(5)) = 1 Or sanqi(BaZi(3), BaZi(5), BaZi(7)) = 1 Then
            gSqg = 1
        End If
        ' Headers are written only at odd positions, so each pillar's two positions share one
        ' line. For example, Sz = 3 writes a line break and 月柱：, then the findings for positions 3
        ' and 4 follow on that line.
        For Sz As Short = 1 To 8
            If Sz = 1 Then Sizhushensha = Sizhushensha & "年柱："
            If Sz = 3 Then Sizhushensha = Sizhushensha & vbCrLf & "月柱："
            If Sz = 5 Then Sizhushensha = Sizhushensha & vbCrLf & "日柱："
            If Sz = 7 Then Sizhushensha = Sizhushensha & vbCrLf & "时柱："
            If Sz = 5 Then
                ' 童子 is tested only at the start of the day and hour pillars. It checks that
                ' pillar's second character (BaZi(6) or BaZi(8)) against BaZi(4) or against
                ' gsSizhu(1).
                If gbTongzi(BaZi(4), BaZi(6)) = True Or gbTongzi(gsSizhu(1), BaZi(6)) = True Then
                    Sizhushensha = Sizhushensha & "童子  "
                End If
            End If
            If Sz = 7 Then
                If gbTongzi(BaZi(4), BaZi(8)) = True Or gbTongzi(gsSizhu(1), BaZi(8)) = True Then
                    Sizhushensha = Sizhushensha & "童子  "
                End If
            End If
            ' The reference is the day pillar's first character (position 5) or the year pillar's
            ' (position 1), and the target is the current position. Either reference matching adds
            ' the name once, so gTyg counts positions rather than matches.
            If tianyiguiren(wzsz(5), wzsz(Sz)) Or tianyiguiren(wzsz(1), wzsz(Sz)) Then
                Sizhushensha = Sizhushensha & "天乙  " : gTyg += 1
            End If
            ' Taiyuan and minggong checks sit inside the position loop but are gated on Sz = 1, so
            ' each name can appear in their text at most once instead of eight times.
            If (tianyiguiren(wzsz(5), Taiyuan(1)) Or tianyiguiren(wzsz(1), Taiyuan(1))) And Sz = 1 Then
                Taiyuanshensha = Taiyuanshensha & "天乙  "
            End If
            If (tianyiguiren(wzsz(5), minggong(1)) Or tianyiguiren(wzsz(1), minggong(1))) And Sz = 1 Then
                Minggongshensha = Minggongshensha & "天乙  "
            End If


            If taiji(wzsz(5), wzsz(Sz)) Or taiji(wzsz(1), wzsz(Sz)) Then Sizhushensha = Sizhushensha & "太极  " : gTjg += 1
            If (taiji(wzsz(5), Taiyuan(1)) Or taiji(wzsz(1), Taiyuan(1))) And Sz = 1 Then Taiyuanshensha = Taiyuanshensha & "太极  "
            If (taiji(wzsz(5), minggong(1)) Or taiji(wzsz(1), minggong(1))) And Sz = 1 Then Minggongshensha = Minggongshensha & "太极  "
            If tiande(wzsz(4), wzsz(Sz)) Then Sizhushensha = Sizhushensha & "天德  " : gTdg += 1
            ' 天德 for Taiyuan and minggong is taken from the month's second character (position 4),
            ' tested against both their characters, index 0 and index 1.
            If (tiande(wzsz(4), Taiyuan(0)) Or tiande(wzsz(4), Taiyuan(1))) And Sz = 1 Then Taiyuanshensha = Taiyuanshensha & "天德  "
            If (tiande(wzsz(4), minggong(0)) Or tiande(wzsz(4), minggong(1))) And Sz = 1 Then Minggongshensha = Minggongshensha & "天德  "
            If yuede(wzsz(4), wzsz(Sz)) Then Sizhushensha = Sizhushensha & "月德  " : gYdg += 1
            If yuede(wzsz(4), Taiyuan(0)) And Sz = 1 Then Taiyuanshensha = Taiyuanshensha & "月德  "
            If yuede(wzsz(4), minggong(0)) And Sz = 1 Then Minggongshensha = Minggongshensha & "月德  "

            If wenchang(wzsz(5), wzsz(Sz)) Or wenchang(wzsz(1), wzsz(Sz)) Then Sizhushensha = Sizhushensha & "文昌  " : gWchg += 1
            If (wenchang(wzsz(5), Taiyuan(1)) Or wenchang(wzsz(1), Taiyuan(1))) And Sz = 1 Then Taiyuanshensha = Taiyuanshensha & "文昌  "
            If (wenchang(wzsz(5), minggong(1)) Or wenchang(wzsz(1), minggong(1))) And Sz = 1 Then Minggongshensha = Minggongshensha & "文昌  "

            ' Text for 魁罡 is written only when Sz = 6, so it lands after the day pillar's
            ' second-position findings and tests only the day pillar pair (5, 6).
            If kuigang(wzsz(5), wzsz(Sz)) And Sz = 6 Then Sizhushensha = Sizhushensha & "魁罡  "
            ' gKgg counts every adjacent pair (Sz, Sz + 1) regardless of pillar boundaries,
            ' including cross-pillar pairs such as (2, 3) and the pair (8, 9) using the unassigned
            ' wzsz(9). It therefore does not track the text written above.
            If kuigang(wzsz(Sz), wzsz(Sz + 1)) Then gKgg += 1

            ' gGyg, gXt and gCg are flags set to 1 however many positions match, unlike the +=
            ' counters.
            If guoyin(wzsz(5), wzsz(Sz)) Or guoyin(wzsz(1), wzsz(Sz)) Then Sizhushensha = Sizhushensha & "国印  " : gGyg = 1
            ' These two tests also receive the previous position. At Sz = 1 that is wzsz(0), which
            ' was set empty above.
            If xuetang(wzsz(5), wzsz(Sz - 1), wzsz(Sz)) Or xuetang(wzsz(1), wzsz(Sz - 1), wzsz(Sz)) Then
                Sizhushensha = Sizhushensha & "学堂  "
                gXt = 1
            End If
            If ciguan(wzsz(5), wzsz(Sz - 1), wzsz(Sz)) Or ciguan(wzsz(1), wzsz(Sz - 1), wzsz(Sz)) Then
                Sizhushensha = Sizhushensha & "词馆  "
                gCg = 1
            End If
            ' Branch-keyed signs use positions 6 and 2, the second characters of the day and year
            ' pillars, as their two references.
            If yima(wzsz(6), wzsz(Sz)) Or yima(wzsz(2), wzsz(Sz)) Then Sizhushensha = Sizhushensha & "驿马  " : gYm += 1
            If (yima(wzsz(6), Taiyuan(1)) Or yima(wzsz(2), Taiyuan(1))) And Sz = 1 Then Taiyuanshensha = Taiyuanshensha & "驿马  "
            If (yima(wzsz(6), minggong(1)) Or yima(wzsz(2), minggong(1))) And Sz = 1 Then Minggongshensha = Minggongshensha & "驿马  "
            If huagai(wzsz(6), wzsz(Sz)) Or huagai(wzsz(2), wzsz(Sz)) Then Sizhushensha = Sizhushensha & "华盖  " : gHg += 1
            If (huagai(wzsz(6), Taiyuan(1)) Or huagai(wzsz(2), Taiyuan(1))) And Sz = 1 Then Taiyuanshensha = Taiyuanshensha & "华盖  "
            If (huagai(wzsz(6), minggong(1)) Or huagai(wzsz(2), minggong(1))) And Sz = 1 Then Minggongshensha = Minggongshensha & "华盖  "
            If jiangxing(wzsz(6), wzsz(Sz)) Or jiangxing(wzsz(2), wzsz(Sz)) Then Sizhushensha = Sizhushensha & "将星  " : gJx += 1
            If (jiangxing(wzsz(6), Taiyuan(1)) Or jiangxing(wzsz(2), Taiyuan(1))) And Sz = 1 Then Taiyuanshensha = Taiyuanshensha & "将星  "
            If (jiangxing(wzsz(6), minggong(1)) Or jiangxing(wzsz(2), minggong(1))) And Sz = 1 Then Minggongshensha = Minggongshensha & "将星  "
            If jinyv(wzsz(5), wzsz(Sz)) Then Sizhushensha = Sizhushensha & "金舆  "
            If jinyv(wzsz(5), Taiyuan(1)) And Sz = 1 Then Taiyuanshensha = Taiyuanshensha & "金舆  "
            If jinyv(wzsz(5), minggong(1)) And Sz = 1 Then Minggongshensha = Minggongshensha & "金舆  "
            ' 金神 looks only at whole pillars: the day pair (5, 6) when Sz = 5 and the hour pair
            ' (7, 8) when Sz = 7.
            If (jinshen(wzsz(5), wzsz(6)) And Sz = 5) Or (jinshen(wzsz(7), wzsz(8)) And Sz = 7) Then Sizhushensha = Sizhushensha & "金神  " : gJsh = 1
            ' 天医 is referenced from the month's second character only; gTy stays a flag.
            If tianyi(wzsz(4), wzsz(Sz)) Then Sizhushensha = Sizhushensha & "天医  " : gTy = 1
            If tianyi(wzsz(4), Taiyuan(1)) And Sz = 1 Then Taiyuanshensha = Taiyuanshensha & "天医  "
            If tianyi(wzsz(4), minggong(1)) And Sz = 1 Then Minggongshensha = Minggongshensha & "天医  "
            ' 禄 takes only the day's first character as reference, and gLsh counts matching
            ' positions.
            If lu(wzsz(5), wzsz(Sz)) Then Sizhushensha = Sizhushensha & "禄    " : gLsh += 1
            If lu(wzsz(5), Taiyuan(1)) And Sz = 1 Then Taiyuanshensha = Taiyuanshensha & "禄  "
            If lu(wzsz(5), minggong(1)) And Sz = 1 Then Minggongshensha = Minggongshensha & "禄  "
            '天赦
            If tianshe(wzsz(4), wzsz(5), wzsz(6)) And Sz = 5 Then Sizhushensha = Sizhushensha & "天赦  " : gTsh = 1
            ' Sz >= 4 limits 红鸾 and 天喜, and likewise 孤辰, 寡宿 and 元辰 below, to positions 4 through
            ' 8. The year pillar and the month's first character never receive them.
            If hongluan(wzsz(2), wzsz(Sz)) And Sz >= 4 Then Sizhushensha = Sizhushensha & "红鸾  " : gHl = 1
            If tianxi(wzsz(2), wzsz(Sz)) And Sz >= 4 Then Sizhushensha = Sizhushensha & "天喜  " : gTx = 1
            If tianluo(wzsz(6), wzsz(Sz)) Or tianluo(wzsz(2), wzsz(Sz)) Then Sizhushensha = Sizhushensha & "天罗  " : gTl = 1
            If (tianluo(wzsz(6), Taiyuan(1)) Or tianluo(wzsz(2), Taiyuan(1))) And Sz = 1 Then Taiyuanshensha = Taiyuanshensha & "天罗  "
            If (tianluo(wzsz(6), minggong(1)) Or tianluo(wzsz(2), minggong(1))) And Sz = 1 Then Minggongshensha = Minggongshensha & "天罗  "
            If diwang(wzsz(6), wzsz(Sz)) Or diwang(wzsz(2), wzsz(Sz)) Then Sizhushensha = Sizhushensha & "地网  " : gDw = 1
            If (diwang(wzsz(6), Taiyuan(1)) Or diwang(wzsz(2), Taiyuan(1))) And Sz = 1 Then Taiyuanshensha = Taiyuanshensha & "地网  "
            If (diwang(wzsz(6), minggong(1)) Or diwang(wzsz(2), minggong(1))) And Sz = 1 Then Minggongshensha = Minggongshensha & "地网  "
            ' 羊刃 depends on the day's first character only. gYr counts positions, so two matching
            ' branches give gYr = 2.
            If yangren(wzsz(5), wzsz(Sz)) Then Sizhushensha = Sizhushensha & "羊刃  " : gYr += 1
            If yangren(wzsz(5), Taiyuan(1)) And Sz = 1 Then Taiyuanshensha = Taiyuanshensha & "羊刃  "
            If yangren(wzsz(5), minggong(1)) And Sz = 1 Then Minggongshensha = Minggongshensha & "羊刃  "

            If jiesha(wzsz(6), wzsz(Sz)) Or jiesha(wzsz(2), wzsz(Sz)) Then Sizhushensha = Sizhushensha & "劫煞  " : gJsha = 1
            If (jiesha(wzsz(6), Taiyuan(1)) Or jiesha(wzsz(2), Taiyuan(1))) And Sz = 1 Then Taiyuanshensha = Taiyuanshensha & "劫煞  "
            If (jiesha(wzsz(6), minggong(1)) Or jiesha(wzsz(2), minggong(1))) And Sz = 1 Then Minggongshensha = Minggongshensha & "劫煞  "

            If zaisha(wzsz(6), wzsz(Sz)) Or zaisha(wzsz(2), wzsz(Sz)) Then Sizhushensha = Sizhushensha & "灾煞  " : gZsh = 1
            If (zaisha(wzsz(6), Taiyuan(1)) Or zaisha(wzsz(2), Taiyuan(1))) And Sz = 1 Then Taiyuanshensha = Taiyuanshensha & "灾煞  "
            If (zaisha(wzsz(6), minggong(1)) Or zaisha(wzsz(2), minggong(1))) And Sz = 1 Then Minggongshensha = Minggongshensha & "灾煞  "
            ' 勾煞 and 绞煞 also take the gender code and the parity of BaZi(2)'s number. The extra
            ' conditions Sz >= 4 and even Sz leave only positions 4, 6 and 8.
            If gousha(wzsz(2), wzsz(Sz), GetIntXingbie(Xingbie), IntDiZhishu(BaZi(2)) Mod 2) And Sz >= 4 And Sz Mod 2 = 0 Then
                Sizhushensha = Sizhushensha & "勾煞  " : gGsh = 1
            End If
            If jiaosha(wzsz(2), wzsz(Sz), GetIntXingbie(Xingbie), IntDiZhishu(BaZi(2)) Mod 2) And Sz >= 4 And Sz Mod 2 = 0 Then
                Sizhushensha = Sizhushensha & "绞煞  " : gJosh = 1
            End If
            If guchen(wzsz(2), wzsz(Sz)) And Sz >= 4 Then Sizhushensha = Sizhushensha & "孤辰  " : gGch = 1
            If guaxiu(wzsz(2), wzsz(Sz)) And Sz >= 4 Then Sizhushensha = Sizhushensha & "寡宿  " : gGx = 1
            If wangshen(wzsz(6), wzsz(Sz)) Or wangshen(wzsz(2), wzsz(Sz)) Then Sizhushensha = Sizhushensha & "亡神  " : GWSH = 1
            If (wangshen(wzsz(6), Taiyuan(1)) Or wangshen(wzsz(2), Taiyuan(1))) And Sz = 1 Then Taiyuanshensha = Taiyuanshensha & "亡神  "
            If (wangshen(wzsz(6), minggong(1)) Or wangshen(wzsz(2), minggong(1))) And Sz = 1 Then Minggongshensha = Minggongshensha & "亡神  "

            ' Receives the same gender and parity inputs as 勾煞, but any position from 4 to 8 may
            ' match, with no even-position requirement.
            If yuanchen(wzsz(2), wzsz(Sz), GetIntXingbie(Xingbie), IntDiZhishu(BaZi(2)) Mod 2) And Sz >= 4 Then
                Sizhushensha = Sizhushensha & "元辰  " : gYch = 1
            End If
            ' 空亡 receives a whole two-character pillar as reference, the day pillar or the year
            ' pillar joined, rather than a single character.
            If kongwang(wzsz(5) & wzsz(6), wzsz(Sz)) Or kongwang(wzsz(1) & wzsz(2), wzsz(Sz)) Then Sizhushensha = Sizhushensha & "空亡  " : gKw += 1
            If (kongwang(wzsz(5) & wzsz(6), Taiyuan(1)) Or kongwang(wzsz(1) & wzsz(2), Taiyuan(1))) And Sz = 1 Then Taiyuanshensha = Taiyuanshensha & "空亡  "
            If (kongwang(wzsz(5) & wzsz(6), minggong(1)) Or kongwang(wzsz(1) & wzsz(2), minggong(1))) And Sz = 1 Then Minggongshensha = Minggongshensha & "空亡  "

            ' Day-pillar-only signs such as 十恶大败日, 孤鸾煞, 阴阳差错 and 四废 are written once, at Sz = 5,
            ' so they appear on the 日柱 line.
            If shiridabai(wzsz(5), wzsz(6)) And Sz = 5 Then Sizhushensha = Sizhushensha & "十恶大败日  " : gShb = 1
            If xianchi(wzsz(6), wzsz(Sz)) Or xianchi(wzsz(2), wzsz(Sz)) Then Sizhushensha = Sizhushensha & "咸池  " : gXch += 1
            If (xianchi(wzsz(6), Taiyuan(1)) Or xianchi(wzsz(2), Taiyuan(1))) And Sz = 1 Then Taiyuanshensha = Taiyuanshensha & "咸池  "
            If (xianchi(wzsz(6), minggong(1)) Or xianchi(wzsz(2), minggong(1))) And Sz = 1 Then Minggongshensha = Minggongshensha & "咸池  "
            If guluansha(wzsz(5), wzsz(6), wzsz(7), wzsz(8)) And Sz = 5 Then
                Sizhushensha = Sizhushensha & "孤鸾煞  " : gGlsh = 1
            End If
            If yinyangchacuo(wzsz(5), wzsz(6)) And Sz = 5 Then Sizhushensha = Sizhushensha & "阴阳差错    " : gYy = 1
            If sifei(wzsz(4), wzsz(5), wzsz(6)) And Sz = 5 Then Sizhushensha = Sizhushensha & "四废  " : gSf = 1
            ' 丧门, 吊客 and 披麻 are restricted to even positions 2, 4, 6 and 8.
            If (sangmen(wzsz(6), wzsz(Sz)) Or sangmen(wzsz(2), wzsz(Sz))) And Sz Mod 2 = 0 Then
                Sizhushensha = Sizhushensha & "丧门  " : gSm = 1
            End If
            If (diaoke(wzsz(6), wzsz(Sz)) Or diaoke(wzsz(2), wzsz(Sz))) And Sz Mod 2 = 0 Then
                Sizhushensha = Sizhushensha & "吊客  " : gDk = 1
            End If
            If (pima(wzsz(6), wzsz(Sz)) Or pima(wzsz(2), wzsz(Sz))) And Sz Mod 2 = 0 Then
                Sizhushensha = Sizhushensha & "披麻  " : gPm = 1
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes one line per dayun entry, dayun(0) to dayun(7), into DaYunshensha, reusing the natal
    ''' tests with the period's characters as targets. It updates none of the g* counters and leaves
    ''' the Taiyuan and minggong text untouched.
    ''' </summary>
    Sub Dayunshsh()
        ' Only indices 1 to 8 are filled, and no test here reads index 0.
        Dim wzsz(8) As String
        wzsz(1) = BaZi(1)
        wzsz(2) = BaZi(2)
        wzsz(3) = BaZi(3)
        wzsz(4) = BaZi(4)
        wzsz(5) = BaZi(5)
        wzsz(6) = BaZi(6)
        wzsz(7) = BaZi(7)
        wzsz(8) = BaZi(8)
        ' DaYunshensha is built only by appending, so it is cleared before the loop.
        DaYunshensha = ""
        ' Each entry gets a header made from its own text followed by ：, and every entry after the
        ' first starts on a new line.
        For i As Short = 0 To 7
            If i = 0 Then DaYunshensha = DaYunshensha & dayun(0) & "："
            If i = 1 Then DaYunshensha = DaYunshensha & vbCrLf & dayun(1) & "："
            If i = 2 Then DaYunshensha = DaYunshensha & vbCrLf & dayun(2) & "："
            If i = 3 Then DaYunshensha = DaYunshensha & vbCrLf & dayun(3) & "："
            If i = 4 Then DaYunshensha = DaYunshensha & vbCrLf & dayun(4) & "："
            If i = 5 Then DaYunshensha = DaYunshensha & vbCrLf & dayun(5) & "："
            If i = 6 Then DaYunshensha = DaYunshensha & vbCrLf & dayun(6) & "："
            If i = 7 Then DaYunshensha = DaYunshensha & vbCrLf & dayun(7) & "："
            ' Mid(dayun(i), 2, 1) takes the period's second character, which is the target for
            ' most tests. Only 天德 and 月德 below also use the first character, Mid(..., 1, 1).
            If tianyiguiren(wzsz(5), Mid(dayun(i), 2, 1)) Or tianyiguiren(wzsz(1), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "天乙  "
            If taiji(wzsz(5), Mid(dayun(i), 2, 1)) Or taiji(wzsz(1), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "太极  "
            ' 天德 is satisfied by either character of the period, while 月德 on the next line checks
            ' the first character only.
            If tiande(wzsz(4), Mid(dayun(i), 1, 1)) Or tiande(wzsz(4), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "天德  "
            If yuede(wzsz(4), Mid(dayun(i), 1, 1)) Then DaYunshensha = DaYunshensha & "月德  "
            If wenchang(wzsz(5), Mid(dayun(i), 2, 1)) Or wenchang(wzsz(1), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "文昌  "
            If guoyin(wzsz(5), Mid(dayun(i), 2, 1)) Or guoyin(wzsz(1), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "国印  "
            If yima(wzsz(6), Mid(dayun(i), 2, 1)) Or yima(wzsz(2), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "驿马  "
            If huagai(wzsz(6), Mid(dayun(i), 2, 1)) Or huagai(wzsz(2), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "华盖  "
            If jiangxing(wzsz(6), Mid(dayun(i), 2, 1)) Or jiangxing(wzsz(2), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "将星  "
            If jinyv(wzsz(5), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "金舆  "
            ' Unlike Sizhushsh, the signs in this loop carry no position limits, so every period
            ' is tested for every sign listed.
            If lu(wzsz(5), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "禄    "
            ' Red-phoenix and heavenly-joy are listed for every period.
            If hongluan(wzsz(2), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "红鸾  "
            If tianxi(wzsz(2), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "天喜  "
            If tianluo(wzsz(6), Mid(dayun(i), 2, 1)) Or tianluo(wzsz(2), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "天罗  "
            If diwang(wzsz(6), Mid(dayun(i), 2, 1)) Or diwang(wzsz(2), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "地网  "
            If yangren(wzsz(5), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "羊刃  "
            ' As in the natal loop, 空亡 is keyed on the whole day pillar or the whole year pillar.
            If kongwang(wzsz(5) & wzsz(6), Mid(dayun(i), 2, 1)) Or kongwang(wzsz(1) & wzsz(2), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "空亡  "
            If xianchi(wzsz(6), Mid(dayun(i), 2, 1)) Or xianchi(wzsz(2), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "咸池  "
            ' This test reads only the natal day and hour characters, never dayun(i), so when it
            ' holds the name is written under the sixth entry, dayun(5), alone.
            If guluansha(wzsz(5), wzsz(6), wzsz(7), wzsz(8)) And i = 5 Then DaYunshensha = DaYunshensha & "孤鸾煞  "
            ' 元辰 uses the same gender and BaZi(2) parity inputs as in Sizhushsh, applied to the
            ' period's second character.
            If yuanchen(wzsz(2), Mid(dayun(i), 2, 1), GetIntXingbie(Xingbie), IntDiZhishu(BaZi(2)) Mod 2) Then
                DaYunshensha = DaYunshensha & "元辰  "
            End If
            ' 丧门, 吊客 and 披麻 use the day and year second characters as references against the
            ' period's second character.
            If sangmen(wzsz(6), Mid(dayun(i), 2, 1)) Or sangmen(wzsz(2), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "丧门  "
            If diaoke(wzsz(6), Mid(dayun(i), 2, 1)) Or diaoke(wzsz(2), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "吊客  "
            If pima(wzsz(6), Mid(dayun(i), 2, 1)) Or pima(wzsz(2), Mid(dayun(i), 2, 1)) Then DaYunshensha = DaYunshensha & "披麻  "
        Next
    End Sub

End Module
