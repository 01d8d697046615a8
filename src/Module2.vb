' Classifies pairs or triples of single Chinese stem and branch characters against fixed tables.
' Each function walks an ElseIf chain of literal matches: the first match sets 1, or True in
' gbTongzi, and any unmatched, empty or Nothing input falls through to the Else and gives 0 or
' False. gbTongzi and taiji pass part of the test to dizhi_siji, NayinWuxing and StrDizhiWuXing
' and compare the strings those return with literals. The functions share no state and only read
' their ByRef arguments; none of them reads or writes the public fields. Option Compare Text makes
' every = comparison here a text comparison rather than a binary one.
Option Compare Text
Option Explicit On
Option Strict On

Partial Module Module2
    ''' <summary>
    ''' Module-level strings visible to the whole program; nothing in this file assigns them, so
    ''' each stays Nothing until other code sets it.
    ''' </summary>
    Public Sizhushensha As String
    Public DaYunshensha As String
    Public Taiyuanshensha As String
    Public Minggongshensha As String
    Public Changyongshensha As String
    Public LNShensha As String

    ''' <summary>
    ''' A bound of 8 gives nine elements, indexes 0 through 8, each starting at 0.
    ''' </summary>
    Public gintMadalxXusui(8) As Short
    ''' <summary>
    ''' Each name is a separate Short that starts at 0; the functions below also return Short, so
    ''' their 1 or 0 results can be stored or added here without conversion.
    ''' </summary>
    Public gTyg, gTjg, gTdg, gYdg, gWchg, gKgg, gYm, gHg, gJx, gLsh, gYr, gKw, gXch, gSqg, gGyg,
        gXt, gCg, gJsh, gTy, gTsh, gHl, gTx, gTl, gDw, gJsha, gZsh, gGsh, gJosh, gGch, gGx, GWSH, gYch, gShb, gGlsh,
        gYy, gSf, gSm, gDk, gPm As Short

    ''' <summary>
    ''' Each array declared with bound 4 has five elements, indexes 0 through 4, all starting False.
    ''' </summary>
    Public gbTyg(4), gbTjg(4), gbTdg(4), gbYdg(4), gbWchg(4), gbKgg(4), gbYm(4), gbHg(4), gbJx(4),
    gbLsh(4), gbYr(4), gbKw(4), gbXch(4) As Boolean

    ''' <summary>
    ''' Returns True as soon as one of four rules matches. The first two rules compare
    ''' dizhi_siji(yuezhi) with 春/秋 or 冬/夏, and the last two compare NayinWuxing(yuezhi) with two
    ''' pairs of elements; each rule has its own set of accepted sizhi branches. Every matching rule
    ''' yields True, so the order of the rules and any overlap between them do not change the
    ''' result. For example, if dizhi_siji gives 春 and sizhi is 子, the first rule returns True and
    ''' NayinWuxing is never called.
    ''' </summary>
    Public Function gbTongzi(ByRef yuezhi As String, ByRef sizhi As String) As Boolean
        '月之七:寅:子 卯:未:辰 巳:申 午:亥 酉:戌'同字
        If (dizhi_siji(yuezhi) = "春" Or dizhi_siji(yuezhi) = "秋") And (sizhi = "寅" Or sizhi = "子") Then
            gbTongzi = True
        ElseIf (dizhi_siji(yuezhi) = "冬" Or dizhi_siji(yuezhi) = "夏") And (sizhi = "卯" Or sizhi = "未" Or sizhi = "辰") Then
            gbTongzi = True
        ElseIf (NayinWuxing(yuezhi) = "金" Or NayinWuxing(yuezhi) = "木") And (sizhi = "午" Or sizhi = "卯") Then
            gbTongzi = True
        ElseIf (NayinWuxing(yuezhi) = "水" Or NayinWuxing(yuezhi) = "火") And (sizhi = "酉" Or sizhi = "戌") Then
            gbTongzi = True
        Else
            gbTongzi = False
        End If
    End Function
    ''' <summary>
    ''' Returns 1 when rigan and sizhi fall in the same row of five stem pairs, each row allowing
    ''' two branches, and 0 otherwise. For example, 甲 with 未 matches the first row and returns 1,
    ''' while 甲 with 子 matches no row and returns 0.
    ''' </summary>
    Public Function tianyiguiren(ByRef rigan As String, ByRef sizhi As String) As Short
        '日,世支'见丑未为天乙贵人
        '      子申
        '干支'甲戊:丑未:乙己 子申:丙丁 亥酉:壬癸:卯巳:庚辛 午寅
        If (rigan = "甲" Or rigan = "戊") And (sizhi = "丑" Or sizhi = "未") Then
            tianyiguiren = 1
        ElseIf (rigan = "乙" Or rigan = "己") And (sizhi = "申" Or sizhi = "子") Then
            tianyiguiren = 1
        ElseIf (rigan = "丙" Or rigan = "丁") And (sizhi = "亥" Or sizhi = "酉") Then
            tianyiguiren = 1
        ElseIf (rigan = "壬" Or rigan = "癸") And (sizhi = "卯" Or sizhi = "巳") Then
            tianyiguiren = 1
        ElseIf (rigan = "庚" Or rigan = "辛") And (sizhi = "午" Or sizhi = "寅") Then
            tianyiguiren = 1
        Else
            tianyiguiren = 0
        End If
    End Function
    ''' <summary>
    ''' Four stem pairs use literal branch lists. For 戊 and 己, any branch is accepted when
    ''' StrDizhiWuXing(sizhi) returns 土, so that helper decides which branches count for that pair.
    ''' </summary>
    Public Function taiji(ByRef year_ri_gan As String, ByRef sizhi As String) As Short
        '日甲乙'子 午
        '    丙丁'酉 卯
        '    戊己'辰 戌 丑 未
        '    庚辛'寅 亥
        '    壬癸'申 巳
        If (year_ri_gan = "甲" Or year_ri_gan = "乙") And (sizhi = "子" Or sizhi = "午") Then
            taiji = 1
        ElseIf (year_ri_gan = "丙" Or year_ri_gan = "丁") And (sizhi = "酉" Or sizhi = "卯") Then
            taiji = 1
        ElseIf (year_ri_gan = "戊" Or year_ri_gan = "己") And (StrDizhiWuXing(sizhi) = "土") Then
            taiji = 1
        ElseIf (year_ri_gan = "庚" Or year_ri_gan = "辛") And (sizhi = "寅" Or sizhi = "亥") Then
            taiji = 1
        ElseIf (year_ri_gan = "壬" Or year_ri_gan = "癸") And (sizhi = "申" Or sizhi = "巳") Then
            taiji = 1
        Else
            taiji = 0
        End If
    End Function

    ''' <summary>
    ''' Each of the twelve month branches needs exactly one siganzhi value. That value may be a stem
    ''' or a branch, as with 卯 needing 申, so callers must pass whichever character the table
    ''' expects. Any other pair returns 0, including a valid value paired with the wrong month.
    ''' </summary>
    Public Function tiande(ByRef yuezhi As String, ByRef siganzhi As String) As Short
        '月寅'见丁     卯见申
        '辰'壬      巳见辛
        '午见亥      未见甲
        '申见癸      酉见寅
        '戌见丙      亥见乙
        '子见巳      丑见庚
        If yuezhi = "寅" And siganzhi = "丁" Then
            tiande = 1
        ElseIf yuezhi = "卯" And siganzhi = "申" Then
            tiande = 1
        ElseIf yuezhi = "辰" And siganzhi = "壬" Then
            tiande = 1
        ElseIf yuezhi = "巳" And siganzhi = "辛" Then
            tiande = 1
        ElseIf yuezhi = "午" And siganzhi = "亥" Then
            tiande = 1
        ElseIf yuezhi = "未" And siganzhi = "甲" Then
            tiande = 1
        ElseIf yuezhi = "申" And siganzhi = "癸" Then
            tiande = 1
        ElseIf yuezhi = "酉" And siganzhi = "寅" Then
            tiande = 1
        ElseIf yuezhi = "戌" And siganzhi = "丙" Then
            tiande = 1
        ElseIf yuezhi = "亥" And siganzhi = "乙" Then
            tiande = 1
        ElseIf yuezhi = "子" And siganzhi = "巳" Then
            tiande = 1
        ElseIf yuezhi = "丑" And siganzhi = "庚" Then
            tiande = 1
        Else
            tiande = 0
        End If
    End Function

    ''' <summary>
    ''' Splits the twelve branches into four groups of three, and each group needs one stem. For
    ''' example, yuezhi 午 with sigan 丙 returns 1, while 午 with 壬 returns 0.
    ''' </summary>
    Public Function yuede(ByRef yuezhi As String, ByRef sigan As String) As Short
        '寅午戌见丙    申子辰见壬
        '亥卯未见甲    巳酉丑见庚
        If (yuezhi = "寅" Or yuezhi = "午" Or yuezhi = "戌") And sigan = "丙" Then
            yuede = 1
        ElseIf (yuezhi = "申" Or yuezhi = "子" Or yuezhi = "辰") And sigan = "壬" Then
            yuede = 1
        ElseIf (yuezhi = "亥" Or yuezhi = "卯" Or yuezhi = "未") And sigan = "甲" Then
            yuede = 1
        ElseIf (yuezhi = "巳" Or yuezhi = "酉" Or yuezhi = "丑") And sigan = "庚" Then
            yuede = 1
        Else
            yuede = 0
        End If
    End Function
    ''' <summary>
    ''' Order matters: only the three exact ordered triples return 1, so 乙,丙,丁 returns 1 but 丙,乙,丁
    ''' returns 0.
    ''' </summary>
    Public Function sanqi(ByRef ygan1 As String, ByRef ygan2 As String, ByRef ygan3 As String) As Short
        '            丙丁 乙     戊庚 甲     癸辛 壬
        If ygan1 = "乙" And ygan2 = "丙" And ygan3 = "丁" Then
            sanqi = 1
        ElseIf ygan1 = "甲" And ygan2 = "戊" And ygan3 = "庚" Then
            sanqi = 1
        ElseIf ygan1 = "壬" And ygan2 = "癸" And ygan3 = "辛" Then
            sanqi = 1
        Else
            sanqi = 0
        End If
    End Function

    ''' <summary>
    ''' Ten stems map to eight branches: 丙 and 戊 share 申, and 丁 and 己 share 酉. For example, 戊 with 申
    ''' returns 1.
    ''' </summary>
    Public Function wenchang(ByRef year_ri_gan As String, ByRef sizhi As String) As Short
        '甲巳  乙午 （丙戊 + 申） (丁己 + 酉) 庚 + 亥   辛 + 子    壬 + 寅   癸 + 卯
        If year_ri_gan = "甲" And sizhi = "巳" Then
            wenchang = 1
        ElseIf year_ri_gan = "乙" And sizhi = "午" Then
            wenchang = 1
        ElseIf (year_ri_gan = "丙" Or year_ri_gan = "戊") And sizhi = "申" Then
            wenchang = 1
        ElseIf (year_ri_gan = "丁" Or year_ri_gan = "己") And sizhi = "酉" Then
            wenchang = 1
        ElseIf year_ri_gan = "庚" And sizhi = "亥" Then
            wenchang = 1
        ElseIf year_ri_gan = "辛" And sizhi = "子" Then
            wenchang = 1
        ElseIf year_ri_gan = "壬" And sizhi = "寅" Then
            wenchang = 1
        ElseIf year_ri_gan = "癸" And sizhi = "卯" Then
            wenchang = 1
        Else
            wenchang = 0
        End If
    End Function
    ''' <summary>
    ''' Checks one stem-branch pair against four fixed combinations, with no separate reference
    ''' stem. 壬 with 辰 returns 1, while 壬 with 戌 returns 0.
    ''' </summary>
    Public Function kuigang(ByRef gan As String, ByRef zhi As String) As Short
        '壬辰,庚戌,庚辰,戊戌
        If gan = "壬" And zhi = "辰" Then
            kuigang = 1
        ElseIf gan = "庚" And zhi = "戌" Then
            kuigang = 1
        ElseIf gan = "庚" And zhi = "辰" Then
            kuigang = 1
        ElseIf gan = "戊" And zhi = "戌" Then
            kuigang = 1
        Else
            kuigang = 0
        End If
    End Function
    ''' <summary>
    ''' Each stem needs one branch; 丑 is reached from both 丙 and 戊, and 寅 from both 丁 and 己. For
    ''' example, 庚 with 辰 returns 1.
    ''' </summary>
    Public Function guoyin(ByRef year_ri_gan As String, ByRef sizhi As String) As Short
        '甲戌,乙亥,丙丑,丁寅,戊丑,己寅,庚辰,辛巳,壬未,癸申
        If year_ri_gan = "甲" And sizhi = "戌" Then
            guoyin = 1
        ElseIf year_ri_gan = "乙" And sizhi = "亥" Then
            guoyin = 1
        ElseIf year_ri_gan = "丙" And sizhi = "丑" Then
            guoyin = 1
        ElseIf year_ri_gan = "丁" And sizhi = "寅" Then
            guoyin = 1
        ElseIf year_ri_gan = "戊" And sizhi = "丑" Then
            guoyin = 1
        ElseIf year_ri_gan = "己" And sizhi = "寅" Then
            guoyin = 1
        ElseIf year_ri_gan = "庚" And sizhi = "辰" Then
            guoyin = 1
        ElseIf year_ri_gan = "辛" And sizhi = "巳" Then
            guoyin = 1
        ElseIf year_ri_gan = "壬" And sizhi = "未" Then
            guoyin = 1
        ElseIf year_ri_gan = "癸" And sizhi = "申" Then
            guoyin = 1
        Else
            guoyin = 0
        End If
    End Function
    '血堂鬼火
    '甲己亥  乙壬午  丙寅  丁酉，戊寅  己酉,庚辛巳,辛子  壬申  癸卯
    Public Function xuetang(ByRef year_ri_gan As String, ByRef gan As String, ByRef zhi As String) As Short
        ' All three arguments must match one row. year_ri_gan picks the row, and gan and zhi must
        ' then both equal that row's pair, so 丙,丙,寅 returns 1 but 丙,甲,寅 returns 0. For 丙, 丁, 戊 and
        ' 己, the required gan is the same character as year_ri_gan.
        If year_ri_gan = "甲" And gan = "己" And zhi = "亥" Then
            xuetang = 1
        ElseIf year_ri_gan = "乙" And gan = "壬" And zhi = "午" Then
            xuetang = 1
        ElseIf year_ri_gan = "丙" And gan = "丙" And zhi = "寅" Then
            xuetang = 1
        ElseIf year_ri_gan = "丁" And gan = "丁" And zhi = "酉" Then
            xuetang = 1
        ElseIf year_ri_gan = "戊" And gan = "戊" And zhi = "寅" Then
            xuetang = 1
        ElseIf year_ri_gan = "己" And gan = "己" And zhi = "酉" Then
            xuetang = 1
        ElseIf year_ri_gan = "庚" And gan = "辛" And zhi = "巳" Then
            xuetang = 1
        ElseIf year_ri_gan = "辛" And gan = "甲" And zhi = "子" Then
            xuetang = 1
        ElseIf year_ri_gan = "壬" And gan = "甲" And zhi = "申" Then
            xuetang = 1
        ElseIf year_ri_gan = "癸" And gan = "乙" And zhi = "卯" Then
            xuetang = 1
        Else
            xuetang = 0
        End If
    End Function
    ''' <summary>
    ''' Works like xuetang: year_ri_gan selects one required gan and zhi, and both must match. 丙,乙,巳
    ''' returns 1, while 丙,乙,午 returns 0.
    ''' </summary>
    Public Function ciguan(ByRef year_ri_gan As String, ByRef gan As String, ByRef zhi As String) As Short
        '甲庚寅  乙辛卯  丙乙巳,丁戊午,戊丁巳,己庚午，庚壬申   辛癸酉
        '壬癸亥  癸壬戌
        If year_ri_gan = "甲" And gan = "庚" And zhi = "寅" Then
            ciguan = 1
        ElseIf year_ri_gan = "乙" And gan = "辛" And zhi = "卯" Then
            ciguan = 1
        ElseIf year_ri_gan = "丙" And gan = "乙" And zhi = "巳" Then
            ciguan = 1
        ElseIf year_ri_gan = "丁" And gan = "戊" And zhi = "午" Then
            ciguan = 1
        ElseIf year_ri_gan = "戊" And gan = "丁" And zhi = "巳" Then
            ciguan = 1
        ElseIf year_ri_gan = "己" And gan = "庚" And zhi = "午" Then
            ciguan = 1
        ElseIf year_ri_gan = "庚" And gan = "壬" And zhi = "申" Then
            ciguan = 1
        ElseIf year_ri_gan = "辛" And gan = "癸" And zhi = "酉" Then
            ciguan = 1
        ElseIf year_ri_gan = "壬" And gan = "癸" And zhi = "亥" Then
            ciguan = 1
        ElseIf year_ri_gan = "癸" And gan = "壬" And zhi = "戌" Then
            ciguan = 1
        Else
            ciguan = 0
        End If
    End Function
    ''' <summary>
    ''' Uses the same four groups of three branches as huagai, but each group targets a branch
    ''' outside itself. 申子辰 needs 寅, so year_ri_zhi 子 with sizhi 寅 returns 1.
    ''' </summary>
    Public Function yima(ByRef year_ri_zhi As String, ByRef sizhi As String) As Short
        '申子辰见寅     寅午戌见申
        '巳酉丑见亥     亥卯未见巳
        If (year_ri_zhi = "申" Or year_ri_zhi = "子" Or year_ri_zhi = "辰") And sizhi = "寅" Then
            yima = 1
        ElseIf (year_ri_zhi = "寅" Or year_ri_zhi = "午" Or year_ri_zhi = "戌") And sizhi = "申" Then
            yima = 1
        ElseIf (year_ri_zhi = "巳" Or year_ri_zhi = "酉" Or year_ri_zhi = "丑") And sizhi = "亥" Then
            yima = 1
        ElseIf (year_ri_zhi = "亥" Or year_ri_zhi = "卯" Or year_ri_zhi = "未") And sizhi = "巳" Then
            yima = 1
        Else
            yima = 0
        End If
    End Function
    ''' <summary>
    ''' Each group's target branch belongs to the group itself, so 辰 with 辰 returns 1, as does 申
    ''' with 辰, while 辰 with 戌 returns 0.
    ''' </summary>
    Public Function huagai(ByRef year_ri_zhi As String, ByRef sizhi As String) As Short
        '申子辰见辰     寅午戌见戌
        '巳酉丑见丑     亥卯未见未

        If (year_ri_zhi = "申" Or year_ri_zhi = "子" Or year_ri_zhi = "辰") And sizhi = "辰" Then
            huagai = 1
        ElseIf (year_ri_zhi = "寅" Or year_ri_zhi = "午" Or year_ri_zhi = "戌") And sizhi = "戌" Then
            huagai = 1
        ElseIf (year_ri_zhi = "巳" Or year_ri_zhi = "酉" Or year_ri_zhi = "丑") And sizhi = "丑" Then
            huagai = 1
        ElseIf (year_ri_zhi = "亥" Or year_ri_zhi = "卯" Or year_ri_zhi = "未") And sizhi = "未" Then
            huagai = 1
        Else
            huagai = 0
        End If
    End Function


End Module
