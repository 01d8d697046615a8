Option Compare Text
Partial Module Module2
    ''' <summary>
    ''' Returns the branch or stem that the given star takes for one stem or branch. Every If is
    ''' tested and none overlap, so at most one matches. An unknown character or star name returns
    ''' "". Comparison follows Option Compare Text.
    ''' </summary>
    Public Function Changyongshsh(ByRef ganzhi As String, ByRef Shensh As String) As String
        ' changyong starts as "" and is returned unchanged when no condition matches, for example
        ' when a branch is passed with a stem-keyed star such as "禄".
        Dim changyong As String = ""
        ' Tianyi yields two branches, so each lookup gives two characters.
        If (ganzhi = "甲" Or ganzhi = "戊") And Shensh = "天乙" Then changyong = "丑未"
        ' The five stem pairs in the 天乙 lines cover all ten stems, so any stem gets a
        ' two-character result, while a branch gets "".
        If (ganzhi = "乙" Or ganzhi = "己") And Shensh = "天乙" Then changyong = "子申"
        If (ganzhi = "丙" Or ganzhi = "丁") And Shensh = "天乙" Then changyong = "亥酉"
        If (ganzhi = "壬" Or ganzhi = "癸") And Shensh = "天乙" Then changyong = "卯巳"
        If (ganzhi = "庚" Or ganzhi = "辛") And Shensh = "天乙" Then changyong = "寅午"
        '20150514
        If (ganzhi = "申" Or ganzhi = "子" Or ganzhi = "辰") And Shensh = "驿马" Then changyong = "寅"
        ' The twelve branches split into four groups of three (申子辰, 寅午戌, 巳酉丑, 亥卯未), and every
        ' group-keyed star below reuses them, so any branch yields exactly one branch for these
        ' stars.
        If (ganzhi = "寅" Or ganzhi = "午" Or ganzhi = "戌") And Shensh = "驿马" Then changyong = "申"
        If (ganzhi = "巳" Or ganzhi = "酉" Or ganzhi = "丑") And Shensh = "驿马" Then changyong = "亥"
        If (ganzhi = "亥" Or ganzhi = "卯" Or ganzhi = "未") And Shensh = "驿马" Then changyong = "巳"
        '20150514
        If (ganzhi = "申" Or ganzhi = "子" Or ganzhi = "辰") And Shensh = "华盖" Then changyong = "辰"
        ' For 华盖 the result is the last branch of the input's group: 午, in 寅午戌, gives 戌.
        If (ganzhi = "寅" Or ganzhi = "午" Or ganzhi = "戌") And Shensh = "华盖" Then changyong = "戌"
        If (ganzhi = "巳" Or ganzhi = "酉" Or ganzhi = "丑") And Shensh = "华盖" Then changyong = "丑"
        If (ganzhi = "亥" Or ganzhi = "卯" Or ganzhi = "未") And Shensh = "华盖" Then changyong = "未"
        '20150514
        If (ganzhi = "申" Or ganzhi = "子" Or ganzhi = "辰") And Shensh = "将星" Then changyong = "子"
        ' For 将星 the result is the middle branch of the group: 辰, in 申子辰, gives 子.
        If (ganzhi = "寅" Or ganzhi = "午" Or ganzhi = "戌") And Shensh = "将星" Then changyong = "午"
        If (ganzhi = "巳" Or ganzhi = "酉" Or ganzhi = "丑") And Shensh = "将星" Then changyong = "酉"
        If (ganzhi = "亥" Or ganzhi = "卯" Or ganzhi = "未") And Shensh = "将星" Then changyong = "卯"
        '20150514
        If ganzhi = "甲" And Shensh = "金舆" Then changyong = "辰"
        If ganzhi = "乙" And Shensh = "金舆" Then changyong = "巳"
        ' 丙 shares its result with 戊, and 丁 shares its result with 己. The same pairing repeats in
        ' the 禄 and 羊刃 tables below.
        If (ganzhi = "丙" Or ganzhi = "戊") And Shensh = "金舆" Then changyong = "未"
        If (ganzhi = "丁" Or ganzhi = "己") And Shensh = "金舆" Then changyong = "申"
        If ganzhi = "庚" And Shensh = "金舆" Then changyong = "戌"
        If ganzhi = "辛" And Shensh = "金舆" Then changyong = "亥"
        If ganzhi = "壬" And Shensh = "金舆" Then changyong = "丑"
        If ganzhi = "癸" And Shensh = "金舆" Then changyong = "寅"

        If ganzhi = "甲" And Shensh = "禄" Then changyong = "寅"
        If ganzhi = "乙" And Shensh = "禄" Then changyong = "卯"
        If (ganzhi = "丙" Or ganzhi = "戊") And Shensh = "禄" Then changyong = "巳"
        If (ganzhi = "丁" Or ganzhi = "己") And Shensh = "禄" Then changyong = "午"
        If ganzhi = "庚" And Shensh = "禄" Then changyong = "申"
        If ganzhi = "辛" And Shensh = "禄" Then changyong = "酉"
        If ganzhi = "壬" And Shensh = "禄" Then changyong = "亥"
        If ganzhi = "癸" And Shensh = "禄" Then changyong = "子"

        ' Each 羊刃 result is the 禄 result of its partner stem (甲/乙, 丙/丁, 戊/己, 庚/辛, 壬/癸): 甲 gives 卯,
        ' which is 乙's 禄, and 乙 gives 寅, which is 甲's 禄.
        If ganzhi = "甲" And Shensh = "羊刃" Then changyong = "卯"
        If ganzhi = "乙" And Shensh = "羊刃" Then changyong = "寅"
        If (ganzhi = "丙" Or ganzhi = "戊") And Shensh = "羊刃" Then changyong = "午"
        If (ganzhi = "丁" Or ganzhi = "己") And Shensh = "羊刃" Then changyong = "巳"
        If ganzhi = "庚" And Shensh = "羊刃" Then changyong = "酉"
        If ganzhi = "辛" And Shensh = "羊刃" Then changyong = "申"
        If ganzhi = "壬" And Shensh = "羊刃" Then changyong = "子"
        If ganzhi = "癸" And Shensh = "羊刃" Then changyong = "亥"

        ' 劫煞, 灾煞 and 咸池 use the same groups; 申, for instance, gives 巳, 午 and 酉 for the three stars
        ' in turn.
        If (ganzhi = "申" Or ganzhi = "子" Or ganzhi = "辰") And Shensh = "劫煞" Then changyong = "巳"
        If (ganzhi = "寅" Or ganzhi = "午" Or ganzhi = "戌") And Shensh = "劫煞" Then changyong = "亥"
        If (ganzhi = "巳" Or ganzhi = "酉" Or ganzhi = "丑") And Shensh = "劫煞" Then changyong = "寅"
        If (ganzhi = "亥" Or ganzhi = "卯" Or ganzhi = "未") And Shensh = "劫煞" Then changyong = "申"
        '20150514
        If (ganzhi = "申" Or ganzhi = "子" Or ganzhi = "辰") And Shensh = "灾煞" Then changyong = "午"
        If (ganzhi = "寅" Or ganzhi = "午" Or ganzhi = "戌") And Shensh = "灾煞" Then changyong = "子"
        If (ganzhi = "巳" Or ganzhi = "酉" Or ganzhi = "丑") And Shensh = "灾煞" Then changyong = "卯"
        If (ganzhi = "亥" Or ganzhi = "卯" Or ganzhi = "未") And Shensh = "灾煞" Then changyong = "酉"

        If (ganzhi = "申" Or ganzhi = "子" Or ganzhi = "辰") And Shensh = "咸池" Then changyong = "酉"
        If (ganzhi = "寅" Or ganzhi = "午" Or ganzhi = "戌") And Shensh = "咸池" Then changyong = "卯"
        If (ganzhi = "巳" Or ganzhi = "酉" Or ganzhi = "丑") And Shensh = "咸池" Then changyong = "午"
        If (ganzhi = "亥" Or ganzhi = "卯" Or ganzhi = "未") And Shensh = "咸池" Then changyong = "子"
        '20150514
        If ganzhi = "寅" And Shensh = "天德" Then changyong = "丁"
        ' 天德 is keyed by single branches and mixes result kinds: 卯, 午, 酉 and 子 return a branch,
        ' while the other eight branches return a stem.
        If ganzhi = "卯" And Shensh = "天德" Then changyong = "申"
        If ganzhi = "辰" And Shensh = "天德" Then changyong = "壬"
        If ganzhi = "巳" And Shensh = "天德" Then changyong = "辛"
        If ganzhi = "午" And Shensh = "天德" Then changyong = "亥"
        If ganzhi = "未" And Shensh = "天德" Then changyong = "甲"
        If ganzhi = "申" And Shensh = "天德" Then changyong = "癸"
        If ganzhi = "酉" And Shensh = "天德" Then changyong = "寅"
        If ganzhi = "戌" And Shensh = "天德" Then changyong = "丙"
        If ganzhi = "亥" And Shensh = "天德" Then changyong = "乙"
        If ganzhi = "子" And Shensh = "天德" Then changyong = "巳"
        If ganzhi = "丑" And Shensh = "天德" Then changyong = "庚"
        '20150514
        If (ganzhi = "寅" Or ganzhi = "午" Or ganzhi = "戌") And Shensh = "月德" Then changyong = "丙"
        ' 月德 covers all twelve branches through the four groups and always returns a stem.
        If (ganzhi = "申" Or ganzhi = "子" Or ganzhi = "辰") And Shensh = "月德" Then changyong = "壬"
        If (ganzhi = "亥" Or ganzhi = "卯" Or ganzhi = "未") And Shensh = "月德" Then changyong = "甲"
        If (ganzhi = "巳" Or ganzhi = "酉" Or ganzhi = "丑") And Shensh = "月德" Then changyong = "庚"

        ' Because the keys for each star don't overlap, the returned value comes from the single
        ' assignment that fired, or is the initial "".
        Return changyong
    End Function
    ''' <summary>
    ''' Fills Changyongshensha from BaZi(1), (2), (4), (5) and (6), so BaZi must be set before this
    ''' runs. Stem-keyed stars read indices 1 and 5, and branch-keyed stars read 2, 4 and 6.
    ''' </summary>
    Public Sub QiuChangyongshsh()
        ' Only this prefix stays in Changyongshensha if a Space call in the final assignment
        ' throws, because the right-hand side is evaluated before the assignment.
        Changyongshensha = "常用神煞："
        Dim a1, a2, a3, a4, a5, a6, a7 As String
        Dim b7, b8, b9, b10, b13 As String
        ' The two lookups are joined without removing repeats, so equal inputs give "丑未丑未". The
        ' longest result is four characters.
        a1 = Changyongshsh(BaZi(1), "天乙") & Changyongshsh(BaZi(5), "天乙")
        ' For example, BaZi(2) = "子" and BaZi(6) = "午" give "寅" & "申" = "寅申", which leaves Space(6
        ' - 2) = 4 after it.
        a2 = Changyongshsh(BaZi(2), "驿马") & Changyongshsh(BaZi(6), "驿马")
        a3 = Changyongshsh(BaZi(2), "华盖") & Changyongshsh(BaZi(6), "华盖")
        a4 = Changyongshsh(BaZi(2), "将星") & Changyongshsh(BaZi(6), "将星")
        ' 金舆, 禄 and 羊刃 read only BaZi(5), and 天德 and 月德 read only BaZi(4), so each of these values
        ' is at most one character.
        a7 = Changyongshsh(BaZi(5), "金舆")
        a5 = Changyongshsh(BaZi(4), "天德")
        a6 = Changyongshsh(BaZi(5), "禄")
        b7 = Changyongshsh(BaZi(5), "羊刃")
        b8 = Changyongshsh(BaZi(2), "劫煞") & Changyongshsh(BaZi(6), "劫煞")
        b9 = Changyongshsh(BaZi(2), "灾煞") & Changyongshsh(BaZi(6), "灾煞")
        b10 = Changyongshsh(BaZi(2), "咸池") & Changyongshsh(BaZi(6), "咸池")
        b13 = Changyongshsh(BaZi(4), "月德")
        Dim M As String
        ' Stems not listed in Mutousha give "", so nothing is appended to the first line.
        If Mutousha(BaZi(5)) <> "" Then
            ' The label is built into M, so when M is empty the first line ends directly after the
            ' 天德 padding.
            M = "墓透煞：" & Mutousha(BaZi(5))
        Else
            M = ""
        End If

        ' The padding widths assume a1 is at most four characters and the other values at most two
        ' or one. Space throws on a negative count, so a longer result needs a wider field. For
        ' example, a1 = "丑未子申" gives Space(6 - 4) = 2. Len counts characters, not display width.
        ' Space(10) is a fixed indent for the second line.
        Changyongshensha = "常用神煞：" & "天乙：" & a1 & Space(6 - Len(a1)) & "驿马：" & a2 & Space(6 - Len(a2)) & "华盖：" & a3 & Space(6 - Len(a3)) & "将星：" & a4 & Space(6 - Len(a4)) & "金舆：" & a7 & Space(7 - Len(a7)) & "天德：" & a5 & Space(4 - Len(a5)) & M & vbCrLf & Space(10) & "禄神：" & a6 & Space(9 - Len(a6)) & "羊刃：" & b7 & Space(7 - Len(b7)) & "劫煞：" & b8 & Space(6 - Len(b8)) & "灾煞：" & b9 & Space(6 - Len(b9)) & "咸池：" & b10 & Space(6 - Len(b10)) & "月德：" & b13
    End Sub

    ''' <summary>
    ''' Only four day stems have a value. Any other stem, including "", returns "".
    ''' </summary>
    Public Function Mutousha(ByRef rigan As String) As String
        ' Assigning to the function name sets the value that Return passes back. Each If compares
        ' the whole string, so an input with extra characters returns "".
        Mutousha = ""
        If rigan = "乙" Then Mutousha = "辛未"
        If rigan = "丙" Then Mutousha = "壬戌"
        If rigan = "辛" Then Mutousha = "丁丑"
        If rigan = "壬" Then Mutousha = "戊辰"
        Return Mutousha
    End Function

End Module
