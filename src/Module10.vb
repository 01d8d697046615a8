' Casts a hexagram from numbers and lays it out as six text rows, one per line.
' NianZhiQiGuaNianzhi or NianZhiQiGuaNiangan turn chart and date values into an upper trigram, a
' lower trigram and a moving line, all kept in module globals. InitBagua must fill LiuShiSiGuaEr
' before either of them runs. FuncAllLiuYao then builds the rows of the main hexagram and ends by
' calling FuncBianGuaLiuyao, which derives the changed hexagram and appends its rows. The helpers
' share scratch arrays such as gStrBgYao and gintShiYing, so the order of calls inside these
' routines matters, and Option Compare Text makes every string = and Select Case here use text
' comparison.
Option Compare Text
Module Module10
    ''' <summary>
    ''' Slot 0 is a placeholder, so trigram numbers 1 to 8 index the array directly. funcBaguashu
    ''' and the casting routines both rely on this order.
    ''' </summary>
    Public Arrbagua() As String = {" ", "乾", "兑", "离", "震", "巽", "坎", "艮", "坤"}
    ''' <summary>
    ''' Holds the 64 hexagram names in one flat list, with slot 0 as a placeholder. The names run in
    ''' blocks of eight: each block is one upper trigram, and inside a block the lower trigram
    ''' follows Arrbagua order.
    ''' </summary>
    Public LiuShiSiGua() As String = {" ", "乾", "履", "同人", "无妄", "姤", "讼", "遯", "否", "夬", "兑", "革", "随", "大过", "困", "咸", "萃", "大有", "睽", "离", "噬嗑", "鼎", "未济", "旅", "晋", "大壮", "归妹", "丰", "震", "恒", "解", "小过", "豫", "小畜", "中孚", "家人", "益", "巽", "涣", "渐", "观", "需", "节", "既济", "屯", "井", "坎", "蹇", "比", "大畜", "损", "贲", "颐", "蛊", "蒙", "艮", "剥", "泰", "临", "明夷", "复", "升", "师", "谦", "坤"}
    ''' <summary>
    ''' Holds the hexagram name indexed as (upper trigram number, lower trigram number). Indices run
    ''' 0 to 8, but InitBagua fills only 1 to 8, so any lookup with a 0 from funcBaguashu finds no
    ''' name.
    ''' </summary>
    Public LiuShiSiGuaEr(8, 8) As String
    ''' <summary>
    ''' gstrShangGua and gstrXiaGua hold the trigram names picked by the casting routines.
    ''' FuncAllLiuYao and FuncBianGua read them.
    ''' </summary>
    Public gstrBaguaNianzhi, gstrBaguaNiangan, gstrShangGua, gstrXiaGua As String
    ''' <summary>
    ''' After a cast, gIntShanggua and gIntXiagua are in 1 to 8 and gIntDongyao is in 1 to 6,
    ''' because a remainder of 0 is mapped to the top value.
    ''' </summary>
    Public gIntShanggua, gIntXiagua, gIntDongyao As Short
    ''' <summary>
    ''' Scratch buffer for one trigram's three branch strings, filled by FuncBaguaYao. Slot 1 is the
    ''' trigram's bottom line, and each call overwrites all three slots.
    ''' </summary>
    Public gStrBgYao(3) As String
    ''' <summary>
    ''' Scratch buffer for one trigram's yin/yang marks, filled by FuncBaGuaYaoYinyang. It uses the
    ''' same slot order as gStrBgYao.
    ''' </summary>
    Public gStrBgYaoyy(3) As String
    Public gStrLiushen(6) As String
    ''' <summary>
    ''' Slot 1 is the shi line number and slot 2 is the ying line number. In every case FuncShiYing
    ''' sets, the two are three lines apart.
    ''' </summary>
    Public gintShiYing(2) As Short
    ''' <summary>
    ''' These are the final display rows of the main hexagram. Slot 1 is the bottom line, and the
    ''' changed-hexagram rows are appended at the end.
    ''' </summary>
    Public gStrLshsgYao(6) As String
    Public gStrBGLshsgYao(6) As String
    Public gBianShangGua, gBianXiaGua, gstrBianGua As String
    Public gStrShangguaflag As String
    Public gStrLshiSG, gStrGuaGong, gStrGuaShuXing As String
    ''' <summary>
    ''' Fills LiuShiSiGuaEr from the flat list. For example, i=2 (兑) and j=1 (乾) give index
    ''' (2-1)*8+1 = 9, which is "夬".
    ''' </summary>
    Public Sub InitBagua()
        Dim i, j As Short
        For i = 1 To 8
            For j = 1 To 8
                LiuShiSiGuaEr(i, j) = LiuShiSiGua((i - 1) * 8 + j)
            Next
            j = 1
        Next
    End Sub
    ''' <summary>
    ''' Builds a display name from the upper (shg) and lower (xg) trigram names. For different
    ''' trigrams it joins the two images and the hexagram name, so 乾 over 兑 gives "天" + "泽" + "履" =
    ''' "天泽履".
    ''' </summary>
    Public Function funcLshsgChengwei(ByRef shg As String, ByRef xg As String) As String
        If shg <> xg Then
            funcLshsgChengwei = StrBaguaWu(shg) + StrBaguaWu(xg) + LiuShiSiGuaEr(funcBaguashu(shg), funcBaguashu(xg))
        Else
            Select Case shg
                Case "乾"
                    funcLshsgChengwei = "乾为天"
                Case "兑"
                    funcLshsgChengwei = "兑为泽"
                Case "离"
                    funcLshsgChengwei = "离为火"
                Case "震"
                    funcLshsgChengwei = "震为雷"
                Case "巽"
                    funcLshsgChengwei = "巽为风"
                Case "坎"
                    funcLshsgChengwei = "坎为水"
                Case "艮"
                    funcLshsgChengwei = "艮为山"
                Case "坤"
                    funcLshsgChengwei = "坤为地"
                Case Else
                    funcLshsgChengwei = ""
            End Select

        End If
    End Function
    ''' <summary>
    ''' Does a linear search from 1 to 8, so the blank in slot 0 can never match. Returns 0 for an
    ''' unknown name, and callers using that 0 as an index reach unfilled slots.
    ''' </summary>
    Public Function funcBaguashu(ByRef bg As String) As Short
        Dim i As Short
        For i = 1 To 8
            If bg = Arrbagua(i) Then
                funcBaguashu = i
                Exit Function
            End If
        Next i
        funcBaguashu = 0
    End Function
    ''' <summary>
    ''' Maps a trigram name to its element, with "" for anything else. These pairs agree with the
    ''' palace elements set in FuncguaGongShuxing.
    ''' </summary>
    Public Function StrBaguaWuXing(ByRef StrBagua As String) As String

        Select Case StrBagua
            Case "乾", "兑"
                StrBaguaWuXing = "金"
            Case "离"
                StrBaguaWuXing = "火"
            Case "震", "巽"
                StrBaguaWuXing = "木"
            Case "坎"
                StrBaguaWuXing = "水"
            Case "艮", "坤"
                StrBaguaWuXing = "土"
            Case Else
                StrBaguaWuXing = ""
        End Select

    End Function
    ''' <summary>
    ''' Maps a trigram name to its image character, with "" for anything else. funcLshsgChengwei
    ''' uses this to build names.
    ''' </summary>
    Public Function StrBaguaWu(ByRef StrBagua As String) As String

        Select Case StrBagua
            Case "乾"
                StrBaguaWu = "天"
            Case "兑"
                StrBaguaWu = "泽"
            Case "离"
                StrBaguaWu = "火"
            Case "震"
                StrBaguaWu = "雷"
            Case "巽"
                StrBaguaWu = "风"
            Case "坎"
                StrBaguaWu = "水"
            Case "艮"
                StrBaguaWu = "山"
            Case "坤"
                StrBaguaWu = "地"
            Case Else
                StrBaguaWu = ""
        End Select

    End Function
    ''' <summary>
    ''' Casts using the branch number of BaZi(2) plus NMonth and NDay. Adding the branch number of
    ''' BaZi(8) gives a second sum.
    ''' </summary>
    Public Sub NianZhiQiGuaNianzhi()
        ' These are cleared first, so nothing from an earlier cast survives if a later step leaves
        ' them unset.
        gStrShangguaflag = ""
        gStrLshiSG = ""
        Dim nnianR, nyueR As Short

        Dim nzhishui As Short = IntDiZhishu(BaZi(2))
        Dim nydzhishu As Short = IntDiZhishu(BaZi(8))
        nyueR = NMonth
        nnianR = NDay

        ' Example: if the branch numbers are 3 and 4, NMonth is 5 and NDay is 10, then inum1 = 18
        ' and inumyd = 22.
        Dim inum1 As Short = nzhishui + nyueR + nnianR
        Dim inumyd As Short = inum1 + nydzhishu

        ' The upper trigram comes from the first sum and the lower trigram and moving line come
        ' from the second. In the example: 18 Mod 8 = 2 (兑), 22 Mod 8 = 6 (坎), and 22 Mod 6 = 4.
        ' Mod keeps the sign of the dividend, so the sums must not be negative.
        gIntShanggua = inum1 Mod 8
        gIntXiagua = inumyd Mod 8
        gIntDongyao = inumyd Mod 6

        ' A remainder of 0 stands for the last trigram or line. Without this step, index 0 would
        ' select the blank placeholder.
        If gIntShanggua = 0 Then
            gIntShanggua = 8
        End If
        If gIntXiagua = 0 Then
            gIntXiagua = 8
        End If
        If gIntDongyao = 0 Then
            gIntDongyao = 6
        End If

        gstrShangGua = Arrbagua(gIntShanggua)
        gstrXiaGua = Arrbagua(gIntXiagua)

        If gIntDongyao = 4 Or gIntDongyao = 5 Or gIntDongyao = 6 Then
            gStrShangguaflag = "用"
        End If
        If gIntDongyao = 1 Or gIntDongyao = 2 Or gIntDongyao = 3 Then
            gStrShangguaflag = "体"
        End If
        ' In the example, LiuShiSiGuaEr(2, 6) is flat index 14, which is "困".
        gStrLshiSG = LiuShiSiGuaEr(gIntShanggua, gIntXiagua)

    End Sub
    ''' <summary>
    ''' Works the same as NianZhiQiGuaNianzhi, except the first sum starts from the stem number of
    ''' BaZi(1). Both write the same globals, so the last one called wins.
    ''' </summary>
    Public Sub NianZhiQiGuaNiangan()
        gStrShangguaflag = ""
        gStrLshiSG = ""
        Dim nnianR, nyueR As Short

        Dim ntiangan As Short = IntTiganshu(BaZi(1))
        Dim nydzhishu As Short = IntDiZhishu(BaZi(8))
        nyueR = NMonth
        nnianR = NDay

        Dim inum1 As Short = ntiangan + nyueR + nnianR
        Dim inumyd As Short = inum1 + nydzhishu

        gIntShanggua = inum1 Mod 8
        gIntXiagua = inumyd Mod 8
        gIntDongyao = inumyd Mod 6

        If gIntShanggua = 0 Then
            gIntShanggua = 8
        End If
        If gIntXiagua = 0 Then
            gIntXiagua = 8
        End If
        If gIntDongyao = 0 Then
            gIntDongyao = 6
        End If

        gstrShangGua = Arrbagua(gIntShanggua)
        gstrXiaGua = Arrbagua(gIntXiagua)

        If gIntDongyao = 4 Or gIntDongyao = 5 Or gIntDongyao = 6 Then
            gStrShangguaflag = "用"
        End If
        If gIntDongyao = 1 Or gIntDongyao = 2 Or gIntDongyao = 3 Then
            gStrShangguaflag = "体"
        End If
        gStrLshiSG = LiuShiSiGuaEr(gIntShanggua, gIntXiagua)

    End Sub
    ''' <summary>
    ''' Sets the palace trigram and its element for a hexagram name. Each of the eight tests lists
    ''' eight names. A name found in no list leaves gStrGuaGong and gStrGuaShuXing as the previous
    ''' call left them.
    ''' </summary>
    Public Sub FuncguaGongShuxing(ByRef StrLshsg As String)
        If StrLshsg = "乾" Or StrLshsg = "姤" Or StrLshsg = "遯" Or StrLshsg = "否" Or StrLshsg = "观" Or StrLshsg = "剥" Or StrLshsg = "晋" Or StrLshsg = "大有" Then
            gStrGuaGong = "乾"
            gStrGuaShuXing = "金"
        End If
        If StrLshsg = "兑" Or StrLshsg = "困" Or StrLshsg = "萃" Or StrLshsg = "咸" Or StrLshsg = "蹇" Or StrLshsg = "谦" Or StrLshsg = "小过" Or StrLshsg = "归妹" Then
            gStrGuaGong = "兑"
            gStrGuaShuXing = "金"
        End If
        If StrLshsg = "离" Or StrLshsg = "旅" Or StrLshsg = "鼎" Or StrLshsg = "未济" Or StrLshsg = "蒙" Or StrLshsg = "涣" Or StrLshsg = "讼" Or StrLshsg = "同人" Then
            gStrGuaGong = "离"
            gStrGuaShuXing = "火"
        End If
        If StrLshsg = "震" Or StrLshsg = "豫" Or StrLshsg = "解" Or StrLshsg = "恒" Or StrLshsg = "升" Or StrLshsg = "井" Or StrLshsg = "大过" Or StrLshsg = "随" Then
            gStrGuaGong = "震"
            gStrGuaShuXing = "木"
        End If
        If StrLshsg = "巽" Or StrLshsg = "小畜" Or StrLshsg = "家人" Or StrLshsg = "益" Or StrLshsg = "无妄" Or StrLshsg = "噬嗑" Or StrLshsg = "颐" Or StrLshsg = "蛊" Then
            gStrGuaGong = "巽"
            gStrGuaShuXing = "木"
        End If
        If StrLshsg = "坎" Or StrLshsg = "节" Or StrLshsg = "屯" Or StrLshsg = "既济" Or StrLshsg = "革" Or StrLshsg = "丰" Or StrLshsg = "明夷" Or StrLshsg = "师" Then
            gStrGuaGong = "坎"
            gStrGuaShuXing = "水"
        End If
        If StrLshsg = "艮" Or StrLshsg = "贲" Or StrLshsg = "大畜" Or StrLshsg = "损" Or StrLshsg = "睽" Or StrLshsg = "履" Or StrLshsg = "中孚" Or StrLshsg = "渐" Then
            gStrGuaGong = "艮"
            gStrGuaShuXing = "土"
        End If
        If StrLshsg = "坤" Or StrLshsg = "复" Or StrLshsg = "临" Or StrLshsg = "泰" Or StrLshsg = "大壮" Or StrLshsg = "夬" Or StrLshsg = "需" Or StrLshsg = "比" Then
            gStrGuaGong = "坤"
            gStrGuaShuXing = "土"
        End If
    End Sub
    ''' <summary>
    ''' Fills gStrBgYao(1..3) with branch-and-element strings for trigram bg placed lower ("下") or
    ''' upper ("上"). Each string is two characters with the element second, and callers read that
    ''' character with Mid. Any other bg or shx leaves the buffer unchanged.
    ''' </summary>
    Public Sub FuncBaguaYao(ByRef bg As String, ByRef shx As String)
        If bg = "乾" And shx = "下" Then
            gStrBgYao(1) = "子水"
            gStrBgYao(2) = "寅木"
            gStrBgYao(3) = "辰土"
        End If
        If bg = "坎" And shx = "下" Then
            gStrBgYao(1) = "寅木"
            gStrBgYao(2) = "辰土"
            gStrBgYao(3) = "午火"
        End If
        If bg = "艮" And shx = "下" Then
            gStrBgYao(1) = "辰土"
            gStrBgYao(2) = "午火"
            gStrBgYao(3) = "申金"
        End If
        If bg = "震" And shx = "下" Then
            gStrBgYao(1) = "子水"
            gStrBgYao(2) = "寅木"
            gStrBgYao(3) = "辰土"
        End If
        If bg = "巽" And shx = "下" Then
            gStrBgYao(1) = "丑土"
            gStrBgYao(2) = "亥水"
            gStrBgYao(3) = "酉金"
        End If
        If bg = "离" And shx = "下" Then
            gStrBgYao(1) = "卯木"
            gStrBgYao(2) = "丑土"
            gStrBgYao(3) = "亥水"
        End If
        If bg = "坤" And shx = "下" Then
            gStrBgYao(1) = "未土"
            gStrBgYao(2) = "巳火"
            gStrBgYao(3) = "卯木"
        End If
        If bg = "兑" And shx = "下" Then
            gStrBgYao(1) = "巳火"
            gStrBgYao(2) = "卯木"
            gStrBgYao(3) = "丑土"
        End If

        If bg = "乾" And shx = "上" Then
            gStrBgYao(1) = "午火"
            gStrBgYao(2) = "申金"
            gStrBgYao(3) = "戌土"
        End If
        If bg = "坎" And shx = "上" Then
            gStrBgYao(1) = "申金"
            gStrBgYao(2) = "戌土"
            gStrBgYao(3) = "子水"
        End If
        If bg = "艮" And shx = "上" Then
            gStrBgYao(1) = "戌土"
            gStrBgYao(2) = "子水"
            gStrBgYao(3) = "寅木"
        End If
        If bg = "震" And shx = "上" Then
            gStrBgYao(1) = "午火"
            gStrBgYao(2) = "申金"
            gStrBgYao(3) = "戌土"
        End If
        If bg = "巽" And shx = "上" Then
            gStrBgYao(1) = "未土"
            gStrBgYao(2) = "巳火"
            gStrBgYao(3) = "卯木"
        End If
        If bg = "离" And shx = "上" Then
            gStrBgYao(1) = "酉金"
            gStrBgYao(2) = "未土"
            gStrBgYao(3) = "巳火"
        End If
        If bg = "坤" And shx = "上" Then
            gStrBgYao(1) = "丑土"
            gStrBgYao(2) = "亥水"
            gStrBgYao(3) = "酉金"
        End If
        If bg = "兑" And shx = "上" Then
            gStrBgYao(1) = "亥水"
            gStrBgYao(2) = "酉金"
            gStrBgYao(3) = "未土"
        End If
    End Sub
    Public Sub FuncLiushen(ByRef rigan As String)
        If rigan = "甲" Or rigan = "乙" Then
            gStrLiushen(1) = "青龙"
            gStrLiushen(2) = "朱雀"
            gStrLiushen(3) = "勾陈"
            gStrLiushen(4) = "螣蛇"
            gStrLiushen(5) = "白虎"
            gStrLiushen(6) = "玄武"
        End If
        If rigan = "丙" Or rigan = "丁" Then
            gStrLiushen(6) = "青龙"
            gStrLiushen(1) = "朱雀"
            gStrLiushen(2) = "勾陈"
            gStrLiushen(3) = "螣蛇"
            gStrLiushen(4) = "白虎"
            gStrLiushen(5) = "玄武"
        End If
        If rigan = "戊" Then
            gStrLiushen(5) = "青龙"
            gStrLiushen(6) = "朱雀"
            gStrLiushen(1) = "勾陈"
            gStrLiushen(2) = "螣蛇"
            gStrLiushen(3) = "白虎"
            gStrLiushen(4) = "玄武"
        End If
        If rigan = "己" Then
            gStrLiushen(4) = "青龙"
            gStrLiushen(5) = "朱雀"
            gStrLiushen(6) = "勾陈"
            gStrLiushen(1) = "螣蛇"
            gStrLiushen(2) = "白虎"
            gStrLiushen(3) = "玄武"
        End If
        If rigan = "庚" Or rigan = "辛" Then
            gStrLiushen(3) = "青龙"
            gStrLiushen(4) = "朱雀"
            gStrLiushen(5) = "勾陈"
            gStrLiushen(6) = "螣蛇"
            gStrLiushen(1) = "白虎"
            gStrLiushen(2) = "玄武"
        End If
        If rigan = "壬" Or rigan = "癸" Then
            gStrLiushen(2) = "青龙"
            gStrLiushen(3) = "朱雀"
            gStrLiushen(4) = "勾陈"
            gStrLiushen(5) = "螣蛇"
            gStrLiushen(6) = "白虎"
            gStrLiushen(1) = "玄武"
        End If
    End Sub
    ''' <summary>
    ''' bg is a hexagram name, and the first test matches the eight hexagrams named after a trigram.
    ''' Across the tests the groups hold 8, 8, 8, 16, 16 and 8 names. A name in no group leaves
    ''' gintShiYing unchanged.
    ''' </summary>
    Public Sub FuncShiYing(ByRef bg As String)
        If bg = "乾" Or bg = "兑" Or bg = "离" Or bg = "震" Or bg = "巽" Or bg = "坎" Or bg = "艮" Or bg = "坤" Then
            gintShiYing(1) = 6
            gintShiYing(2) = 3
        End If
        If bg = "姤" Or bg = "困" Or bg = "旅" Or bg = "豫" Or bg = "小畜" Or bg = "节" Or bg = "贲" Or bg = "复" Then
            gintShiYing(1) = 1
            gintShiYing(2) = 4
        End If
        If bg = "遯" Or bg = "萃" Or bg = "鼎" Or bg = "解" Or bg = "家人" Or bg = "屯" Or bg = "大畜" Or bg = "临" Then
            gintShiYing(1) = 2
            gintShiYing(2) = 5
        End If
        If bg = "否" Or bg = "咸" Or bg = "未济" Or bg = "恒" Or bg = "益" Or bg = "既济" Or bg = "损" Or bg = "泰" Or bg = "大有" Or bg = "归妹" Or bg = "同人" Or bg = "随" Or bg = "蛊" Or bg = "师" Or bg = "渐" Or bg = "比" Then
            gintShiYing(1) = 3
            gintShiYing(2) = 6
        End If
        If bg = "观" Or bg = "蹇" Or bg = "蒙" Or bg = "升" Or bg = "无妄" Or bg = "革" Or bg = "睽" Or bg = "大壮" Or bg = "晋" Or bg = "小过" Or bg = "讼" Or bg = "大过" Or bg = "颐" Or bg = "明夷" Or bg = "中孚" Or bg = "需" Then
            gintShiYing(1) = 4
            gintShiYing(2) = 1
        End If
        If bg = "剥" Or bg = "谦" Or bg = "涣" Or bg = "井" Or bg = "噬嗑" Or bg = "丰" Or bg = "履" Or bg = "夬" Then
            gintShiYing(1) = 5
            gintShiYing(2) = 2
        End If
    End Sub
    ''' <summary>
    ''' Names the relation of a line's element (ywx) to the palace element (gwx) through
    ''' StrWuXingGuanxi. Swapping the argument order is what separates 父母 from 子孙 and 官鬼 from 妻财.
    ''' Later tests override earlier ones, and the result is "" if none match.
    ''' </summary>
    Public Function FuncYaoLiuQin(ByRef ywx As String, ByRef gwx As String) As String
        FuncYaoLiuQin = ""
        If StrWuXingGuanxi(ywx, gwx) = "比和" Then
            FuncYaoLiuQin = "兄弟"
        End If
        If StrWuXingGuanxi(ywx, gwx) = "相生" Then
            FuncYaoLiuQin = "父母"
        End If
        If StrWuXingGuanxi(ywx, gwx) = "相克" Then
            FuncYaoLiuQin = "官鬼"
        End If
        If StrWuXingGuanxi(gwx, ywx) = "相生" Then
            FuncYaoLiuQin = "子孙"
        End If
        If StrWuXingGuanxi(gwx, ywx) = "相克" Then
            FuncYaoLiuQin = "妻财"
        End If
    End Function
    Public Sub FuncBaGuaYaoYinyang(ByRef bg As String)
        If bg = "乾" Then
            gStrBgYaoyy(3) = "、　"
            gStrBgYaoyy(2) = "、　"
            gStrBgYaoyy(1) = "、　"
        End If
        If bg = "兑" Then
            gStrBgYaoyy(3) = "、、"
            gStrBgYaoyy(2) = "、　"
            gStrBgYaoyy(1) = "、　"
        End If
        If bg = "离" Then
            gStrBgYaoyy(3) = "、　"
            gStrBgYaoyy(2) = "、、"
            gStrBgYaoyy(1) = "、　"
        End If
        If bg = "震" Then
            gStrBgYaoyy(3) = "、、"
            gStrBgYaoyy(2) = "、、"
            gStrBgYaoyy(1) = "、　"
        End If
        If bg = "巽" Then
            gStrBgYaoyy(3) = "、　"
            gStrBgYaoyy(2) = "、　"
            gStrBgYaoyy(1) = "、、"
        End If
        If bg = "坎" Then
            gStrBgYaoyy(3) = "、、"
            gStrBgYaoyy(2) = "、　"
            gStrBgYaoyy(1) = "、、"
        End If
        If bg = "艮" Then
            gStrBgYaoyy(3) = "、　"
            gStrBgYaoyy(2) = "、、"
            gStrBgYaoyy(1) = "、、"
        End If
        If bg = "坤" Then
            gStrBgYaoyy(3) = "、、"
            gStrBgYaoyy(2) = "、、"
            gStrBgYaoyy(1) = "、、"
        End If
    End Sub
    ''' <summary>
    ''' Needs gstrShangGua, gstrXiaGua and gIntDongyao from a cast, and lshsg naming the same
    ''' hexagram (for example gStrLshiSG). Branches come from the trigram globals, but palace and
    ''' shi/ying come from lshsg.
    ''' </summary>
    Public Sub FuncAllLiuYao(ByRef lshsg As String)
        Dim i As Short
        For i = 1 To 6
            gStrLshsgYao(i) = ""
        Next
        ' This must come first. gStrGuaShuXing, set here, is the reference element for every
        ' relation, including those of the changed hexagram.
        FuncguaGongShuxing(lshsg)
        FuncBaguaYao(gstrShangGua, "上")
        '===============上卦六亲============================
        gStrLshsgYao(6) = gStrLshsgYao(6) + FuncYaoLiuQin(Mid(gStrBgYao(3), 2, 1), gStrGuaShuXing) + gStrBgYao(3)
        gStrLshsgYao(5) = gStrLshsgYao(5) + FuncYaoLiuQin(Mid(gStrBgYao(2), 2, 1), gStrGuaShuXing) + gStrBgYao(2)
        gStrLshsgYao(4) = gStrLshsgYao(4) + FuncYaoLiuQin(Mid(gStrBgYao(1), 2, 1), gStrGuaShuXing) + gStrBgYao(1)
        '===============下卦六亲============================
        FuncBaguaYao(gstrXiaGua, "下")
        ' The lower trigram's call has already overwritten gStrBgYao, which is why the upper rows
        ' are built before it.
        gStrLshsgYao(3) = gStrLshsgYao(3) + FuncYaoLiuQin(Mid(gStrBgYao(3), 2, 1), gStrGuaShuXing) + gStrBgYao(3)
        gStrLshsgYao(2) = gStrLshsgYao(2) + FuncYaoLiuQin(Mid(gStrBgYao(2), 2, 1), gStrGuaShuXing) + gStrBgYao(2)
        gStrLshsgYao(1) = gStrLshsgYao(1) + FuncYaoLiuQin(Mid(gStrBgYao(1), 2, 1), gStrGuaShuXing) + gStrBgYao(1)
        '=================上卦阴阳==========================
        FuncBaGuaYaoYinyang(gstrShangGua)
        ' Yin/yang marks follow the branch text. For 困, the 兑 upper gives row 6 "、、".
        gStrLshsgYao(6) = gStrLshsgYao(6) + gStrBgYaoyy(3)
        gStrLshsgYao(5) = gStrLshsgYao(5) + gStrBgYaoyy(2)
        gStrLshsgYao(4) = gStrLshsgYao(4) + gStrBgYaoyy(1)
        '=================下卦阴阳==========================
        FuncBaGuaYaoYinyang(gstrXiaGua)
        gStrLshsgYao(3) = gStrLshsgYao(3) + gStrBgYaoyy(3)
        gStrLshsgYao(2) = gStrLshsgYao(2) + gStrBgYaoyy(2)
        gStrLshsgYao(1) = gStrLshsgYao(1) + gStrBgYaoyy(1)
        '================世应爻===========================
        FuncShiYing(lshsg)
        ' A row gets "世", "应" or a full-width space, so the rows stay equal in width. For 困 (shi
        ' 1, ying 4), row 1 gets "世" and row 4 gets "应".
        For i = 1 To 6
            If gintShiYing(1) = i Then
                gStrLshsgYao(i) = gStrLshsgYao(i) + "世"
            ElseIf gintShiYing(2) = i Then
                gStrLshsgYao(i) = gStrLshsgYao(i) + "应"
            Else
                gStrLshsgYao(i) = gStrLshsgYao(i) + "　"
            End If
        Next
        ' The five full-width spaces separate the main-hexagram columns from the changed-hexagram
        ' text appended by FuncBianGuaLiuyao.
        gStrLshsgYao(1) = gStrLshsgYao(1) + "　　　　　"
        gStrLshsgYao(2) = gStrLshsgYao(2) + "　　　　　"
        gStrLshsgYao(3) = gStrLshsgYao(3) + "　　　　　"
        gStrLshsgYao(4) = gStrLshsgYao(4) + "　　　　　"
        gStrLshsgYao(5) = gStrLshsgYao(5) + "　　　　　"
        gStrLshsgYao(6) = gStrLshsgYao(6) + "　　　　　"
        ' This must run last. It overwrites gintShiYing and gStrBgYao and appends to the rows
        ' built above.
        FuncBianGuaLiuyao()
    End Sub
    Public Sub FuncBianGua(ByRef lshsg As String, ByRef dongyao As Short)
        If gIntDongyao = 1 Or gIntDongyao = 2 Or gIntDongyao = 3 Then
            gBianShangGua = gstrShangGua
        End If
        If gIntDongyao = 4 Or gIntDongyao = 5 Or gIntDongyao = 6 Then
            gBianXiaGua = gstrXiaGua
        End If
        '----------------------------乾宫四卦变化----------------------------------
        If gIntDongyao = 1 And gstrXiaGua = "乾" Then
            gBianXiaGua = "巽"
        End If
        If gIntDongyao = 2 And gstrXiaGua = "乾" Then
            gBianXiaGua = "离"
        End If
        If gIntDongyao = 3 And gstrXiaGua = "乾" Then
            gBianXiaGua = "兑"
        End If
        '=========================================================================
        If gIntDongyao = 4 And gstrShangGua = "乾" Then
            gBianShangGua = "巽"
        End If
        If gIntDongyao = 5 And gstrShangGua = "乾" Then
            gBianShangGua = "离"
        End If
        If gIntDongyao = 6 And gstrShangGua = "乾" Then
            gBianShangGua = "兑"
        End If
        '----------------------------兑宫四卦变化----------------------------------
        If gIntDongyao = 1 And gstrXiaGua = "兑" Then
            gBianXiaGua = "坎"
        End If
        If gIntDongyao = 2 And gstrXiaGua = "兑" Then
            gBianXiaGua = "震"
        End If
        If gIntDongyao = 3 And gstrXiaGua = "兑" Then
            gBianXiaGua = "乾"
        End If
        '=========================================================================
        If gIntDongyao = 4 And gstrShangGua = "兑" Then
            gBianShangGua = "坎"
        End If
        If gIntDongyao = 5 And gstrShangGua = "兑" Then
            gBianShangGua = "震"
        End If
        If gIntDongyao = 6 And gstrShangGua = "兑" Then
            gBianShangGua = "乾"
        End If
        '----------------------------离宫四卦变化----------------------------------
        If gIntDongyao = 1 And gstrXiaGua = "离" Then
            gBianXiaGua = "艮"
        End If
        If gIntDongyao = 2 And gstrXiaGua = "离" Then
            gBianXiaGua = "乾"
        End If
        If gIntDongyao = 3 And gstrXiaGua = "离" Then
            gBianXiaGua = "震"
        End If
        '=========================================================================
        If gIntDongyao = 4 And gstrShangGua = "离" Then
            gBianShangGua = "艮"
        End If
        If gIntDongyao = 5 And gstrShangGua = "离" Then
            gBianShangGua = "乾"
        End If
        If gIntDongyao = 6 And gstrShangGua = "离" Then
            gBianShangGua = "震"
        End If
        '----------------------------震宫四卦变化----------------------------------
        If gIntDongyao = 1 And gstrXiaGua = "震" Then
            gBianXiaGua = "坤"
        End If
        If gIntDongyao = 2 And gstrXiaGua = "震" Then
            gBianXiaGua = "兑"
        End If
        If gIntDongyao = 3 And gstrXiaGua = "震" Then
            gBianXiaGua = "离"
        End If
        '=========================================================================
        If gIntDongyao = 4 And gstrShangGua = "震" Then
            gBianShangGua = "坤"
        End If
        If gIntDongyao = 5 And gstrShangGua = "震" Then
            gBianShangGua = "兑"
        End If
        If gIntDongyao = 6 And gstrShangGua = "震" Then
            gBianShangGua = "离"
        End If
        '----------------------------巽宫四卦变化----------------------------------
        If gIntDongyao = 1 And gstrXiaGua = "巽" Then
            gBianXiaGua = "乾"
        End If
        If gIntDongyao = 2 And gstrXiaGua = "巽" Then
            gBianXiaGua = "艮"
        End If
        If gIntDongyao = 3 And gstrXiaGua = "巽" Then
            gBianXiaGua = "坎"
        End If
        '=========================================================================
        If gIntDongyao = 4 And gstrShangGua = "巽" Then
            gBianShangGua = "乾"
        End If
        If gIntDongyao = 5 And gstrShangGua = "巽" Then
            gBianShangGua = "艮"
        End If
        If gIntDongyao = 6 And gstrShangGua = "巽" Then
            gBianShangGua = "坎"
        End If
        '----------------------------坎宫四卦变化----------------------------------
        If gIntDongyao = 1 And gstrXiaGua = "坎" Then
            gBianXiaGua = "兑"
        End If
        If gIntDongyao = 2 And gstrXiaGua = "坎" Then
            gBianXiaGua = "坤"
        End If
        If gIntDongyao = 3 And gstrXiaGua = "坎" Then
            gBianXiaGua = "巽"
        End If
        '=========================================================================
        If gIntDongyao = 4 And gstrShangGua = "坎" Then
            gBianShangGua = "兑"
        End If
        If gIntDongyao = 5 And gstrShangGua = "坎" Then
            gBianShangGua = "坤"
        End If
        If gIntDongyao = 6 And gstrShangGua = "坎" Then
            gBianShangGua = "巽"
        End If
        '----------------------------艮宫四卦变化----------------------------------
        If gIntDongyao = 1 And gstrXiaGua = "艮" Then
            gBianXiaGua = "离"
        End If
        If gIntDongyao = 2 And gstrXiaGua = "艮" Then
            gBianXiaGua = "巽"
        End If
        If gIntDongyao = 3 And gstrXiaGua = "艮" Then
            gBianXiaGua = "坤"
        End If
        '=========================================================================
        If gIntDongyao = 4 And gstrShangGua = "艮" Then
            gBianShangGua = "离"
        End If
        If gIntDongyao = 5 And gstrShangGua = "艮" Then
            gBianShangGua = "巽"
        End If
        If gIntDongyao = 6 And gstrShangGua = "艮" Then
            gBianShangGua = "坤"
        End If
        '----------------------------坤宫四卦变化----------------------------------
        If gIntDongyao = 1 And gstrXiaGua = "坤" Then
            gBianXiaGua = "震"
        End If
        If gIntDongyao = 2 And gstrXiaGua = "坤" Then
            gBianXiaGua = "坎"
        End If
        If gIntDongyao = 3 And gstrXiaGua = "坤" Then
            gBianXiaGua = "艮"
        End If
        '=========================================================================
        If gIntDongyao = 4 And gstrShangGua = "坤" Then
            gBianShangGua = "震"
        End If
        If gIntDongyao = 5 And gstrShangGua = "坤" Then
            gBianShangGua = "坎"
        End If
        If gIntDongyao = 6 And gstrShangGua = "坤" Then
            gBianShangGua = "艮"
        End If
    End Sub
    ''' <summary>
    ''' Builds the changed hexagram's rows and appends them to gStrLshsgYao. In the shown code it is
    ''' called only from the end of FuncAllLiuYao, which it relies on to have finished the main
    ''' rows.
    ''' </summary>
    Public Sub FuncBianGuaLiuyao()
        Dim i As Short
        For i = 1 To 6
            gStrBGLshsgYao(i) = ""
        Next
        FuncBianGua(gStrLshiSG, gIntDongyao)
        gstrBianGua = LiuShiSiGuaEr(funcBaguashu(gBianShangGua), funcBaguashu(gBianXiaGua))
        '===============上卦六亲============================
        FuncBaguaYao(gBianShangGua, "上")
        ' Relations here are measured against gStrGuaShuXing, which is still the original
        ' hexagram's palace element. FuncguaGongShuxing is not called for the changed hexagram.
        gStrBGLshsgYao(6) = gStrBGLshsgYao(6) + FuncYaoLiuQin(Mid(gStrBgYao(3), 2, 1), gStrGuaShuXing) + gStrBgYao(3)
        gStrBGLshsgYao(5) = gStrBGLshsgYao(5) + FuncYaoLiuQin(Mid(gStrBgYao(2), 2, 1), gStrGuaShuXing) + gStrBgYao(2)
        gStrBGLshsgYao(4) = gStrBGLshsgYao(4) + FuncYaoLiuQin(Mid(gStrBgYao(1), 2, 1), gStrGuaShuXing) + gStrBgYao(1)
        '===============下卦六亲============================
        FuncBaguaYao(gBianXiaGua, "下")
        gStrBGLshsgYao(3) = gStrBGLshsgYao(3) + FuncYaoLiuQin(Mid(gStrBgYao(3), 2, 1), gStrGuaShuXing) + gStrBgYao(3)
        gStrBGLshsgYao(2) = gStrBGLshsgYao(2) + FuncYaoLiuQin(Mid(gStrBgYao(2), 2, 1), gStrGuaShuXing) + gStrBgYao(2)
        gStrBGLshsgYao(1) = gStrBGLshsgYao(1) + FuncYaoLiuQin(Mid(gStrBgYao(1), 2, 1), gStrGuaShuXing) + gStrBgYao(1)
        '=================上卦阴阳==========================
        FuncBaGuaYaoYinyang(gBianShangGua)
        gStrBGLshsgYao(6) = gStrBGLshsgYao(6) + gStrBgYaoyy(3)
        gStrBGLshsgYao(5) = gStrBGLshsgYao(5) + gStrBgYaoyy(2)
        gStrBGLshsgYao(4) = gStrBGLshsgYao(4) + gStrBgYaoyy(1)
        '=================下卦阴阳==========================
        FuncBaGuaYaoYinyang(gBianXiaGua)
        gStrBGLshsgYao(3) = gStrBGLshsgYao(3) + gStrBgYaoyy(3)
        gStrBGLshsgYao(2) = gStrBGLshsgYao(2) + gStrBgYaoyy(2)
        gStrBGLshsgYao(1) = gStrBGLshsgYao(1) + gStrBgYaoyy(1)
        '================世应爻===========================
        FuncShiYing(gstrBianGua)
        For i = 1 To 6
            If gintShiYing(1) = i Then
                gStrBGLshsgYao(i) = gStrBGLshsgYao(i) + "世　　　"
            ElseIf gintShiYing(2) = i Then
                gStrBGLshsgYao(i) = gStrBGLshsgYao(i) + "应　　　"
            Else
                gStrBGLshsgYao(i) = gStrBGLshsgYao(i) + "　　　　"
            End If
        Next
        ' Spirits come from the stem in BaZi(5) and go only onto the changed-hexagram rows, at the
        ' far right.
        FuncLiushen(BaZi(5))
        gStrBGLshsgYao(6) = gStrBGLshsgYao(6) + gStrLiushen(6)
        gStrBGLshsgYao(5) = gStrBGLshsgYao(5) + gStrLiushen(5)
        gStrBGLshsgYao(4) = gStrBGLshsgYao(4) + gStrLiushen(4)
        gStrBGLshsgYao(3) = gStrBGLshsgYao(3) + gStrLiushen(3)
        gStrBGLshsgYao(2) = gStrBGLshsgYao(2) + gStrLiushen(2)
        gStrBGLshsgYao(1) = gStrBGLshsgYao(1) + gStrLiushen(1)

        gStrLshsgYao(6) = gStrLshsgYao(6) + gStrBGLshsgYao(6)
        gStrLshsgYao(5) = gStrLshsgYao(5) + gStrBGLshsgYao(5)
        gStrLshsgYao(4) = gStrLshsgYao(4) + gStrBGLshsgYao(4)
        gStrLshsgYao(3) = gStrLshsgYao(3) + gStrBGLshsgYao(3)
        gStrLshsgYao(2) = gStrLshsgYao(2) + gStrBGLshsgYao(2)
        gStrLshsgYao(1) = gStrLshsgYao(1) + gStrBGLshsgYao(1)
    End Sub
End Module
