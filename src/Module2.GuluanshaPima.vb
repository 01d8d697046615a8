' Six yes/no checks for named 煞 patterns in chart pillars, each returning Short 1 on a match and 0
' otherwise. guluansha, yinyangchacuo and sifei compare stem and branch characters against fixed
' tables. sangmen, diaoke and pima compare two branches by the positions IntDiZhishu gives them,
' wrapping round twelve. The functions share no state, can be called in any order, and never
' assign to their ByRef arguments. Option Compare Text makes every string = in this file a text
' comparison rather than a binary one.
Option Compare Text
Partial Module Module2
    ''' <summary>
    ''' Both the day pillar and the hour pillar must be among the eight pillars 乙巳, 丁巳, 辛亥, 戊申, 壬寅,
    ''' 戊午, 壬子 and 丙午, and they must differ. Each branch lists the other seven, with 乙巳 filling the
    ''' slot of the day's own pillar. So day 戊申 with hour 壬子 returns 1, but day 戊申 with hour 戊申
    ''' returns 0. Stem and branch are tested as pairs, so 戊 with 巳 matches nothing.
    ''' </summary>
    Public Function guluansha(ByRef rigan As String, ByRef rizhi As String, ByRef shigan As String, ByRef shizhi As String) As Short
        '孤鸾煞：
        '乙巳日生时为丁巳，辛亥，戊申，壬寅，戊午，壬子，丙午，为孤鸾
        '丁巳日生时为乙巳，辛亥，戊申，壬寅，戊午，壬子，丙午，为孤鸾
        '辛亥日生时为丁巳，乙巳，戊申，壬寅，戊午，壬子，丙午，为孤鸾
        '戊申日生时为丁巳，辛亥，乙巳，壬寅，戊午，壬子，丙午，为孤鸾
        '壬寅日生时为丁巳，辛亥，戊申，乙巳，戊午，壬子，丙午，为孤鸾
        '戊午日生时为丁巳，辛亥，戊申，壬寅，乙巳，壬子，丙午，为孤鸾
        '壬子日生时为丁巳，辛亥，戊申，壬寅，戊午，乙巳，丙午，为孤鸾
        '丙午日生时为丁巳，辛亥，戊申，壬寅，戊午，壬子，乙巳，为孤鸾
        If (rigan = "乙" And rizhi = "巳") And ((shigan = "丁" And shizhi = "巳") Or
                                                (shigan = "辛" And shizhi = "亥") Or
                                                (shigan = "戊" And shizhi = "申") Or
                                                (shigan = "壬" And shizhi = "寅") Or
                                                (shigan = "戊" And shizhi = "午") Or
                                                (shigan = "壬" And shizhi = "子") Or
                                                (shigan = "丙" And shizhi = "午")) Then
            Return 1
        ElseIf (rigan = "丁" And rizhi = "巳") And ((shigan = "乙" And shizhi = "巳") Or
                                                    (shigan = "辛" And shizhi = "亥") Or
                                                    (shigan = "戊" And shizhi = "申") Or
                                                    (shigan = "壬" And shizhi = "寅") Or
                                                    (shigan = "戊" And shizhi = "午") Or
                                                    (shigan = "壬" And shizhi = "子") Or
                                                    (shigan = "丙" And shizhi = "午")) Then
            Return 1
        ElseIf (rigan = "辛" And rizhi = "亥") And ((shigan = "丁" And shizhi = "巳") Or
                                                    (shigan = "乙" And shizhi = "巳") Or
                                                    (shigan = "戊" And shizhi = "申") Or
                                                    (shigan = "壬" And shizhi = "寅") Or
                                                    (shigan = "戊" And shizhi = "午") Or
                                                    (shigan = "壬" And shizhi = "子") Or
                                                    (shigan = "丙" And shizhi = "午")) Then
            Return 1
        ElseIf (rigan = "戊" And rizhi = "申") And ((shigan = "丁" And shizhi = "巳") Or
                                                    (shigan = "辛" And shizhi = "亥") Or
                                                    (shigan = "乙" And shizhi = "巳") Or
                                                    (shigan = "壬" And shizhi = "寅") Or
                                                    (shigan = "戊" And shizhi = "午") Or
                                                    (shigan = "壬" And shizhi = "子") Or
                                                    (shigan = "丙" And shizhi = "午")) Then
            Return 1
        ElseIf (rigan = "壬" And rizhi = "寅") And ((shigan = "丁" And shizhi = "巳") Or
                                                    (shigan = "辛" And shizhi = "亥") Or
                                                    (shigan = "戊" And shizhi = "申") Or
                                                    (shigan = "乙" And shizhi = "巳") Or
                                                    (shigan = "戊" And shizhi = "午") Or
                                                    (shigan = "壬" And shizhi = "子") Or
                                                    (shigan = "丙" And shizhi = "午")) Then
            Return 1
        ElseIf (rigan = "戊" And rizhi = "午") And ((shigan = "丁" And shizhi = "巳") Or
                                                    (shigan = "辛" And shizhi = "亥") Or
                                                    (shigan = "戊" And shizhi = "申") Or
                                                    (shigan = "壬" And shizhi = "寅") Or
                                                    (shigan = "乙" And shizhi = "巳") Or
                                                    (shigan = "壬" And shizhi = "子") Or
                                                    (shigan = "丙" And shizhi = "午")) Then
            Return 1
        ElseIf (rigan = "壬" And rizhi = "子") And ((shigan = "丁" And shizhi = "巳") Or
                                                    (shigan = "辛" And shizhi = "亥") Or
                                                    (shigan = "戊" And shizhi = "申") Or
                                                    (shigan = "壬" And shizhi = "寅") Or
                                                    (shigan = "戊" And shizhi = "午") Or
                                                    (shigan = "乙" And shizhi = "巳") Or
                                                    (shigan = "丙" And shizhi = "午")) Then
            Return 1
        ElseIf (rigan = "丙" And rizhi = "午") And ((shigan = "丁" And shizhi = "巳") Or
                                                    (shigan = "辛" And shizhi = "亥") Or
                                                    (shigan = "戊" And shizhi = "申") Or
                                                    (shigan = "壬" And shizhi = "寅") Or
                                                    (shigan = "戊" And shizhi = "午") Or
                                                    (shigan = "壬" And shizhi = "子") Or
                                                    (shigan = "乙" And shizhi = "巳")) Then
            Return 1
        End If

        ' Reached when the day pillar is outside the eight, or the hour pillar equals the day
        ' pillar or is outside the set. Empty strings also end here.
        Return 0
    End Function

    ''' <summary>
    ''' Only the day pillar matters. The twelve pillars give each of the stems 丙, 丁, 戊, 辛, 壬 and 癸
    ''' two branches six places apart, for example 丙子 and 丙午. VB's Or does not short-circuit, so all
    ''' twelve pairs are compared on every call.
    ''' </summary>
    Public Function yinyangchacuo(ByRef rigan As String, ByRef rizhi As String) As Short
        '阴阳差错：
        '丙子、丁丑、戊寅、辛卯、壬辰、癸巳、丙午、丁未、戊申、辛酉、壬戌、癸亥。为阴阳差错日
        If (rigan = "丙" And rizhi = "子") Or (rigan = "丁" And rizhi = "丑") Or (rigan = "戊" And rizhi = "寅") Or
           (rigan = "辛" And rizhi = "卯") Or (rigan = "壬" And rizhi = "辰") Or (rigan = "癸" And rizhi = "巳") Or
           (rigan = "丙" And rizhi = "午") Or (rigan = "丁" And rizhi = "未") Or (rigan = "戊" And rizhi = "申") Or
           (rigan = "辛" And rizhi = "酉") Or (rigan = "壬" And rizhi = "戌") Or (rigan = "癸" And rizhi = "亥") Then
            Return 1
        End If
        Return 0
    End Function

    ''' <summary>
    ''' The month branch chooses a season in groups of three: 寅卯辰, 巳午未, 申酉戌 and 亥子丑. Each season
    ''' flags two day pillars. For example, day 癸亥 returns 1 in month 午 but 0 in month 寅. Any other
    ''' month string matches no group and gives 0.
    ''' </summary>
    Public Function sifei(ByRef yuezhi As String, ByRef rigan As String, ByRef rizhi As String) As Short
        '四废日： 春：庚申，辛酉；夏：壬子，癸亥；秋：甲寅，乙卯；冬：丙午，丁巳。

        If (yuezhi = "寅" Or yuezhi = "卯" Or yuezhi = "辰") And ((rigan = "庚" And rizhi = "申") Or (rigan = "辛" And rizhi = "酉")) Then
            Return 1
        ElseIf (yuezhi = "巳" Or yuezhi = "午" Or yuezhi = "未") And ((rigan = "壬" And rizhi = "子") Or (rigan = "癸" And rizhi = "亥")) Then
            Return 1
        ElseIf (yuezhi = "申" Or yuezhi = "酉" Or yuezhi = "戌") And ((rigan = "甲" And rizhi = "寅") Or (rigan = "乙" And rizhi = "卯")) Then
            Return 1
        ElseIf (yuezhi = "亥" Or yuezhi = "子" Or yuezhi = "丑") And ((rigan = "丙" And rizhi = "午") Or (rigan = "丁" And rizhi = "巳")) Then
            Return 1
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Flags sizhi when it sits two positions after year_ri_zhi in IntDiZhishu's order; the +12
    ''' form covers the wrap past the end. With positions 11 for year_ri_zhi and 1 for sizhi, 1-11
    ''' is -10 but 1+12-11 is 2, so the result is 1. Positions 3 and 5 match directly.
    ''' </summary>
    Public Function sangmen(ByRef year_ri_zhi As String, ByRef sizhi As String) As Short
        '丧门煞：
        If (IntDiZhishu(sizhi) - IntDiZhishu(year_ri_zhi)) = 2 Or ((IntDiZhishu(sizhi) + 12) - IntDiZhishu(year_ri_zhi)) = 2 Then
            Return 1
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' This is sangmen with the operands swapped: sizhi must sit two positions before year_ri_zhi.
    ''' So whenever sangmen(a, b) is 1, diaoke(b, a) is also 1. For example, year_ri_zhi at 1 and
    ''' sizhi at 11 give 1+12-11 = 2, which returns 1.
    ''' </summary>
    Public Function diaoke(ByRef year_ri_zhi As String, ByRef sizhi As String) As Short

        '吊客煞：
        If (IntDiZhishu(year_ri_zhi) - IntDiZhishu(sizhi)) = 2 Or ((IntDiZhishu(year_ri_zhi) + 12) - IntDiZhishu(sizhi)) = 2 Then
            Return 1
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Works like diaoke but with a gap of three. Year_ri_zhi at 2 and sizhi at 11 give 2+12-11 =
    ''' 3, so it returns 1. A pair only two apart returns 0 here, even though diaoke flags it.
    ''' </summary>
    Public Function pima(ByRef year_ri_zhi As String, ByRef sizhi As String) As Short
        '披麻煞：
        If (IntDiZhishu(year_ri_zhi) - IntDiZhishu(sizhi)) = 3 Or ((IntDiZhishu(year_ri_zhi) + 12) - IntDiZhishu(sizhi)) = 3 Then
            Return 1
        Else
            Return 0
        End If
    End Function

End Module
