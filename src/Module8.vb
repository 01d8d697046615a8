' Builds summary tables from the eight-character chart in BaZi and stores them in public module
' fields. Odd positions 1, 3, 5 and 7 are passed to the stem functions and even positions 2, 4, 6
' and 8 to the branch functions. FindAllvar is the entry point. It first clears the flags that
' other steps only ever set to True, then runs steps in an order where later ones read tables
' filled by earlier ones. The remaining functions test single stems, branches or two-character
' pillars, and funcNlriye builds the age text. Option Compare Text makes every = and Select Case
' string comparison in this module use text comparison.
Option Compare Text
Module Module8

    ''' <summary>
    ''' Slots 0 to 4 count 金, 木, 水, 火 and 土 in that order, as Ganzhiwuxing fills them.
    ''' gintDizhiWuhang, gintBaZiWuhang and gintBaZiNaYinWuhang use the same slot order.
    ''' </summary>
    Public gintTianganWuhang(4) As Short '记录天干五行数目
    Public gintDizhiWuhang(4) As Short
    ''' <summary>
    ''' Holds the stem count plus the branch count for each element. Each position matches at most
    ''' one element, so the five slots total at most 8.
    ''' </summary>
    Public gintBaZiWuhang(4) As Short
    Public gintBaZiNaYinWuhang(4) As Short '记录八字纳音五行数目
    ''' <summary>
    ''' The row is the index 0 to 2 passed to LiuqinG. Columns 1 to 10 stand for 官, 杀, 伤, 食, 才, 财,
    ''' 印, 枭, 比 and 劫 in that order, as GanzhiLiuqin sets them, and column 0 stays unused.
    ''' </summary>
    Public LQG(2, 10) As Boolean '天干六亲是否存在
    ''' <summary>
    ''' Uses the same columns as LQG, with rows 0 to 3 taken from LiuqinZ(row, 1).
    ''' </summary>
    Public LQZ(3, 10) As Boolean
    ''' <summary>
    ''' Uses the column order of LQG. A slot is True when any row of LQG (or of LQZ, for
    ''' gbZhiLiuQin) holds that label.
    ''' </summary>
    Public gbGanLiuQin(10) As Boolean '六亲是否存在
    Public gbZhiLiuQin(10) As Boolean
    ''' <summary>
    ''' For each relation 1 to 10, column 0 means a strength above 8, column 1 above 6 up to 8, and
    ''' column 2 at most 6. See GTLiuQinWang.
    ''' </summary>
    Public gbLiuQinWSH(10, 2) As Boolean '六亲是否旺衰弱
    ''' <summary>
    ''' Slots 1 to 4 hold the two-character pillars built by GetSizhu, and slot 0 is unused.
    ''' </summary>
    Public gsSizhu(4) As String
    ''' <summary>
    ''' Indexed by the number IntTiganshu returns, 1 to 10. BaziGanZhiShu fills both this array and
    ''' gintBaziZhi.
    ''' </summary>
    Public gintBaziGan(10) As Short '八字天干数
    Public gintBaziZhi(12) As Short '八字地支数
    ''' <summary>
    ''' The first index is the pillar 1 to 4 and the second is the stem number. After Allvar_init
    ''' and funcBaziTiangan, each pillar row holds at most one True.
    ''' </summary>
    Public gbBaziTiangan(4, 10) As Boolean '八字天干八字的地支
    Public gbBaziDizhi(4, 12) As Boolean
    Public gstrSizhuChunyang As Boolean '是否四柱纯阳
    Public gstrSizhuChunyin As Boolean '是否四柱纯阴
    ''' <summary>
    ''' Ranges from 0 to 14, one point per passing test in getSizhuHe.
    ''' </summary>
    Public gintSizhuHe As Short '四柱合的个数
    Public gbxiguan As Boolean
    Public gbxisha As Boolean
    Public gbxiyin As Boolean
    Public gbxixiao As Boolean
    Public gbxibi As Boolean
    Public gbxijie As Boolean
    Public gbxishi As Boolean
    Public gbxishang As Boolean
    Public gbxizcai As Boolean
    Public gbxipcai As Boolean
    Public gbxijin As Boolean
    Public gbximu As Boolean
    Public gbxishui As Boolean
    Public gbxihuo As Boolean
    Public gbxitu As Boolean
    Public gsNlriye As String '年龄以及已经历了多少天
    Public gbBaziHan As Boolean '四季特征
    Public gbBaziNuan As Boolean
    Public gbBaziZao As Boolean
    Public gbBaziShi As Boolean
    Public gbBaziQing As Boolean
    Public gbBaziZhuo As Boolean
    Public Const YUEBENQI As Short = 15
    Public Const YUEYUQI1 As Short = 5
    Public Const YUEYUQI2 As Short = 2
    Public Const FEILING1 As Short = 12
    Public Const FEILING2 As Short = 10

    ''' <summary>
    ''' Clears the flags that Sizhuchunyang, Sizhuchunyin, funcBaziTiangan and funcBaziDizhi only
    ''' ever set to True. Without this, a previous chart's flags would remain. The other tables are
    ''' reset inside the routines that fill them.
    ''' </summary>
    Public Sub Allvar_init()
        '变量归零
        Dim intx, inty As Short

        gstrSizhuChunyang = False
        gstrSizhuChunyin = False

        For intx = 1 To 4
            For inty = 1 To 10
                gbBaziTiangan(intx, inty) = False
            Next inty
        Next intx

        For intx = 1 To 4
            For inty = 1 To 12
                gbBaziDizhi(intx, inty) = False
            Next inty
        Next intx

    End Sub

    ''' <summary>
    ''' BaZi must hold the chart, and gsSizhu must already be filled, because GetSizhu is not called
    ''' here and Ganzhiwuxing reads gsSizhu. The dq strength values read by GTLiuQinWang are not
    ''' computed here either.
    ''' </summary>
    Public Sub FindAllvar()
        '查询
        Allvar_init()
        Sizhuchunyang()
        Sizhuchunyin()
        Ganzhiwuxing()
        ' GanzhiLiuqin must run before bGanzhiLiuqin, which folds LQG and LQZ into gbGanLiuQin and
        ' gbZhiLiuQin for GTLiuQinWang to read. Reordering these three would grade the previous
        ' chart's tables.
        GanzhiLiuqin()
        BaziGanZhiShu()
        bGanzhiLiuqin()
        GTLiuQinWang()
        getSizhuHe()
        funcBaziTiangan()
        funcBaziDizhi()
    End Sub

    ''' <summary>
    ''' Sets the flag only when all four stems give "阳". It never clears the flag, so it relies on
    ''' Allvar_init having run first.
    ''' </summary>
    Public Sub Sizhuchunyang()
        '查询八字阳 
        If (Tiangan_yinyang(BaZi(1)) = "阳" And Tiangan_yinyang(BaZi(3)) = "阳" And Tiangan_yinyang(BaZi(5)) = "阳" And Tiangan_yinyang(BaZi(7)) = "阳") Then gstrSizhuChunyang = True
    End Sub

    ''' <summary>
    ''' Mirrors Sizhuchunyang for "阴" and likewise only ever sets the flag to True.
    ''' </summary>
    Public Sub Sizhuchunyin()
        '查询八字阴     
        If (Tiangan_yinyang(BaZi(1)) = "阴" And Tiangan_yinyang(BaZi(3)) = "阴" And Tiangan_yinyang(BaZi(5)) = "阴" And Tiangan_yinyang(BaZi(7)) = "阴") Then gstrSizhuChunyin = True
    End Sub

    Public Sub Ganzhiwuxing()
        Dim x As Short

        For x = 0 To 4
            gintTianganWuhang(x) = 0
            gintDizhiWuhang(x) = 0
            gintBaZiWuhang(x) = 0
            gintBaZiNaYinWuhang(x) = 0
        Next x

        ' Each stem's element string matches at most one of the five Ifs, and a value matching
        ' none adds nothing. Example: stems giving 金, 金, 水, 土 leave the counts at 2, 0, 1, 0, 1.
        For x = 1 To 7 Step 2
            If StrTianganWuXing(BaZi(x)) = "金" Then gintTianganWuhang(0) += 1
            If StrTianganWuXing(BaZi(x)) = "木" Then gintTianganWuhang(1) += 1
            If StrTianganWuXing(BaZi(x)) = "水" Then gintTianganWuhang(2) += 1
            If StrTianganWuXing(BaZi(x)) = "火" Then gintTianganWuhang(3) += 1
            If StrTianganWuXing(BaZi(x)) = "土" Then gintTianganWuhang(4) += 1
        Next

        For x = 2 To 8 Step 2
            If StrDizhiWuXing(BaZi(x)) = "金" Then gintDizhiWuhang(0) += 1
            If StrDizhiWuXing(BaZi(x)) = "木" Then gintDizhiWuhang(1) += 1
            If StrDizhiWuXing(BaZi(x)) = "水" Then gintDizhiWuhang(2) += 1
            If StrDizhiWuXing(BaZi(x)) = "火" Then gintDizhiWuhang(3) += 1
            If StrDizhiWuXing(BaZi(x)) = "土" Then gintDizhiWuhang(4) += 1
        Next

        For x = 0 To 4
            gintBaZiWuhang(x) = gintTianganWuhang(x) + gintDizhiWuhang(x)
        Next

        ' These counts use the nayin element of each whole pillar in gsSizhu, not of single
        ' characters, so their total is at most 4.
        For x = 1 To 4
            If NayinWuxing(gsSizhu(x)) = "金" Then gintBaZiNaYinWuhang(0) += 1
            If NayinWuxing(gsSizhu(x)) = "木" Then gintBaZiNaYinWuhang(1) += 1
            If NayinWuxing(gsSizhu(x)) = "水" Then gintBaZiNaYinWuhang(2) += 1
            If NayinWuxing(gsSizhu(x)) = "火" Then gintBaZiNaYinWuhang(3) += 1
            If NayinWuxing(gsSizhu(x)) = "土" Then gintBaZiNaYinWuhang(4) += 1
        Next

    End Sub

    Public Sub GanzhiLiuqin()
        '盘出干支亲属状态
        Dim x, y As Short

        For x = 0 To 2
            For y = 1 To 10
                LQG(x, y) = False
            Next y
        Next x
        For x = 0 To 3
            For y = 1 To 10
                LQZ(x, y) = False
            Next y
        Next x

        ' The ten labels are distinct, so each row gets at most one True. A row whose label
        ' matches none of them stays all False.
        For x = 0 To 2
            If LiuqinG(x) = "官" Then LQG(x, 1) = True
            If LiuqinG(x) = "杀" Then LQG(x, 2) = True
            If LiuqinG(x) = "伤" Then LQG(x, 3) = True
            If LiuqinG(x) = "食" Then LQG(x, 4) = True
            If LiuqinG(x) = "才" Then LQG(x, 5) = True
            If LiuqinG(x) = "财" Then LQG(x, 6) = True
            If LiuqinG(x) = "印" Then LQG(x, 7) = True
            If LiuqinG(x) = "枭" Then LQG(x, 8) = True
            If LiuqinG(x) = "比" Then LQG(x, 9) = True
            If LiuqinG(x) = "劫" Then LQG(x, 10) = True
        Next x

        ' Only column 1 of LiuqinZ is examined for each of the four rows.
        For x = 0 To 3
            If LiuqinZ(x, 1) = "官" Then LQZ(x, 1) = True
            If LiuqinZ(x, 1) = "杀" Then LQZ(x, 2) = True
            If LiuqinZ(x, 1) = "伤" Then LQZ(x, 3) = True
            If LiuqinZ(x, 1) = "食" Then LQZ(x, 4) = True
            If LiuqinZ(x, 1) = "才" Then LQZ(x, 5) = True
            If LiuqinZ(x, 1) = "财" Then LQZ(x, 6) = True
            If LiuqinZ(x, 1) = "印" Then LQZ(x, 7) = True
            If LiuqinZ(x, 1) = "枭" Then LQZ(x, 8) = True
            If LiuqinZ(x, 1) = "比" Then LQZ(x, 9) = True
            If LiuqinZ(x, 1) = "劫" Then LQZ(x, 10) = True
        Next x

    End Sub

    Public Sub bGanzhiLiuqin()
        '先求干支六亲存在状态
        For x As Short = 1 To 10
            gbGanLiuQin(x) = False
            gbZhiLiuQin(x) = False
        Next

        For x As Short = 1 To 10
            ' Example: if LQG(2, 7) is True, gbGanLiuQin(7) becomes True whatever rows 0 and 1
            ' hold.
            If LQG(0, x) Or LQG(1, x) Or LQG(2, x) Then gbGanLiuQin(x) = True
            If LQZ(0, x) Or LQZ(1, x) Or LQZ(2, x) Or LQZ(3, x) Then gbZhiLiuQin(x) = True
        Next x
    End Sub

    Public Sub BaziGanZhiShu()
        '统计八字天干地支数
        Dim x, y As Short

        For x = 1 To 10
            gintBaziGan(x) = 0
        Next x
        For x = 1 To 12
            gintBaziZhi(x) = 0
        Next x

        ' All eight positions are passed to IntTiganshu here, and to IntDiZhishu below. A position
        ' adds to a slot only when the returned number equals that slot, within 1 to 10 or 1 to
        ' 12.
        For x = 1 To 8
            For y = 1 To 10
                If IntTiganshu(BaZi(x)) = y Then gintBaziGan(y) = gintBaziGan(y) + 1
            Next y
        Next x
        For x = 1 To 8
            For y = 1 To 12
                If IntDiZhishu(BaZi(x)) = y Then gintBaziZhi(y) = gintBaziZhi(y) + 1
            Next y
        Next x
    End Sub

    Public Sub GTLiuQinWang()
        Dim x, y As Short

        For x = 1 To 10
            For y = 0 To 2
                gbLiuQinWSH(x, y) = False
            Next y
        Next x

        ' Only relations present among the stems are graded, and the three ranges don't overlap.
        ' Example: dqguand = 7 fails > 8 but passes <= 8 and > 6, so only gbLiuQinWSH(1, 1)
        ' becomes True.
        If gbGanLiuQin(1) And dqguand > 8 Then gbLiuQinWSH(1, 0) = True
        If gbGanLiuQin(1) And dqguand <= 8 And dqguand > 6 Then gbLiuQinWSH(1, 1) = True
        If gbGanLiuQin(1) And dqguand <= 6 Then gbLiuQinWSH(1, 2) = True

        If gbGanLiuQin(2) And dqshad > 8 Then gbLiuQinWSH(2, 0) = True
        If gbGanLiuQin(2) And dqshad <= 8 And dqshad > 6 Then gbLiuQinWSH(2, 1) = True
        If gbGanLiuQin(2) And dqshad <= 6 Then gbLiuQinWSH(2, 2) = True


        If gbGanLiuQin(3) And dqshangd > 8 Then gbLiuQinWSH(3, 0) = True
        If gbGanLiuQin(3) And dqshangd <= 8 And dqshangd > 6 Then gbLiuQinWSH(3, 1) = True
        If gbGanLiuQin(3) And dqshangd <= 6 Then gbLiuQinWSH(3, 2) = True

        If gbGanLiuQin(4) And dqshid > 8 Then gbLiuQinWSH(4, 0) = True
        If gbGanLiuQin(4) And dqshid <= 8 And dqshid > 6 Then gbLiuQinWSH(4, 1) = True
        If gbGanLiuQin(4) And dqshid <= 6 Then gbLiuQinWSH(4, 2) = True

        If gbGanLiuQin(5) And dqzcaid > 8 Then gbLiuQinWSH(5, 0) = True
        If gbGanLiuQin(5) And dqzcaid <= 8 And dqzcaid > 6 Then gbLiuQinWSH(5, 1) = True
        If gbGanLiuQin(5) And dqzcaid <= 6 Then gbLiuQinWSH(5, 2) = True

        If gbGanLiuQin(6) And dqpcaid > 8 Then gbLiuQinWSH(6, 0) = True
        If gbGanLiuQin(6) And dqpcaid <= 8 And dqpcaid > 6 Then gbLiuQinWSH(6, 1) = True
        If gbGanLiuQin(6) And dqpcaid <= 6 Then gbLiuQinWSH(6, 2) = True

        If gbGanLiuQin(7) And dqyind > 8 Then gbLiuQinWSH(7, 0) = True
        If gbGanLiuQin(7) And dqyind <= 8 And dqyind > 6 Then gbLiuQinWSH(7, 1) = True
        If gbGanLiuQin(7) And dqyind <= 6 Then gbLiuQinWSH(7, 2) = True

        If gbGanLiuQin(8) And dqxiaod > 8 Then gbLiuQinWSH(8, 0) = True
        If gbGanLiuQin(8) And dqxiaod <= 8 And dqxiaod > 6 Then gbLiuQinWSH(8, 1) = True
        If gbGanLiuQin(8) And dqxiaod <= 6 Then gbLiuQinWSH(8, 2) = True

        If gbGanLiuQin(9) And dqbid > 8 Then gbLiuQinWSH(9, 0) = True
        If gbGanLiuQin(9) And dqbid <= 8 And dqbid > 6 Then gbLiuQinWSH(9, 1) = True
        If gbGanLiuQin(9) And dqbid <= 6 Then gbLiuQinWSH(9, 2) = True

        If gbGanLiuQin(10) And dqjied > 8 Then gbLiuQinWSH(10, 0) = True
        If gbGanLiuQin(10) And dqjied <= 8 And dqjied > 6 Then gbLiuQinWSH(10, 1) = True
        If gbGanLiuQin(10) And dqjied <= 6 Then gbLiuQinWSH(10, 2) = True

    End Sub

    ''' <summary>
    ''' Returns True only for 子, 午, 卯 or 酉. The two functions below test their own groups of four in
    ''' the same way.
    ''' </summary>
    Public Function fgbZwmy(ByRef zhi As String) As Boolean
        '存在子午卯酉
        If (zhi = "子") Or (zhi = "午") Or (zhi = "卯") Or (zhi = "酉") Then
            Return True
        Else
            Return False
        End If
    End Function


    Public Function fgbYshsh(ByRef zhi As String) As Boolean
        '存在寅申巳亥
        If (zhi = "寅") Or (zhi = "申") Or (zhi = "巳") Or (zhi = "亥") Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function fgbChxchw(ByRef zhi As String) As Boolean
        '存在辰戌丑未
        If (zhi = "辰") Or (zhi = "戌") Or (zhi = "丑") Or (zhi = "未") Then
            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' Joins each stem with the branch after it, so gsSizhu(1) is BaZi(1) &amp; BaZi(2), and so on
    ''' through gsSizhu(4).
    ''' </summary>
    Public Sub GetSizhu()

        gsSizhu(1) = BaZi(1) & BaZi(2)
        gsSizhu(2) = BaZi(3) & BaZi(4)
        gsSizhu(3) = BaZi(5) & BaZi(6)
        gsSizhu(4) = BaZi(7) & BaZi(8)
    End Sub

    ''' <summary>
    ''' Returns True for four pairs of stem element and Sdizhisanhe result: 金 with 木, 土 with 水, 火
    ''' with 金, and 水 with 火. Any other pair, or a result matching no element, gives False.
    ''' </summary>
    Public Function bSanHeCai(ByRef gan As String, ByRef zhi1 As String, ByRef zhi2 As String, ByRef zhi3 As String) As Boolean

        If (StrTianganWuXing(gan) = "金" And Sdizhisanhe(zhi1, zhi2, zhi3) = "木") Or
                    (StrTianganWuXing(gan) = "土" And Sdizhisanhe(zhi1, zhi2, zhi3) = "水") Or
                    (StrTianganWuXing(gan) = "火" And Sdizhisanhe(zhi1, zhi2, zhi3) = "金") Or
                    (StrTianganWuXing(gan) = "水" And Sdizhisanhe(zhi1, zhi2, zhi3) = "火") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Accepts the pairs 金 with 火, 土 with 木, 火 with 水, and 木 with 金.
    ''' </summary>
    Public Function bSanHeGuan(ByRef gan As String, ByRef zhi1 As String, ByRef zhi2 As String, ByRef zhi3 As String) As Boolean

        If (StrTianganWuXing(gan) = "金" And Sdizhisanhe(zhi1, zhi2, zhi3) = "火") Or
                    (StrTianganWuXing(gan) = "土" And Sdizhisanhe(zhi1, zhi2, zhi3) = "木") Or
                    (StrTianganWuXing(gan) = "火" And Sdizhisanhe(zhi1, zhi2, zhi3) = "水") Or
                    (StrTianganWuXing(gan) = "木" And Sdizhisanhe(zhi1, zhi2, zhi3) = "金") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Accepts the pairs 水 with 金, 土 with 火, 火 with 木, and 木 with 水.
    ''' </summary>
    Public Function bSanHeYin(ByRef gan As String, ByRef zhi1 As String, ByRef zhi2 As String, ByRef zhi3 As String) As Boolean

        If (StrTianganWuXing(gan) = "水" And Sdizhisanhe(zhi1, zhi2, zhi3) = "金") Or
                    (StrTianganWuXing(gan) = "土" And Sdizhisanhe(zhi1, zhi2, zhi3) = "火") Or
                    (StrTianganWuXing(gan) = "火" And Sdizhisanhe(zhi1, zhi2, zhi3) = "木") Or
                    (StrTianganWuXing(gan) = "木" And Sdizhisanhe(zhi1, zhi2, zhi3) = "水") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Accepts only a combination whose element equals the stem's own element, for 金, 火, 木 or 水.
    ''' </summary>
    Public Function bSanHeBi(ByRef gan As String, ByRef zhi1 As String, ByRef zhi2 As String, ByRef zhi3 As String) As Boolean

        If (StrTianganWuXing(gan) = "金" And Sdizhisanhe(zhi1, zhi2, zhi3) = "金") Or
                    (StrTianganWuXing(gan) = "火" And Sdizhisanhe(zhi1, zhi2, zhi3) = "火") Or
                    (StrTianganWuXing(gan) = "木" And Sdizhisanhe(zhi1, zhi2, zhi3) = "木") Or
                    (StrTianganWuXing(gan) = "水" And Sdizhisanhe(zhi1, zhi2, zhi3) = "水") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Accepts the pairs 金 with 水, 土 with 金, 木 with 火, and 水 with 木.
    ''' </summary>
    Public Function bSanHeShi(ByRef gan As String, ByRef zhi1 As String, ByRef zhi2 As String, ByRef zhi3 As String) As Boolean

        If (StrTianganWuXing(gan) = "金" And Sdizhisanhe(zhi1, zhi2, zhi3) = "水") Or
                    (StrTianganWuXing(gan) = "土" And Sdizhisanhe(zhi1, zhi2, zhi3) = "金") Or
                    (StrTianganWuXing(gan) = "木" And Sdizhisanhe(zhi1, zhi2, zhi3) = "火") Or
                    (StrTianganWuXing(gan) = "水" And Sdizhisanhe(zhi1, zhi2, zhi3) = "木") Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub getSizhuHe()
        '返回四柱的合
        gintSizhuHe = 0

        If Btianganhe(BaZi(1), BaZi(3)) Then gintSizhuHe += 1
        If Btianganhe(BaZi(3), BaZi(5)) Then gintSizhuHe += 1
        If Btianganhe(BaZi(5), BaZi(7)) Then gintSizhuHe += 1
        If Bdizhihe(BaZi(2), BaZi(4)) Then gintSizhuHe += 1
        If Bdizhihe(BaZi(4), BaZi(6)) Then gintSizhuHe += 1
        If Bdizhihe(BaZi(6), BaZi(8)) Then gintSizhuHe += 1
        If Bdizhisanhe(BaZi(2), BaZi(4), BaZi(6)) Then gintSizhuHe += 1
        If Bdizhisanhe(BaZi(2), BaZi(4), BaZi(8)) Then gintSizhuHe += 1
        If Bdizhisanhe(BaZi(2), BaZi(6), BaZi(8)) Then gintSizhuHe += 1
        If Bdizhisanhe(BaZi(4), BaZi(6), BaZi(8)) Then gintSizhuHe += 1
        If Bdizhisanhui(BaZi(2), BaZi(4), BaZi(6)) Then gintSizhuHe += 1
        If Bdizhisanhui(BaZi(2), BaZi(4), BaZi(8)) Then gintSizhuHe += 1
        If Bdizhisanhui(BaZi(2), BaZi(6), BaZi(8)) Then gintSizhuHe += 1
        If Bdizhisanhui(BaZi(4), BaZi(6), BaZi(8)) Then gintSizhuHe += 1


    End Sub

    ''' <summary>
    ''' s1 and s2 are two-character pillars. The stem test runs in both directions, so either stem
    ''' acting on the other counts, and the result also needs Bdizhichong on the two branches.
    ''' </summary>
    Public Function funcTiankeDichong(ByRef s1 As String, ByRef s2 As String) As Boolean
        Dim x, y, z As String
        Dim t1, t2 As String
        Dim bflag1, bflag2, bflag3 As Boolean

        x = Mid(s1, 1, 1) : y = Mid(s2, 1, 1)
        bflag1 = Btianganke(x, y)
        y = Mid(s2, 1, 1) : x = Mid(s1, 1, 1)
        bflag2 = bflag1 Or Btianganke(y, x)
        ' Mid returns "" when a pillar is shorter than two characters, and the tests are then
        ' called with empty strings.
        t1 = Mid(s1, 2, 1) : t2 = Mid(s2, 2, 1)
        bflag3 = Bdizhichong(t1, t2)
        If (bflag2 And bflag3) Then Return True Else Return False
    End Function


    ''' <summary>
    ''' Needs both Btianganhe on the two stems and Bdizhihe on the two branches. The branch call
    ''' passes s1's branch first, the same order as the stem call.
    ''' </summary>
    Public Function funcTianheDihe(ByRef s1 As String, ByRef s2 As String) As Boolean
        Dim x, y, z As String
        Dim t1, t2 As String
        Dim bflag1, bflag2, bflag3 As Boolean

        x = Mid(s1, 1, 1) : y = Mid(s2, 1, 1)
        bflag1 = Btianganhe(x, y)
        y = Mid(s1, 2, 1) : x = Mid(s2, 2, 1)
        bflag3 = Bdizhihe(y, x)
        If (bflag1 And bflag3) Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Returns "" for anything that is not one of the twelve branches, including an empty string.
    ''' </summary>
    Public Function funcShuXiang(ByRef zhi As String) As String

        Select Case zhi
            Case "子" : Return "鼠"
            Case "丑" : Return "牛"
            Case "寅" : Return "虎"
            Case "卯" : Return "兔"
            Case "辰" : Return "龙"
            Case "巳" : Return "蛇"
            Case "午" : Return "马"
            Case "未" : Return "羊"
            Case "申" : Return "猴"
            Case "酉" : Return "鸡"
            Case "戌" : Return "狗"
            Case "亥" : Return "猪"
            Case Else : Return ""
        End Select
    End Function


    Public Sub funcBaziTiangan()
        Dim x As Short

        ' Sets the column equal to IntTiganshu of the pillar's stem. A number outside 1 to 10 sets
        ' nothing, and funcBaziDizhi works the same way over 1 to 12.
        For x = 1 To 10
            If IntTiganshu(BaZi(1)) = x Then gbBaziTiangan(1, x) = True
        Next x
        For x = 1 To 10
            If IntTiganshu(BaZi(3)) = x Then gbBaziTiangan(2, x) = True
        Next x
        For x = 1 To 10
            If IntTiganshu(BaZi(5)) = x Then gbBaziTiangan(3, x) = True
        Next x
        For x = 1 To 10
            If IntTiganshu(BaZi(7)) = x Then gbBaziTiangan(4, x) = True
        Next x

    End Sub

    Public Sub funcBaziDizhi()
        Dim x As Short

        For x = 1 To 12
            If IntDiZhishu(BaZi(2)) = x Then gbBaziDizhi(1, x) = True
        Next x
        For x = 1 To 12
            If IntDiZhishu(BaZi(4)) = x Then gbBaziDizhi(2, x) = True
        Next x
        For x = 1 To 12
            If IntDiZhishu(BaZi(6)) = x Then gbBaziDizhi(3, x) = True
        Next x
        For x = 1 To 12
            If IntDiZhishu(BaZi(8)) = x Then gbBaziDizhi(4, x) = True
        Next x


    End Sub

    ''' <summary>
    ''' Builds gsNlriye from Gyear, GMonth and GDay. An invalid date makes the Date constructor
    ''' throw, which leaves gsNlriye as "".
    ''' </summary>
    Public Sub funcNlriye()
        Dim x As Integer
        Dim temp As Short
        Dim temp1 As Integer
        Dim temp2 As Short

        gsNlriye = ""
        Err().Number = 0
        ' Counts days inclusively, so a birth date of today gives 1.
        x = DateDiff(DateInterval.Day, New Date(Gyear, GMonth, GDay), Today) + 1
        temp1 = Weekday(New Date(Gyear, GMonth, GDay, 12, 14, 0)) - 1
        If temp1 = 0 Then temp1 = 7
        ' Counts the birth year as age 1. For example, x = 366 gives Int(1.002) + 1 = 2, while x =
        ' 365 gives 0 + 1 = 1.
        temp = Int(x / 365.25) + 1
        ' For a birth date after today, both the age and the day count are forced to 0 instead of
        ' the values DateDiff would produce.
        If Gyear > Today.Year Or (Gyear = Today.Year And GMonth > Today.Month) Or (Gyear = Today.Year And GMonth = Today.Month And GDay > Today.Day) Then
            temp = 0 : x = 0
        End If

        gsNlriye = "年龄：" & temp & "岁   您自出生已经历了" & x & "个日夜"

    End Sub


End Module
