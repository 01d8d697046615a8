' Analyzes a chart held in BaZi, reading the odd indices 1, 3, 5, 7 as stems and the even indices
' 2, 4, 6, 8 as branches. Each Sub tests fixed positions against literal characters or helper
' predicates and records the outcome in Public flags, element strings and Short counters. InitSome
' resets that state. Dizhi_ChongXingHai, DizhiSanhui, DizhiSanhe, WangZhiBanHe, DizhiLiuhe and
' TianganHuahe record relations, and TianGganShengKe, GanZhiShengKe and DizhiXingFen step counters
' by one per matching rule. Later Subs read flags that earlier ones set, so they depend on that
' order; run out of order, they see stale or reset flags.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
''' <summary>
''' As a Module, every member is shared program-wide without qualification, so any code in the
''' project can read or change these fields between calls. Option Compare Text above makes each =
''' and &lt;&gt; on the chart strings a text comparison. Option Strict Off lets a Short counter take
''' the Integer result of an expression like gniangan - 1 without an explicit conversion.
''' </summary>
Module Module5
    Public Const ZHK As Short = 1 '中宫数量修改的系数
    Public Const SHK As Short = 1  '上宫数量修改的系数
    Public Const ZHSH As Short = 1  '中上数量修改的系数
    Public Const SHSH As Short = 1   '上上数量修改的系数
    Public Const XH As Short = 1     '刑害数量修改的系数
    Public Const XX As Short = 1     '十象数量修改的系数
    ''' <summary>
    ''' WSpoint serves as the counter for the stem at BaZi(5). TianGganShengKe and GanZhiShengKe
    ''' step it where the other pillars step gniangan, gyuegan or gshigan, and InitSome resets it to
    ''' 0. As a Short it holds -32768 to 32767, far beyond the few one-step changes made here.
    ''' </summary>
    Public WSpoint As Short     ' 判断强弱的分数
    ''' <summary>
    ''' The two digits after chong, xing and hai give the BaZi indices compared, e.g. chong48 holds
    ''' Bdizhichong(BaZi(4), BaZi(8)). Dizhi_ChongXingHai assigns all eighteen at once.
    ''' GanZhiShengKe, DizhiLiuhe and DizhiXingFen read the chong flags to veto other relations.
    ''' </summary>
    Public chong48 As Boolean   '记录四柱四支的冲,生克的情况
    Public chong28 As Boolean
    Public chong24 As Boolean
    Public chong26 As Boolean
    Public chong46 As Boolean
    Public chong68 As Boolean
    Public xing48 As Boolean
    Public xing28 As Boolean
    Public xing24 As Boolean
    Public xing26 As Boolean
    Public xing46 As Boolean
    Public xing68 As Boolean
    Public hai48 As Boolean
    Public hai28 As Boolean
    Public hai24 As Boolean
    Public hai26 As Boolean
    Public hai46 As Boolean
    Public hai68 As Boolean
    ''' <summary>
    ''' Short counters that start at 0 after InitSome and move by exactly one per matching rule, so
    ''' a negative total means more lowering rules fired than raising ones. gniangan, gyuegan and
    ''' gshigan follow the stems at BaZi(1), BaZi(3) and BaZi(7). gnianzhi, gyuezhi, grizhi and
    ''' gshizhi follow the branches at BaZi(2), BaZi(4), BaZi(6) and BaZi(8).
    ''' </summary>
    Public gyuegan As Short   '月干与年月日时干
    Public gniangan As Short
    Public gshigan As Short
    Public grizhi As Short   '日支与年月日时支
    Public gnianzhi As Short
    Public gyuezhi As Short
    Public gshizhi As Short
    ''' <summary>
    ''' Four flags per stem pair record which TianGganShengKe rule fired: gnygshk for
    ''' BaZi(1)/BaZi(3), gyrgshk for BaZi(3)/BaZi(5), grsgshk for BaZi(5)/BaZi(7). Indices 0 and 1
    ''' are the Btianganke and Btiangansheng results with the lower index passed first. Indices 2
    ''' and 3 are the same calls with the arguments swapped.
    ''' </summary>
    Public gnygshk(3) As Boolean
    Public gyrgshk(3) As Boolean
    Public grsgshk(3) As Boolean
    Public xihuo As Boolean
    Public ximu As Boolean   '喜忌
    Public xijin As Boolean
    Public xishui As Boolean
    Public xitu As Boolean
    Public xibijie As Boolean
    Public xiguan As Boolean
    Public xicai As Boolean
    Public xiyin As Boolean
    Public xishishang As Boolean
    Public jibijie As Boolean
    Public jiguan As Boolean
    Public jicai As Boolean
    Public jiyin As Boolean
    Public jishishang As Boolean
    Public SizhuWuhang(4) As Short '四柱五行1只,2只巳,3只寅,4,5个
    Public SizhuWuhangYuqi(4) As Short '四柱五行1只,2只巳,3只寅,4,5个
    ''' <summary>
    ''' Stem-pairing results written by TianganHuahe. The row is the stem pair (0 土 for 甲己, 1 金 for
    ''' 乙庚, 2 水 for 丙辛, 3 木 for 丁壬, 4 火 for 戊癸). Column 0 is a pairing of BaZi(5) with BaZi(3) or
    ''' BaZi(7), and column 1 a pairing of BaZi(1) with BaZi(3). Ctgh holds the element string and
    ''' tganh the matching flag.
    ''' </summary>
    Public Ctgh(4, 1) As String  '记录天干五行合
    Public tganh(4, 1) As Boolean  '记录天干五合
    ''' <summary>
    ''' Igh(0), Igh(1) and Igh(2) flag a pairing of the stems at (1,3), (3,5) and (5,7).
    ''' TianganHuahe sets them. TianGganShengKe and GanZhiShengKe then skip every stem relation in
    ''' which either stem belongs to a flagged pair.
    ''' </summary>
    Public Igh(2) As Boolean    '合
    ''' <summary>
    ''' Only the BaZi(1)-BaZi(3) pairings in TianganHuahe set nygh, using the same row order as
    ''' Ctgh.
    ''' </summary>
    Public nygh(4) As Boolean '甲己合,乙庚合,丙辛合,丁壬合,戊癸合
    ''' <summary>
    ''' Pairings found by DizhiLiuhe. The row follows the element order of Ctgh (0 土, 1 金, 2 水, 3 木,
    ''' 4 火), and columns 0, 1 and 2 are the branch pairs (2,4), (4,6) and (6,8).
    ''' </summary>
    Public Cdzhlh(4, 2) As String   '地支合
    ''' <summary>
    ''' Cdzhshe/Idzhshe come from DizhiSanhe, Cdzhshui/Idzhshui from DizhiSanhui and Cwzhbh/Iwzhbh
    ''' from WangZhiBanHe. All six share the index order 0 金, 1 水, 2 木, 3 火, which differs from the
    ''' 土-first order used by Ctgh, Cdzhlh and Dzhh.
    ''' </summary>
    Public Cdzhshe(3) As String  '记录地支三合，三会,暗合局成
    Public Cdzhshui(3) As String
    Public Cwzhbh(3) As String   '地支暗合
    Public Idzhshe(3) As Boolean
    Public Idzhshui(3) As Boolean
    Public Iwzhbh(3) As Boolean
    ''' <summary>
    ''' DizhiLiuhe sets Izh(0), Izh(1) and Izh(2) for a pairing on branch pairs (2,4), (4,6) and
    ''' (6,8). GanZhiShengKe and DizhiXingFen read them as vetoes.
    ''' </summary>
    Public Izh(2) As Boolean
    ''' <summary>
    ''' Dzhh is indexed like the rows of Cdzhlh and becomes True when any of the three branch pairs
    ''' yields that element.
    ''' </summary>
    Public Dzhh(4) As Boolean ' 金得生得助得合，木得生得助不得合得泄  金木相生（泄气）（木生土生金太过）
    '木得生得不得助）得相合（木生土土多木折）  金木相克 木金气盛
    Public Sub InitSome()
        ' Must run before each new chart. Apart from Dizhi_ChongXingHai, which assigns its flags
        ' outright, the Subs here only set flags to True and step counters by one. Without this
        ' reset, the previous chart's results would leak into the next. Each array it touches is
        ' cleared over its full declared range, using one shared loop variable i.
        WSpoint = 0
        chong24 = False
        chong26 = False
        chong28 = False
        chong46 = False
        chong48 = False
        chong68 = False
        xing24 = False
        xing26 = False
        xing28 = False
        xing46 = False
        xing48 = False
        xing68 = False
        hai24 = False
        hai26 = False
        hai28 = False
        hai46 = False
        hai48 = False
        hai68 = False
        Dim i As Short

        For i = 0 To 3
            gnygshk(i) = False
            gyrgshk(i) = False
            grsgshk(i) = False
        Next i
        gniangan = 0
        gyuegan = 0
        gshigan = 0
        gnianzhi = 0
        gyuezhi = 0
        grizhi = 0
        gshizhi = 0
        For i = 0 To 4
            SizhuWuhang(i) = 0
        Next i
        xijin = False
        ximu = False
        xishui = False
        xihuo = False
        xitu = False
        xicai = False
        xiguan = False
        xiyin = False
        xibijie = False
        xishishang = False
        jicai = False
        jiguan = False
        jiyin = False
        jibijie = False
        jishishang = False
        ' j is declared in this loop body and again in the next nested loop; each Dim is scoped to
        ' its own For block, so the two do not clash. nygh shares its row index with Ctgh and
        ' tganh and is cleared in the same pass.
        For i = 0 To 4
            Dim j As Short
            For j = 0 To 1
                Ctgh(i, j) = ""
                tganh(i, j) = False
            Next j
            nygh(i) = False
        Next i
        For i = 0 To 2
            Igh(i) = False
        Next i
        For i = 0 To 4
            Dim j As Short
            For j = 0 To 2
                Cdzhlh(i, j) = ""
            Next j
        Next i
        For i = 0 To 2
            Izh(i) = False
        Next i
        For i = 0 To 4
            Dzhh(i) = False
        Next i
        ' The three four-slot group tables are cleared in separate loops. They must all be False
        ' before DizhiSanhe, DizhiSanhui and WangZhiBanHe run, since those Subs never set a flag
        ' back to False.
        For i = 0 To 3
            Cdzhshe(i) = ""
            Idzhshe(i) = False
        Next i
        For i = 0 To 3
            Cdzhshui(i) = ""
            Idzhshui(i) = False
        Next i
        For i = 0 To 3
            Cwzhbh(i) = ""
            Iwzhbh(i) = False
        Next i
    End Sub
    ''' <summary>
    ''' Scores the adjacent stem pairs (1,3), (3,5) and (5,7) by calling Btianganke and
    ''' Btiangansheng in both argument orders. It skips a pair when any Igh flag touching either
    ''' stem is set, so TianganHuahe must run first. Each hit records its slot in gnygshk, gyrgshk
    ''' or grsgshk and moves the two stems' counters, with WSpoint standing in for BaZi(5). Example:
    ''' with no Igh flag and Btianganke(BaZi(1), BaZi(3)) True, gnygshk(0) becomes True and gniangan
    ''' and gyuegan go from 0 to -1.
    ''' </summary>
    Public Sub TianGganShengKe()
        ' Every Btianganke hit in this Sub lowers both counters. Every Btiangansheng hit lowers
        ' the counter of the first argument and raises the second. A hit from X onto Y below means
        ' the call with X first returned True. The checks are independent Ifs, so several can fire
        ' for one pair and their steps add up. And does not short-circuit, so every predicate is
        ' called even when an Igh flag already blocks the check.
        If Igh(0) = False And Igh(1) = False And Btianganke(BaZi(1), BaZi(3)) = True Then
            gnygshk(0) = True
            gniangan = gniangan - 1
            gyuegan = gyuegan - 1
        End If
        ' Here gniangan goes 0 to -1 and gyuegan 0 to +1, because BaZi(1) is the first argument.
        If Igh(0) = False And Igh(1) = False And Btiangansheng(BaZi(1), BaZi(3)) = True Then
            gnygshk(1) = True
            gniangan = gniangan - 1
            gyuegan = gyuegan + 1
        End If
        ' The same predicates with the arguments swapped catch the other direction. With BaZi(3)
        ' first, the Btiangansheng case below raises gniangan and lowers gyuegan.
        If Igh(0) = False And Igh(1) = False And Btianganke(BaZi(3), BaZi(1)) = True Then
            gnygshk(2) = True
            gniangan = gniangan - 1
            gyuegan = gyuegan - 1
        End If
        If Igh(0) = False And Igh(1) = False And Btiangansheng(BaZi(3), BaZi(1)) = True Then
            gnygshk(3) = True
            gniangan = gniangan + 1
            gyuegan = gyuegan - 1
        End If
        ' Relations between BaZi(3) and BaZi(5) also require Igh(2) to be clear. These first two
        ' are suppressed when gnygshk(0) has recorded a Btianganke hit from BaZi(1) onto BaZi(3).
        ' That flag is set earlier in this Sub, so these checks must stay after the (1,3) block.
        If Igh(0) = False And Igh(1) = False And Igh(2) = False And gnygshk(0) = False And Btianganke(BaZi(3), BaZi(5)) = True Then
            gyrgshk(0) = True
            gyuegan = gyuegan - 1
            WSpoint = WSpoint - 1
        End If
        If Igh(0) = False And Igh(1) = False And Igh(2) = False And gnygshk(0) = False And Btiangansheng(BaZi(3), BaZi(5)) = True Then
            gyrgshk(1) = True
            gyuegan = gyuegan - 1
            WSpoint = WSpoint + 1
        End If
        ' These two reverse-order checks depend instead on Btianganke(BaZi(7), BaZi(5)) being
        ' False, so a Btianganke hit from BaZi(7) onto BaZi(5) suppresses them. That call is
        ' evaluated here directly rather than read from grsgshk(2), which is only set further
        ' down.
        If Igh(0) = False And Igh(1) = False And Igh(2) = False And Btianganke(BaZi(7), BaZi(5)) = False And Btianganke(BaZi(5), BaZi(3)) = True Then
            gyrgshk(2) = True
            gyuegan = gyuegan - 1
            WSpoint = WSpoint - 1
        End If
        If Igh(0) = False And Igh(1) = False And Igh(2) = False And Btianganke(BaZi(7), BaZi(5)) = False And Btiangansheng(BaZi(5), BaZi(3)) = True Then
            gyrgshk(3) = True
            gyuegan = gyuegan + 1
            WSpoint = WSpoint - 1
        End If
        ' The (5,7) pair ignores Igh(0), which involves only BaZi(1) and BaZi(3). Its forward
        ' checks are suppressed once gyrgshk(0) has been set by the block above.
        If Igh(1) = False And Igh(2) = False And gyrgshk(0) = False And Btianganke(BaZi(5), BaZi(7)) = True Then
            grsgshk(0) = True
            gshigan = gshigan - 1
            WSpoint = WSpoint - 1
        End If
        If Igh(1) = False And Igh(2) = False And gyrgshk(0) = False And Btiangansheng(BaZi(5), BaZi(7)) = True Then
            grsgshk(1) = True
            gshigan = gshigan + 1
            WSpoint = WSpoint - 1
        End If
        ' The reverse-order (7,5) checks have no guard beyond Igh(1) and Igh(2). The grsgshk(2)
        ' set here is what GanZhiShengKe reads later to skip the BaZi(5)-BaZi(6) stem-to-branch
        ' checks.
        If Igh(1) = False And Igh(2) = False And Btianganke(BaZi(7), BaZi(5)) = True Then
            grsgshk(2) = True
            gshigan = gshigan - 1
            WSpoint = WSpoint - 1
        End If
        If Igh(1) = False And Igh(2) = False And Btiangansheng(BaZi(7), BaZi(5)) = True Then
            grsgshk(3) = True
            gshigan = gshigan - 1
            WSpoint = WSpoint + 1
        End If
    End Sub
    ''' <summary>
    ''' Compares each stem with the branch below it, pairs (1,2), (3,4), (5,6) and (7,8), in both
    ''' argument orders. It maps both positions to an element with StrTianganWuXing or
    ''' StrDizhiWuXing and tests StrWuXingGuanxi for the literal results 相克 and 相生. Stem-to-branch
    ''' checks are skipped when the stem is paired in Igh or hit by a recorded TianGganShengKe
    ''' result. Branch-to-stem checks are skipped on relevant chong or Izh flags. TianganHuahe,
    ''' TianGganShengKe, Dizhi_ChongXingHai and DizhiLiuhe must run first.
    ''' </summary>
    Public Sub GanZhiShengKe()
        ' gnygshk(2) records a Btianganke hit from BaZi(3) onto BaZi(1). When it is set, the
        ' stem-to-branch checks for BaZi(1) and BaZi(2) are skipped. A StrWuXingGuanxi result
        ' other than the two literals leaves every counter unchanged.
        If Igh(0) = False And gnygshk(2) = False And StrWuXingGuanxi(StrTianganWuXing(BaZi(1)), StrDizhiWuXing(BaZi(2))) = "相克" Then
            gniangan = gniangan - 1
            gnianzhi = gnianzhi - 1
        End If
        ' Throughout this Sub, a 相克 result lowers both counters. A 相生 result lowers the counter of
        ' the first StrWuXingGuanxi argument and raises the second. For example, 相生 from stem to
        ' branch here takes gniangan from 0 to -1 and gnianzhi from 0 to +1.
        If Igh(0) = False And gnygshk(2) = False And StrWuXingGuanxi(StrTianganWuXing(BaZi(1)), StrDizhiWuXing(BaZi(2))) = "相生" Then
            gniangan = gniangan - 1
            gnianzhi = gnianzhi + 1
        End If
        ' The branch-to-stem direction swaps the StrWuXingGuanxi arguments. It is vetoed when
        ' chong24 or chong26 involves BaZi(2), or when Izh(0) has paired that branch with BaZi(4).
        If Igh(0) = False And chong24 = False And chong26 = False And Izh(0) = False And StrWuXingGuanxi(StrDizhiWuXing(BaZi(2)), StrTianganWuXing(BaZi(1))) = "相克" Then
            gniangan = gniangan - 1
            gnianzhi = gnianzhi - 1
        End If
        If Igh(0) = False And chong24 = False And chong26 = False And Izh(0) = False And StrWuXingGuanxi(StrDizhiWuXing(BaZi(2)), StrTianganWuXing(BaZi(1))) = "相生" Then
            gniangan = gniangan + 1
            gnianzhi = gnianzhi - 1
        End If
        '***************************
        If Igh(0) = False And Igh(1) = False And gnygshk(0) = False And gyrgshk(2) = False And StrWuXingGuanxi(StrTianganWuXing(BaZi(3)), StrDizhiWuXing(BaZi(4))) = "相克" Then
            ' This block and the next need Igh(0) and Igh(1) clear. They are skipped after a
            ' Btianganke hit on BaZi(3) either from BaZi(1) (gnygshk(0)) or from BaZi(5)
            ' (gyrgshk(2)).
            gyuegan = gyuegan - 1
            gyuezhi = gyuezhi - 1
        End If
        If Igh(0) = False And Igh(1) = False And gnygshk(0) = False And gyrgshk(2) = False And StrWuXingGuanxi(StrTianganWuXing(BaZi(3)), StrDizhiWuXing(BaZi(4))) = "相生" Then
            gyuegan = gyuegan - 1
            gyuezhi = gyuezhi + 1
        End If
        ' These branch-to-stem checks are vetoed by chong24, chong46 and chong48, which involve
        ' BaZi(4), and also by chong26. Izh(0) and Izh(1) are vetoed because they are the two
        ' pairings that can contain BaZi(4).
        If Igh(0) = False And Igh(1) = False And chong24 = False And chong46 = False And chong48 = False And chong26 = False _
                And Izh(0) = False And Izh(1) = False And StrWuXingGuanxi(StrDizhiWuXing(BaZi(4)), StrTianganWuXing(BaZi(3))) = "相克" Then
            gyuegan = gyuegan - 1
            gyuezhi = gyuezhi - 1
        End If
        If Igh(0) = False And Igh(1) = False And chong24 = False And chong46 = False And chong48 = False And chong26 = False _
                And Izh(0) = False And Izh(1) = False And StrWuXingGuanxi(StrDizhiWuXing(BaZi(4)), StrTianganWuXing(BaZi(3))) = "相生" Then
            gyuegan = gyuegan + 1
            gyuezhi = gyuezhi - 1
        End If
        '********************************
        If Igh(2) = False And Igh(1) = False And grsgshk(2) = False And gyrgshk(0) = False And StrWuXingGuanxi(StrTianganWuXing(BaZi(5)), StrDizhiWuXing(BaZi(6))) = "相克" Then
            WSpoint = WSpoint - 1
            grizhi = grizhi - 1
        End If
        If Igh(2) = False And Igh(1) = False And grsgshk(2) = False And gyrgshk(0) = False And StrWuXingGuanxi(StrTianganWuXing(BaZi(5)), StrDizhiWuXing(BaZi(6))) = "相生" Then
            WSpoint = WSpoint - 1
            grizhi = grizhi + 1
        End If
        ' Branch-to-stem for BaZi(6) is vetoed by chong26, chong46 and chong68, the flags
        ' involving BaZi(6), and also by chong48. Izh(1) and Izh(2) are vetoed because they are
        ' the pairings that can include BaZi(6).
        If Igh(2) = False And Igh(1) = False And chong68 = False And chong46 = False And chong48 = False And chong26 = False _
                And Izh(2) = False And Izh(1) = False And StrWuXingGuanxi(StrDizhiWuXing(BaZi(6)), StrTianganWuXing(BaZi(5))) = "相克" Then
            WSpoint = WSpoint - 1
            grizhi = grizhi - 1
        End If
        If Igh(2) = False And Igh(1) = False And chong68 = False And chong46 = False And chong48 = False And chong26 = False _
                And Izh(2) = False And Izh(1) = False And StrWuXingGuanxi(StrDizhiWuXing(BaZi(6)), StrTianganWuXing(BaZi(5))) = "相生" Then
            WSpoint = WSpoint + 1
            grizhi = grizhi - 1
        End If
        '********************************
        If Igh(2) = False And grsgshk(0) = False And StrWuXingGuanxi(StrTianganWuXing(BaZi(7)), StrDizhiWuXing(BaZi(8))) = "相克" Then
            gshigan = gshigan - 1
            gshizhi = gshizhi - 1
        End If
        If Igh(2) = False And grsgshk(0) = False And StrWuXingGuanxi(StrTianganWuXing(BaZi(7)), StrDizhiWuXing(BaZi(8))) = "相生" Then
            gshigan = gshigan - 1
            gshizhi = gshizhi + 1
        End If
        ' Only Izh(2) is tested here.
        If Igh(2) = False And chong48 = False And chong68 = False And Izh(2) = False And StrWuXingGuanxi(StrDizhiWuXing(BaZi(8)), StrTianganWuXing(BaZi(7))) = "相克" Then
            gshigan = gshigan - 1
            gshizhi = gshizhi - 1
        End If
        If Igh(2) = False And chong48 = False And chong68 = False And Izh(2) = False And StrWuXingGuanxi(StrDizhiWuXing(BaZi(8)), StrTianganWuXing(BaZi(7))) = "相生" Then
            gshigan = gshigan + 1
            gshizhi = gshizhi - 1
        End If
    End Sub
    ''' <summary>
    ''' Evaluates Bdizhichong, Bdizhixing and Bdizhihai on all six pairs drawn from branch positions
    ''' 2, 4, 6 and 8, always passing the lower index first. It stores each result directly, so
    ''' unlike the other Subs it also clears flags left True from a previous chart. It must run
    ''' before GanZhiShengKe, DizhiLiuhe and DizhiXingFen, which read the chong flags.
    ''' </summary>
    Public Sub Dizhi_ChongXingHai()
        chong24 = Bdizhichong(BaZi(2), BaZi(4))
        chong26 = Bdizhichong(BaZi(2), BaZi(6))
        chong28 = Bdizhichong(BaZi(2), BaZi(8))
        chong46 = Bdizhichong(BaZi(4), BaZi(6))
        chong48 = Bdizhichong(BaZi(4), BaZi(8))
        chong68 = Bdizhichong(BaZi(6), BaZi(8))

        xing24 = Bdizhixing(BaZi(2), BaZi(4))
        xing26 = Bdizhixing(BaZi(2), BaZi(6))
        xing28 = Bdizhixing(BaZi(2), BaZi(8))
        xing46 = Bdizhixing(BaZi(4), BaZi(6))
        xing48 = Bdizhixing(BaZi(4), BaZi(8))
        xing68 = Bdizhixing(BaZi(6), BaZi(8))

        hai24 = Bdizhihai(BaZi(2), BaZi(4))
        hai26 = Bdizhihai(BaZi(2), BaZi(6))
        hai28 = Bdizhihai(BaZi(2), BaZi(8))
        hai46 = Bdizhihai(BaZi(4), BaZi(6))
        hai48 = Bdizhihai(BaZi(4), BaZi(8))
        hai68 = Bdizhihai(BaZi(6), BaZi(8))
    End Sub
    ''' <summary>
    ''' Detects the stem pairings 甲己, 乙庚, 丙辛, 丁壬 and 戊癸 in either order. BaZi(5) with BaZi(3) sets
    ''' Igh(1), and BaZi(5) with BaZi(7) sets Igh(2); both write column 0 of Ctgh and tganh. Each
    ''' needs support from the branch at BaZi(4), or, except for 甲己, from a group over BaZi(2),
    ''' BaZi(6) and BaZi(8). BaZi(1) with BaZi(3) sets Igh(0), nygh and column 1 and is judged by
    ''' BaZi(2). Flags are only set True, so InitSome must run first.
    ''' </summary>
    Public Sub TianganHuahe()
        ' The BaZi(3)-BaZi(5) pairing is refused when BaZi(1) repeats the stem at BaZi(5) or
        ' BaZi(7) repeats the stem at BaZi(3). For 甲己 the support is StrDizhiWuXing(BaZi(4))
        ' returning 土, or BaZi(4) being 午.
        If BaZi(5) = "甲" And BaZi(3) = "己" And BaZi(1) <> "甲" And BaZi(7) <> "己" _
         And (StrDizhiWuXing(BaZi(4)) = "土" Or BaZi(4) = "午") Then
            Igh(1) = True
            tganh(0, 0) = True
            Ctgh(0, 0) = "土"
        End If
        ' And binds tighter than Or, so the middle test reads BaZi(3) <> 己 Or (BaZi(3) = 己 And
        ' BaZi(1) = 甲). Example: BaZi(1)=甲, BaZi(3)=己, BaZi(5)=甲, BaZi(7)=己 with qualifying
        ' support at BaZi(4) sets Igh(2) here. The check above stays False in that case because
        ' BaZi(1) is 甲.
        If BaZi(5) = "甲" And BaZi(7) = "己" And (BaZi(3) <> "己" Or BaZi(3) = "己" And BaZi(1) = "甲") _
        And (StrDizhiWuXing(BaZi(4)) = "土" Or BaZi(4) = "午") Then
            Igh(2) = True
            tganh(0, 0) = True
            Ctgh(0, 0) = "土"
        End If
        If BaZi(5) = "己" And BaZi(3) = "甲" And BaZi(7) <> "甲" And BaZi(1) <> "己" _
        And (StrDizhiWuXing(BaZi(4)) = "土" Or BaZi(4) = "午") Then
            Igh(1) = True
            tganh(0, 0) = True
            Ctgh(0, 0) = "土"
        End If
        If BaZi(5) = "己" And BaZi(7) = "甲" And (BaZi(3) <> "甲" Or BaZi(3) = "甲" And BaZi(1) = "己") _
         And (StrDizhiWuXing(BaZi(4)) = "土" Or BaZi(4) = "午") Then
            Igh(2) = True
            tganh(0, 0) = True
            Ctgh(0, 0) = "土"
        End If
        ' The BaZi(1)-BaZi(3) pairing is judged by the branch at BaZi(2) rather than BaZi(4) and
        ' has no repeated-stem exclusion. It can therefore hold alongside Igh(2), as in the
        ' example above when BaZi(2) maps to 土. This block and its four counterparts below are the
        ' only places that set nygh.
        If (BaZi(1) = "己" And BaZi(3) = "甲" And StrDizhiWuXing(BaZi(2)) = "土") _
         Or (BaZi(3) = "己" And BaZi(1) = "甲" And StrDizhiWuXing(BaZi(2)) = "土") Then
            Igh(0) = True
            nygh(0) = True
            tganh(0, 1) = True
            Ctgh(0, 1) = "土"
        End If

        '************************************************************
        If BaZi(5) = "乙" And BaZi(3) = "庚" And BaZi(1) <> "乙" And BaZi(7) <> "庚" _
        And (BaZi(4) = "申" Or BaZi(4) = "酉" Or BaZi(4) = "丑" Or BaZi(4) = "巳" Or Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "金" Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "金") Then
            ' From 乙庚 on, the support is a literal BaZi(4) list (here 申, 酉, 丑, 巳) or an element
            ' returned by Sdizhisanhe or Sdizhisanhui for BaZi(2), BaZi(6) and BaZi(8). Or does
            ' not short-circuit, so both helper calls run on every evaluation.
            Igh(1) = True
            tganh(1, 0) = True
            Ctgh(1, 0) = "金"
        End If
        If BaZi(5) = "乙" And BaZi(7) = "庚" And (BaZi(3) <> "庚" Or BaZi(3) = "庚" And BaZi(1) = "乙") _
        And (BaZi(4) = "申" Or BaZi(4) = "酉" Or BaZi(4) = "丑" Or BaZi(4) = "巳" Or Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "金" Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "金") Then
            Igh(2) = True
            tganh(1, 0) = True
            Ctgh(1, 0) = "金"
        End If

        '*************************************************
        If BaZi(5) = "庚" And BaZi(3) = "乙" And BaZi(7) <> "乙" And BaZi(1) <> "庚" _
        And (BaZi(4) = "申" Or BaZi(4) = "酉" Or BaZi(4) = "丑" Or BaZi(4) = "巳" Or Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "金" Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "金") Then
            Igh(1) = True
            tganh(1, 0) = True
            Ctgh(1, 0) = "金"
        End If
        If BaZi(5) = "庚" And BaZi(7) = "乙" And (BaZi(3) <> "乙" Or BaZi(3) = "乙" And BaZi(1) = "庚") _
        And (BaZi(4) = "申" Or BaZi(4) = "酉" Or BaZi(4) = "丑" Or BaZi(4) = "巳" Or Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "金" Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "金") Then
            Igh(2) = True
            tganh(1, 0) = True
            Ctgh(1, 0) = "金"
        End If

        '*************************************************
        If (BaZi(1) = "乙" And BaZi(3) = "庚" And BaZi(2) = "申") _
         Or (BaZi(3) = "乙" And BaZi(1) = "庚" And BaZi(2) = "申") Then
            ' The BaZi(1)-BaZi(3) pairings for 乙庚, 丙辛, 丁壬 and 戊癸 each require one specific branch
            ' at BaZi(2): 申, 亥, 寅 and 巳 in turn.
            Igh(0) = True
            nygh(1) = True
            tganh(1, 1) = True
            Ctgh(1, 1) = "金"
        End If
        '*********************************************************
        If BaZi(5) = "丙" And BaZi(3) = "辛" And BaZi(1) <> "丙" And BaZi(7) <> "辛" _
        And (BaZi(4) = "亥" Or BaZi(4) = "子" Or BaZi(4) = "申" Or BaZi(4) = "亥" Or Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "水" Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "水") Then
            Igh(1) = True
            tganh(2, 0) = True
            Ctgh(2, 0) = "水"
        End If
        If BaZi(5) = "丙" And BaZi(7) = "辛" And (BaZi(3) <> "辛" Or BaZi(3) = "辛" And BaZi(1) = "丙") _
         And (BaZi(4) = "亥" Or BaZi(4) = "子" Or BaZi(4) = "申" Or BaZi(4) = "亥" Or Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "水" Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "水") Then
            Igh(2) = True
            tganh(2, 0) = True
            Ctgh(2, 0) = "水"
        End If
        '**************************************************************
        If BaZi(5) = "辛" And BaZi(3) = "丙" And BaZi(7) <> "丙" And BaZi(1) <> "辛" _
        And (BaZi(4) = "亥" Or BaZi(4) = "子" Or BaZi(4) = "申" Or BaZi(4) = "亥" Or Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "水" Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "水") Then
            Igh(1) = True
            tganh(2, 0) = True
            Ctgh(2, 0) = "水"
        End If
        If BaZi(5) = "辛" And BaZi(7) = "丙" And (BaZi(3) <> "丙" Or BaZi(3) = "丙" And BaZi(1) = "辛") _
        And (BaZi(4) = "亥" Or BaZi(4) = "子" Or BaZi(4) = "申" Or BaZi(4) = "亥" Or Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "水" Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "水") Then
            Igh(2) = True
            tganh(2, 0) = True
            Ctgh(2, 0) = "水"
        End If

        '***************************************
        If (BaZi(1) = "丙" And BaZi(3) = "辛" And BaZi(2) = "亥") _
         Or (BaZi(3) = "丙" And BaZi(1) = "辛" And BaZi(2) = "亥") Then
            Igh(0) = True
            nygh(2) = True
            tganh(2, 1) = True
            Ctgh(2, 1) = "水"
        End If
        '**************************************
        If BaZi(5) = "丁" And BaZi(3) = "壬" And BaZi(1) <> "丁" And BaZi(7) <> "壬" _
        And (BaZi(4) = "寅" Or BaZi(4) = "卯" Or BaZi(4) = "亥" Or BaZi(4) = "未" Or Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "木" Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "木") Then
            Igh(1) = True
            tganh(3, 0) = True
            Ctgh(3, 0) = "木"
        End If
        If BaZi(5) = "丁" And BaZi(7) = "壬" And (BaZi(3) <> "壬" Or BaZi(3) = "壬" And BaZi(1) = "丁") _
        And (BaZi(4) = "寅" Or BaZi(4) = "卯" Or BaZi(4) = "亥" Or BaZi(4) = "未" Or Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "木" Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "木") Then
            Igh(2) = True
            tganh(3, 0) = True
            Ctgh(3, 0) = "木"
        End If
        '*********************************************
        If BaZi(5) = "壬" And BaZi(3) = "丁" And BaZi(7) <> "丁" And BaZi(1) <> "壬" _
        And (BaZi(4) = "寅" Or BaZi(4) = "卯" Or BaZi(4) = "亥" Or BaZi(4) = "未" Or Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "木" Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "木") Then
            Igh(1) = True
            tganh(3, 0) = True
            Ctgh(3, 0) = "木"
        End If
        If BaZi(5) = "壬" And BaZi(7) = "丁" And (BaZi(3) <> "丁" Or BaZi(3) = "丁" And BaZi(1) = "壬") _
        And (BaZi(4) = "寅" Or BaZi(4) = "卯" Or BaZi(4) = "亥" Or BaZi(4) = "未" Or Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "木" Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "木") Then
            Igh(2) = True
            tganh(3, 0) = True
            Ctgh(3, 0) = "木"
        End If

        '*************************************************
        If (BaZi(1) = "丁" And BaZi(3) = "壬" And BaZi(2) = "寅") _
         Or (BaZi(3) = "丁" And BaZi(1) = "壬" And BaZi(2) = "寅") Then
            Igh(0) = True
            nygh(3) = True
            tganh(3, 1) = True
            Ctgh(3, 1) = "木"
        End If
        '*************************************************
        If BaZi(5) = "戊" And BaZi(3) = "癸" And BaZi(1) <> "戊" And BaZi(7) <> "癸" _
        And (BaZi(4) = "巳" Or BaZi(4) = "午" Or BaZi(4) = "戌" Or BaZi(4) = "寅" Or Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "火" Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "火") Then
            Igh(1) = True
            tganh(4, 0) = True
            Ctgh(4, 0) = "火"
        End If
        '***************************************************
        If BaZi(5) = "戊" And BaZi(7) = "癸" And (BaZi(3) <> "癸" Or BaZi(3) = "癸" And BaZi(1) = "戊") _
         And (BaZi(4) = "巳" Or BaZi(4) = "午" Or BaZi(4) = "戌" Or BaZi(4) = "寅" Or Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "火" Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "火") Then
            Igh(2) = True
            tganh(4, 0) = True
            Ctgh(4, 0) = "火"
        End If
        '*****************************************
        If BaZi(5) = "癸" And BaZi(3) = "戊" And BaZi(7) <> "戊" And BaZi(1) <> "癸" _
        And (BaZi(4) = "巳" Or BaZi(4) = "午" Or BaZi(4) = "戌" Or BaZi(4) = "寅" Or Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "火" Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "火") Then
            Igh(1) = True
            tganh(4, 0) = True
            Ctgh(4, 0) = "火"
        End If
        If BaZi(5) = "癸" And BaZi(7) = "戊" And (BaZi(3) <> "戊" Or BaZi(3) = "戊" And BaZi(1) = "癸") _
        And (BaZi(4) = "巳" Or BaZi(4) = "午" Or BaZi(4) = "戌" Or BaZi(4) = "寅" Or Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "火" Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "火") Then
            Igh(2) = True
            tganh(4, 0) = True
            Ctgh(4, 0) = "火"
        End If
        '**************************************************************
        If (BaZi(1) = "戊" And BaZi(3) = "癸" And BaZi(2) = "巳") _
        Or (BaZi(3) = "戊" And BaZi(1) = "癸" And BaZi(2) = "巳") Then
            Igh(0) = True
            nygh(4) = True
            tganh(4, 1) = True
            Ctgh(4, 1) = "火"
        End If
    End Sub
    ''' <summary>
    ''' Finds branch pairings on the adjacent pairs (2,4), (4,6) and (6,8): 子丑 and 午未 give 土, 寅亥 木,
    ''' 卯戌 火, 辰酉 金 and 巳申 水. Each pairing needs a stem of the resulting element among BaZi(1), (3),
    ''' (5) and (7). It also needs no chong between a branch of the pair and the adjacent branch
    ''' outside it, and no overlapping Iwzhbh, Idzhshui or Idzhshe flag. WangZhiBanHe, DizhiSanhui,
    ''' DizhiSanhe and Dizhi_ChongXingHai must therefore run first. A hit sets Izh, Dzhh and Cdzhlh.
    ''' </summary>
    Public Sub DizhiLiuhe()
        ' In VB.NET, Dim g1, g2, g3, g4 As Boolean makes all four Boolean, and like WS they start
        ' False. Each becomes True when any of the four stems maps to 木, 火, 金 or 水 respectively;
        ' WS does the same for 土.
        Dim g1, g2, g3, g4 As Boolean
        Dim WS As Boolean
        If StrTianganWuXing(BaZi(1)) = "土" Or StrTianganWuXing(BaZi(3)) = "土" _
        Or StrTianganWuXing(BaZi(5)) = "土" Or StrTianganWuXing(BaZi(7)) = "土" Then
            WS = True
        End If
        If StrTianganWuXing(BaZi(1)) = "金" Or StrTianganWuXing(BaZi(3)) = "金" _
         Or StrTianganWuXing(BaZi(5)) = "金" Or StrTianganWuXing(BaZi(7)) = "金" Then
            g3 = True
        End If
        If StrTianganWuXing(BaZi(1)) = "水" Or StrTianganWuXing(BaZi(3)) = "水" _
         Or StrTianganWuXing(BaZi(5)) = "水" Or StrTianganWuXing(BaZi(7)) = "水" Then
            g4 = True
        End If
        If StrTianganWuXing(BaZi(1)) = "木" Or StrTianganWuXing(BaZi(3)) = "木" _
         Or StrTianganWuXing(BaZi(5)) = "木" Or StrTianganWuXing(BaZi(7)) = "木" Then
            g1 = True
        End If
        If StrTianganWuXing(BaZi(1)) = "火" Or StrTianganWuXing(BaZi(3)) = "火" _
         Or StrTianganWuXing(BaZi(5)) = "火" Or StrTianganWuXing(BaZi(7)) = "火" Then
            g2 = True
        End If
        ' For 子丑, WS supplies the 土 stem, Iwzhbh(1) and Idzhshui(1) exclude an existing 水 group,
        ' and Idzhshe(0)/(1) exclude a 金 or 水 DizhiSanhe group. Example: 子 at BaZi(2), 丑 at
        ' BaZi(4), a stem for which StrTianganWuXing returns 土, chong46 False and none of those
        ' flags set. That sets Izh(0), Dzhh(0) and Cdzhlh(0, 0) = 土.
        If ((BaZi(2) = "子" And BaZi(4) = "丑" And Iwzhbh(1) = False And WS = True And chong46 = False) _
             Or (BaZi(2) = "丑" And BaZi(4) = "子" And Iwzhbh(1) = False And WS = True And chong46 = False)) _
             And Idzhshui(1) = False And Idzhshe(0) = False And Idzhshe(1) = False Then
            Izh(0) = True
            Dzhh(0) = True
            Cdzhlh(0, 0) = "土"
        End If
        ' The middle pair (4,6) has two outside neighbours, so either chong24 or chong68 blocks
        ' it, whereas the end pairs check only chong46.
        If ((BaZi(4) = "子" And BaZi(6) = "丑" And Iwzhbh(1) = False And WS = True And chong24 = False And chong68 = False) _
             Or (BaZi(4) = "丑" And BaZi(6) = "子" And Iwzhbh(1) = False And WS = True And chong24 = False And chong68 = False)) _
             And Idzhshui(1) = False And Idzhshe(0) = False And Idzhshe(1) = False Then
            Izh(1) = True
            Dzhh(0) = True
            Cdzhlh(0, 1) = "土"
        End If
        If ((BaZi(6) = "子" And BaZi(8) = "丑" And Iwzhbh(1) = False And WS = True And chong46 = False) _
             Or (BaZi(6) = "丑" And BaZi(8) = "子" And Iwzhbh(1) = False And WS = True And chong46 = False)) _
             And Idzhshui(1) = False And Idzhshe(0) = False And Idzhshe(1) = False Then
            Izh(2) = True
            Dzhh(0) = True
            Cdzhlh(0, 2) = "土"
        End If
        ' 午未 checks the 火 slots instead: Iwzhbh(3), Idzhshui(3) and Idzhshe(2)/(3). It shares row
        ' 0 and Dzhh(0) with 子丑, so Cdzhlh alone does not tell which of the two formed.
        If ((BaZi(2) = "午" And BaZi(4) = "未" And Iwzhbh(3) = False And WS = True And chong46 = False) _
             Or (BaZi(2) = "未" And BaZi(4) = "午" And Iwzhbh(3) = False And WS = True And chong46 = False)) _
             And Idzhshui(3) = False And Idzhshe(2) = False And Idzhshe(3) = False Then
            Izh(0) = True
            Dzhh(0) = True
            Cdzhlh(0, 0) = "土"
        End If
        If ((BaZi(4) = "午" And BaZi(6) = "未" And Iwzhbh(3) = False And WS = True And chong24 = False And chong68 = False) _
             Or (BaZi(4) = "未" And BaZi(6) = "午" And Iwzhbh(3) = False And WS = True And chong24 = False And chong68 = False)) _
             And Idzhshui(3) = False And Idzhshe(2) = False And Idzhshe(3) = False Then
            Izh(1) = True
            Dzhh(0) = True
            Cdzhlh(0, 1) = "土"
        End If
        If ((BaZi(6) = "午" And BaZi(8) = "未" And Iwzhbh(3) = False And WS = True And chong46 = False) _
             Or (BaZi(6) = "未" And BaZi(8) = "午" And Iwzhbh(3) = False And WS = True And chong46 = False)) _
             And Idzhshui(3) = False And Idzhshe(2) = False And Idzhshe(3) = False Then
            Izh(2) = True
            Dzhh(0) = True
            Cdzhlh(0, 2) = "土"
        End If
        ' 寅亥 needs g1 (a 木 stem). It is blocked by either Iwzhbh(3) or Iwzhbh(2), by DizhiSanhui
        ' groups 1 and 2, and by DizhiSanhe groups 2 and 3.
        If ((BaZi(2) = "寅" And BaZi(4) = "亥" And Iwzhbh(3) = False And Iwzhbh(2) = False And g1 = True And chong46 = False) _
             Or (BaZi(2) = "亥" And BaZi(4) = "寅" And Iwzhbh(3) = False And Iwzhbh(2) = False And g1 = True And chong46 = False)) _
             And Idzhshui(1) = False And Idzhshui(2) = False And Idzhshe(2) = False And Idzhshe(3) = False Then
            Izh(0) = True
            Dzhh(3) = True
            Cdzhlh(3, 0) = "木"
        End If
        If ((BaZi(4) = "寅" And BaZi(6) = "亥" And Iwzhbh(3) = False And Iwzhbh(2) = False And g1 = True And chong24 = False And chong68 = False) _
             Or (BaZi(4) = "亥" And BaZi(6) = "寅" And Iwzhbh(3) = False And Iwzhbh(2) = False And g1 = True And chong24 = False And chong68 = False)) _
             And Idzhshui(1) = False And Idzhshui(2) = False And Idzhshe(2) = False And Idzhshe(3) = False Then
            Izh(1) = True
            Dzhh(3) = True
            Cdzhlh(3, 1) = "木"
        End If
        If ((BaZi(6) = "寅" And BaZi(8) = "亥" And Iwzhbh(3) = False And Iwzhbh(2) = False And g1 = True And chong46 = False) _
             Or (BaZi(6) = "亥" And BaZi(8) = "寅" And Iwzhbh(3) = False And Iwzhbh(2) = False And g1 = True And chong46 = False)) _
             And Idzhshui(1) = False And Idzhshui(2) = False And Idzhshe(2) = False And Idzhshe(3) = False Then
            Izh(2) = True
            Dzhh(3) = True
            Cdzhlh(3, 2) = "木"
        End If
        ' 卯戌 needs g2 (a 火 stem). It is blocked by Iwzhbh(2), by DizhiSanhui groups 0 and 2, and
        ' by DizhiSanhe groups 2 and 3.
        If ((BaZi(2) = "卯" And BaZi(4) = "戌" And Iwzhbh(2) = False And g2 = True And chong46 = False) _
             Or (BaZi(2) = "戌" And BaZi(4) = "卯" And Iwzhbh(2) = False And g2 = True And chong46 = False)) _
             And Idzhshui(0) = False And Idzhshui(2) = False And Idzhshe(2) = False And Idzhshe(3) = False Then
            Izh(0) = True
            Dzhh(4) = True
            Cdzhlh(4, 0) = "火"
        End If
        If ((BaZi(4) = "卯" And BaZi(6) = "戌" And Iwzhbh(2) = False And g2 = True And chong24 = False And chong68 = False) _
         Or (BaZi(4) = "戌" And BaZi(6) = "卯" And Iwzhbh(2) = False And g2 = True And chong24 = False And chong68 = False)) _
         And Idzhshui(0) = False And Idzhshui(2) = False And Idzhshe(2) = False And Idzhshe(3) = False Then
            Izh(1) = True
            Dzhh(4) = True
            Cdzhlh(4, 1) = "火"
        End If
        If ((BaZi(6) = "卯" And BaZi(8) = "戌" And Iwzhbh(2) = False And g2 = True And chong46 = False) _
         Or (BaZi(6) = "戌" And BaZi(8) = "卯" And Iwzhbh(2) = False And g2 = True And chong46 = False)) _
         And Idzhshui(0) = False And Idzhshui(2) = False And Idzhshe(2) = False And Idzhshe(3) = False Then
            Izh(2) = True
            Dzhh(4) = True
            Cdzhlh(4, 2) = "火"
        End If
        ' 辰酉 needs g3 (a 金 stem). It is blocked by Iwzhbh(0), by DizhiSanhui groups 0 and 2, and
        ' by DizhiSanhe groups 0 and 1.
        If ((BaZi(2) = "辰" And BaZi(4) = "酉" And Iwzhbh(0) = False And g3 = True And chong46 = False) _
         Or (BaZi(2) = "酉" And BaZi(4) = "辰" And Iwzhbh(0) = False And g3 = True And chong46 = False)) _
         And Idzhshui(0) = False And Idzhshui(2) = False And Idzhshe(0) = False And Idzhshe(1) = False Then
            Izh(0) = True
            Dzhh(1) = True
            Cdzhlh(1, 0) = "金"
        End If
        If ((BaZi(4) = "辰" And BaZi(6) = "酉" And Iwzhbh(0) = False And g3 = True And chong24 = False And chong68 = False) _
         Or (BaZi(4) = "酉" And BaZi(6) = "辰" And Iwzhbh(0) = False And g3 = True And chong24 = False And chong68 = False)) _
         And Idzhshui(0) = False And Idzhshui(2) = False And Idzhshe(0) = False And Idzhshe(1) = False Then
            Izh(1) = True
            Dzhh(1) = True
            Cdzhlh(1, 1) = "金"
        End If
        If ((BaZi(6) = "辰" And BaZi(8) = "酉" And Iwzhbh(0) = False And g3 = True And chong46 = False) _
         Or (BaZi(6) = "酉" And BaZi(8) = "辰" And Iwzhbh(0) = False And g3 = True And chong46 = False)) _
         And Idzhshui(0) = False And Idzhshui(2) = False And Idzhshe(0) = False And Idzhshe(1) = False Then
            Izh(2) = True
            Dzhh(1) = True
            Cdzhlh(1, 2) = "金"
        End If
        ' 巳申 needs g4 (a 水 stem). It is blocked by either Iwzhbh(0) or Iwzhbh(1), by DizhiSanhe
        ' groups 0 and 1, and by DizhiSanhui group 0 among others.
        If ((BaZi(2) = "巳" And BaZi(4) = "申" And Iwzhbh(0) = False And Iwzhbh(1) = False And g4 = True And chong46 = False) _
         Or (BaZi(2) = "申" And BaZi(4) = "巳" And Iwzhbh(0) = False And Iwzhbh(1) = False And g4 = True And chong46 = False)) _
         And Idzhshui(0) = False And Idzhshui(3) = False And Idzhshe(0) = False And Idzhshe(1) = False Then
            Izh(0) = True
            Dzhh(2) = True
            Cdzhlh(2, 0) = "水"
        End If
        If ((BaZi(4) = "巳" And BaZi(6) = "申" And Iwzhbh(0) = False And Iwzhbh(1) = False And g4 = True And chong24 = False And chong68 = False) _
         Or (BaZi(4) = "申" And BaZi(6) = "巳" And Iwzhbh(0) = False And Iwzhbh(1) = False And g4 = True And chong24 = False And chong68 = False)) _
         And Idzhshui(0) = False And Idzhshui(2) = False And Idzhshe(0) = False And Idzhshe(1) = False Then
            Izh(1) = True
            Dzhh(2) = True
            Cdzhlh(2, 1) = "水"
        End If
        If ((BaZi(6) = "巳" And BaZi(8) = "申" And Iwzhbh(0) = False And Iwzhbh(1) = False And g4 = True And chong46 = False) _
             Or (BaZi(6) = "申" And BaZi(8) = "巳" And Iwzhbh(0) = False And Iwzhbh(1) = False And g4 = True And chong46 = False)) _
             And Idzhshui(0) = False And Idzhshui(2) = False And Idzhshe(0) = False And Idzhshe(1) = False Then
            Izh(2) = True
            Dzhh(2) = True
            Cdzhlh(2, 2) = "水"
        End If

    End Sub
    ''' <summary>
    ''' Sets Idzhshui and Cdzhshui for an element when Sdizhisanhui returns it for any of the four
    ''' ways to choose three of positions 2, 4, 6 and 8, so a group is found whichever position is
    ''' left out. Since Or does not short-circuit, this makes sixteen helper calls, and several
    ''' elements can be flagged at once.
    ''' </summary>
    Public Sub DizhiSanhui()
        If Sdizhisanhui(BaZi(2), BaZi(4), BaZi(6)) = "金" Or Sdizhisanhui(BaZi(2), BaZi(4), BaZi(8)) = "金" _
         Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "金" Or Sdizhisanhui(BaZi(4), BaZi(6), BaZi(8)) = "金" Then
            Idzhshui(0) = True
            Cdzhshui(0) = "金"
        End If

        '************************************************
        If Sdizhisanhui(BaZi(2), BaZi(4), BaZi(6)) = "水" Or Sdizhisanhui(BaZi(2), BaZi(4), BaZi(8)) = "水" _
           Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "水" Or Sdizhisanhui(BaZi(4), BaZi(6), BaZi(8)) = "水" Then
            Idzhshui(1) = True
            Cdzhshui(1) = "水"
        End If
        '*************************************************
        If Sdizhisanhui(BaZi(2), BaZi(4), BaZi(6)) = "木" Or Sdizhisanhui(BaZi(2), BaZi(4), BaZi(8)) = "木" _
          Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "木" Or Sdizhisanhui(BaZi(4), BaZi(6), BaZi(8)) = "木" Then
            Idzhshui(2) = True
            Cdzhshui(2) = "木"
        End If
        '*************************************************
        If Sdizhisanhui(BaZi(2), BaZi(4), BaZi(6)) = "火" Or Sdizhisanhui(BaZi(2), BaZi(4), BaZi(8)) = "火" _
          Or Sdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) = "火" Or Sdizhisanhui(BaZi(4), BaZi(6), BaZi(8)) = "火" Then
            Idzhshui(3) = True
            Cdzhshui(3) = "火"
        End If
    End Sub
    ''' <summary>
    ''' Sets Idzhshe/Cdzhshe when Sdizhisanhe returns an element for some three of positions 2, 4, 6
    ''' and 8. The group is refused when its 酉, 子, 卯 or 午 (for 金, 水, 木, 火) sits beside the leftover
    ''' position and that position holds 卯, 午, 酉 or 子 respectively. Example for 金 on BaZi(2),
    ''' BaZi(4), BaZi(6): 酉 at BaZi(6) with 卯 at BaZi(8) is refused; any other BaZi(8) keeps the
    ''' group.
    ''' </summary>
    Public Sub DizhiSanhe()
        ' In the (2,4,8) and (2,6,8) terms, And binds tighter than Or, so each term reads as three
        ' alternatives. Either neither neighbour of the leftover position holds 酉, or the one that
        ' does is not facing 卯; a 酉 at BaZi(2) in the (2,4,8) term is never tested.
        If (Sdizhisanhe(BaZi(2), BaZi(4), BaZi(6)) = "金" And (BaZi(6) <> "酉" Or BaZi(6) = "酉" And BaZi(8) <> "卯")) _
         Or (Sdizhisanhe(BaZi(2), BaZi(4), BaZi(8)) = "金" And (BaZi(4) <> "酉" And BaZi(8) <> "酉" Or BaZi(4) = "酉" And BaZi(6) <> "卯" Or BaZi(8) = "酉" And BaZi(6) <> "卯")) _
        Or (Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "金" And (BaZi(2) <> "酉" And BaZi(6) <> "酉" Or BaZi(2) = "酉" And BaZi(4) <> "卯" Or BaZi(6) = "酉" And BaZi(4) <> "卯")) _
         Or (Sdizhisanhe(BaZi(4), BaZi(6), BaZi(8)) = "金" And (BaZi(4) <> "酉" Or BaZi(4) = "酉" And BaZi(2) <> "卯")) Then
            Idzhshe(0) = True
            Cdzhshe(0) = "金"
        End If
        If (Sdizhisanhe(BaZi(2), BaZi(4), BaZi(6)) = "水" And (BaZi(6) <> "子" Or BaZi(6) = "子" And BaZi(8) <> "午")) _
        Or (Sdizhisanhe(BaZi(2), BaZi(4), BaZi(8)) = "水" And (BaZi(4) <> "子" And BaZi(8) <> "子" Or BaZi(4) = "子" And BaZi(6) <> "午" Or BaZi(8) = "子" And BaZi(6) <> "午")) _
        Or (Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "水" And (BaZi(2) <> "子" And BaZi(6) <> "子" Or BaZi(2) = "子" And BaZi(4) <> "午" Or BaZi(6) = "子" And BaZi(4) <> "午")) _
        Or (Sdizhisanhe(BaZi(4), BaZi(6), BaZi(8)) = "水" And (BaZi(4) <> "子" Or BaZi(4) = "子" And BaZi(2) <> "午")) Then
            Idzhshe(1) = True
            Cdzhshe(1) = "水"
        End If
        If (Sdizhisanhe(BaZi(2), BaZi(4), BaZi(6)) = "木" And (BaZi(6) <> "卯" Or BaZi(6) = "卯" And BaZi(8) <> "酉")) _
         Or (Sdizhisanhe(BaZi(2), BaZi(4), BaZi(8)) = "木" And (BaZi(4) <> "卯" And BaZi(8) <> "卯" Or BaZi(4) = "卯" And BaZi(6) <> "酉" Or BaZi(8) = "卯" And BaZi(6) <> "酉")) _
        Or (Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "木" And (BaZi(2) <> "卯" And BaZi(6) <> "卯" Or BaZi(2) = "卯" And BaZi(4) <> "酉" Or BaZi(6) = "卯" And BaZi(4) <> "酉")) _
        Or (Sdizhisanhe(BaZi(4), BaZi(6), BaZi(8)) = "木" And (BaZi(4) <> "卯" Or BaZi(4) = "卯" And BaZi(2) <> "酉")) Then
            Idzhshe(2) = True
            Cdzhshe(2) = "木"
        End If
        If (Sdizhisanhe(BaZi(2), BaZi(4), BaZi(6)) = "火" And (BaZi(6) <> "午" Or BaZi(6) = "午" And BaZi(8) <> "子")) _
         Or (Sdizhisanhe(BaZi(2), BaZi(4), BaZi(8)) = "火" And (BaZi(4) <> "午" And BaZi(8) <> "午" Or BaZi(4) = "午" And BaZi(6) <> "子" Or BaZi(8) = "午" And BaZi(6) <> "子")) _
        Or (Sdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) = "火" And (BaZi(2) <> "午" And BaZi(6) <> "午" Or BaZi(2) = "午" And BaZi(4) <> "子" Or BaZi(6) = "午" And BaZi(4) <> "子")) _
        Or (Sdizhisanhe(BaZi(4), BaZi(6), BaZi(8)) = "火" And (BaZi(4) <> "午" Or BaZi(4) = "午" And BaZi(2) <> "子")) Then
            Idzhshe(3) = True
            Cdzhshe(3) = "火"
        End If

    End Sub
    ''' <summary>
    ''' Records two-branch groups: 巳酉 and 丑酉 for 金, 申子 and 辰子 for 水, 亥卯 and 未卯 for 木, 寅午 and 戌午 for
    ''' 火, in either order. Adjacent pairs qualify on the branches alone. The gapped pairs (2,6) and
    ''' (4,8) also need a stem of that element and a middle branch other than 卯, 午, 酉, 子
    ''' respectively; positions 2 and 8 are never paired. A group flagged by DizhiSanhui at its own
    ''' or preceding index (0 wraps to 3), or by DizhiSanhe at its own index, is skipped, so both
    ''' must run first.
    ''' </summary>
    Public Sub WangZhiBanHe()
        ' The four stem elements are looked up once and reused by every gapped-pair check below.
        Dim nianganWx As String = StrTianganWuXing(BaZi(1))
        Dim yueganWx As String = StrTianganWuXing(BaZi(3))
        Dim riganWx As String = StrTianganWuXing(BaZi(5))
        Dim shiganWx As String = StrTianganWuXing(BaZi(7))
        ' Because And binds tighter than Or, each order carries its own neighbour test. The branch
        ' just outside the pair beside 酉 must not be 卯, and when 酉 sits at BaZi(2) or BaZi(8)
        ' there is no such branch and no test. So 巳 at BaZi(2) with 酉 at BaZi(4) needs BaZi(6) <>
        ' 卯, while 酉 at BaZi(2) with 巳 at BaZi(4) always qualifies.
        If ((BaZi(2) = "巳" And BaZi(4) = "酉" And BaZi(6) <> "卯" Or BaZi(4) = "巳" And BaZi(2) = "酉") And Idzhshui(3) = False And Idzhshui(0) = False And Idzhshe(0) = False) Then
            Cwzhbh(0) = "金"
            Iwzhbh(0) = True
        End If
        ' For the gapped pair (2,6), BaZi(4) must not be 卯, and at least one of the four stems
        ' must map to 金 through StrTianganWuXing.
        If ((BaZi(2) = "巳" And BaZi(6) = "酉" Or BaZi(6) = "巳" And BaZi(2) = "酉") And BaZi(4) <> "卯" And (nianganWx = "金" Or yueganWx = "金" Or riganWx = "金" Or shiganWx = "金") And Idzhshui(3) = False And Idzhshui(0) = False And Idzhshe(0) = False) Then
            Cwzhbh(0) = "金"
            Iwzhbh(0) = True
        End If

        '************************************************
        If ((BaZi(4) = "巳" And BaZi(6) = "酉" And BaZi(8) <> "卯" Or BaZi(6) = "巳" And BaZi(4) = "酉" And BaZi(2) <> "卯") And Idzhshui(3) = False And Idzhshui(0) = False And Idzhshe(0) = False) Then
            Cwzhbh(0) = "金"
            Iwzhbh(0) = True
        End If
        If ((BaZi(4) = "巳" And BaZi(8) = "酉" Or BaZi(8) = "巳" And BaZi(4) = "酉") And BaZi(6) <> "卯" And (nianganWx = "金" Or yueganWx = "金" Or riganWx = "金" Or shiganWx = "金") And Idzhshui(3) = False And Idzhshui(0) = False And Idzhshe(0) = False) Then
            Cwzhbh(0) = "金"
            Iwzhbh(0) = True
        End If
        If ((BaZi(6) = "巳" And BaZi(8) = "酉" Or BaZi(8) = "巳" And BaZi(6) = "酉" And BaZi(4) <> "卯") And Idzhshui(3) = False And Idzhshui(0) = False And Idzhshe(0) = False) Then
            Cwzhbh(0) = "金"
            Iwzhbh(0) = True
        End If
        ' 水 groups mirror the 金 ones with 子 in place of 酉 and 午 as the excluded neighbour. They
        ' are vetoed by DizhiSanhui groups 0 and 1 and DizhiSanhe group 1.
        If ((BaZi(2) = "申" And BaZi(4) = "子" And BaZi(6) <> "午" Or BaZi(4) = "申" And BaZi(2) = "子") And Idzhshui(0) = False And Idzhshui(1) = False And Idzhshe(1) = False) Then
            Cwzhbh(1) = "水"
            Iwzhbh(1) = True
        End If
        If ((BaZi(2) = "申" And BaZi(6) = "子" Or BaZi(6) = "申" And BaZi(2) = "子") And BaZi(4) <> "午" And (nianganWx = "水" Or yueganWx = "水" Or riganWx = "水" Or shiganWx = "水") And Idzhshui(0) = False And Idzhshui(1) = False And Idzhshe(1) = False) Then
            Cwzhbh(1) = "水"
            Iwzhbh(1) = True
        End If
        '*****************************************************************
        If ((BaZi(4) = "申" And BaZi(8) = "子" Or BaZi(8) = "申" And BaZi(4) = "子") And BaZi(6) <> "午" And (nianganWx = "水" Or yueganWx = "水" Or riganWx = "水" Or shiganWx = "水") And Idzhshui(0) = False And Idzhshui(1) = False And Idzhshe(1) = False) Then
            Cwzhbh(1) = "水"
            Iwzhbh(1) = True
        End If
        If ((BaZi(4) = "申" And BaZi(6) = "子" And BaZi(8) <> "午" Or BaZi(6) = "申" And BaZi(4) = "子" And BaZi(2) <> "午") And Idzhshui(0) = False And Idzhshui(1) = False And Idzhshe(1) = False) Then
            Cwzhbh(1) = "水"
            Iwzhbh(1) = True
        End If
        '***************************************************************
        If ((BaZi(6) = "申" And BaZi(8) = "子" Or BaZi(8) = "申" And BaZi(6) = "子" And BaZi(4) <> "午") And Idzhshui(0) = False And Idzhshui(1) = False And Idzhshe(1) = False) Then
            Cwzhbh(1) = "水"
            Iwzhbh(1) = True
        End If
        ' 木 groups centre on 卯 and exclude 酉 beside it. They are vetoed by DizhiSanhui groups 1
        ' and 2 and DizhiSanhe group 2.
        If ((BaZi(2) = "亥" And BaZi(4) = "卯" And BaZi(6) <> "酉" Or BaZi(4) = "亥" And BaZi(2) = "卯") And Idzhshui(1) = False And Idzhshui(2) = False And Idzhshe(2) = False) Then
            Cwzhbh(2) = "木"
            Iwzhbh(2) = True
        End If
        If ((BaZi(2) = "亥" And BaZi(6) = "卯" Or BaZi(6) = "亥" And BaZi(2) = "卯") And BaZi(4) <> "酉" And (nianganWx = "木" Or yueganWx = "木" Or riganWx = "木" Or shiganWx = "木") And Idzhshui(1) = False And Idzhshui(2) = False And Idzhshe(2) = False) Then
            Cwzhbh(2) = "木"
            Iwzhbh(2) = True
        End If
        '****************************************************
        If ((BaZi(4) = "亥" And BaZi(6) = "卯" And BaZi(8) <> "酉" Or BaZi(6) = "亥" And BaZi(4) = "卯" And BaZi(2) <> "酉") And Idzhshui(1) = False And Idzhshui(2) = False And Idzhshe(2) = False) Then
            Cwzhbh(2) = "木"
            Iwzhbh(2) = True
        End If
        If ((BaZi(4) = "亥" And BaZi(8) = "卯" Or BaZi(8) = "亥" And BaZi(4) = "卯") And BaZi(6) <> "酉" And (nianganWx = "木" Or yueganWx = "木" Or riganWx = "木" Or shiganWx = "木") And Idzhshui(1) = False And Idzhshui(2) = False And Idzhshe(2) = False) Then
            Cwzhbh(2) = "木"
            Iwzhbh(2) = True
        End If
        '*********************************************************************
        If ((BaZi(6) = "亥" And BaZi(8) = "卯" Or BaZi(8) = "亥" And BaZi(6) = "卯" And BaZi(4) <> "酉") And Idzhshui(1) = False And Idzhshui(2) = False And Idzhshe(2) = False) Then
            Cwzhbh(2) = "木"
            Iwzhbh(2) = True
        End If
        '*************************************************************
        If ((BaZi(2) = "寅" And BaZi(4) = "午" And BaZi(6) <> "子" Or BaZi(4) = "寅" And BaZi(2) = "午") And Idzhshui(2) = False And Idzhshui(3) = False And Idzhshe(3) = False) Then
            ' 火 groups centre on 午 and exclude 子 beside it. They are vetoed by DizhiSanhui groups
            ' 2 and 3 and DizhiSanhe group 3.
            Cwzhbh(3) = "火"
            Iwzhbh(3) = True
        End If
        If ((BaZi(2) = "寅" And BaZi(6) = "午" Or BaZi(6) = "寅" And BaZi(2) = "午") And BaZi(4) <> "子" And (nianganWx = "火" Or yueganWx = "火" Or riganWx = "火" Or shiganWx = "火") And Idzhshui(2) = False And Idzhshui(3) = False And Idzhshe(3) = False) Then
            Cwzhbh(3) = "火"
            Iwzhbh(3) = True
        End If
        '****************************************************************
        If ((BaZi(4) = "寅" And BaZi(6) = "午" And BaZi(8) <> "子" Or BaZi(6) = "寅" And BaZi(4) = "午" And BaZi(2) <> "子") And Idzhshui(2) = False And Idzhshui(3) = False And Idzhshe(3) = False) Then
            Cwzhbh(3) = "火"
            Iwzhbh(3) = True
        End If
        If ((BaZi(4) = "寅" And BaZi(8) = "午" Or BaZi(8) = "寅" And BaZi(4) = "午") And BaZi(6) <> "子" And (nianganWx = "火" Or yueganWx = "火" Or riganWx = "火" Or shiganWx = "火") And Idzhshui(2) = False And Idzhshui(3) = False And Idzhshe(3) = False) Then
            Cwzhbh(3) = "火"
            Iwzhbh(3) = True
        End If
        If ((BaZi(6) = "寅" And BaZi(8) = "午" Or BaZi(8) = "寅" And BaZi(6) = "午" And BaZi(4) <> "子") And Idzhshui(2) = False And Idzhshui(3) = False And Idzhshe(3) = False) Then
            Cwzhbh(3) = "火"
            Iwzhbh(3) = True
        End If
        ' The 丑酉 checks repeat the 巳酉 structure position for position and write the same 金 slot.
        ' Either pair, or both, leaves Cwzhbh(0) = 金 and Iwzhbh(0) True.
        If ((BaZi(2) = "丑" And BaZi(4) = "酉" And BaZi(6) <> "卯" Or BaZi(4) = "丑" And BaZi(2) = "酉") And Idzhshui(3) = False And Idzhshui(0) = False And Idzhshe(0) = False) Then
            Cwzhbh(0) = "金"
            Iwzhbh(0) = True
        End If
        '***************************************************************
        If ((BaZi(2) = "丑" And BaZi(6) = "酉" Or BaZi(6) = "丑" And BaZi(2) = "酉") And BaZi(4) <> "卯" And (nianganWx = "金" Or yueganWx = "金" Or riganWx = "金" Or shiganWx = "金") And Idzhshui(3) = False And Idzhshui(0) = False And Idzhshe(0) = False) Then
            Cwzhbh(0) = "金"
            Iwzhbh(0) = True
        End If
        If ((BaZi(4) = "丑" And BaZi(6) = "酉" And BaZi(8) <> "卯" Or BaZi(6) = "丑" And BaZi(4) = "酉" And BaZi(2) <> "卯") And Idzhshui(3) = False And Idzhshui(0) = False And Idzhshe(0) = False) Then
            Cwzhbh(0) = "金"
            Iwzhbh(0) = True
        End If
        If ((BaZi(4) = "丑" And BaZi(8) = "酉" Or BaZi(8) = "丑" And BaZi(4) = "酉") And BaZi(6) <> "卯" And (nianganWx = "金" Or yueganWx = "金" Or riganWx = "金" Or shiganWx = "金") And Idzhshui(3) = False And Idzhshui(0) = False And Idzhshe(0) = False) Then
            Cwzhbh(0) = "金"
            Iwzhbh(0) = True
        End If
        If ((BaZi(6) = "丑" And BaZi(8) = "酉" Or BaZi(8) = "丑" And BaZi(6) = "酉" And BaZi(4) <> "卯") And Idzhshui(3) = False And Idzhshui(0) = False And Idzhshe(0) = False) Then
            Cwzhbh(0) = "金"
            Iwzhbh(0) = True
        End If
        ' 辰子, 未卯 and 戌午 below follow 申子, 亥卯 and 寅午 check for check, including vetoes, and write
        ' the same slots.
        If ((BaZi(2) = "辰" And BaZi(4) = "子" And BaZi(6) <> "午" Or BaZi(4) = "辰" And BaZi(2) = "子") And Idzhshui(0) = False And Idzhshui(1) = False And Idzhshe(1) = False) Then
            Cwzhbh(1) = "水"
            Iwzhbh(1) = True
        End If
        If ((BaZi(2) = "辰" And BaZi(6) = "子" Or BaZi(6) = "辰" And BaZi(2) = "子") And BaZi(4) <> "午" And (nianganWx = "水" Or yueganWx = "水" Or riganWx = "水" Or shiganWx = "水") And Idzhshui(0) = False And Idzhshui(1) = False And Idzhshe(1) = False) Then
            Cwzhbh(1) = "水"
            Iwzhbh(1) = True
        End If
        '******************************************************************
        If ((BaZi(4) = "辰" And BaZi(8) = "子" Or BaZi(8) = "辰" And BaZi(4) = "子") And BaZi(6) <> "午" And (nianganWx = "水" Or yueganWx = "水" Or riganWx = "水" Or shiganWx = "水") And Idzhshui(0) = False And Idzhshui(1) = False And Idzhshe(1) = False) Then
            Cwzhbh(1) = "水"
            Iwzhbh(1) = True
        End If
        If ((BaZi(4) = "辰" And BaZi(6) = "子" And BaZi(8) <> "午" Or BaZi(6) = "辰" And BaZi(4) = "子" And BaZi(2) <> "午") And Idzhshui(0) = False And Idzhshui(1) = False And Idzhshe(1) = False) Then
            Cwzhbh(1) = "水"
            Iwzhbh(1) = True
        End If
        '*************************************************************8
        If ((BaZi(6) = "辰" And BaZi(8) = "子" Or BaZi(8) = "辰" And BaZi(6) = "子" And BaZi(4) <> "午") And Idzhshui(0) = False And Idzhshui(1) = False And Idzhshe(1) = False) Then
            Cwzhbh(1) = "水"
            Iwzhbh(1) = True
        End If
        If ((BaZi(2) = "未" And BaZi(4) = "卯" And BaZi(6) <> "酉" Or BaZi(4) = "未" And BaZi(2) = "卯") And Idzhshui(1) = False And Idzhshui(2) = False And Idzhshe(2) = False) Then
            Cwzhbh(2) = "木"
            Iwzhbh(2) = True
        End If
        If ((BaZi(2) = "未" And BaZi(6) = "卯" Or BaZi(6) = "未" And BaZi(2) = "卯") And BaZi(4) <> "酉" And (nianganWx = "木" Or yueganWx = "木" Or riganWx = "木" Or shiganWx = "木") And Idzhshui(1) = False And Idzhshui(2) = False And Idzhshe(2) = False) Then
            Cwzhbh(2) = "木"
            Iwzhbh(2) = True
        End If
        '**************************************************************
        If ((BaZi(4) = "未" And BaZi(6) = "卯" And BaZi(8) <> "酉" Or BaZi(6) = "未" And BaZi(4) = "卯" And BaZi(2) <> "酉") And Idzhshui(1) = False And Idzhshui(2) = False And Idzhshe(2) = False) Then
            Cwzhbh(2) = "木"
            Iwzhbh(2) = True
        End If
        If ((BaZi(4) = "未" And BaZi(8) = "卯" Or BaZi(8) = "未" And BaZi(4) = "卯") And BaZi(6) <> "酉" And (nianganWx = "木" Or yueganWx = "木" Or riganWx = "木" Or shiganWx = "木") And Idzhshui(1) = False And Idzhshui(2) = False And Idzhshe(2) = False) Then
            Cwzhbh(2) = "木"
            Iwzhbh(2) = True
        End If
        '*****************************************************************8
        If ((BaZi(6) = "未" And BaZi(8) = "卯" Or BaZi(8) = "未" And BaZi(6) = "卯" And BaZi(4) <> "酉") And Idzhshui(1) = False And Idzhshui(2) = False And Idzhshe(2) = False) Then
            Cwzhbh(2) = "木"
            Iwzhbh(2) = True
        End If
        If ((BaZi(2) = "戌" And BaZi(4) = "午" And BaZi(6) <> "子" Or BaZi(4) = "戌" And BaZi(2) = "午") And Idzhshui(2) = False And Idzhshui(3) = False And Idzhshe(3) = False) Then
            Cwzhbh(3) = "火"
            Iwzhbh(3) = True
        End If
        If ((BaZi(2) = "戌" And BaZi(6) = "午" Or BaZi(6) = "戌" And BaZi(2) = "午") And BaZi(4) <> "子" And (nianganWx = "火" Or yueganWx = "火" Or riganWx = "火" Or shiganWx = "火") And Idzhshui(2) = False And Idzhshui(3) = False And Idzhshe(3) = False) Then
            Cwzhbh(3) = "火"
            Iwzhbh(3) = True
        End If
        '****************************************************************************
        If ((BaZi(4) = "戌" And BaZi(6) = "午" And BaZi(8) <> "子" Or BaZi(6) = "戌" And BaZi(4) = "午" And BaZi(2) <> "子") And Idzhshui(2) = False And Idzhshui(3) = False And Idzhshe(3) = False) Then
            Cwzhbh(3) = "火"
            Iwzhbh(3) = True
        End If
        If ((BaZi(4) = "戌" And BaZi(8) = "午" Or BaZi(8) = "戌" And BaZi(4) = "午") And BaZi(6) <> "子" And (nianganWx = "火" Or yueganWx = "火" Or riganWx = "火" Or shiganWx = "火") And Idzhshui(2) = False And Idzhshui(3) = False And Idzhshe(3) = False) Then
            Cwzhbh(3) = "火"
            Iwzhbh(3) = True
        End If
        If ((BaZi(6) = "戌" And BaZi(8) = "午" Or BaZi(8) = "戌" And BaZi(6) = "午" And BaZi(4) <> "子") And Idzhshui(2) = False And Idzhshui(3) = False And Idzhshe(3) = False) Then
            Cwzhbh(3) = "火"
            Iwzhbh(3) = True
        End If
    End Sub
    ''' <summary>
    ''' Lowers both branch counters for each listed pair on adjacent positions. The pairs are 寅巳,
    ''' 巳申, 申寅, 未丑, 丑戌, 戌未 and 子卯 in either order, plus the repeated branches 辰, 午, 酉 and 亥. It
    ''' works from literal branches, not the xing flags. Rules are vetoed by given branches in the
    ''' outside neighbour position, by DizhiSanhui or DizhiSanhe flags, by chong46, chong26 and
    ''' chong48 (plus chong68 for the middle pair), and by Izh. Those Subs must run first.
    ''' </summary>
    Public Sub DizhiXingFen()
        '*********************************************************************
        If ((BaZi(2) = "寅" And BaZi(4) = "巳" And BaZi(6) <> "酉" Or BaZi(2) = "巳" And BaZi(4) = "寅" And BaZi(6) <> "午") And Idzhshui(2) = False And Idzhshui(3) = False And Idzhshe(0) = False And Idzhshe(3) = False And chong46 = False _
             And chong26 = False And chong48 = False And Izh(1) = False) Then
            ' Pair (2,4) moves gnianzhi and gyuezhi, pair (4,6) grizhi and gyuezhi, and pair (6,8)
            ' grizhi and gshizhi. For example, 寅 at BaZi(2), 巳 at BaZi(4), BaZi(6) not 酉 and no
            ' vetoes take gnianzhi and gyuezhi from 0 to -1.
            gnianzhi = gnianzhi - 1
            gyuezhi = gyuezhi - 1
        End If
        ' The middle pair tests both outside positions and is vetoed by Izh(0) and Izh(2), the
        ' pairings of either outside pair. The end pairs are vetoed only by Izh(1).
        If ((BaZi(4) = "寅" And BaZi(6) = "巳" And BaZi(2) <> "午" And BaZi(8) <> "酉" Or BaZi(4) = "巳" And BaZi(6) = "寅" And BaZi(8) <> "午" And BaZi(2) <> "酉") And Idzhshui(2) = False And Idzhshui(3) = False And Idzhshe(0) = False And Idzhshe(3) = False And chong46 = False _
           And chong26 = False And chong68 = False And chong48 = False And Izh(0) = False And Izh(2) = False) Then
            grizhi = grizhi - 1
            gyuezhi = gyuezhi - 1
        End If
        ' The excluded neighbour depends on which branch of the pair it touches: 午 beside 寅 and 酉
        ' beside 巳. So 寅 at BaZi(6) checks BaZi(4) against 午, and 巳 at BaZi(6) checks it against
        ' 酉.
        If ((BaZi(6) = "寅" And BaZi(8) = "巳" And BaZi(4) <> "午" Or BaZi(6) = "巳" And BaZi(8) = "寅" And BaZi(4) <> "酉") And Idzhshui(2) = False And Idzhshui(3) = False And Idzhshe(0) = False And Idzhshe(3) = False And chong46 = False _
           And chong26 = False And chong48 = False And Izh(1) = False) Then
            grizhi = grizhi - 1
            gshizhi = gshizhi - 1
        End If
        If ((BaZi(2) = "巳" And BaZi(4) = "申" And BaZi(6) <> "子" Or BaZi(2) = "申" And BaZi(4) = "巳" And BaZi(6) <> "酉") And Idzhshui(1) = False And Idzhshui(3) = False And Idzhshe(0) = False And Idzhshe(1) = False And chong46 = False _
           And chong26 = False And chong48 = False And Izh(1) = False) Then
            gnianzhi = gnianzhi - 1
            gyuezhi = gyuezhi - 1
        End If
        ' Rules add up across pairs. With 寅, 巳, 申, 卯 at BaZi(2), (4), (6), (8) and no group, chong
        ' or Izh flags, the 寅巳 rule and this 巳申 rule both fire. That leaves gnianzhi and grizhi at
        ' -1 and gyuezhi at -2.
        If ((BaZi(4) = "巳" And BaZi(6) = "申" And BaZi(2) <> "酉" And BaZi(8) <> "子" Or BaZi(4) = "申" And BaZi(6) = "巳" And BaZi(2) <> "子" And BaZi(8) <> "酉") And Idzhshui(1) = False And Idzhshui(3) = False And Idzhshe(0) = False And Idzhshe(1) = False And chong46 = False _
           And chong26 = False And chong68 = False And chong48 = False And Izh(0) = False And Izh(2) = False) Then
            grizhi = grizhi - 1
            gyuezhi = gyuezhi - 1
        End If
        If ((BaZi(6) = "巳" And BaZi(8) = "申" And BaZi(4) <> "酉" Or BaZi(6) = "申" And BaZi(8) = "巳" And BaZi(4) <> "子") And Idzhshui(2) = False And Idzhshui(3) = False And Idzhshe(0) = False And Idzhshe(3) = False And chong46 = False _
           And chong26 = False And chong48 = False And Izh(1) = False) Then
            grizhi = grizhi - 1
            gshizhi = gshizhi - 1
        End If
        If ((BaZi(2) = "申" And BaZi(4) = "寅" And BaZi(6) <> "午" Or BaZi(2) = "寅" And BaZi(4) = "申" And BaZi(6) <> "子") And Idzhshui(0) = False And Idzhshui(2) = False And Idzhshe(1) = False And Idzhshe(3) = False And chong46 = False _
          And chong26 = False And chong48 = False And Izh(1) = False) Then
            gnianzhi = gnianzhi - 1
            gyuezhi = gyuezhi - 1
        End If
        If ((BaZi(4) = "申" And BaZi(6) = "寅" And BaZi(2) <> "子" And BaZi(8) <> "午" Or BaZi(4) = "寅" And BaZi(6) = "申" And BaZi(2) <> "午" And BaZi(8) <> "子") And Idzhshui(0) = False And Idzhshui(2) = False And Idzhshe(1) = False And Idzhshe(3) = False And chong46 = False _
          And chong26 = False And chong68 = False And chong48 = False And Izh(0) = False And Izh(2) = False) Then
            grizhi = grizhi - 1
            gyuezhi = gyuezhi - 1
        End If
        If ((BaZi(6) = "申" And BaZi(8) = "寅" And BaZi(4) <> "子" Or BaZi(6) = "寅" And BaZi(8) = "申" And BaZi(4) <> "午") And Idzhshui(2) = False And Idzhshui(3) = False And Idzhshe(0) = False And Idzhshe(3) = False And chong46 = False _
          And chong26 = False And chong48 = False And Izh(1) = False) Then
            grizhi = grizhi - 1
            gshizhi = gshizhi - 1
        End If
        If ((BaZi(2) = "未" And BaZi(4) = "丑" And BaZi(6) <> "酉" Or BaZi(2) = "丑" And BaZi(4) = "未" And BaZi(6) <> "卯") And Idzhshui(1) = False And Idzhshui(3) = False And Idzhshe(2) = False And Idzhshe(0) = False And chong46 = False _
          And chong26 = False And chong48 = False And Izh(1) = False) Then
            gnianzhi = gnianzhi - 1
            gyuezhi = gyuezhi - 1
        End If
        If ((BaZi(4) = "未" And BaZi(6) = "丑" And BaZi(2) <> "卯" And BaZi(8) <> "酉" Or BaZi(4) = "丑" And BaZi(6) = "未" And BaZi(2) <> "酉" And BaZi(8) <> "卯") And Idzhshui(1) = False And Idzhshui(3) = False And Idzhshe(2) = False And Idzhshe(0) = False And chong46 = False _
          And chong26 = False And chong68 = False And chong48 = False And Izh(0) = False And Izh(2) = False) Then
            grizhi = grizhi - 1
            gyuezhi = gyuezhi - 1
        End If
        If ((BaZi(6) = "未" And BaZi(8) = "丑" And BaZi(4) <> "卯" Or BaZi(6) = "丑" And BaZi(8) = "未" And BaZi(4) <> "酉") And Idzhshui(1) = False And Idzhshui(3) = False And Idzhshe(2) = False And Idzhshe(0) = False And chong46 = False _
          And chong26 = False And chong48 = False And Izh(1) = False) Then
            grizhi = grizhi - 1
            gshizhi = gshizhi - 1
        End If
        If ((BaZi(2) = "丑" And BaZi(4) = "戌" And BaZi(6) <> "午" Or BaZi(2) = "戌" And BaZi(4) = "丑" And BaZi(6) <> "酉") And Idzhshui(1) = False And Idzhshui(0) = False And Idzhshe(3) = False And Idzhshe(0) = False And chong46 = False _
          And chong26 = False And chong48 = False And Izh(1) = False) Then
            gnianzhi = gnianzhi - 1
            gyuezhi = gyuezhi - 1
        End If
        If ((BaZi(4) = "丑" And BaZi(6) = "戌" And BaZi(2) <> "酉" And BaZi(8) <> "午" Or BaZi(4) = "戌" And BaZi(6) = "丑" And BaZi(2) <> "午" And BaZi(8) <> "酉") And Idzhshui(1) = False And Idzhshui(0) = False And Idzhshe(3) = False And Idzhshe(0) = False And chong46 = False _
          And chong26 = False And chong68 = False And chong48 = False And Izh(0) = False And Izh(2) = False) Then
            grizhi = grizhi - 1
            gyuezhi = gyuezhi - 1
        End If
        If ((BaZi(6) = "丑" And BaZi(8) = "戌" And BaZi(4) <> "酉" Or BaZi(6) = "戌" And BaZi(8) = "丑" And BaZi(4) <> "午") And Idzhshui(1) = False And Idzhshui(0) = False And Idzhshe(3) = False And Idzhshe(0) = False And chong46 = False _
          And chong26 = False And chong48 = False And Izh(1) = False) Then
            grizhi = grizhi - 1
            gshizhi = gshizhi - 1
        End If
        If ((BaZi(2) = "戌" And BaZi(4) = "未" And BaZi(6) <> "卯" Or BaZi(2) = "未" And BaZi(4) = "戌" And BaZi(6) <> "午") And Idzhshui(3) = False And Idzhshui(0) = False And Idzhshe(2) = False And Idzhshe(3) = False And chong46 = False _
          And chong26 = False And chong48 = False And Izh(1) = False) Then
            gnianzhi = gnianzhi - 1
            gyuezhi = gyuezhi - 1
        End If
        If ((BaZi(4) = "戌" And BaZi(6) = "未" And BaZi(2) <> "午" And BaZi(8) <> "卯" Or BaZi(4) = "未" And BaZi(6) = "戌" And BaZi(2) <> "卯" And BaZi(8) <> "午") And Idzhshui(3) = False And Idzhshui(0) = False And Idzhshe(2) = False And Idzhshe(3) = False And chong46 = False _
          And chong26 = False And chong68 = False And chong48 = False And Izh(0) = False And Izh(2) = False) Then
            grizhi = grizhi - 1
            gyuezhi = gyuezhi - 1
        End If
        If ((BaZi(6) = "戌" And BaZi(8) = "未" And BaZi(4) <> "午" Or BaZi(6) = "未" And BaZi(8) = "戌" And BaZi(4) <> "卯") And Idzhshui(1) = False And Idzhshui(0) = False And Idzhshe(3) = False And Idzhshe(0) = False And chong46 = False _
          And chong26 = False And chong48 = False And Izh(1) = False) Then
            grizhi = grizhi - 1
            gshizhi = gshizhi - 1
        End If
        ' 子卯 excludes two neighbours per order: 亥 or 未 beside 卯, and 申 or 辰 beside 子.
        If ((BaZi(2) = "子" And BaZi(4) = "卯" And BaZi(6) <> "亥" And BaZi(6) <> "未" Or BaZi(2) = "卯" And BaZi(4) = "子" And BaZi(6) <> "申" And BaZi(6) <> "辰") And Idzhshui(1) = False And Idzhshui(2) = False And Idzhshe(1) = False And Idzhshe(2) = False And chong46 = False _
          And chong26 = False And chong48 = False And Izh(1) = False) Then
            gnianzhi = gnianzhi - 1
            gyuezhi = gyuezhi - 1
        End If
        If ((BaZi(4) = "子" And BaZi(6) = "卯" And BaZi(2) <> "申" And BaZi(2) <> "辰" And BaZi(8) <> "亥" And BaZi(8) <> "未" Or BaZi(4) = "卯" And BaZi(6) = "子" And BaZi(8) <> "申" And BaZi(8) <> "辰" And BaZi(2) <> "亥" And BaZi(2) <> "未") And Idzhshui(1) = False And Idzhshui(2) = False And Idzhshe(1) = False And Idzhshe(2) = False And chong46 = False _
          And chong26 = False And chong68 = False And chong48 = False And Izh(0) = False And Izh(2) = False) Then
            grizhi = grizhi - 1
            gyuezhi = gyuezhi - 1
        End If
        If ((BaZi(6) = "子" And BaZi(8) = "卯" And BaZi(4) <> "申" And BaZi(4) <> "辰" Or BaZi(6) = "卯" And BaZi(8) = "子" And BaZi(4) <> "亥" And BaZi(4) <> "未") And Idzhshui(1) = False And Idzhshui(2) = False And Idzhshe(1) = False And Idzhshe(2) = False And chong46 = False _
          And chong26 = False And chong48 = False And Izh(1) = False) Then
            grizhi = grizhi - 1
            gshizhi = gshizhi - 1
        End If
        ' Repeated-branch rules need the same branch on both positions. For 辰辰 the only excluded
        ' neighbour is 子, and the group vetoes are Idzhshui(2) and Idzhshe(1).
        If BaZi(2) = "辰" And BaZi(4) = "辰" And BaZi(6) <> "子" And Idzhshui(2) = False And Idzhshe(1) = False And chong46 = False _
          And chong26 = False And chong48 = False And Izh(1) = False Then
            gnianzhi = gnianzhi - 1
            gyuezhi = gyuezhi - 1
        End If
        If BaZi(4) = "辰" And BaZi(6) = "辰" And BaZi(8) <> "子" And BaZi(2) <> "子" And Idzhshui(2) = False And Idzhshe(1) = False And chong46 = False _
          And chong26 = False And chong48 = False And chong68 = False And Izh(0) = False And Izh(2) = False Then
            grizhi = grizhi - 1
            gyuezhi = gyuezhi - 1
        End If
        If BaZi(6) = "辰" And BaZi(8) = "辰" And BaZi(4) <> "子" And Idzhshui(2) = False And Idzhshe(1) = False And chong46 = False _
          And chong26 = False And chong48 = False And Izh(1) = False Then
            grizhi = grizhi - 1
            gshizhi = gshizhi - 1
        End If
        ' 午午 excludes 寅 and 戌 beside the pair and checks the 火 slots Idzhshui(3) and Idzhshe(3).
        ' The middle case tests both BaZi(2) and BaZi(8).
        If (BaZi(2) = "午" And BaZi(4) = "午" And BaZi(6) <> "寅" And BaZi(6) <> "戌" And Idzhshui(3) = False And Idzhshe(3) = False And chong46 = False _
          And chong26 = False And chong48 = False And Izh(1) = False) Then
            gnianzhi = gnianzhi - 1
            gyuezhi = gyuezhi - 1
        End If

        If (BaZi(4) = "午" And BaZi(6) = "午" And BaZi(2) <> "寅" And BaZi(2) <> "戌" And BaZi(8) <> "寅" And BaZi(8) <> "戌" And Idzhshui(3) = False And Idzhshe(3) = False And chong46 = False _
             And chong26 = False And chong48 = False And chong68 = False And Izh(0) = False And Izh(2) = False) Then
            grizhi = grizhi - 1
            gyuezhi = gyuezhi - 1
        End If
        If (BaZi(6) = "午" And BaZi(8) = "午" And BaZi(4) <> "寅" And BaZi(4) <> "戌" And Idzhshui(3) = False And Idzhshe(3) = False And chong46 = False _
             And chong26 = False And chong48 = False And Izh(1) = False) Then
            grizhi = grizhi - 1
            gshizhi = gshizhi - 1
        End If
        ' 酉酉 excludes 巳 and 丑 beside the pair and checks the 金 slots Idzhshui(0) and Idzhshe(0).
        If (BaZi(2) = "酉" And BaZi(4) = "酉" And BaZi(6) <> "巳" And BaZi(6) <> "丑" And Idzhshui(0) = False And Idzhshe(0) = False And chong46 = False _
            And chong26 = False And chong48 = False And Izh(1) = False) Then
            gnianzhi = gnianzhi - 1
            gyuezhi = gyuezhi - 1
        End If
        If (BaZi(4) = "酉" And BaZi(6) = "酉" And BaZi(8) <> "巳" And BaZi(8) <> "丑" And BaZi(2) <> "巳" And BaZi(2) <> "丑" And Idzhshui(0) = False And Idzhshe(0) = False And chong46 = False _
         And chong26 = False And chong68 = False And chong48 = False And Izh(0) = False And Izh(2) = False) Then
            grizhi = grizhi - 1
            gyuezhi = gyuezhi - 1
        End If
        If (BaZi(6) = "酉" And BaZi(8) = "酉" And BaZi(4) <> "巳" And BaZi(4) <> "丑" And Idzhshui(0) = False And Idzhshe(0) = False And chong46 = False _
            And chong26 = False And chong48 = False And Izh(1) = False) Then
            grizhi = grizhi - 1
            gshizhi = gshizhi - 1
        End If
        ' 亥亥 excludes 卯 beside the pair and is vetoed by Idzhshui(1) and Idzhshe(2).
        If (BaZi(2) = "亥" And BaZi(4) = "亥" And BaZi(6) <> "卯" And Idzhshui(1) = False And Idzhshe(2) = False And chong46 = False _
            And chong26 = False And chong48 = False And Izh(1) = False) Then
            gnianzhi = gnianzhi - 1
            gyuezhi = gyuezhi - 1
        End If
        If (BaZi(4) = "亥" And BaZi(6) = "亥" And BaZi(2) <> "卯" And BaZi(8) <> "卯" And Idzhshui(1) = False And Idzhshe(2) = False And chong46 = False _
            And chong26 = False And chong68 = False And chong48 = False And Izh(0) = False And Izh(2) = False) Then
            grizhi = grizhi - 1
            gyuezhi = gyuezhi - 1
        End If
        If (BaZi(6) = "亥" And BaZi(8) = "亥" And BaZi(4) <> "卯" And Idzhshui(1) = False And Idzhshe(2) = False And chong46 = False _
             And chong26 = False And chong48 = False And Izh(1) = False) Then
            grizhi = grizhi - 1
            gshizhi = gshizhi - 1
        End If

    End Sub

End Module
