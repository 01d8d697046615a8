Option Compare Text
''' <summary>
''' Scores the five elements of one chart and reduces them to a single strength figure and a text
''' report. FuncMingJuFenXi_19 runs the steps in order. Allvar_init19 zeroes the element totals and
''' report text. funcBaZiJingTaiFen adds weighted stem and branch counts and flag bonuses into
''' gBaziWuxingDefen, using the block that BaZi(4) picks. funcBaziShishenDefen re-indexes those
''' totals around the element of BaZi(5). funcAddDeFen splits the totals into same-kind and
''' other-kind sums, blends their difference with WSpoint into gBaziZongheDefen, and appends a
''' report to gstrBaziWXDF.
''' </summary>
Module Module19
    ''' <summary>
    ''' Slot 0 is never read in this module. funcAddDeFen labels slots 1 to 5 as 金, 木, 水, 火, 土, and
    ''' funcBaziShishenDefen reads them in the same order, so every addition below lands on one of
    ''' those five elements.
    ''' </summary>
    Public gBaziWuxingDefen(0 To 5) As Short
    ''' <summary>
    ''' gBaziZongheDefen and gstrBaziWXDF are written by funcAddDeFen. gstrBaziWXDF is appended to,
    ''' never assigned outright.
    ''' </summary>
    Public gBaziZongheDefen As Short, gstrBaziWXDF As String
    Public gstrBaZiFenXi1 As String, gstrBaZiFenXi2 As String
    ''' <summary>
    ''' Indexed relative to the day master's element. Slot 1 holds its own element and slot 2 the
    ''' element that produces it. Slot 3 holds the one that controls it, slot 4 the one it controls,
    ''' and slot 5 the one it produces. Slot 0 is unused.
    ''' </summary>
    Public gBaziShishenDefen(0 To 5) As Short
    ''' <summary>
    ''' Weights from strongest to weakest (14 down to 3). Each month block multiplies a stem pair or
    ''' a branch count by one of them. For example, two stems at WANG3 give 16.
    ''' </summary>
    Public Const WANG1 As Short = 14, WANG2 As Short = 11, WANG3 As Short = 8, WANG4 As Short = 6, WANG5 As Short = 4, WANG6 As Short = 3
    ''' <summary>
    ''' funcBaZiJingTaiFen and funcAddDeFen only add to these values. Without this reset, a second
    ''' chart would start from the first chart's totals and text.
    ''' </summary>
    Public Sub Allvar_init19()
        ' Only the fields that accumulate are cleared here. funcAddDeFen assigns gBaziZongheDefen
        ' outright and funcBaziShishenDefen zeroes its own slots, so neither needs a reset in this
        ' routine.
        For inti As Short = 1 To 5
            gBaziWuxingDefen(inti) = 0
        Next
        gstrBaziWXDF = ""
        gstrBaZiFenXi1 = ""
        gstrBaZiFenXi2 = ""
    End Sub

    ''' <summary>
    ''' The order matters. Scores must be cleared before funcBaZiJingTaiFen adds to them.
    ''' funcBaziShishenDefen and funcAddDeFen both read the finished element scores, so they must
    ''' come after it.
    ''' </summary>
    Public Sub FuncMingJuFenXi_19()
        Allvar_init19()
        funcBaZiJingTaiFen()
        ' Neither of the last two calls reads anything the other writes; both read
        ' gBaziWuxingDefen. Swapping them leaves both results unchanged. Only their place after
        ' funcBaZiJingTaiFen matters.
        funcBaziShishenDefen()
        funcAddDeFen()
    End Sub
    ''' <summary>
    ''' Only copies element scores into day-master-relative slots (see gBaziShishenDefen), so it
    ''' must run after funcBaZiJingTaiFen.
    ''' </summary>
    Public Sub funcBaziShishenDefen()
        ' Cleared here so that an element matching none of the five tests leaves all slots at zero
        ' instead of the previous chart's values.
        For inti As Short = 1 To 5
            gBaziShishenDefen(inti) = 0
        Next
        ' For 金: slot 2 takes 土 (element slot 5), slot 3 takes 火 (4), slot 4 takes 木 (2) and slot
        ' 5 takes 水 (3).
        If StrTianganWuXing(BaZi(5)) = "金" Then
            ' Example for 金 with element scores 金=40, 木=30, 水=12, 火=8, 土=25: the shishen slots
            ' become 40, 25, 8, 30, 12.
            gBaziShishenDefen(1) = gBaziWuxingDefen(1)
            gBaziShishenDefen(2) = gBaziWuxingDefen(5)
            gBaziShishenDefen(3) = gBaziWuxingDefen(4)
            gBaziShishenDefen(4) = gBaziWuxingDefen(2)
            gBaziShishenDefen(5) = gBaziWuxingDefen(3)
        End If
        ' For 木 (element slot 2), slot 2 takes 水 (3), slot 3 takes 金 (1), slot 4 takes 土 (5) and
        ' slot 5 takes 火 (4). Each block's five sources are a rearrangement of element slots 1 to
        ' 5. So whenever a block runs, the shishen slots sum to the same total as the element
        ' scores.
        If StrTianganWuXing(BaZi(5)) = "木" Then
            gBaziShishenDefen(1) = gBaziWuxingDefen(2)
            gBaziShishenDefen(2) = gBaziWuxingDefen(3)
            gBaziShishenDefen(3) = gBaziWuxingDefen(1)
            gBaziShishenDefen(4) = gBaziWuxingDefen(5)
            gBaziShishenDefen(5) = gBaziWuxingDefen(4)
        End If
        ' For 水 (element slot 3), slot 2 takes 金 (1), slot 3 takes 土 (5), slot 4 takes 火 (4) and
        ' slot 5 takes 木 (2).
        If StrTianganWuXing(BaZi(5)) = "水" Then
            gBaziShishenDefen(1) = gBaziWuxingDefen(3)
            gBaziShishenDefen(2) = gBaziWuxingDefen(1)
            gBaziShishenDefen(3) = gBaziWuxingDefen(5)
            gBaziShishenDefen(4) = gBaziWuxingDefen(4)
            gBaziShishenDefen(5) = gBaziWuxingDefen(2)
        End If
        ' For 火 (element slot 4), slot 2 takes 木 (2), slot 3 takes 水 (3), slot 4 takes 金 (1) and
        ' slot 5 takes 土 (5).
        If StrTianganWuXing(BaZi(5)) = "火" Then
            gBaziShishenDefen(1) = gBaziWuxingDefen(4)
            gBaziShishenDefen(2) = gBaziWuxingDefen(2)
            gBaziShishenDefen(3) = gBaziWuxingDefen(3)
            gBaziShishenDefen(4) = gBaziWuxingDefen(1)
            gBaziShishenDefen(5) = gBaziWuxingDefen(5)
        End If
        ' For 土 (element slot 5), slot 2 takes 火 (4), slot 3 takes 木 (2), slot 4 takes 水 (3) and
        ' slot 5 takes 金 (1). Each test calls StrTianganWuXing again and compares against a
        ' different literal. Given the same result each time, at most one block writes the slots.
        If StrTianganWuXing(BaZi(5)) = "土" Then
            gBaziShishenDefen(1) = gBaziWuxingDefen(5)
            gBaziShishenDefen(2) = gBaziWuxingDefen(4)
            gBaziShishenDefen(3) = gBaziWuxingDefen(2)
            gBaziShishenDefen(4) = gBaziWuxingDefen(3)
            gBaziShishenDefen(5) = gBaziWuxingDefen(1)
        End If


    End Sub
    ''' <summary>
    ''' Adds static scores for the five elements. BaZi(4) selects one of eight blocks, which
    ''' together cover all twelve branch characters once each. Any other value leaves every score at
    ''' zero. Within a block, each slot first gets its gintBaziGan pair times a weight chosen by
    ''' which gintBaziZhi counts are nonzero. It then gets branch counts at fixed weights, then the
    ''' flag bonuses. Nothing is cleared here, so the caller must reset gBaziWuxingDefen first.
    ''' </summary>
    Public Sub funcBaZiJingTaiFen()
        ' In this month slot 2 takes WANG1, with no condition, on both its stem pair and
        ' gintBaziZhi(3) + gintBaziZhi(4).
        If BaZi(4) = "寅" Or BaZi(4) = "卯" Then
            ' Each later test in this chain requires the counts named by the earlier tests to be
            ' zero. With non-negative counts, exactly one weight is applied to gintBaziGan(7) +
            ' gintBaziGan(8), and every weight chain in this method follows the same first-match
            ' pattern. Example: gintBaziGan(7) + gintBaziGan(8) = 2 and gintBaziZhi(9) +
            ' gintBaziZhi(10) = 1 give 8 * 2 here, plus 8 * 1 from the branch term, so 24.
            If (gintBaziZhi(9) + gintBaziZhi(10)) <> 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG3 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            If (gintBaziZhi(2) + gintBaziZhi(11)) <> 0 And (gintBaziZhi(9) + gintBaziZhi(10)) = 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG4 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            ' Reached only when both earlier pairs are zero. Example: only gintBaziZhi(5) = 1,
            ' with one stem in the pair, gives 4 here. Slot 1's branch term adds nothing, because
            ' gintBaziZhi(5) is not among its counts, so slot 1 ends at 4.
            If (gintBaziZhi(5) + gintBaziZhi(8)) <> 0 And (gintBaziZhi(9) + gintBaziZhi(10)) = 0 And (gintBaziZhi(2) + gintBaziZhi(11)) = 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG5 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            ' Fallback tier. The sum of all six chain counts is zero exactly when none of the
            ' three tests above matched. Example: one stem and no chain counts gives 3 * 1 = 3.
            If (gintBaziZhi(9) + gintBaziZhi(10) + gintBaziZhi(2) + gintBaziZhi(11) + gintBaziZhi(5) + gintBaziZhi(8)) = 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG6 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            '木得分
            gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG3 * (gintBaziZhi(9) + gintBaziZhi(10)) + WANG5 * (gintBaziZhi(2) + gintBaziZhi(11)) + WANG6 * gintBaziZhi(6)
            '火得分
            gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG1 * (gintBaziGan(1) + gintBaziGan(2)) + WANG1 * (gintBaziZhi(3) + gintBaziZhi(4)) + WANG5 * (gintBaziZhi(5) + gintBaziZhi(8) + gintBaziZhi(12))
            '土得分
            If (gintBaziZhi(1) + gintBaziZhi(12)) <> 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG2 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            If (gintBaziZhi(9) + gintBaziZhi(10)) <> 0 And (gintBaziZhi(1) + gintBaziZhi(12)) = 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG3 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            If (gintBaziZhi(5) + gintBaziZhi(2)) <> 0 And (gintBaziZhi(1) + gintBaziZhi(12)) = 0 And (gintBaziZhi(9) + gintBaziZhi(10)) = 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG4 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            ' Slot 3's chain runs (1)+(12) at WANG2, (9)+(10) at WANG3, (5)+(2) at WANG4, and this
            ' all-zero fallback at WANG6. It follows the same first-match pattern as slot 1.
            If (gintBaziZhi(9) + gintBaziZhi(10) + gintBaziZhi(1) + gintBaziZhi(12) + gintBaziZhi(5) + gintBaziZhi(2)) = 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG6 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            ' Example: one stem in gintBaziGan(9)+(10) with only gintBaziZhi(9) = 1 takes the
            ' WANG3 tier for 8. This term then adds 0 for (1)+(12) and 4 * 1 for gintBaziZhi(9),
            ' so slot 3 gets 12.
            gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG3 * (gintBaziZhi(1) + gintBaziZhi(12)) + WANG5 * (gintBaziZhi(2) + gintBaziZhi(5) + gintBaziZhi(9))
            '金得分
            If (gintBaziZhi(6) + gintBaziZhi(7)) <> 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG2 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            ' Complement of the test above, so exactly one of the two fires: WANG2 when (6)+(7) is
            ' nonzero, WANG3 otherwise. Example: one stem and gintBaziZhi(6) = 1 gives 11 from the
            ' stems and 11 from the branch term below, so 22.
            If (gintBaziZhi(6) + gintBaziZhi(7)) = 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG3 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG2 * (gintBaziZhi(6) + gintBaziZhi(7)) + WANG5 * (gintBaziZhi(3) + gintBaziZhi(8) + gintBaziZhi(11))
            '水得分
            If (gintBaziZhi(6) + gintBaziZhi(7) + gintBaziZhi(8) + gintBaziZhi(11)) <> 0 Then
                gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG3 * (gintBaziGan(5) + gintBaziGan(6))
            End If
            If (gintBaziZhi(5) + gintBaziZhi(2)) <> 0 And (gintBaziZhi(6) + gintBaziZhi(7) + gintBaziZhi(8) + gintBaziZhi(11)) = 0 Then
                gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG4 * (gintBaziGan(5) + gintBaziGan(6))
            End If
            If gintBaziZhi(3) <> 0 And (gintBaziZhi(6) + gintBaziZhi(7) + gintBaziZhi(8) + gintBaziZhi(11)) = 0 And (gintBaziZhi(5) + gintBaziZhi(2)) = 0 Then
                gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG5 * (gintBaziGan(5) + gintBaziGan(6))
            End If
            ' This fallback sums all seven counts the three tests above look at: (6), (7), (8),
            ' (11), then (5), (2), then (3) alone. So it fires only when none of them matched.
            ' Example: two stems and none of those counts gives 3 * 2 = 6.
            If (gintBaziZhi(6) + gintBaziZhi(7) + gintBaziZhi(3) + gintBaziZhi(2) + gintBaziZhi(11) + gintBaziZhi(5) + gintBaziZhi(8)) = 0 Then
                gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG6 * (gintBaziGan(5) + gintBaziGan(6))
            End If
            ' gintBaziZhi(9) is counted here at WANG6, in slot 1 at WANG3 and in slot 3 at WANG5.
            ' One branch count can therefore raise several elements at different weights.
            gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG3 * (gintBaziZhi(8) + gintBaziZhi(11)) + WANG4 * (gintBaziZhi(5) + gintBaziZhi(2) + gintBaziZhi(6) + gintBaziZhi(7)) + WANG6 * (gintBaziZhi(3) + gintBaziZhi(9))
            ''''合会三合六合会加分
            If Idzhshe(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 10
            ' In this month slots 2 and 4 take the larger bonuses (15, 16, 7) and slots 1 and 3
            ' take the smaller ones (10, 11, 5).
            If Idzhshe(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 10
            If Idzhshe(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 15
            If Idzhshe(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 15
            If Idzhshui(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 11
            If Idzhshui(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 11
            If Idzhshui(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 16
            If Idzhshui(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 16
            If Iwzhbh(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 5
            If Iwzhbh(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 5
            If Iwzhbh(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 7
            If Iwzhbh(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 7
            '''''地支合化
            If Dzhh(0) = True Then gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + 2
            ' Dzhh(0), just above, adds to slot 5. Index 1 adds to slot 1, 2 to slot 3, 3 to slot
            ' 2 and 4 to slot 4. Each month block sets its own amount of 2 or 4 per index.
            If Dzhh(1) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 2
            If Dzhh(2) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 2
            If Dzhh(3) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 4
            If Dzhh(4) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 4

        End If

        ' No slot takes WANG1 in this month. Slot 5 takes WANG2, with no condition, on its stems
        ' and on gintBaziZhi(8), (11), (5) and (2). Slots 2 and 4 take the larger flag bonuses.
        If BaZi(4) = "辰" Then
            ' Slot 1 has three tiers here: WANG3, then WANG4, then WANG5 when (9), (10), (2) and
            ' (11) are all zero. Unlike the 寅/卯 chain, there is no (5)+(8) tier and no WANG6.
            If (gintBaziZhi(9) + gintBaziZhi(10)) <> 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG3 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            If (gintBaziZhi(2) + gintBaziZhi(11)) <> 0 And (gintBaziZhi(9) + gintBaziZhi(10)) = 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG4 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            If (gintBaziZhi(9) + gintBaziZhi(10) + gintBaziZhi(2) + gintBaziZhi(11)) = 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG5 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            '木得分
            gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG3 * (gintBaziZhi(9) + gintBaziZhi(10)) + WANG5 * (gintBaziZhi(2) + gintBaziZhi(11)) + WANG6 * gintBaziZhi(6)
            '火得分
            If (gintBaziZhi(3) + gintBaziZhi(4)) <> 0 Then
                ' Both halves of this pair repeat the WANG5 branch term, so that term is added
                ' exactly once. The gintBaziZhi(3) + gintBaziZhi(4) term is left out of the second
                ' half only because its count is zero there.
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG2 * (gintBaziGan(1) + gintBaziGan(2)) + WANG2 * (gintBaziZhi(3) + gintBaziZhi(4)) + WANG5 * (gintBaziZhi(5) + gintBaziZhi(8) + gintBaziZhi(12))
            End If
            ' Example: two stems with gintBaziZhi(3) = 1 and gintBaziZhi(5) = 1 take the first
            ' half, giving 11 * 2 + 11 * 1 + 4 * 1 = 37. With gintBaziZhi(3) = 0, the second half
            ' gives 8 * 2 + 4 = 20.
            If (gintBaziZhi(3) + gintBaziZhi(4)) = 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG3 * (gintBaziGan(1) + gintBaziGan(2)) + WANG5 * (gintBaziZhi(5) + gintBaziZhi(8) + gintBaziZhi(12))
            End If
            '土得分
            If (gintBaziZhi(1) + gintBaziZhi(12)) <> 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG2 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            If (gintBaziZhi(9) + gintBaziZhi(10)) <> 0 And (gintBaziZhi(1) + gintBaziZhi(12)) = 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG3 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            ' Fallback of slot 3's three-tier chain: WANG2 on (1)+(12), WANG3 on (9)+(10), and
            ' WANG5 here when all four counts are zero. The (5)+(2) tier used by other blocks is
            ' absent.
            If (gintBaziZhi(9) + gintBaziZhi(10) + gintBaziZhi(1) + gintBaziZhi(12)) = 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG5 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG3 * (gintBaziZhi(1) + gintBaziZhi(12)) + WANG5 * (gintBaziZhi(2) + gintBaziZhi(5) + gintBaziZhi(9))
            '金得分
            If (gintBaziZhi(6) + gintBaziZhi(7)) <> 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG2 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            If (gintBaziZhi(3) + gintBaziZhi(4)) <> 0 And (gintBaziZhi(6) + gintBaziZhi(7)) = 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG3 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            If (gintBaziZhi(8) + gintBaziZhi(11)) <> 0 And (gintBaziZhi(6) + gintBaziZhi(7)) = 0 And (gintBaziZhi(3) + gintBaziZhi(4)) = 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG4 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            ' Slot 4 has four tiers here: WANG2 on (6)+(7), WANG3 on (3)+(4), WANG4 on (8)+(11),
            ' and WANG5 when all six are zero. The fallback weight is WANG5, not WANG6.
            If (gintBaziZhi(6) + gintBaziZhi(7) + gintBaziZhi(8) + gintBaziZhi(11) + gintBaziZhi(3) + gintBaziZhi(4)) = 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG5 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG2 * (gintBaziZhi(6) + gintBaziZhi(7)) + WANG5 * (gintBaziZhi(3) + gintBaziZhi(8) + gintBaziZhi(11))
            '水得分
            gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG2 * (gintBaziGan(5) + gintBaziGan(6)) + WANG2 * (gintBaziZhi(8) + gintBaziZhi(11) + gintBaziZhi(5) + gintBaziZhi(2)) + WANG5 * (gintBaziZhi(6) + gintBaziZhi(7)) + WANG6 * (gintBaziZhi(3) + gintBaziZhi(9))
            ' In every month the flag index maps to the same slot: 0 to slot 1, 1 to slot 3, 2 to
            ' slot 2, 3 to slot 4. Slot 5 gets none of these bonuses. Idzhshui always adds one
            ' more than Idzhshe. Iwzhbh gives 7 where Idzhshe gives 15 and 5 where it gives 10.
            ' The flags are tested independently, so one slot can collect all three.
            If Idzhshe(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 10
            If Idzhshe(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 10
            If Idzhshe(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 15
            If Idzhshe(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 15
            If Idzhshui(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 11
            If Idzhshui(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 11
            If Idzhshui(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 16
            If Idzhshui(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 16
            If Iwzhbh(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 5
            If Iwzhbh(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 5
            If Iwzhbh(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 7
            If Iwzhbh(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 7

            '''''地支合化
            If Dzhh(0) = True Then gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + 4
            ' In this block Dzhh indices 0, 3 and 4 add 4, and indices 1 and 2 add 2.
            If Dzhh(1) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 2
            If Dzhh(2) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 2
            If Dzhh(3) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 4
            If Dzhh(4) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 4

        End If

        ' Slot 4 takes WANG1, with no condition, on its stems and on gintBaziZhi(6) +
        ' gintBaziZhi(7). Slot 5's stems take WANG1 only when gintBaziZhi(8) + gintBaziZhi(11) is
        ' nonzero, otherwise WANG2. Only slot 4 takes the larger flag bonuses.
        If BaZi(4) = "巳" Or BaZi(4) = "午" Then
            ' Slot 1's chain matches the 寅/卯 block. Its branch term (WANG3 on (9)+(10), WANG5 on
            ' (2)+(11), WANG6 on (6)) is the same in every block except 申/酉, which weighs the
            ' first pair at WANG1.
            If (gintBaziZhi(9) + gintBaziZhi(10)) <> 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG3 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            If (gintBaziZhi(2) + gintBaziZhi(11)) <> 0 And (gintBaziZhi(9) + gintBaziZhi(10)) = 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG4 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            If (gintBaziZhi(5) + gintBaziZhi(8)) <> 0 And (gintBaziZhi(9) + gintBaziZhi(10)) = 0 And (gintBaziZhi(2) + gintBaziZhi(11)) = 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG5 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            If (gintBaziZhi(9) + gintBaziZhi(10) + gintBaziZhi(2) + gintBaziZhi(11) + gintBaziZhi(5) + gintBaziZhi(8)) = 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG6 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            '木得分
            gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG3 * (gintBaziZhi(9) + gintBaziZhi(10)) + WANG5 * (gintBaziZhi(2) + gintBaziZhi(11)) + WANG6 * gintBaziZhi(6)
            '火得分
            If (gintBaziZhi(3) + gintBaziZhi(4)) <> 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG2 * (gintBaziGan(1) + gintBaziGan(2))
            End If
            If (gintBaziZhi(1) + gintBaziZhi(12)) <> 0 And (gintBaziZhi(3) + gintBaziZhi(4)) = 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG3 * (gintBaziGan(1) + gintBaziGan(2))
            End If
            ' Reached only when (3)+(4) and (1)+(12) are both zero. Slot 2's chain has no WANG4
            ' tier in this block, so its weights run WANG2, WANG3, WANG5, WANG6.
            If (gintBaziZhi(5) + gintBaziZhi(8) + gintBaziZhi(2)) <> 0 And (gintBaziZhi(3) + gintBaziZhi(4)) = 0 And (gintBaziZhi(1) + gintBaziZhi(12)) = 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG5 * (gintBaziGan(1) + gintBaziGan(2))
            End If
            If (gintBaziZhi(3) + gintBaziZhi(4) + gintBaziZhi(1) + gintBaziZhi(12) + gintBaziZhi(5) + gintBaziZhi(8) + gintBaziZhi(2)) = 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG6 * (gintBaziGan(1) + gintBaziGan(2))
            End If
            ' (3)+(4) takes WANG3 here, against WANG1 in the 寅/卯 block and WANG2 in the 辰 block.
            gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG3 * (gintBaziZhi(3) + gintBaziZhi(4)) + WANG5 * (gintBaziZhi(5) + gintBaziZhi(8) + gintBaziZhi(12))
            '土得分
            If (gintBaziZhi(1) + gintBaziZhi(12)) <> 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG3 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            If (gintBaziZhi(9) + gintBaziZhi(10)) <> 0 And (gintBaziZhi(1) + gintBaziZhi(12)) = 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG4 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            If (gintBaziZhi(5) + gintBaziZhi(2)) <> 0 And (gintBaziZhi(1) + gintBaziZhi(12)) = 0 And (gintBaziZhi(9) + gintBaziZhi(10)) = 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG5 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            ' Slot 3's full chain is WANG3, WANG4, WANG5 and WANG6 over (1)+(12), (9)+(10) and
            ' (5)+(2), with this test as the fallback. The 未 and 戌 blocks use the same chain.
            If (gintBaziZhi(9) + gintBaziZhi(10) + gintBaziZhi(1) + gintBaziZhi(12) + gintBaziZhi(5) + gintBaziZhi(2)) = 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG6 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            ' WANG4 on gintBaziZhi(1) + gintBaziZhi(12) is the lowest weight any block gives this
            ' pair. The other blocks use WANG3, WANG2 or WANG1.
            gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG4 * (gintBaziZhi(1) + gintBaziZhi(12)) + WANG5 * (gintBaziZhi(2) + gintBaziZhi(5) + gintBaziZhi(9))
            '金得分
            gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG1 * (gintBaziGan(3) + gintBaziGan(4) + gintBaziZhi(6) + gintBaziZhi(7)) + WANG5 * (gintBaziZhi(3) + gintBaziZhi(8) + gintBaziZhi(11))
            '水得分
            If (gintBaziZhi(8) + gintBaziZhi(11)) <> 0 Then
                gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG1 * (gintBaziGan(5) + gintBaziGan(6))
            End If
            If (gintBaziZhi(8) + gintBaziZhi(11)) = 0 Then
                gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG2 * (gintBaziGan(5) + gintBaziGan(6))
            End If
            ' Example: one stem in gintBaziGan(5)+(6) with gintBaziZhi(8) = 1 takes 14 from the
            ' stem tier and 14 here, so 28. With (8)+(11) zero and gintBaziZhi(2) = 1, it is 11 +
            ' 11 = 22.
            gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG1 * (gintBaziZhi(8) + gintBaziZhi(11)) + WANG2 * (gintBaziZhi(5) + gintBaziZhi(2)) + WANG5 * (gintBaziZhi(6) + gintBaziZhi(7)) + WANG6 * (gintBaziZhi(3) + gintBaziZhi(9))
            If Idzhshe(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 10
            If Idzhshe(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 10
            If Idzhshe(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 10
            If Idzhshe(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 15
            If Idzhshui(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 11
            If Idzhshui(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 11
            If Idzhshui(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 11
            If Idzhshui(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 16
            If Iwzhbh(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 5
            If Iwzhbh(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 5
            If Iwzhbh(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 5
            If Iwzhbh(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 7

            '''''地支合化
            If Dzhh(0) = True Then gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + 4
            ' Dzhh in this block: indices 0 and 4 add 4, and indices 1, 2 and 3 add 2. The 未 block
            ' uses the same amounts.
            If Dzhh(1) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 2
            If Dzhh(2) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 2
            If Dzhh(3) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 2
            If Dzhh(4) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 4
        End If

        ' Slot 5's stems take WANG1 with no condition. Slot 1's stems reach WANG2 when
        ' gintBaziZhi(9) + gintBaziZhi(10) is nonzero. Only slot 4 takes the larger flag bonuses.
        If BaZi(4) = "未" Then
            ' Slot 1's tiers skip WANG3 here: WANG2 when (9)+(10) is nonzero, WANG4 for (2)+(11),
            ' otherwise WANG5. Example: one stem with gintBaziZhi(9) = 1 gives 11, plus 8 from the
            ' branch term, so 19.
            If (gintBaziZhi(9) + gintBaziZhi(10)) <> 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG2 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            If (gintBaziZhi(2) + gintBaziZhi(11)) <> 0 And (gintBaziZhi(9) + gintBaziZhi(10)) = 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG4 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            If (gintBaziZhi(9) + gintBaziZhi(10) + gintBaziZhi(2) + gintBaziZhi(11)) = 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG5 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            '木得分
            gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG3 * (gintBaziZhi(9) + gintBaziZhi(10)) + WANG5 * (gintBaziZhi(2) + gintBaziZhi(11)) + WANG6 * gintBaziZhi(6)
            '火得分
            If (gintBaziZhi(3) + gintBaziZhi(4)) <> 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG3 * (gintBaziGan(1) + gintBaziGan(2)) + WANG3 * (gintBaziZhi(3) + gintBaziZhi(4)) + WANG5 * (gintBaziZhi(5) + gintBaziZhi(8) + gintBaziZhi(12))
            End If
            ' As in the 辰 block, each half carries the WANG5 branch term once. The nonzero half
            ' weighs stems and (3)+(4) at WANG3, while this half drops the stems to WANG5.
            ' Example: two stems with no (3), (4), (5), (8) or (12) gives 4 * 2 = 8.
            If (gintBaziZhi(3) + gintBaziZhi(4)) = 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG5 * (gintBaziGan(1) + gintBaziGan(2)) + WANG5 * (gintBaziZhi(5) + gintBaziZhi(8) + gintBaziZhi(12))
            End If
            '土得分
            If (gintBaziZhi(1) + gintBaziZhi(12)) <> 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG3 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            If (gintBaziZhi(10) + gintBaziZhi(9)) <> 0 And (gintBaziZhi(1) + gintBaziZhi(12)) = 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG4 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            If (gintBaziZhi(2) + gintBaziZhi(5)) <> 0 And (gintBaziZhi(10) + gintBaziZhi(9)) = 0 And (gintBaziZhi(1) + gintBaziZhi(12)) = 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG5 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            If (gintBaziZhi(9) + gintBaziZhi(10) + gintBaziZhi(1) + gintBaziZhi(12) + gintBaziZhi(2) + gintBaziZhi(5)) = 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG6 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG3 * (gintBaziZhi(1) + gintBaziZhi(12)) + WANG5 * (gintBaziZhi(2) + gintBaziZhi(5) + gintBaziZhi(9))
            '金得分
            If (gintBaziZhi(6) + gintBaziZhi(7)) <> 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG2 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            If (gintBaziZhi(3) + gintBaziZhi(4)) <> 0 And (gintBaziZhi(6) + gintBaziZhi(7)) = 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG3 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            ' Fallback of slot 4's three tiers: WANG2 on (6)+(7), WANG3 on (3)+(4), and WANG4 here
            ' when all four are zero. The 戌 block repeats this chain.
            If (gintBaziZhi(6) + gintBaziZhi(7) + gintBaziZhi(3) + gintBaziZhi(4)) = 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG4 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG2 * (gintBaziZhi(6) + gintBaziZhi(7)) + WANG5 * (gintBaziZhi(3) + gintBaziZhi(8) + gintBaziZhi(11))
            '水得分
            gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG1 * (gintBaziGan(5) + gintBaziGan(6)) + WANG2 * (gintBaziZhi(8) + gintBaziZhi(11)) + WANG3 * (gintBaziZhi(5) + gintBaziZhi(2)) + WANG5 * (gintBaziZhi(6) + gintBaziZhi(7)) + WANG6 * (gintBaziZhi(3) + gintBaziZhi(9))
            If Idzhshe(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 10
            If Idzhshe(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 10
            If Idzhshe(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 10
            If Idzhshe(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 15
            If Idzhshui(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 11
            If Idzhshui(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 11
            If Idzhshui(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 11
            If Idzhshui(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 16
            If Iwzhbh(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 5
            If Iwzhbh(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 5
            If Iwzhbh(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 5
            If Iwzhbh(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 7
            '''''地支合化
            If Dzhh(0) = True Then gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + 4
            If Dzhh(1) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 2
            If Dzhh(2) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 2
            If Dzhh(3) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 2
            If Dzhh(4) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 4

        End If

        ' Slot 1 has no weight chain in this month. Its stems and gintBaziZhi(9) + gintBaziZhi(10)
        ' all take WANG1. Slot 3's stems take WANG1 when gintBaziZhi(1) + gintBaziZhi(12) is
        ' nonzero, otherwise WANG2. Slots 1 and 3 take the larger flag bonuses.
        If BaZi(4) = "申" Or BaZi(4) = "酉" Then
            '木得分
            gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG1 * (gintBaziGan(7) + gintBaziGan(8) + gintBaziZhi(9) + gintBaziZhi(10)) + WANG5 * (gintBaziZhi(2) + gintBaziZhi(11)) + WANG6 * gintBaziZhi(6)
            '火得分
            If (gintBaziZhi(3) + gintBaziZhi(4)) <> 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG3 * (gintBaziGan(1) + gintBaziGan(2))
            End If
            If (gintBaziZhi(1) + gintBaziZhi(12)) <> 0 And (gintBaziZhi(3) + gintBaziZhi(4)) = 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG4 * (gintBaziGan(1) + gintBaziGan(2))
            End If
            If (gintBaziZhi(5) + gintBaziZhi(8)) <> 0 And (gintBaziZhi(3) + gintBaziZhi(4)) = 0 And (gintBaziZhi(1) + gintBaziZhi(12)) = 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG5 * (gintBaziGan(1) + gintBaziGan(2))
            End If
            ' The three zero conditions are written separately, but with non-negative counts they
            ' mean the same as one zero sum. Slot 2's chain is WANG3, WANG4, WANG5, WANG6 over
            ' (3)+(4), (1)+(12), (5)+(8). The 戌 block uses the same chain.
            If (gintBaziZhi(5) + gintBaziZhi(8)) = 0 And (gintBaziZhi(3) + gintBaziZhi(4)) = 0 And (gintBaziZhi(1) + gintBaziZhi(12)) = 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG6 * (gintBaziGan(1) + gintBaziGan(2))
            End If
            ' (3)+(4) takes WANG4 here. The 戌 block has the same slot 2 chain but weighs this pair
            ' at WANG3.
            gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG4 * (gintBaziZhi(3) + gintBaziZhi(4)) + WANG5 * (gintBaziZhi(5) + gintBaziZhi(8) + gintBaziZhi(12))
            '土得分
            If (gintBaziZhi(1) + gintBaziZhi(12)) <> 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG1 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            If (gintBaziZhi(1) + gintBaziZhi(12)) = 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG2 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            ' Example: one stem in gintBaziGan(9)+(10) and gintBaziZhi(12) = 1 gives 14 from the
            ' stem tier and 14 here, so 28. gintBaziZhi(12) also adds 4 to slot 2 through its
            ' WANG5 term.
            gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG1 * (gintBaziZhi(1) + gintBaziZhi(12)) + WANG5 * (gintBaziZhi(2) + gintBaziZhi(5) + gintBaziZhi(9))
            '金得分
            If (gintBaziZhi(6) + gintBaziZhi(7)) <> 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG3 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            If (gintBaziZhi(3) + gintBaziZhi(4)) <> 0 And (gintBaziZhi(6) + gintBaziZhi(7)) = 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG4 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            If (gintBaziZhi(8) + gintBaziZhi(11)) <> 0 And (gintBaziZhi(6) + gintBaziZhi(7)) = 0 And (gintBaziZhi(3) + gintBaziZhi(4)) = 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG5 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            ' Slot 4's chain is WANG3, WANG4, WANG5, WANG6 over (6)+(7), (3)+(4), (8)+(11), with
            ' this as the fallback. The 亥/子 block uses the same chain and the same branch term.
            If (gintBaziZhi(8) + gintBaziZhi(11)) = 0 And (gintBaziZhi(6) + gintBaziZhi(7)) = 0 And (gintBaziZhi(3) + gintBaziZhi(4)) = 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG6 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG3 * (gintBaziZhi(6) + gintBaziZhi(7)) + WANG5 * (gintBaziZhi(3) + gintBaziZhi(8) + gintBaziZhi(11))
            '水得分
            If (gintBaziZhi(6) + gintBaziZhi(7) + gintBaziZhi(8) + gintBaziZhi(11)) <> 0 Then
                gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG3 * (gintBaziGan(5) + gintBaziGan(6))
            End If
            If (gintBaziZhi(5) + gintBaziZhi(2)) <> 0 And (gintBaziZhi(6) + gintBaziZhi(7) + gintBaziZhi(8) + gintBaziZhi(11)) = 0 Then
                gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG4 * (gintBaziGan(5) + gintBaziGan(6))
            End If
            ' Slot 5 has three tiers here. It takes WANG3 when any of (6), (7), (8), (11) is
            ' nonzero and WANG4 for (5)+(2). It takes WANG6 here when all six counts are zero.
            ' There is no WANG5 tier.
            If (gintBaziZhi(6) + gintBaziZhi(7) + gintBaziZhi(2) + gintBaziZhi(11) + gintBaziZhi(5) + gintBaziZhi(8)) = 0 Then
                gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG6 * (gintBaziGan(5) + gintBaziGan(6))
            End If
            gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG3 * (gintBaziZhi(8) + gintBaziZhi(11) + gintBaziZhi(5) + gintBaziZhi(2)) + WANG5 * (gintBaziZhi(6) + gintBaziZhi(7)) + WANG6 * (gintBaziZhi(3) + gintBaziZhi(9))
            ''''合会三合六合会加分
            If Idzhshe(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 15
            If Idzhshe(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 15
            If Idzhshe(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 10
            If Idzhshe(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 10
            If Idzhshui(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 16
            If Idzhshui(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 16
            If Idzhshui(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 11
            If Idzhshui(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 11
            If Iwzhbh(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 7
            If Iwzhbh(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 7
            If Iwzhbh(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 5
            If Iwzhbh(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 5
            '''''地支合化
            If Dzhh(0) = True Then gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + 2
            ' Dzhh in this block: indices 1 and 2 add 4, and indices 0, 3 and 4 add 2.
            If Dzhh(1) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 4
            If Dzhh(2) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 4
            If Dzhh(3) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 2
            If Dzhh(4) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 2
        End If

        ' Slot 5's stems take WANG1 with no condition. Only slot 1 takes the larger flag bonuses.
        If BaZi(4) = "戌" Then
            ' The two tests are complementary, so slot 1's stems take WANG3 when (9)+(10) is
            ' nonzero and WANG4 otherwise. The 丑 block does the same.
            If (gintBaziZhi(9) + gintBaziZhi(10)) <> 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG3 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            If (gintBaziZhi(9) + gintBaziZhi(10)) = 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG4 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG3 * (gintBaziZhi(9) + gintBaziZhi(10)) + WANG5 * (gintBaziZhi(2) + gintBaziZhi(11)) + WANG6 * gintBaziZhi(6)
            '火得分
            If (gintBaziZhi(3) + gintBaziZhi(4)) <> 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG3 * (gintBaziGan(1) + gintBaziGan(2))
            End If
            If (gintBaziZhi(1) + gintBaziZhi(12)) <> 0 And (gintBaziZhi(3) + gintBaziZhi(4)) = 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG4 * (gintBaziGan(1) + gintBaziGan(2))
            End If
            If (gintBaziZhi(5) + gintBaziZhi(8)) <> 0 And (gintBaziZhi(3) + gintBaziZhi(4)) = 0 And (gintBaziZhi(1) + gintBaziZhi(12)) = 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG5 * (gintBaziGan(1) + gintBaziGan(2))
            End If
            ' Fallback of the same four-tier slot 2 chain as the 申/酉 block. Only the branch term
            ' below differs, weighing (3)+(4) at WANG3 instead of WANG4.
            If (gintBaziZhi(5) + gintBaziZhi(8)) = 0 And (gintBaziZhi(3) + gintBaziZhi(4)) = 0 And (gintBaziZhi(1) + gintBaziZhi(12)) = 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG6 * (gintBaziGan(1) + gintBaziGan(2))
            End If
            gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG3 * (gintBaziZhi(3) + gintBaziZhi(4)) + WANG5 * (gintBaziZhi(5) + gintBaziZhi(8) + gintBaziZhi(12))
            '土得分
            If (gintBaziZhi(1) + gintBaziZhi(12)) <> 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG3 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            If (gintBaziZhi(10) + gintBaziZhi(9)) <> 0 And (gintBaziZhi(1) + gintBaziZhi(12)) = 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG4 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            If (gintBaziZhi(2) + gintBaziZhi(5)) <> 0 And (gintBaziZhi(10) + gintBaziZhi(9)) = 0 And (gintBaziZhi(1) + gintBaziZhi(12)) = 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG5 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            If (gintBaziZhi(9) + gintBaziZhi(10) + gintBaziZhi(1) + gintBaziZhi(12) + gintBaziZhi(2) + gintBaziZhi(5)) = 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG6 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG3 * (gintBaziZhi(1) + gintBaziZhi(12)) + WANG5 * (gintBaziZhi(2) + gintBaziZhi(5) + gintBaziZhi(9))
            '金得分
            If (gintBaziZhi(6) + gintBaziZhi(7)) <> 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG2 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            If (gintBaziZhi(3) + gintBaziZhi(4)) <> 0 And (gintBaziZhi(6) + gintBaziZhi(7)) = 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG3 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            If (gintBaziZhi(6) + gintBaziZhi(7) + gintBaziZhi(3) + gintBaziZhi(4)) = 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG4 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG2 * (gintBaziZhi(6) + gintBaziZhi(7)) + WANG5 * (gintBaziZhi(3) + gintBaziZhi(8) + gintBaziZhi(11))
            '水得分
            gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG1 * (gintBaziGan(5) + gintBaziGan(6)) + WANG2 * (gintBaziZhi(8) + gintBaziZhi(11)) + WANG2 * (gintBaziZhi(5) + gintBaziZhi(2)) + WANG5 * (gintBaziZhi(6) + gintBaziZhi(7)) + WANG6 * (gintBaziZhi(3) + gintBaziZhi(9))
            If Idzhshe(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 15
            If Idzhshe(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 10
            If Idzhshe(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 10
            If Idzhshe(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 10
            If Idzhshui(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 16
            If Idzhshui(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 11
            If Idzhshui(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 11
            If Idzhshui(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 11
            If Iwzhbh(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 7
            If Iwzhbh(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 5
            If Iwzhbh(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 5
            If Iwzhbh(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 5
            '''''地支合化
            If Dzhh(0) = True Then gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + 4
            ' Dzhh in this block: indices 0 and 1 add 4, and indices 2, 3 and 4 add 2.
            If Dzhh(1) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 4
            If Dzhh(2) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 2
            If Dzhh(3) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 2
            If Dzhh(4) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 2
        End If

        ' Slot 3's stems and gintBaziZhi(1) + gintBaziZhi(12) take WANG1 with no condition. Slot
        ' 2's stems take WANG1 when gintBaziZhi(3) + gintBaziZhi(4) is nonzero, otherwise WANG2.
        ' Slots 2 and 3 take the larger flag bonuses.
        If BaZi(4) = "亥" Or BaZi(4) = "子" Then
            ' Slot 1's chain matches the 寅/卯 and 巳/午 chains. Here the fallback writes its three
            ' zero conditions separately instead of as one sum.
            If (gintBaziZhi(9) + gintBaziZhi(10)) <> 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG3 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            If (gintBaziZhi(2) + gintBaziZhi(11)) <> 0 And (gintBaziZhi(9) + gintBaziZhi(10)) = 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG4 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            If (gintBaziZhi(5) + gintBaziZhi(8)) <> 0 And (gintBaziZhi(9) + gintBaziZhi(10)) = 0 And (gintBaziZhi(2) + gintBaziZhi(11)) = 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG5 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            If (gintBaziZhi(5) + gintBaziZhi(8)) = 0 And (gintBaziZhi(9) + gintBaziZhi(10)) = 0 And (gintBaziZhi(2) + gintBaziZhi(11)) = 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG6 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            '木得分
            gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG3 * (gintBaziZhi(9) + gintBaziZhi(10)) + WANG5 * (gintBaziZhi(2) + gintBaziZhi(11)) + WANG6 * gintBaziZhi(6)
            '火得分
            If (gintBaziZhi(3) + gintBaziZhi(4)) <> 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG1 * (gintBaziGan(1) + gintBaziGan(2))
            End If
            If (gintBaziZhi(3) + gintBaziZhi(4)) = 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG2 * (gintBaziGan(1) + gintBaziGan(2))
            End If
            ' Example: one stem in gintBaziGan(1)+(2) with gintBaziZhi(4) = 1 gives 14 from the
            ' stem tier and 11 here, so 25. With (3)+(4) zero, the stem alone gives 11.
            gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG2 * (gintBaziZhi(3) + gintBaziZhi(4)) + WANG5 * (gintBaziZhi(5) + gintBaziZhi(8) + gintBaziZhi(12))
            '土得分
            gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG1 * (gintBaziZhi(1) + gintBaziZhi(12) + gintBaziGan(9) + gintBaziGan(10)) + WANG5 * (gintBaziZhi(2) + gintBaziZhi(5) + gintBaziZhi(9))
            '金得分
            If (gintBaziZhi(6) + gintBaziZhi(7)) <> 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG3 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            If (gintBaziZhi(3) + gintBaziZhi(4)) <> 0 And (gintBaziZhi(6) + gintBaziZhi(7)) = 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG4 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            If (gintBaziZhi(8) + gintBaziZhi(11)) <> 0 And (gintBaziZhi(6) + gintBaziZhi(7)) = 0 And (gintBaziZhi(3) + gintBaziZhi(4)) = 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG5 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            If (gintBaziZhi(8) + gintBaziZhi(11)) = 0 And (gintBaziZhi(6) + gintBaziZhi(7)) = 0 And (gintBaziZhi(3) + gintBaziZhi(4)) = 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG6 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG3 * (gintBaziZhi(6) + gintBaziZhi(7)) + WANG5 * (gintBaziZhi(3) + gintBaziZhi(8) + gintBaziZhi(11))
            '水得分
            If (gintBaziZhi(6) + gintBaziZhi(7)) <> 0 And (gintBaziZhi(8) + gintBaziZhi(11)) = 0 Then
                gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG4 * (gintBaziGan(5) + gintBaziGan(6))
            End If
            ' This test cannot overlap the one above, which needs (8)+(11) to be zero. Read by
            ' precedence, slot 5's stems take WANG3 on (8)+(11), WANG4 on (6)+(7), WANG5 on
            ' (5)+(2), and WANG6 otherwise.
            If (gintBaziZhi(8) + gintBaziZhi(11)) <> 0 Then
                gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG3 * (gintBaziGan(5) + gintBaziGan(6))
            End If
            If (gintBaziZhi(5) + gintBaziZhi(2)) <> 0 And (gintBaziZhi(6) + gintBaziZhi(7) + gintBaziZhi(8) + gintBaziZhi(11)) = 0 Then
                gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG5 * (gintBaziGan(5) + gintBaziGan(6))
            End If
            If (gintBaziZhi(6) + gintBaziZhi(7) + gintBaziZhi(2) + gintBaziZhi(11) + gintBaziZhi(5) + gintBaziZhi(8)) = 0 Then
                gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG6 * (gintBaziGan(5) + gintBaziGan(6))
            End If
            gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG3 * (gintBaziZhi(8) + gintBaziZhi(11) + gintBaziZhi(5) + gintBaziZhi(2)) + WANG5 * (gintBaziZhi(6) + gintBaziZhi(7)) + WANG6 * (gintBaziZhi(3) + gintBaziZhi(9))
            If Idzhshe(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 10
            If Idzhshe(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 15
            If Idzhshe(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 15
            If Idzhshe(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 10
            If Idzhshui(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 11
            If Idzhshui(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 16
            If Idzhshui(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 16
            If Idzhshui(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 11
            If Iwzhbh(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 5
            If Iwzhbh(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 7
            If Iwzhbh(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 7
            If Iwzhbh(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 5
            '''''地支合化
            If Dzhh(0) = True Then gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + 2
            ' Dzhh in this block: indices 2 and 3 add 4, and indices 0, 1 and 4 add 2.
            If Dzhh(1) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 2
            If Dzhh(2) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 4
            If Dzhh(3) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 4
            If Dzhh(4) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 2
        End If

        ' Slot 3's stems take WANG1 only when gintBaziZhi(1) + gintBaziZhi(12) is nonzero. Only
        ' slot 3 takes the larger flag bonuses.
        If BaZi(4) = "丑" Then
            If (gintBaziZhi(9) + gintBaziZhi(10)) <> 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG3 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            If (gintBaziZhi(9) + gintBaziZhi(10)) = 0 Then
                gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG4 * (gintBaziGan(7) + gintBaziGan(8))
            End If
            gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + WANG3 * (gintBaziZhi(9) + gintBaziZhi(10)) + WANG5 * (gintBaziZhi(2) + gintBaziZhi(11)) + WANG6 * gintBaziZhi(6)
            '火得分
            If (gintBaziZhi(3) + gintBaziZhi(4)) <> 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG3 * (gintBaziGan(1) + gintBaziGan(2))
            End If
            If (gintBaziZhi(1) + gintBaziZhi(12)) <> 0 And (gintBaziZhi(3) + gintBaziZhi(4)) = 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG4 * (gintBaziGan(1) + gintBaziGan(2))
            End If
            ' Complement of both tests above, so slot 2 has three tiers here: WANG3 on (3)+(4),
            ' WANG4 on (1)+(12), WANG5 when both are zero. (5)+(8) plays no part in the choice.
            If (gintBaziZhi(1) + gintBaziZhi(12)) = 0 And (gintBaziZhi(3) + gintBaziZhi(4)) = 0 Then
                gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG5 * (gintBaziGan(1) + gintBaziGan(2))
            End If
            gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + WANG3 * (gintBaziZhi(3) + gintBaziZhi(4)) + WANG5 * (gintBaziZhi(5) + gintBaziZhi(8) + gintBaziZhi(12))
            '土得分
            If (gintBaziZhi(1) + gintBaziZhi(12)) <> 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG1 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            If (gintBaziZhi(9) + gintBaziZhi(10)) <> 0 And (gintBaziZhi(1) + gintBaziZhi(12)) = 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG3 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            If (gintBaziZhi(9) + gintBaziZhi(10) + gintBaziZhi(1) + gintBaziZhi(12)) = 0 Then
                gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG4 * (gintBaziGan(9) + gintBaziGan(10))
            End If
            ' Example: one stem in gintBaziGan(9)+(10) with gintBaziZhi(1) = 1 gives 14 from the
            ' stem tier and 11 here, so 25. Without (1), (12), (9) and (10), the stem takes WANG4
            ' = 6.
            gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + WANG2 * (gintBaziZhi(1) + gintBaziZhi(12)) + WANG5 * (gintBaziZhi(2) + gintBaziZhi(5) + gintBaziZhi(9))
            '金得分
            If (gintBaziZhi(6) + gintBaziZhi(7)) <> 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG3 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            ' Same weight as the test above. Slot 4's stems take WANG3 when either (6)+(7) or
            ' (3)+(4) is nonzero, WANG4 when only (8)+(11) is, and WANG6 otherwise.
            If (gintBaziZhi(3) + gintBaziZhi(4)) <> 0 And (gintBaziZhi(6) + gintBaziZhi(7)) = 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG3 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            If (gintBaziZhi(8) + gintBaziZhi(11)) <> 0 And (gintBaziZhi(6) + gintBaziZhi(7)) = 0 And (gintBaziZhi(3) + gintBaziZhi(4)) = 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG4 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            If (gintBaziZhi(6) + gintBaziZhi(7) + gintBaziZhi(8) + gintBaziZhi(11) + gintBaziZhi(3) + gintBaziZhi(4)) = 0 Then
                gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG6 * (gintBaziGan(3) + gintBaziGan(4))
            End If
            gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + WANG3 * (gintBaziZhi(6) + gintBaziZhi(7)) + WANG5 * (gintBaziZhi(3) + gintBaziZhi(8) + gintBaziZhi(11))
            '水得分
            If (gintBaziZhi(8) + gintBaziZhi(11)) <> 0 Then
                gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG2 * (gintBaziGan(5) + gintBaziGan(6))
            End If
            If (gintBaziZhi(6) + gintBaziZhi(7)) <> 0 And (gintBaziZhi(8) + gintBaziZhi(11)) = 0 Then
                gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG3 * (gintBaziGan(5) + gintBaziGan(6))
            End If
            ' This and the test above both use WANG3 and together cover every case where (8)+(11)
            ' is zero. So the stems take WANG2 when that pair is nonzero and WANG3 otherwise.
            If (gintBaziZhi(6) + gintBaziZhi(7)) = 0 And (gintBaziZhi(8) + gintBaziZhi(11)) = 0 Then
                gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG3 * (gintBaziGan(5) + gintBaziGan(6))
            End If
            gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + WANG2 * (gintBaziZhi(8) + gintBaziZhi(11) + gintBaziZhi(5) + gintBaziZhi(2)) + WANG5 * (gintBaziZhi(6) + gintBaziZhi(7)) + WANG6 * (gintBaziZhi(3) + gintBaziZhi(9))
            If Idzhshe(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 10
            If Idzhshe(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 15
            If Idzhshe(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 10
            If Idzhshe(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 10
            If Idzhshui(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 11
            If Idzhshui(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 16
            If Idzhshui(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 11
            If Idzhshui(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 11
            If Iwzhbh(0) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 5
            If Iwzhbh(1) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 7
            If Iwzhbh(2) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 5
            If Iwzhbh(3) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 5
            '''''地支合化
            If Dzhh(0) = True Then gBaziWuxingDefen(5) = gBaziWuxingDefen(5) + 4
            ' Dzhh in this block: indices 0 and 2 add 4, and indices 1, 3 and 4 add 2.
            If Dzhh(1) = True Then gBaziWuxingDefen(1) = gBaziWuxingDefen(1) + 2
            If Dzhh(2) = True Then gBaziWuxingDefen(3) = gBaziWuxingDefen(3) + 4
            If Dzhh(3) = True Then gBaziWuxingDefen(2) = gBaziWuxingDefen(2) + 2
            If Dzhh(4) = True Then gBaziWuxingDefen(4) = gBaziWuxingDefen(4) + 2
        End If
    End Sub


    ''' <summary>
    ''' Reads the element scores directly rather than gBaziShishenDefen, together with WSpoint and
    ''' the element of BaZi(5). It overwrites gBaziZongheDefen and appends one report to
    ''' gstrBaziWXDF. A repeat call with the same inputs gives the same score but a longer text.
    ''' </summary>
    Public Sub funcAddDeFen()
        Dim shengshen As String = ""
        Dim xiaoshen As String = ""
        Dim f1 As Short, f2 As Short
        ' f1 (同类) is the day master's own slot plus the slot that produces it. f2 (异类) is the
        ' other three slots. This is the same split as gBaziShishenDefen slots 1 and 2 against
        ' slots 3, 4 and 5. If the element matches none of the five tests, f1 and f2 stay 0 and
        ' both strings stay empty.
        If StrTianganWuXing(BaZi(5)) = "金" Then
            ' Example with 金=40, 土=25, 木=30, 水=12, 火=8: f1 = 65 and f2 = 50, so the report shows a
            ' difference of 15.
            f1 = gBaziWuxingDefen(1) + gBaziWuxingDefen(5)
            f2 = gBaziWuxingDefen(2) + gBaziWuxingDefen(3) + gBaziWuxingDefen(4)
            shengshen = "金：" & gBaziWuxingDefen(1) & "  土：" & gBaziWuxingDefen(5) & Space(12)
            ' shengshen always names the day master's own element first. xiaoshen lists the three
            ' other-kind elements in element-slot order, 1 to 5, so its labels vary between
            ' branches.
            xiaoshen = "木：" & gBaziWuxingDefen(2) & "  水：" & gBaziWuxingDefen(3) & "  火：" & gBaziWuxingDefen(4)
        End If
        ' For 木, f1 adds 水. For 水 it adds 金, for 火 木, and for 土 火. In each case the second term is
        ' the element that gBaziShishenDefen puts in its slot 2.
        If StrTianganWuXing(BaZi(5)) = "木" Then
            f1 = gBaziWuxingDefen(2) + gBaziWuxingDefen(3)
            f2 = gBaziWuxingDefen(1) + gBaziWuxingDefen(4) + gBaziWuxingDefen(5)
            shengshen = "木：" & gBaziWuxingDefen(2) & "  水：" & gBaziWuxingDefen(3) & Space(12)
            xiaoshen = "金：" & gBaziWuxingDefen(1) & "  火：" & gBaziWuxingDefen(4) & "  土：" & gBaziWuxingDefen(5)
        End If
        If StrTianganWuXing(BaZi(5)) = "水" Then
            f1 = gBaziWuxingDefen(3) + gBaziWuxingDefen(1)
            f2 = gBaziWuxingDefen(2) + gBaziWuxingDefen(4) + gBaziWuxingDefen(5)
            shengshen = "水：" & gBaziWuxingDefen(3) & "  金：" & gBaziWuxingDefen(1) & Space(12)
            xiaoshen = "木：" & gBaziWuxingDefen(2) & "  火：" & gBaziWuxingDefen(4) & "  土：" & gBaziWuxingDefen(5)
        End If
        If StrTianganWuXing(BaZi(5)) = "火" Then
            f1 = gBaziWuxingDefen(4) + gBaziWuxingDefen(2)
            f2 = gBaziWuxingDefen(1) + gBaziWuxingDefen(3) + gBaziWuxingDefen(5)
            shengshen = "火：" & gBaziWuxingDefen(4) & "  木：" & gBaziWuxingDefen(2) & Space(12)
            xiaoshen = "金：" & gBaziWuxingDefen(1) & "  水：" & gBaziWuxingDefen(3) & "  土：" & gBaziWuxingDefen(5)
        End If
        If StrTianganWuXing(BaZi(5)) = "土" Then
            f1 = gBaziWuxingDefen(5) + gBaziWuxingDefen(4)
            f2 = gBaziWuxingDefen(1) + gBaziWuxingDefen(2) + gBaziWuxingDefen(3)
            shengshen = "土：" & gBaziWuxingDefen(5) & "  火：" & gBaziWuxingDefen(4) & Space(12)
            xiaoshen = "金：" & gBaziWuxingDefen(1) & "  木：" & gBaziWuxingDefen(2) & "  水：" & gBaziWuxingDefen(3)
        End If
        ' The result is (WSpoint + 2 * (f1 - f2)) / 3, rounded to a whole number by CShort.
        ' Example: WSpoint = 30, f1 = 60, f2 = 45 gives 10 + 10 = 20. WSpoint = 10 with f1 - f2 =
        ' 5 gives 6.67, stored as 7. WSpoint = 12 with f1 - f2 = -30 gives -16.
        gBaziZongheDefen = CShort(CSng(WSpoint) / 3.0 + CSng(f1 - f2) * 2.0 / 3.0)
        ' Each column holds one character. A full-width character takes two columns. Space(14)
        ' matches the seven-character label "八字五行得分：". The -2 covers the two extra full-width
        ' characters in xiaoshen's third label, so 异类得分 starts under 同类得分. Example for 金 with
        ' slots 1=40, 5=25, 2=30, 3=12, 4=8: Len(shengshen) is 22 and Len(xiaoshen) is 15, so 5
        ' spaces. Space raises ArgumentException on a negative count. That happens when both
        ' strings are still empty (0 - 0 - 2). It also happens when the three numbers in xiaoshen
        ' have more than six digits beyond the two in shengshen. Because & binds looser than -, f1
        ' - f2 is printed as the difference. The text is appended, so gstrBaziWXDF must be cleared
        ' before each chart.
        gstrBaziWXDF = gstrBaziWXDF & _
            "八字五行得分：" & shengshen & "同类得分：" & f1 & vbCrLf & Space(14) & xiaoshen & _
            Space(Len(shengshen) - Len(xiaoshen) - 2) & "异类得分：" & f2 & vbCrLf & _
            "同类异类相差：" & f1 - f2 & "  综合旺衰得分：" & gBaziZongheDefen & "　"

    End Sub
End Module
