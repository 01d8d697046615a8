' Tests single-character strings against fixed tables and returns a Short flag: 1 for a match, 0
' otherwise, including for empty or unknown strings. The functions share no state and need no call
' order, and their ByRef arguments are only read. kongwang and Strkongwang split IntHjzshu's
' result into the same bands: kongwang returns 1 exactly when its character is in the string
' Strkongwang returns for that riganzhi. Option Compare Text makes every = below a text
' comparison.
Option Compare Text
Partial Module Module2

    ''' <summary>
    ''' yzhi falls into one of four runs of three consecutive branches (亥子丑, 寅卯辰, 巳午未, 申酉戌), and a
    ''' match needs zhi to be the branch just after that run. For example, 子 with 寅 gives 1, but 子
    ''' with 戌 gives 0.
    ''' </summary>
    Function guchen(ByRef yzhi As String, ByRef zhi As String) As Short
        If (yzhi = "亥" Or yzhi = "子" Or yzhi = "丑") And zhi = "寅" Then
            guchen = 1
        ElseIf (yzhi = "寅" Or yzhi = "卯" Or yzhi = "辰") And zhi = "巳" Then
            guchen = 1
        ElseIf (yzhi = "巳" Or yzhi = "午" Or yzhi = "未") And zhi = "申" Then
            guchen = 1
        ElseIf (yzhi = "申" Or yzhi = "酉" Or yzhi = "戌") And zhi = "亥" Then
            guchen = 1
        Else
            guchen = 0
        End If
    End Function
    ''' <summary>
    ''' Uses the same four runs as guchen, but the target is the branch just before the run. For
    ''' example, 寅, 卯 or 辰 with 丑 gives 1.
    ''' </summary>
    Function guaxiu(ByRef yzhi As String, ByRef zhi As String) As Short
        If (yzhi = "亥" Or yzhi = "子" Or yzhi = "丑") And zhi = "戌" Then
            guaxiu = 1
        ElseIf (yzhi = "寅" Or yzhi = "卯" Or yzhi = "辰") And zhi = "丑" Then
            guaxiu = 1
        ElseIf (yzhi = "巳" Or yzhi = "午" Or yzhi = "未") And zhi = "辰" Then
            guaxiu = 1
        ElseIf (yzhi = "申" Or yzhi = "酉" Or yzhi = "戌") And zhi = "未" Then
            guaxiu = 1
        Else
            guaxiu = 0
        End If
    End Function
    ''' <summary>
    ''' Groups the first argument into triads four branches apart (申子辰, 寅午戌, 巳酉丑, 亥卯未). These are
    ''' the same triads xianchi uses, with different targets; for example, 午 with 巳 gives 1.
    ''' </summary>
    Function wangshen(ByRef year_ri_zhi As String, ByRef sizhi As String) As Short
        If (year_ri_zhi = "申" Or year_ri_zhi = "子" Or year_ri_zhi = "辰") And sizhi = "亥" Then
            wangshen = 1
        ElseIf (year_ri_zhi = "寅" Or year_ri_zhi = "午" Or year_ri_zhi = "戌") And sizhi = "巳" Then
            wangshen = 1
        ElseIf (year_ri_zhi = "巳" Or year_ri_zhi = "酉" Or year_ri_zhi = "丑") And sizhi = "申" Then
            wangshen = 1
        ElseIf (year_ri_zhi = "亥" Or year_ri_zhi = "卯" Or year_ri_zhi = "未") And sizhi = "寅" Then
            wangshen = 1
        Else
            wangshen = 0
        End If

    End Function

    ''' <summary>
    ''' There are two twelve-row tables. In the first, zhi sits seven branches after yzhi (子→未); in
    ''' the second, it sits five after (子→巳). Which table can match is decided by the sex and y
    ''' values.
    ''' </summary>
    Function yuanchen(ByRef yzhi As String, ByRef zhi As String, ByRef sex As Short, ByRef y As Short) As Short
        ' With Short operands, And and Or are bitwise, and True converts to -1. The condition
        ' reads as (sex And y) Or ((sex = 0) And (y = 0)). Traced: sex=1, y=1 gives 1 Or 0 = 1,
        ' which matches; sex=0, y=0 gives 0 Or -1, which matches; sex=1, y=0 gives 0, which does
        ' not.
        If (yzhi = "子" And zhi = "未") And (sex And y Or (sex = 0 And y = 0)) Then
            yuanchen = 1
        ElseIf (yzhi = "丑" And zhi = "申") And (sex And y Or (sex = 0 And y = 0)) Then
            yuanchen = 1
        ElseIf (yzhi = "寅" And zhi = "酉") And (sex And y Or (sex = 0 And y = 0)) Then
            yuanchen = 1
        ElseIf (yzhi = "卯" And zhi = "戌") And (sex And y Or (sex = 0 And y = 0)) Then
            yuanchen = 1
        ElseIf (yzhi = "辰" And zhi = "亥") And (sex And y Or (sex = 0 And y = 0)) Then
            yuanchen = 1
        ElseIf (yzhi = "巳" And zhi = "子") And (sex And y Or (sex = 0 And y = 0)) Then
            yuanchen = 1
        ElseIf (yzhi = "午" And zhi = "丑") And (sex And y Or (sex = 0 And y = 0)) Then
            yuanchen = 1
        ElseIf (yzhi = "未" And zhi = "寅") And (sex And y Or (sex = 0 And y = 0)) Then
            yuanchen = 1
        ElseIf (yzhi = "申" And zhi = "卯") And (sex And y Or (sex = 0 And y = 0)) Then
            yuanchen = 1
        ElseIf (yzhi = "酉" And zhi = "辰") And (sex And y Or (sex = 0 And y = 0)) Then
            yuanchen = 1
        ElseIf (yzhi = "戌" And zhi = "巳") And (sex And y Or (sex = 0 And y = 0)) Then
            yuanchen = 1
        ElseIf (yzhi = "亥" And zhi = "午") And (sex And y Or (sex = 0 And y = 0)) Then
            yuanchen = 1

        ElseIf (yzhi = "子" And zhi = "巳") And (sex And (y = 0) Or (sex = 0) And y) Then
            yuanchen = 1
        ElseIf (yzhi = "丑" And zhi = "午") And (sex And (y = 0) Or (sex = 0) And y) Then
            yuanchen = 1
        ElseIf (yzhi = "寅" And zhi = "未") And (sex And (y = 0) Or (sex = 0) And y) Then
            yuanchen = 1
        ElseIf (yzhi = "卯" And zhi = "申") And (sex And (y = 0) Or (sex = 0) And y) Then
            yuanchen = 1
        ElseIf (yzhi = "辰" And zhi = "酉") And (sex And (y = 0) Or (sex = 0) And y) Then
            yuanchen = 1
        ElseIf (yzhi = "巳" And zhi = "戌") And (sex And (y = 0) Or (sex = 0) And y) Then
            yuanchen = 1
        ElseIf (yzhi = "午" And zhi = "亥") And (sex And (y = 0) Or (sex = 0) And y) Then
            yuanchen = 1
        ElseIf (yzhi = "未" And zhi = "子") And (sex And (y = 0) Or (sex = 0) And y) Then
            yuanchen = 1
        ElseIf (yzhi = "申" And zhi = "丑") And (sex And (y = 0) Or (sex = 0) And y) Then
            yuanchen = 1
        ElseIf (yzhi = "酉" And zhi = "寅") And (sex And (y = 0) Or (sex = 0) And y) Then
            yuanchen = 1
        ElseIf (yzhi = "戌" And zhi = "卯") And (sex And (y = 0) Or (sex = 0) And y) Then
            yuanchen = 1
        ElseIf (yzhi = "亥" And zhi = "辰") And (sex And (y = 0) Or (sex = 0) And y) Then
            yuanchen = 1
        Else
            yuanchen = 0
        End If
    End Function
    ''' <summary>
    ''' IntHjzshu(riganzhi) is re-evaluated in each branch. Its value picks a band of ten, and each
    ''' band pairs with two adjacent branches, stepping back two per band: ≤10 gives 戌亥, 11–20 gives
    ''' 申酉, and so on to &gt;50 giving 子丑. Values of zero or less fall into the first band.
    ''' </summary>
    Function kongwang(ByRef riganzhi As String, ByRef zhi As String) As Short

        If IntHjzshu(riganzhi) <= 10 And (zhi = "戌" Or zhi = "亥") Then
            kongwang = 1
        ElseIf IntHjzshu(riganzhi) > 10 And IntHjzshu(riganzhi) <= 20 And (zhi = "申" Or zhi = "酉") Then
            kongwang = 1
        ElseIf IntHjzshu(riganzhi) > 20 And IntHjzshu(riganzhi) <= 30 And (zhi = "午" Or zhi = "未") Then
            kongwang = 1
        ElseIf IntHjzshu(riganzhi) > 30 And IntHjzshu(riganzhi) <= 40 And (zhi = "辰" Or zhi = "巳") Then
            kongwang = 1
        ElseIf IntHjzshu(riganzhi) > 40 And IntHjzshu(riganzhi) <= 50 And (zhi = "寅" Or zhi = "卯") Then
            kongwang = 1
        ElseIf IntHjzshu(riganzhi) > 50 And (zhi = "子" Or zhi = "丑") Then
            kongwang = 1
        Else
            kongwang = 0
        End If
    End Function

    ''' <summary>
    ''' The bands cover every integer and don't overlap, so exactly one If assigns and the "" start
    ''' value is always replaced. For example, a value of 25 gives "午未".
    ''' </summary>
    Function Strkongwang(ByRef riganzhi As String) As String
        Dim zhi As String
        zhi = ""
        If IntHjzshu(riganzhi) <= 10 Then
            zhi = "戌亥"
        End If
        If IntHjzshu(riganzhi) > 10 And IntHjzshu(riganzhi) <= 20 Then
            zhi = "申酉"
        End If
        If IntHjzshu(riganzhi) > 20 And IntHjzshu(riganzhi) <= 30 Then
            zhi = "午未"
        End If
        If IntHjzshu(riganzhi) > 30 And IntHjzshu(riganzhi) <= 40 Then
            zhi = "辰巳"
        End If
        If IntHjzshu(riganzhi) > 40 And IntHjzshu(riganzhi) <= 50 Then
            zhi = "寅卯"
        End If
        If IntHjzshu(riganzhi) > 50 Then
            zhi = "子丑"
        End If
        Strkongwang = zhi
    End Function
    ''' <summary>
    ''' Matches any of ten fixed (rigan, rizhi) pairs. Or doesn't short-circuit, so every term is
    ''' evaluated and the order of the terms has no effect.
    ''' </summary>
    Function shiridabai(ByRef rigan As String, ByRef rizhi As String) As Short
        If (rigan = "甲" And rizhi = "辰") Or (rigan = "乙" And rizhi = "巳") Or (rigan = "壬" And rizhi = "申") Or (rigan = "丙" And rizhi = "申") Or (rigan = "丁" And rizhi = "亥") Or (rigan = "庚" And rizhi = "辰") Or (rigan = "戊" And rizhi = "戌") Or (rigan = "癸" And rizhi = "亥") Or (rigan = "辛" And rizhi = "巳") Or (rigan = "己" And rizhi = "丑") Then
            shiridabai = 1
        Else
            shiridabai = 0
        End If
    End Function
    ''' <summary>
    ''' Uses the same triads as wangshen but a different target for each. For example, 申, 子 or 辰
    ''' with 酉 gives 1.
    ''' </summary>
    Function xianchi(ByRef year_ri_zhi As String, ByRef sizhi As String) As Short
        If (year_ri_zhi = "申" Or year_ri_zhi = "子" Or year_ri_zhi = "辰") And sizhi = "酉" Then
            xianchi = 1
        ElseIf (year_ri_zhi = "寅" Or year_ri_zhi = "午" Or year_ri_zhi = "戌") And sizhi = "卯" Then
            xianchi = 1
        ElseIf (year_ri_zhi = "巳" Or year_ri_zhi = "酉" Or year_ri_zhi = "丑") And sizhi = "午" Then
            xianchi = 1
        ElseIf (year_ri_zhi = "亥" Or year_ri_zhi = "卯" Or year_ri_zhi = "未") And sizhi = "子" Then
            xianchi = 1
        Else
            xianchi = 0
        End If
    End Function

End Module
