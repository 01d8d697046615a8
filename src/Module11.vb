' Builds text readouts from birth-chart data held in shared arrays and globals that are declared
' elsewhere (BaZi, dayun, gsSizhu, Xingbie, gintTrueYear, NYear, NDay and the H* counts). Each
' readout is stored in one of the public gstr string fields of this module. Long_GetAll runs the
' eight Long_Get subs, and each sub overwrites its own field, so the fields mean nothing until
' that chart data is filled in and the subs have run. The Function members map a stem, branch,
' element or year number to another stem, a label, a direction or a small number. The table-driven
' ones return an empty string or zero for input they do not list. Option Compare Text makes every
' = test on these strings a text-mode comparison.
Option Compare Text

Module Module11
    '虎钤
    '1. 婚姻运势
    Public gstrHunYinYunShi As String
    ''' <summary>
    ''' 流年年支五行
    ''' </summary>
    ''' <remarks></remarks>
    Public gstrHunYinYunShi_Shupai As String

    '虎钤-楼层
    '2. 楼层
    Public gstrLouCeng As String

    '天合地和婚配
    Public gstrPeiHun As String

    '桃花
    Public gstrTaohua As String

    '文昌
    Public gstrWenchang As String

    '求嗣方位
    '求子息避忌方位
    Public gstrFangWei As String

    '男女孩
    Public gstrNanNvHai As String

    '游年卦
    Public gstrGuaYouNian As String

    ''' <summary>
    ''' None of the eight subs reads a field written by another, so their order does not change the
    ''' results, and calling one sub alone refreshes just its own field.
    ''' </summary>
    Public Sub Long_GetAll()
        Long_GetHunYin()
        Long_GetLouCeng()
        Long_GetPeiHun()
        Long_GetTaohua()
        Long_GetWenchang()
        Long_Getfangwei()
        Long_GetHanNvHai()
        Long_GetGuaYouNian()

    End Sub

    ''' <summary>
    ''' Looks up one stem in a 10 × 12 table keyed by day stem (rigan) and month branch (yuezhi).
    ''' The If blocks are independent, so at most one assignment fires for a listed pair.
    ''' Long_GetHunYin calls it with BaZi(5) and BaZi(4) and turns the stem into its element.
    ''' Example: 甲 with 寅 gives 丙, and 壬 with 午 gives 壬.
    ''' </summary>
    Public Function Long_Yongshen(ByRef rigan As String, ByRef yuezhi As String) As String
        ' Start empty so that a stem or branch outside the table returns an empty string rather
        ' than an unset value.
        Long_Yongshen = ""
        If rigan = "甲" Then
            If yuezhi = "寅" Then Long_Yongshen = "丙"
            If yuezhi = "卯" Then Long_Yongshen = "庚"
            If yuezhi = "辰" Then Long_Yongshen = "庚"
            If yuezhi = "巳" Then Long_Yongshen = "壬"
            If yuezhi = "午" Then Long_Yongshen = "壬"
            If yuezhi = "未" Then Long_Yongshen = "壬"
            If yuezhi = "申" Then Long_Yongshen = "庚"
            If yuezhi = "酉" Then Long_Yongshen = "庚"
            If yuezhi = "戌" Then Long_Yongshen = "庚"
            If yuezhi = "亥" Then Long_Yongshen = "庚"
            If yuezhi = "子" Then Long_Yongshen = "丙"
            If yuezhi = "丑" Then Long_Yongshen = "丙"
        End If

        If rigan = "乙" Then
            If yuezhi = "寅" Then Long_Yongshen = "丙"
            If yuezhi = "卯" Then Long_Yongshen = "丙"
            If yuezhi = "辰" Then Long_Yongshen = "壬"
            If yuezhi = "巳" Then Long_Yongshen = "壬"
            If yuezhi = "午" Then Long_Yongshen = "壬"
            If yuezhi = "未" Then Long_Yongshen = "壬"
            If yuezhi = "申" Then Long_Yongshen = "丙"
            If yuezhi = "酉" Then Long_Yongshen = "壬"
            If yuezhi = "戌" Then Long_Yongshen = "壬"
            If yuezhi = "亥" Then Long_Yongshen = "丙"
            If yuezhi = "子" Then Long_Yongshen = "丙"
            If yuezhi = "丑" Then Long_Yongshen = "壬"
        End If

        If rigan = "丙" Then
            If yuezhi = "寅" Then Long_Yongshen = "壬"
            If yuezhi = "卯" Then Long_Yongshen = "壬"
            If yuezhi = "辰" Then Long_Yongshen = "壬"
            If yuezhi = "巳" Then Long_Yongshen = "壬"
            If yuezhi = "午" Then Long_Yongshen = "壬"
            If yuezhi = "未" Then Long_Yongshen = "壬"
            If yuezhi = "申" Then Long_Yongshen = "壬"
            If yuezhi = "酉" Then Long_Yongshen = "壬"
            If yuezhi = "戌" Then Long_Yongshen = "甲"
            If yuezhi = "亥" Then Long_Yongshen = "甲"
            If yuezhi = "子" Then Long_Yongshen = "壬"
            If yuezhi = "丑" Then Long_Yongshen = "甲"
        End If

        If rigan = "丁" Then
            If yuezhi = "寅" Then Long_Yongshen = "甲"
            If yuezhi = "卯" Then Long_Yongshen = "庚"
            If yuezhi = "辰" Then Long_Yongshen = "甲"
            If yuezhi = "巳" Then Long_Yongshen = "甲"
            If yuezhi = "午" Then Long_Yongshen = "甲"
            If yuezhi = "未" Then Long_Yongshen = "甲"
            If yuezhi = "申" Then Long_Yongshen = "甲"
            If yuezhi = "酉" Then Long_Yongshen = "甲"
            If yuezhi = "戌" Then Long_Yongshen = "甲"
            If yuezhi = "亥" Then Long_Yongshen = "甲"
            If yuezhi = "子" Then Long_Yongshen = "甲"
            If yuezhi = "丑" Then Long_Yongshen = "丙"
        End If

        If rigan = "戊" Then
            If yuezhi = "寅" Then Long_Yongshen = "丙"
            If yuezhi = "卯" Then Long_Yongshen = "丙"
            If yuezhi = "辰" Then Long_Yongshen = "甲"
            If yuezhi = "巳" Then Long_Yongshen = "甲"
            If yuezhi = "午" Then Long_Yongshen = "壬"
            If yuezhi = "未" Then Long_Yongshen = "壬"
            If yuezhi = "申" Then Long_Yongshen = "丙"
            If yuezhi = "酉" Then Long_Yongshen = "丙"
            If yuezhi = "戌" Then Long_Yongshen = "甲"
            If yuezhi = "亥" Then Long_Yongshen = "甲"
            If yuezhi = "子" Then Long_Yongshen = "丙"
            If yuezhi = "丑" Then Long_Yongshen = "丙"
        End If

        If rigan = "己" Then
            If yuezhi = "寅" Then Long_Yongshen = "丙"
            If yuezhi = "卯" Then Long_Yongshen = "甲"
            If yuezhi = "辰" Then Long_Yongshen = "丙"
            If yuezhi = "巳" Then Long_Yongshen = "壬"
            If yuezhi = "午" Then Long_Yongshen = "壬"
            If yuezhi = "未" Then Long_Yongshen = "壬"
            If yuezhi = "申" Then Long_Yongshen = "丙"
            If yuezhi = "酉" Then Long_Yongshen = "丙"
            If yuezhi = "戌" Then Long_Yongshen = "甲"
            If yuezhi = "亥" Then Long_Yongshen = "丙"
            If yuezhi = "子" Then Long_Yongshen = "丙"
            If yuezhi = "丑" Then Long_Yongshen = "丙"
        End If

        If rigan = "庚" Then
            If yuezhi = "寅" Then Long_Yongshen = "丙"
            If yuezhi = "卯" Then Long_Yongshen = "丙"
            If yuezhi = "辰" Then Long_Yongshen = "甲"
            If yuezhi = "巳" Then Long_Yongshen = "壬"
            If yuezhi = "午" Then Long_Yongshen = "壬"
            If yuezhi = "未" Then Long_Yongshen = "丙"
            If yuezhi = "申" Then Long_Yongshen = "丙"
            If yuezhi = "酉" Then Long_Yongshen = "丙"
            If yuezhi = "戌" Then Long_Yongshen = "甲"
            If yuezhi = "亥" Then Long_Yongshen = "丙"
            If yuezhi = "子" Then Long_Yongshen = "丙"
            If yuezhi = "丑" Then Long_Yongshen = "丙"
        End If

        If rigan = "辛" Then
            If yuezhi = "寅" Then Long_Yongshen = "戊"
            If yuezhi = "卯" Then Long_Yongshen = "壬"
            If yuezhi = "辰" Then Long_Yongshen = "壬"
            If yuezhi = "巳" Then Long_Yongshen = "壬"
            If yuezhi = "午" Then Long_Yongshen = "壬"
            If yuezhi = "未" Then Long_Yongshen = "壬"
            If yuezhi = "申" Then Long_Yongshen = "壬"
            If yuezhi = "酉" Then Long_Yongshen = "壬"
            If yuezhi = "戌" Then Long_Yongshen = "壬"
            If yuezhi = "亥" Then Long_Yongshen = "壬"
            If yuezhi = "子" Then Long_Yongshen = "丙"
            If yuezhi = "丑" Then Long_Yongshen = "丙"
        End If

        If rigan = "壬" Then
            If yuezhi = "寅" Then Long_Yongshen = "庚"
            If yuezhi = "卯" Then Long_Yongshen = "戊"
            If yuezhi = "辰" Then Long_Yongshen = "甲"
            If yuezhi = "巳" Then Long_Yongshen = "庚"
            If yuezhi = "午" Then Long_Yongshen = "壬"
            If yuezhi = "未" Then Long_Yongshen = "庚"
            If yuezhi = "申" Then Long_Yongshen = "戊"
            If yuezhi = "酉" Then Long_Yongshen = "甲"
            If yuezhi = "戌" Then Long_Yongshen = "甲"
            If yuezhi = "亥" Then Long_Yongshen = "戊"
            If yuezhi = "子" Then Long_Yongshen = "戊"
            If yuezhi = "丑" Then Long_Yongshen = "丙"
        End If

        If rigan = "癸" Then
            If yuezhi = "寅" Then Long_Yongshen = "庚"
            If yuezhi = "卯" Then Long_Yongshen = "庚"
            If yuezhi = "辰" Then Long_Yongshen = "丙"
            If yuezhi = "巳" Then Long_Yongshen = "庚"
            If yuezhi = "午" Then Long_Yongshen = "庚"
            If yuezhi = "未" Then Long_Yongshen = "庚"
            If yuezhi = "申" Then Long_Yongshen = "丙"
            If yuezhi = "酉" Then Long_Yongshen = "庚"
            If yuezhi = "戌" Then Long_Yongshen = "庚"
            If yuezhi = "亥" Then Long_Yongshen = "庚"
            If yuezhi = "子" Then Long_Yongshen = "丙"
            If yuezhi = "丑" Then Long_Yongshen = "丙"
        End If
    End Function

    ''' <summary>
    ''' Rates a luck-period branch against a Yongshen element. The twelve branches fall into four
    ''' groups of three (亥子丑, 寅卯辰, 巳午未, 申酉戌). Within each group one element gets 欢快, one gets 强健,
    ''' one gets 死绝 and two get 衰弱. Example: yunzhi 卯 with YongShen 火 falls in the second group and
    ''' yields 强健. Any unlisted branch or element returns an empty string.
    ''' </summary>
    Public Function Long_HunYin(ByRef yunzhi As String, ByRef YongShen As String) As String
        Long_HunYin = ""
        If yunzhi = "亥" Or yunzhi = "子" Or yunzhi = "丑" Then
            If YongShen = "木" Then Long_HunYin = "强健"
            If YongShen = "火" Then Long_HunYin = "死绝"
            If YongShen = "土" Then Long_HunYin = "衰弱"
            If YongShen = "金" Then Long_HunYin = "衰弱"
            If YongShen = "水" Then Long_HunYin = "欢快"
        End If
        If yunzhi = "寅" Or yunzhi = "卯" Or yunzhi = "辰" Then
            If YongShen = "木" Then Long_HunYin = "欢快"
            If YongShen = "火" Then Long_HunYin = "强健"
            If YongShen = "土" Then Long_HunYin = "死绝"
            If YongShen = "金" Then Long_HunYin = "衰弱"
            If YongShen = "水" Then Long_HunYin = "衰弱"
        End If
        If yunzhi = "巳" Or yunzhi = "午" Or yunzhi = "未" Then
            If YongShen = "木" Then Long_HunYin = "衰弱"
            If YongShen = "火" Then Long_HunYin = "欢快"
            If YongShen = "土" Then Long_HunYin = "强健"
            If YongShen = "金" Then Long_HunYin = "死绝"
            If YongShen = "水" Then Long_HunYin = "衰弱"
        End If
        If yunzhi = "申" Or yunzhi = "酉" Or yunzhi = "戌" Then
            If YongShen = "木" Then Long_HunYin = "死绝"
            If YongShen = "火" Then Long_HunYin = "衰弱"
            If YongShen = "土" Then Long_HunYin = "衰弱"
            If YongShen = "金" Then Long_HunYin = "欢快"
            If YongShen = "水" Then Long_HunYin = "强健"
        End If
    End Function

    ''' <summary>
    ''' 输出HunYin字符串,gstrHunYinYunShi
    ''' </summary>
    Public Sub Long_GetHunYin()
        ' Reset first because the next statement appends to the field; without this, a second call
        ' would repeat all eight ratings.
        gstrHunYinYunShi = ""
        ' Builds eight ratings, one for each of dayun(0) to dayun(7), joined by two full-width
        ' spaces and one ordinary space. Each rating takes the second character of the dayun entry
        ' as the branch. It pairs that branch with the element that StrTianganWuXing gives for
        ' Long_Yongshen(BaZi(5), BaZi(4)), which is recomputed for each entry. Example: if
        ' dayun(0) has 子 as its second character and the element is 水, the first rating is 欢快.
        gstrHunYinYunShi = gstrHunYinYunShi &
            Long_HunYin(Mid(dayun(0), 2, 1), StrTianganWuXing(Long_Yongshen(BaZi(5), BaZi(4)))) & "　　 " &
            Long_HunYin(Mid(dayun(1), 2, 1), StrTianganWuXing(Long_Yongshen(BaZi(5), BaZi(4)))) & "　　 " &
            Long_HunYin(Mid(dayun(2), 2, 1), StrTianganWuXing(Long_Yongshen(BaZi(5), BaZi(4)))) & "　　 " &
            Long_HunYin(Mid(dayun(3), 2, 1), StrTianganWuXing(Long_Yongshen(BaZi(5), BaZi(4)))) & "　　 " &
            Long_HunYin(Mid(dayun(4), 2, 1), StrTianganWuXing(Long_Yongshen(BaZi(5), BaZi(4)))) & "　　 " &
            Long_HunYin(Mid(dayun(5), 2, 1), StrTianganWuXing(Long_Yongshen(BaZi(5), BaZi(4)))) & "　　 " &
            Long_HunYin(Mid(dayun(6), 2, 1), StrTianganWuXing(Long_Yongshen(BaZi(5), BaZi(4)))) & "　　 " &
            Long_HunYin(Mid(dayun(7), 2, 1), StrTianganWuXing(Long_Yongshen(BaZi(5), BaZi(4))))

    End Sub

    ''' <summary>
    ''' 输出gstrLouCeng字符串
    ''' </summary>
    Public Sub Long_GetLouCeng()
        ' The floors depend only on the element that StrDizhiWuXing gives for BaZi(2). Each
        ' element owns a start n from 1 to 5, and the list is n, n+5, n+10, so 火 (n = 2) gives
        ' 2、7、12. If the element matches none of the five, only the prefix remains.
        gstrLouCeng = "流年配楼层："
        If StrDizhiWuXing(BaZi(2)) = "水" Then gstrLouCeng = gstrLouCeng & "1、6、11"
        If StrDizhiWuXing(BaZi(2)) = "火" Then gstrLouCeng = gstrLouCeng & "2、7、12"
        If StrDizhiWuXing(BaZi(2)) = "木" Then gstrLouCeng = gstrLouCeng & "3、8、13"
        If StrDizhiWuXing(BaZi(2)) = "金" Then gstrLouCeng = gstrLouCeng & "4、9、14"
        If StrDizhiWuXing(BaZi(2)) = "土" Then gstrLouCeng = gstrLouCeng & "5、10、15"
    End Sub

    ''' <summary>
    ''' Writes three parts into gstrPeiHun: favorable partner years, one unfavorable pairing with an
    ''' animal sign, and a partner direction. Candidates are first collected into
    ''' arrPeiGan/arrPeiZhi. They are then filtered by their distance in the sixty-cycle from
    ''' gsSizhu(1), with positions measured by IntHjzshu.
    ''' </summary>
    Public Sub Long_GetPeiHun()
        Dim arrPeiGan(20) As String, arrPeiZhi(20) As String
        Dim i As Short, j As Short, nCount As Short, nCount2 As Short
        Dim bTrue As Boolean
        nCount = 0
        gstrPeiHun = ""
        gstrPeiHun = gstrPeiHun & "由年命看，您的最佳婚配是："

        ' Blank every one of the 21 slots, because the filter loop below visits all of them, not
        ' just the nCount slots that were filled.
        For i = 0 To 20
            arrPeiGan(i) = ""
            arrPeiZhi(i) = ""
        Next


        ' Tests every pair of stem 1–10 from ArrTiangan and branch 1–12 from ArrDizhi, 120 pairs
        ' in all. Matches are stored in stem-then-branch order starting at slot 0.
        For i = 1 To 10
            For j = 1 To 12

                ' A pair qualifies only when three tests all pass. The stem must pass Btianganhe
                ' with BaZi(1), or Btiangansheng in either argument order. The branch must pass
                ' Bdizhihe or Bdizhisheng with BaZi(2) in the same way. Tiangan_yinyang of the
                ' stem must equal Dizhi_yinyang of the branch.
                bTrue = (Btianganhe(BaZi(1), ArrTiangan(i)) Or Btiangansheng(BaZi(1), ArrTiangan(i)) Or Btiangansheng(ArrTiangan(i), BaZi(1))) _
                        And (Bdizhihe(BaZi(2), ArrDizhi(j)) Or Bdizhisheng(BaZi(2), ArrDizhi(j)) Or Bdizhisheng(ArrDizhi(j), BaZi(2))) _
                        And (Tiangan_yinyang(ArrTiangan(i)) = Dizhi_yinyang(ArrDizhi(j)))

                If bTrue = True Then
                    arrPeiGan(nCount) = ArrTiangan(i)
                    arrPeiZhi(nCount) = ArrDizhi(j)
                    nCount = nCount + 1
                End If
            Next
        Next


        ' nCount is reused here as the slot index, since the match count is no longer needed. Each
        ' value of Xingbie has a direct test and a wrap-around test across the 60 positions. Both
        ' tests also reject a candidate whose IntHjzshu is zero, or whose branch gets True from
        ' Bdizhixing or Bdizhihai with BaZi(2).
        For nCount = 0 To 20
            If Xingbie = "男" Then
                ' Direct male case: the candidate must sit 1 to 19 positions after gsSizhu(1), and
                ' the printed year is gintTrueYear plus that gap. Example: own position 10 and
                ' candidate 25 give a gap of 15, so the year shown is gintTrueYear + 15.
                If (IntHjzshu(arrPeiGan(nCount) & arrPeiZhi(nCount)) - IntHjzshu(gsSizhu(1))) < 20 And (IntHjzshu(arrPeiGan(nCount) & arrPeiZhi(nCount)) - IntHjzshu(gsSizhu(1))) > 0 And IntHjzshu(arrPeiGan(nCount) & arrPeiZhi(nCount)) <> 0 And Bdizhixing(BaZi(2), arrPeiZhi(nCount)) = False And Bdizhihai(BaZi(2), arrPeiZhi(nCount)) = False Then
                    gstrPeiHun = gstrPeiHun & arrPeiGan(nCount)
                    gstrPeiHun = gstrPeiHun & arrPeiZhi(nCount)
                    gstrPeiHun = gstrPeiHun & "("
                    gstrPeiHun = gstrPeiHun & (CStr((gintTrueYear + IntHjzshu(arrPeiGan(nCount) & arrPeiZhi(nCount))) - IntHjzshu(gsSizhu(1))))
                    gstrPeiHun = gstrPeiHun & ")  "
                End If
                ' Wrap case for a man whose own position is above 40: the gap counted past 60,
                ' which is 60 - own + candidate, must be under 20. Example: own 50 and candidate 5
                ' give 15, printed as gintTrueYear + 15. This needs candidate < own - 40, so it
                ' never overlaps the direct case.
                If IntHjzshu(gsSizhu(1)) > 40 And (60 - IntHjzshu(gsSizhu(1)) + IntHjzshu(arrPeiGan(nCount) & arrPeiZhi(nCount))) < 20 And IntHjzshu(arrPeiGan(nCount) & arrPeiZhi(nCount)) <> 0 And Bdizhixing(BaZi(2), arrPeiZhi(nCount)) = False And Bdizhihai(BaZi(2), arrPeiZhi(nCount)) = False Then
                    gstrPeiHun = gstrPeiHun & arrPeiGan(nCount)
                    gstrPeiHun = gstrPeiHun & arrPeiZhi(nCount)
                    gstrPeiHun = gstrPeiHun & "("
                    gstrPeiHun = gstrPeiHun & CStr((gintTrueYear + 60 + IntHjzshu(arrPeiGan(nCount) & arrPeiZhi(nCount))) - IntHjzshu(gsSizhu(1)))
                    gstrPeiHun = gstrPeiHun & ")  "
                End If
            End If

            If Xingbie = "女" Then
                ' Direct female case mirrors the male one: the candidate must be 1 to 19 positions
                ' before gsSizhu(1), and the printed year is gintTrueYear minus that gap. Example:
                ' own 30 and candidate 18 print gintTrueYear - 12.
                If (IntHjzshu(gsSizhu(1)) - IntHjzshu(arrPeiGan(nCount) & arrPeiZhi(nCount))) < 20 And (IntHjzshu(gsSizhu(1)) - IntHjzshu(arrPeiGan(nCount) & arrPeiZhi(nCount))) > 0 And IntHjzshu(arrPeiGan(nCount) & arrPeiZhi(nCount)) <> 0 And Bdizhixing(BaZi(2), arrPeiZhi(nCount)) = False And Bdizhihai(BaZi(2), arrPeiZhi(nCount)) = False Then
                    gstrPeiHun = gstrPeiHun & arrPeiGan(nCount)
                    gstrPeiHun = gstrPeiHun & arrPeiZhi(nCount)
                    gstrPeiHun = gstrPeiHun & "("
                    gstrPeiHun = gstrPeiHun & CStr((gintTrueYear + IntHjzshu(arrPeiGan(nCount) & arrPeiZhi(nCount))) - IntHjzshu(gsSizhu(1)))
                    gstrPeiHun = gstrPeiHun & ")  "
                End If
                ' Wrap case for a woman whose own position is 20 or less: the backward gap 60 +
                ' own - candidate must be under 20. Example: own 5 and candidate 50 give 15,
                ' printed as gintTrueYear - 15.
                If IntHjzshu(gsSizhu(1)) <= 20 And (60 + IntHjzshu(gsSizhu(1)) - IntHjzshu(arrPeiGan(nCount) & arrPeiZhi(nCount))) < 20 And IntHjzshu(arrPeiGan(nCount) & arrPeiZhi(nCount)) <> 0 And Bdizhixing(BaZi(2), arrPeiZhi(nCount)) = False And Bdizhihai(BaZi(2), arrPeiZhi(nCount)) = False Then
                    gstrPeiHun = gstrPeiHun & arrPeiGan(nCount)
                    gstrPeiHun = gstrPeiHun & arrPeiZhi(nCount)
                    gstrPeiHun = gstrPeiHun & "("
                    gstrPeiHun = gstrPeiHun & CStr((gintTrueYear - 60 + IntHjzshu(arrPeiGan(nCount) & arrPeiZhi(nCount))) - IntHjzshu(gsSizhu(1)))
                    gstrPeiHun = gstrPeiHun & ")  "
                End If
            End If
        Next

        ' The unfavorable pairing is the cycle entry six places after the person for a man and six
        ' before for a woman. It is shown with a year exactly six away from gintTrueYear.
        gstrPeiHun = gstrPeiHun & vbNewLine & "由年命看，您极为不利的婚配是："
        If Xingbie = "男" Then
            ' Keeps the index within 1 to 60 for ArrLiuShiJiaZi: own 57 gives 63, which wraps to
            ' 3.
            nCount = IntHjzshu(gsSizhu(1)) + 6
            If nCount > 60 Then
                nCount = nCount - 60
            End If

            gstrPeiHun = gstrPeiHun & ArrLiuShiJiaZi(nCount)

            gstrPeiHun = gstrPeiHun & "("
            gstrPeiHun = gstrPeiHun & CStr(gintTrueYear + 6)
            gstrPeiHun = gstrPeiHun & ")"
        End If

        If Xingbie = "女" Then
            ' Own 4 gives -2, which wraps to 58; a result of exactly 0 also becomes 60.
            nCount = IntHjzshu(gsSizhu(1)) - 6
            If nCount <= 0 Then
                nCount = nCount + 60
            End If

            gstrPeiHun = gstrPeiHun & ArrLiuShiJiaZi(nCount)

            gstrPeiHun = gstrPeiHun & "("
            gstrPeiHun = gstrPeiHun & CStr(gintTrueYear - 6)
            gstrPeiHun = gstrPeiHun & ")"
        End If

        ' The animal depends only on BaZi(2), and each year branch names one sign; for example 子
        ' appends 羊 and 午 appends 牛. An unlisted value leaves the sentence ending at 及属.
        gstrPeiHun = gstrPeiHun & "  及属"
        If BaZi(2) = "子" Then
            gstrPeiHun = gstrPeiHun & "羊的。"
        End If
        If BaZi(2) = "丑" Then
            gstrPeiHun = gstrPeiHun & "马的。"
        End If
        If BaZi(2) = "寅" Then
            gstrPeiHun = gstrPeiHun & "蛇的。"
        End If
        If BaZi(2) = "卯" Then
            gstrPeiHun = gstrPeiHun & "龙的。"
        End If
        If BaZi(2) = "辰" Then
            gstrPeiHun = gstrPeiHun & "兔的。"
        End If
        If BaZi(2) = "巳" Then
            gstrPeiHun = gstrPeiHun & "虎的。"
        End If
        If BaZi(2) = "午" Then
            gstrPeiHun = gstrPeiHun & "牛的。"
        End If
        If BaZi(2) = "未" Then
            gstrPeiHun = gstrPeiHun & "鼠的。"
        End If
        If BaZi(2) = "申" Then
            gstrPeiHun = gstrPeiHun & "猪的。"
        End If
        If BaZi(2) = "酉" Then
            gstrPeiHun = gstrPeiHun & "狗的。"
        End If
        If BaZi(2) = "戌" Then
            gstrPeiHun = gstrPeiHun & "鸡的。"
        End If
        If BaZi(2) = "亥" Then
            gstrPeiHun = gstrPeiHun & "猴的。"
        End If

        gstrPeiHun = gstrPeiHun & vbNewLine & "您的配偶所在的方向(以您原籍住址为中心点)："
        ' Adds the month number from funcYueZhishu to NDay and reduces the sum mod 12; remainders
        ' k and k + 6 give the same direction pair. Example: month 寅 (1) with NDay 5 gives 6, so
        ' the text is 北方对南方. A remainder that none of the tests lists adds nothing.
        nCount = (funcYueZhishu(BaZi(4)) + NDay) Mod 12
        If nCount = 0 Or nCount = 6 Then
            gstrPeiHun = gstrPeiHun & "北方对南方。"
        End If
        If nCount = 1 Or nCount = 2 Or nCount = 7 Or nCount = 8 Then
            gstrPeiHun = gstrPeiHun & "东北方对西南方。"
        End If
        If nCount = 3 Or nCount = 9 Then
            gstrPeiHun = gstrPeiHun & "东方对西方。"
        End If
        If nCount = 4 Or nCount = 5 Or nCount = 10 Or nCount = 11 Then
            gstrPeiHun = gstrPeiHun & "东南方对西北方。"
        End If
    End Sub


    ''' <summary>
    ''' Numbers the month branches from 寅 = 1 to 丑 = 12; any other input leaves the Short default of
    ''' 0.
    ''' </summary>
    Public Function funcYueZhishu(ByRef yzh As String) As Short

        If yzh = "寅" Then funcYueZhishu = 1
        If yzh = "卯" Then funcYueZhishu = 2
        If yzh = "辰" Then funcYueZhishu = 3
        If yzh = "巳" Then funcYueZhishu = 4
        If yzh = "午" Then funcYueZhishu = 5
        If yzh = "未" Then funcYueZhishu = 6
        If yzh = "申" Then funcYueZhishu = 7
        If yzh = "酉" Then funcYueZhishu = 8
        If yzh = "戌" Then funcYueZhishu = 9
        If yzh = "亥" Then funcYueZhishu = 10
        If yzh = "子" Then funcYueZhishu = 11
        If yzh = "丑" Then funcYueZhishu = 12
    End Function

    ''' <summary>
    ''' Maps the year branch BaZi(2), by its three-branch group, to one branch: 寅午戌 give 卯, 申子辰 give
    ''' 酉, 亥卯未 give 子, and 巳酉丑 give 午. Any other value leaves only the prefix.
    ''' </summary>
    Public Sub Long_GetTaohua()
        gstrTaohua = "桃花位在"
        If BaZi(2) = "寅" Or BaZi(2) = "午" Or BaZi(2) = "戌" Then gstrTaohua = gstrTaohua & "卯"
        If BaZi(2) = "申" Or BaZi(2) = "子" Or BaZi(2) = "辰" Then gstrTaohua = gstrTaohua & "酉"
        If BaZi(2) = "亥" Or BaZi(2) = "卯" Or BaZi(2) = "未" Then gstrTaohua = gstrTaohua & "子"
        If BaZi(2) = "巳" Or BaZi(2) = "酉" Or BaZi(2) = "丑" Then gstrTaohua = gstrTaohua & "午"

    End Sub

    ''' <summary>
    ''' Only the last character of NYear's text form is used, so only the final digit matters.
    ''' Digits 6 and 8 both give 西南, and 7 and 9 both give 西方. Example: NYear ending in 3 yields 东方.
    ''' </summary>
    Public Sub Long_GetWenchang()
        gstrWenchang = "文昌位在"
        If Right(NYear, 1) = "4" Then gstrWenchang = gstrWenchang & "东南"
        If Right(NYear, 1) = "5" Then gstrWenchang = gstrWenchang & "南方"
        If Right(NYear, 1) = "6" Then gstrWenchang = gstrWenchang & "西南"
        If Right(NYear, 1) = "8" Then gstrWenchang = gstrWenchang & "西南"
        If Right(NYear, 1) = "7" Then gstrWenchang = gstrWenchang & "西方"
        If Right(NYear, 1) = "9" Then gstrWenchang = gstrWenchang & "西方"
        If Right(NYear, 1) = "0" Then gstrWenchang = gstrWenchang & "西北"
        If Right(NYear, 1) = "1" Then gstrWenchang = gstrWenchang & "北方"
        If Right(NYear, 1) = "2" Then gstrWenchang = gstrWenchang & "东北"
        If Right(NYear, 1) = "3" Then gstrWenchang = gstrWenchang & "东方"
    End Sub

    ''' <summary>
    ''' 输入地支，输出中文方位
    ''' </summary>
    ''' <param name="zhi"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Long_DiZhifangwei(ByRef zhi As String) As String
        ' Groups the twelve branches into eight directions. The four cardinal directions hold one
        ' branch each (子, 卯, 午, 酉), and each corner holds two; for example, 丑 and 寅 both give 东北.
        ' Unlisted input returns an empty string.
        Long_DiZhifangwei = ""
        If zhi = "子" Then Long_DiZhifangwei = "北方"
        If zhi = "丑" Then Long_DiZhifangwei = "东北"
        If zhi = "寅" Then Long_DiZhifangwei = "东北"
        If zhi = "卯" Then Long_DiZhifangwei = "东方"
        If zhi = "辰" Then Long_DiZhifangwei = "东南"
        If zhi = "巳" Then Long_DiZhifangwei = "东南"
        If zhi = "午" Then Long_DiZhifangwei = "南方"
        If zhi = "未" Then Long_DiZhifangwei = "西南"
        If zhi = "申" Then Long_DiZhifangwei = "西南"
        If zhi = "酉" Then Long_DiZhifangwei = "西方"
        If zhi = "戌" Then Long_DiZhifangwei = "西北"
        If zhi = "亥" Then Long_DiZhifangwei = "西北"
    End Function

    ''' <summary>
    ''' Only a female chart gets text; any other Xingbie value empties the field. The text names the
    ''' direction of BaZi(2), then a fixed run of fifteen consecutive years. Each year is paired
    ''' with the next branch of the twelve-year cycle and its Long_DiZhifangwei direction, laid out
    ''' as three lines of five with an 8-space indent.
    ''' </summary>
    Public Sub Long_Getfangwei()
        If Xingbie = "女" Then
            gstrFangWei = "求子息避忌方位：睡房门和床位不要位于以下方位。" &
                            "太岁方：" & Long_DiZhifangwei(BaZi(2)) & "。" & vbNewLine &
                            "流年方：2019年" + Long_DiZhifangwei("亥") + "，2020年" + Long_DiZhifangwei("子") +
                                       "，2021年" + Long_DiZhifangwei("丑") + "，2022年" + Long_DiZhifangwei("寅") +
                                       "，2023年" + Long_DiZhifangwei("卯") & "。" & vbNewLine &
                            Space(8) & "2024年" + Long_DiZhifangwei("辰") + "，2025年" + Long_DiZhifangwei("巳") +
                                       "，2026年" + Long_DiZhifangwei("午") + "，2027年" + Long_DiZhifangwei("未") +
                                       "，2028年" + Long_DiZhifangwei("申") & "。" & vbNewLine &
                            Space(8) & "2029年" + Long_DiZhifangwei("酉") + "，2030年" + Long_DiZhifangwei("戌") +
                                       "，2031年" + Long_DiZhifangwei("亥") + "，2032年" + Long_DiZhifangwei("子") +
                                       "，2033年" + Long_DiZhifangwei("丑") & "。"

        Else
            gstrFangWei = ""
        End If
    End Sub

    ''' <summary>
    ''' Picks one of two sentences about a first child. The count test runs first, and when it sets
    ''' bFlag the element comparisons below are skipped, so at most one sentence is written.
    ''' </summary>
    Public Sub Long_GetHanNvHai()
        gstrNanNvHai = ""
        Dim bFlag As Boolean
        '生女
        If HZCai + HPCai >= 4 Or HGuan + HSha >= 4 Or (Xingbie = "女" And HYin + HXiao >= 4) Then
            gstrNanNvHai = gstrNanNvHai & "头胎易生女孩。"
            bFlag = True
        End If

        Dim a, b As String
        ' For a man, the element of BaZi(7) is passed first and the element of BaZi(5) second. A
        ' result of 相克 from StrWuXingGuanxi gives the boy sentence, and any other result gives the
        ' girl sentence.
        If Xingbie = "男" And bFlag = False Then
            a = StrTianganWuXing(BaZi(7))
            b = StrTianganWuXing(BaZi(5))
            If StrWuXingGuanxi(a, b) = "相克" Then
                gstrNanNvHai = gstrNanNvHai & "头胎易生男孩。"
            Else
                gstrNanNvHai = gstrNanNvHai & "头胎易生女孩。"
            End If
        End If

        ' For a woman the argument order is reversed, with the BaZi(5) element first, so the
        ' relation is tested in the opposite direction. If Xingbie is neither value and bFlag
        ' stayed False, the field stays empty.
        If Xingbie = "女" And bFlag = False Then
            b = StrTianganWuXing(BaZi(5))
            a = StrTianganWuXing(BaZi(7))
            If StrWuXingGuanxi(b, a) = "相克" Then
                gstrNanNvHai = gstrNanNvHai & "头胎易生男孩。"
            Else
                gstrNanNvHai = gstrNanNvHai & "头胎易生女孩。"
            End If
        End If
    End Sub

    ''' <summary>
    ''' 计算游年卦数
    ''' </summary>
    ''' <param name="sex"></param>
    ''' <param name="nly"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Long_GetYouNianGuashu(ByRef sex As String, ByRef nly As Short) As Short
        ' Reduces a year-based number into the range 1 to 9. The start is 2000 - nly for a man and
        ' nly - 2000 + 6 for a woman. Example: for nly ten below 2000, a man starts at 10 and ends
        ' at 1, while a woman starts at -4 and ends at 5. A sex other than these two leaves the
        ' Short default of 0.
        If sex = "男" Then
            Long_GetYouNianGuashu = 2000 - nly
            ' Subtracting 9 while above 9, then adding 9 while not positive, brings gaps of any
            ' size in either direction into 1 to 9.
            Do While Long_GetYouNianGuashu > 9
                Long_GetYouNianGuashu = Long_GetYouNianGuashu - 9
            Loop
            Do While Long_GetYouNianGuashu <= 0
                Long_GetYouNianGuashu = Long_GetYouNianGuashu + 9
            Loop
        End If

        If sex = "女" Then
            Long_GetYouNianGuashu = nly - 2000 + 6
            Do While Long_GetYouNianGuashu > 9
                Long_GetYouNianGuashu = Long_GetYouNianGuashu - 9
            Loop
            Do While Long_GetYouNianGuashu <= 0
                Long_GetYouNianGuashu = Long_GetYouNianGuashu + 9
            Loop
        End If
    End Function

    ''' <summary>
    ''' Uses the number from Long_GetYouNianGuashu for Xingbie and gintTrueYear to pick one fixed
    ''' layout of eight directions. Numbers 1 to 9 each select a layout, except that 5 depends on
    ''' Xingbie: it reuses the text of 8 for a woman and the text of 2 for a man. A result of 0
    ''' appends nothing and leaves the field empty.
    ''' </summary>
    Public Sub Long_GetGuaYouNian()
        gstrGuaYouNian = ""
        Dim a As Short
        a = Long_GetYouNianGuashu(Xingbie, gintTrueYear)
        If a = 1 Then
            gstrGuaYouNian = gstrGuaYouNian & "游年卦：北方伏位，东北五鬼，东方天医，东南生气，" & vbNewLine &
                             Space(8) & "南方延年，西南绝命，西方祸害，西北六煞。"
        End If
        If a = 2 Then
            gstrGuaYouNian = gstrGuaYouNian & "游年卦：西南伏位，西方天医，西北延年，北方绝命，" & vbNewLine &
                             Space(8) & "东北生气，东方祸害，东南五鬼，南方六煞。"
        End If
        If a = 3 Then
            gstrGuaYouNian = gstrGuaYouNian & "游年卦：东方伏位，东南延年，南方生气，西南祸害，" & vbNewLine &
                             Space(8) & "西方绝命，西北五鬼，北方天医，东北六煞。"
        End If
        If a = 4 Then
            gstrGuaYouNian = gstrGuaYouNian & "游年卦：东南伏位，南方天医，西南五鬼，西方六煞，" & vbNewLine &
                             Space(8) & "西北祸害，北方生气，东北绝命，东方延年。"
        End If
        If a = 5 Then
            If Xingbie = "女" Then gstrGuaYouNian = gstrGuaYouNian & "游年卦：东北伏位，东方六煞，东南绝命，南方祸害，" & vbNewLine &
                                          Space(8) & "西南生气，西方延年，西北天医，北方五鬼。"
            If Xingbie = "男" Then gstrGuaYouNian = gstrGuaYouNian & "游年卦：西南伏位，西方天医，西北延年，北方绝命，" & vbNewLine &
                                           Space(8) & "东北生气，东方祸害，东南五鬼，南方六煞。"
        End If
        If a = 6 Then
            gstrGuaYouNian = gstrGuaYouNian & "游年卦：西北伏位，北方六煞，东北天医，东方五鬼，" & vbNewLine &
                             Space(8) & "东南祸害，南方绝命，西南延年，西方生气。"
        End If
        If a = 7 Then
            gstrGuaYouNian = gstrGuaYouNian & "游年卦：西方伏位，西北生气，北方祸害，东北延年，" & vbNewLine &
                             Space(8) & "东方绝命，东南六煞，南方五鬼，西南天医。"
        End If
        If a = 8 Then
            gstrGuaYouNian = gstrGuaYouNian & "游年卦：东北伏位，东方六煞，东南绝命，南方祸害，" & vbNewLine &
                             Space(8) & "西南生气，西方延年，西北天医，北方五鬼。"
        End If
        If a = 9 Then
            gstrGuaYouNian = gstrGuaYouNian & "游年卦：南方伏位，西南六煞，西方五鬼，西北绝命，" & vbNewLine &
                             Space(8) & "北方延年，东北祸害，东方生气，东南天医。"
        End If
    End Sub


End Module
