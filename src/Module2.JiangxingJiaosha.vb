' Implements a set of table lookups that each take single-character strings and return the Short 1
' when the combination matches a hard-coded rule and 0 otherwise, so callers can sum or test
' results directly. The functions share no state and may be called in any order; input that
' matches no rule, including an empty string, falls through to 0 rather than raising an error.
' gousha and jiaosha alone do arithmetic: they turn a character into a position with IntDiZhishu,
' shift it by three with wrap-around, and read the character back from ArrDizhi. Option Compare
' Text makes every = test here a text comparison rather than a binary one.
Option Compare Text

Partial Module Module2
    ''' <summary>
    ''' The reference character picks one of four three-member groups, and each group has a single
    ''' target that is itself a member of the group, for example 申, 子 or 辰 all return 1 only when
    ''' sizhi is 子. The same four groups are reused by jiesha and zaisha with different targets.
    ''' </summary>
    Function jiangxing(ByRef year_ri_zhi As String, ByRef sizhi As String) As Short
        If (year_ri_zhi = "申" Or year_ri_zhi = "子" Or year_ri_zhi = "辰") And sizhi = "子" Then
            jiangxing = 1
        ElseIf (year_ri_zhi = "寅" Or year_ri_zhi = "午" Or year_ri_zhi = "戌") And sizhi = "午" Then
            jiangxing = 1
        ElseIf (year_ri_zhi = "巳" Or year_ri_zhi = "酉" Or year_ri_zhi = "丑") And sizhi = "酉" Then
            jiangxing = 1
        ElseIf (year_ri_zhi = "亥" Or year_ri_zhi = "卯" Or year_ri_zhi = "未") And sizhi = "卯" Then
            jiangxing = 1
        Else
            jiangxing = 0
        End If
    End Function
    ''' <summary>
    ''' Exact stem-to-target table with one target per stem; 丁 and 己 share 申, and 丙 and 戊 share 未,
    ''' so a change to one of those rows usually needs its partner.
    ''' </summary>
    Function jinyv(ByRef ri_gan As String, ByRef sizhi As String) As Short
        If ri_gan = "甲" And sizhi = "辰" Then
            jinyv = 1
        ElseIf ri_gan = "乙" And sizhi = "巳" Then
            jinyv = 1
        ElseIf ri_gan = "丁" And sizhi = "申" Then
            jinyv = 1
        ElseIf ri_gan = "己" And sizhi = "申" Then
            jinyv = 1
        ElseIf ri_gan = "丙" And sizhi = "未" Then
            jinyv = 1
        ElseIf ri_gan = "戊" And sizhi = "未" Then
            jinyv = 1
        ElseIf ri_gan = "庚" And sizhi = "戌" Then
            jinyv = 1
        ElseIf ri_gan = "辛" And sizhi = "亥" Then
            jinyv = 1
        ElseIf ri_gan = "壬" And sizhi = "丑" Then
            jinyv = 1
        ElseIf ri_gan = "癸" And sizhi = "寅" Then
            jinyv = 1
        Else
            jinyv = 0
        End If
    End Function
    ''' <summary>
    ''' Only three exact pairs return 1; every other pair, including any stem not listed, yields 0.
    ''' </summary>
    Function jinshen(ByRef ri_shi_gan As String, ByRef ri_shi_zhi As String) As Short
        If ri_shi_gan = "乙" And ri_shi_zhi = "丑" Then
            jinshen = 1
        ElseIf ri_shi_gan = "己" And ri_shi_zhi = "巳" Then
            jinshen = 1
        ElseIf ri_shi_gan = "癸" And ri_shi_zhi = "酉" Then
            jinshen = 1
        Else
            jinshen = 0
        End If
    End Function
    ''' <summary>
    ''' Each yuezhi matches the entry listed just before it in the order 寅, 卯, 辰 … 子, 丑, wrapping so
    ''' that 寅 pairs with 丑; for example yuezhi 午 returns 1 only for sizhi 巳.
    ''' </summary>
    Function tianyi(ByRef yuezhi As String, ByRef sizhi As String) As Short
        If yuezhi = "寅" And sizhi = "丑" Then
            tianyi = 1
        ElseIf yuezhi = "卯" And sizhi = "寅" Then
            tianyi = 1
        ElseIf yuezhi = "辰" And sizhi = "卯" Then
            tianyi = 1
        ElseIf yuezhi = "巳" And sizhi = "辰" Then
            tianyi = 1
        ElseIf yuezhi = "午" And sizhi = "巳" Then
            tianyi = 1
        ElseIf yuezhi = "未" And sizhi = "午" Then
            tianyi = 1
        ElseIf yuezhi = "申" And sizhi = "未" Then
            tianyi = 1
        ElseIf yuezhi = "酉" And sizhi = "申" Then
            tianyi = 1
        ElseIf yuezhi = "戌" And sizhi = "酉" Then
            tianyi = 1
        ElseIf yuezhi = "亥" And sizhi = "戌" Then
            tianyi = 1
        ElseIf yuezhi = "子" And sizhi = "亥" Then
            tianyi = 1
        ElseIf yuezhi = "丑" And sizhi = "子" Then
            tianyi = 1
        Else
            tianyi = 0
        End If
    End Function
    ''' <summary>
    ''' Same pairing of stems as jinyv (丁 with 己, 丙 with 戊), and yangren swaps the targets within
    ''' each pair of rows of this table, so 甲 gets 寅 here but 卯 there.
    ''' </summary>
    Function lu(ByRef ri_gan As String, ByRef sizhi As String) As Short
        If ri_gan = "甲" And sizhi = "寅" Then
            lu = 1
        ElseIf ri_gan = "乙" And sizhi = "卯" Then
            lu = 1
        ElseIf ri_gan = "丁" And sizhi = "午" Then
            lu = 1
        ElseIf ri_gan = "己" And sizhi = "午" Then
            lu = 1
        ElseIf ri_gan = "丙" And sizhi = "巳" Then
            lu = 1
        ElseIf ri_gan = "戊" And sizhi = "巳" Then
            lu = 1
        ElseIf ri_gan = "庚" And sizhi = "申" Then
            lu = 1
        ElseIf ri_gan = "辛" And sizhi = "酉" Then
            lu = 1
        ElseIf ri_gan = "壬" And sizhi = "亥" Then
            lu = 1
        ElseIf ri_gan = "癸" And sizhi = "子" Then
            lu = 1
        Else
            lu = 0
        End If
    End Function
    ''' <summary>
    ''' All five rules require the day and hour stems to be equal. For 癸 the two branches match in
    ''' either order (亥 then 丑, or 丑 then 亥), while the 丁, 己 and 戊 rows match one order only.
    ''' </summary>
    Function gonglu(ByRef rigan As String, ByRef rizhi As String, ByRef shigan As String, ByRef shizhi As String) As Short
        If rigan = "癸" And rizhi = "亥" And shigan = "癸" And shizhi = "丑" Then
            gonglu = 1
        ElseIf rigan = "癸" And rizhi = "丑" And shigan = "癸" And shizhi = "亥" Then
            gonglu = 1
        ElseIf rigan = "丁" And rizhi = "巳" And shigan = "丁" And shizhi = "未" Then
            gonglu = 1
        ElseIf rigan = "己" And rizhi = "未" And shigan = "己" And shizhi = "巳" Then
            gonglu = 1
        ElseIf rigan = "戊" And rizhi = "辰" And shigan = "戊" And shizhi = "午" Then
            gonglu = 1
        Else
            gonglu = 0
        End If
    End Function
    ''' <summary>
    ''' yuezhi selects a three-character season group, and each group then needs one exact day stem
    ''' and branch; for example yuezhi 午 with 甲 and 午 returns 1, but the same day with yuezhi 申
    ''' returns 0.
    ''' </summary>
    Function tianshe(ByRef yuezhi As String, ByRef rigan As String, ByRef rizhi As String) As Short
        If (yuezhi = "寅" Or yuezhi = "卯" Or yuezhi = "辰") And rigan = "戊" And rizhi = "寅" Then
            tianshe = 1
        ElseIf (yuezhi = "巳" Or yuezhi = "午" Or yuezhi = "未") And rigan = "甲" And rizhi = "午" Then
            tianshe = 1
        ElseIf (yuezhi = "申" Or yuezhi = "酉" Or yuezhi = "戌") And rigan = "戊" And rizhi = "申" Then
            tianshe = 1
        ElseIf (yuezhi = "亥" Or yuezhi = "子" Or yuezhi = "丑") And rigan = "甲" And rizhi = "子" Then
            tianshe = 1
        Else
            tianshe = 0
        End If
    End Function
    ''' <summary>
    ''' The table is symmetric: whenever nianzhi A pairs with sizhi B, B also pairs with A (子 with
    ''' 卯, 卯 with 子), so rows must be edited in mirrored pairs.
    ''' </summary>
    Function hongluan(ByRef nianzhi As String, ByRef sizhi As String) As Short
        If nianzhi = "子" And sizhi = "卯" Then
            hongluan = 1
        ElseIf nianzhi = "丑" And sizhi = "寅" Then
            hongluan = 1
        ElseIf nianzhi = "寅" And sizhi = "丑" Then
            hongluan = 1
        ElseIf nianzhi = "卯" And sizhi = "子" Then
            hongluan = 1
        ElseIf nianzhi = "辰" And sizhi = "亥" Then
            hongluan = 1
        ElseIf nianzhi = "巳" And sizhi = "戌" Then
            hongluan = 1
        ElseIf nianzhi = "午" And sizhi = "酉" Then
            hongluan = 1
        ElseIf nianzhi = "未" And sizhi = "申" Then
            hongluan = 1
        ElseIf nianzhi = "申" And sizhi = "未" Then
            hongluan = 1
        ElseIf nianzhi = "酉" And sizhi = "午" Then
            hongluan = 1
        ElseIf nianzhi = "戌" And sizhi = "巳" Then
            hongluan = 1
        ElseIf nianzhi = "亥" And sizhi = "辰" Then
            hongluan = 1
        Else
            hongluan = 0
        End If
    End Function
    ''' <summary>
    ''' Also symmetric, like hongluan, but with different partners; for example 子 pairs with 酉 here
    ''' and with 卯 there.
    ''' </summary>
    Function tianxi(ByRef nianzhi As String, ByRef sizhi As String) As Short
        If nianzhi = "子" And sizhi = "酉" Then
            tianxi = 1
        ElseIf nianzhi = "丑" And sizhi = "申" Then
            tianxi = 1
        ElseIf nianzhi = "寅" And sizhi = "未" Then
            tianxi = 1
        ElseIf nianzhi = "卯" And sizhi = "午" Then
            tianxi = 1
        ElseIf nianzhi = "辰" And sizhi = "巳" Then
            tianxi = 1
        ElseIf nianzhi = "巳" And sizhi = "辰" Then
            tianxi = 1
        ElseIf nianzhi = "午" And sizhi = "卯" Then
            tianxi = 1
        ElseIf nianzhi = "未" And sizhi = "寅" Then
            tianxi = 1
        ElseIf nianzhi = "申" And sizhi = "丑" Then
            tianxi = 1
        ElseIf nianzhi = "酉" And sizhi = "子" Then
            tianxi = 1
        ElseIf nianzhi = "戌" And sizhi = "亥" Then
            tianxi = 1
        ElseIf nianzhi = "亥" And sizhi = "戌" Then
            tianxi = 1
        Else
            tianxi = 0
        End If
    End Function
    ''' <summary>
    ''' Only the mutual pair 辰 and 巳 returns 1, in either argument order.
    ''' </summary>
    Function tianluo(ByRef year_ri_zhi As String, ByRef sizhi As String) As Short
        If year_ri_zhi = "辰" And sizhi = "巳" Then
            tianluo = 1
        ElseIf year_ri_zhi = "巳" And sizhi = "辰" Then
            tianluo = 1
        Else
            tianluo = 0
        End If
    End Function
    ''' <summary>
    ''' Only the mutual pair 戌 and 亥 returns 1, in either argument order.
    ''' </summary>
    Function diwang(ByRef year_ri_zhi As String, ByRef sizhi As String) As Short
        If year_ri_zhi = "戌" And sizhi = "亥" Then
            diwang = 1
        ElseIf year_ri_zhi = "亥" And sizhi = "戌" Then
            diwang = 1
        Else
            diwang = 0
        End If
    End Function
    ''' <summary>
    ''' Each row is the lu table with the targets of the paired stems exchanged, for example 丙 and 戊
    ''' map to 午 here where lu gives 巳.
    ''' </summary>
    Function yangren(ByRef ri_gan As String, ByRef sizhi As String) As Short
        If ri_gan = "甲" And sizhi = "卯" Then
            yangren = 1
        ElseIf ri_gan = "乙" And sizhi = "寅" Then
            yangren = 1
        ElseIf ri_gan = "丁" And sizhi = "巳" Then
            yangren = 1
        ElseIf ri_gan = "己" And sizhi = "巳" Then
            yangren = 1
        ElseIf ri_gan = "丙" And sizhi = "午" Then
            yangren = 1
        ElseIf ri_gan = "戊" And sizhi = "午" Then
            yangren = 1
        ElseIf ri_gan = "庚" And sizhi = "酉" Then
            yangren = 1
        ElseIf ri_gan = "辛" And sizhi = "申" Then
            yangren = 1
        ElseIf ri_gan = "壬" And sizhi = "子" Then
            yangren = 1
        ElseIf ri_gan = "癸" And sizhi = "亥" Then
            yangren = 1
        Else
            yangren = 0
        End If
    End Function
    ''' <summary>
    ''' Uses the same four groups as jiangxing, but the target lies outside its group, for example
    ''' 申, 子 or 辰 match only 巳.
    ''' </summary>
    Function jiesha(ByRef year_ri_zhi As String, ByRef sizhi As String) As Short
        If (year_ri_zhi = "申" Or year_ri_zhi = "子" Or year_ri_zhi = "辰") And sizhi = "巳" Then
            jiesha = 1
        ElseIf (year_ri_zhi = "寅" Or year_ri_zhi = "午" Or year_ri_zhi = "戌") And sizhi = "亥" Then
            jiesha = 1
        ElseIf (year_ri_zhi = "巳" Or year_ri_zhi = "酉" Or year_ri_zhi = "丑") And sizhi = "寅" Then
            jiesha = 1
        ElseIf (year_ri_zhi = "亥" Or year_ri_zhi = "卯" Or year_ri_zhi = "未") And sizhi = "申" Then
            jiesha = 1
        Else
            jiesha = 0
        End If

    End Function
    ''' <summary>
    ''' Same groups again; compared with jiangxing, the targets of the first two groups are swapped
    ''' (午 and 子) and likewise the last two (卯 and 酉).
    ''' </summary>
    Function zaisha(ByRef year_ri_zhi As String, ByRef sizhi As String) As Short
        If (year_ri_zhi = "申" Or year_ri_zhi = "子" Or year_ri_zhi = "辰") And sizhi = "午" Then
            zaisha = 1
        ElseIf (year_ri_zhi = "寅" Or year_ri_zhi = "午" Or year_ri_zhi = "戌") And sizhi = "子" Then
            zaisha = 1
        ElseIf (year_ri_zhi = "巳" Or year_ri_zhi = "酉" Or year_ri_zhi = "丑") And sizhi = "卯" Then
            zaisha = 1
        ElseIf (year_ri_zhi = "亥" Or year_ri_zhi = "卯" Or year_ri_zhi = "未") And sizhi = "酉" Then
            zaisha = 1
        Else
            zaisha = 0
        End If
    End Function
    ''' <summary>
    ''' Looks three positions forward or backward from yzhi, depending on whether sex and y agree,
    ''' and returns 1 if zhi is the character found there.
    ''' </summary>
    Function gousha(ByRef yzhi As String, ByRef zhi As String, ByRef sex As Short, ByRef y As Short) As Short
        Dim a As Short, b As Short

        ' Because = binds tighter than And and Or, this reads (sex And y) Or (sex = 0 And y = 0);
        ' for 0/1 inputs it sets b to 1 when both are 1 or both are 0.
        If sex And y Or sex = 0 And y = 0 Then b = 1
        ' For 0/1 inputs this sets b to 0 when exactly one of sex and y is 1; for example sex 1, y
        ' 0 gives 1 And True, which is nonzero. b starts at 0 if neither line fires.
        If (sex And y = 0) Or (sex = 0 And y) Then b = 0

        Select Case b

            Case 1

                ' Forward step with wrap into 1..12: a position of 9 gives 12 Mod 12 = 0, replaced
                ' by 12, while 10 gives 1.
                a = (IntDiZhishu(yzhi) + 3) Mod 12
                If a = 0 Then a = 12
                If ArrDizhi(a) = zhi Then
                    gousha = 1
                Else
                    ' Leaving without assigning returns the Short default 0.
                    Exit Function
                End If

            Case 0

                ' Backward step with wrap: a position of 2 gives -1, which becomes 11.
                a = IntDiZhishu(yzhi) - 3
                If a <= 0 Then a = a + 12
                If ArrDizhi(a) = zhi Then
                    gousha = 1
                Else
                    Exit Function

                End If
        End Select
    End Function
    ''' <summary>
    ''' Mirrors gousha with the two directions exchanged, so for the same sex and y it checks the
    ''' character three positions on the opposite side of yzhi.
    ''' </summary>
    Function jiaosha(ByRef yzhi As String, ByRef zhi As String, ByRef sex As Short, ByRef y As Short) As Short
        Dim a As Short, b As Short
        If sex And y Or sex = 0 And y = 0 Then b = 1
        If (sex And y = 0) Or (sex = 0 And y) Then b = 0
        Select Case b
            Case 0
                ' Reached when sex and y differ, the case in which gousha steps backward; the wrap
                ' maps 0 to 12.
                a = (IntDiZhishu(yzhi) + 3) Mod 12
                If a = 0 Then a = 12
                If ArrDizhi(a) = zhi Then
                    jiaosha = 1
                Else
                    Exit Function
                End If
            Case 1
                ' Reached when sex and y agree; for example a position of 3 gives 0, which becomes
                ' 12.
                a = IntDiZhishu(yzhi) - 3
                If a <= 0 Then a = a + 12
                If ArrDizhi(a) = zhi Then
                    jiaosha = 1
                Else
                    Exit Function
                End If
        End Select
    End Function
End Module
