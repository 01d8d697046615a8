Option Compare Text
Option Strict Off
Option Explicit On
Imports System.IO

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' PaiDayun fills this with the luck-start and handover lines, and XieBaogao appends it after
    ''' the luck pillars, so the report shows whatever the last PaiDayun call left here.
    ''' </summary>
    Private strQiyun As String = "" '起运、交运两行

    '----------------------------排八字：先计算，再把结果写进文本框----------------------------
    Public Sub diaplay()
        '找不到农历阳历数据库时不能排盘
        unfindmdbflag = Not File.Exists(gstrDataFileName)
        ' Leaving here touches neither paibaziOk nor the rich text box, so a missing data file
        ' produces no report and no message.
        If unfindmdbflag Then Exit Sub

        '输入的日期：阳历直接用，阴历先转成阳历
        If Yangyinli = "阴" Then
            ' The solar branch copies the entered date straight into GBJyear, GBJMonth and GBJDay,
            ' and XieBaogao prints those fields as the solar date whichever calendar was chosen.
            TurnNongLitoGongli(Yearstr, Monthstr, Daystr)
        Else
            GBJyear = Yearstr : GBJMonth = Monthstr : GBJDay = Daystr
        End If
        '出生地：未知地不做真太阳时修正
        gbweizhishengfen = (ComboBoxPro.Text = "未知地" Or ComboBoxPro.Text = "")
        ' Clearing the coordinates first means a previous chart's longitude and latitude can't
        ' carry over unless subChangetysh sets them again.
        GstrJingdu = "" : GstrWeidu = ""
        ' This runs after gbweizhishengfen is set. The pillar calls below take Gyear, GMonth,
        ' GDay, GHour and GMinute rather than the GBJ fields, and XieBaogao prints those G fields
        ' as the true solar time.
        subChangetysh()

        '年、月柱，农历日期，节气；日、时柱
        NianYRGanZhi(Gyear, GMonth, GDay, GHour, GMinute)
        riganzhi(Gyear, GMonth, GDay, GHour)
        GetSizhu()
        functrueyear()
        funcNlriye()
        ' BaZi is read as slots 1 to 8 in year, month, day, hour order, with stems in odd slots
        ' and branches in even slots. The i * 2 + 1 and i * 2 + 2 indexing further down depends on
        ' this layout.
        StrBazi = BaZi(1) & BaZi(2) & BaZi(3) & BaZi(4) & BaZi(5) & BaZi(6) & BaZi(7) & BaZi(8)

        ' PaiShishen reads dayun, so it must come after PaiDayun. PaiWangshuai counts LiuqinG and
        ' LiuqinZ, so it must come after PaiShishen.
        PaiTaiyuanMinggong()
        PaiDayun()
        PaiShishen()
        PaiWangshuai()

        '神煞
        Sizhushsh()
        ShenshaWeiZhi()
        Dayunshsh()
        QiuChangyongshsh()

        ' Setting the font before the text gives the whole report one size first.
        RtbPrintCtrl1.Font = New Font("宋体", fontSize, FontStyle.Regular) '整篇报告用设置的字号，ChangeColor 再改各段
        RtbPrintCtrl1.Text = XieBaogao()
        ' The flag is set only after the report text has been written.
        paibaziOk = True
    End Sub

    '胎元：月干进一，月支进三；命宫：十四减月数（寅为一）与时数（子为一）之和，天干由年上起月法
    Private Sub PaiTaiyuanMinggong()
        ' If stems are numbered 1 to 10, this gives the next stem with wraparound: 9 gives 9 Mod
        ' 10 + 1 = 10, and 10 gives 0 + 1 = 1.
        Taiyuan(0) = ArrTiangan(IntTiganshu(BaZi(3)) Mod 10 + 1)
        ' Branch number n becomes n + 3, wrapped at 12. For example, 11 gives 13 Mod 12 + 1 = 2.
        Taiyuan(1) = ArrDizhi((IntDiZhishu(BaZi(4)) + 2) Mod 12 + 1)
        ' A separately supplied month branch replaces the month pillar's branch only when
        ' gbZhqiminggong is set and the string is not empty.
        Dim strYuezhi As String = IIf(gbZhqiminggong And gstrMinggongYuezhi <> "", gstrMinggongYuezhi, BaZi(4))
        ' This turns a branch number with 子 as 1 into a month number with 寅 as 1. 寅 (3) gives (3 +
        ' 9) Mod 12 + 1 = 1, and 子 gives 11.
        Dim intYue As Short = (IntDiZhishu(strYuezhi) + 9) Mod 12 + 1
        ' The sum can reach 24, which makes the result as low as -10. The loop and the check below
        ' bring it into 1 to 12. For example, month 11 and hour 12 give -9, plus 12 = 3.
        Dim intMg As Short = 14 - (intYue + IntDiZhishu(BaZi(8)))
        Do While intMg <= 0 : intMg += 12 : Loop
        If intMg > 12 Then intMg -= 12
        ' This maps palace number k back to a branch. Palace 1 gives (2 Mod 12) + 1 = 3, which is
        ' 寅, and palace 12 gives 2.
        minggong(1) = ArrDizhi((intMg + 1) Mod 12 + 1)
        ' The next line reads IntYueGan, so this call has to come first.
        NianQiYue(BaZi(1))
        ' Palace 1 keeps IntYueGan itself. For example, with IntYueGan 3: (3 + 1 - 2) Mod 10 + 1 =
        ' 3. Each later palace moves one stem further.
        minggong(0) = ArrTiangan((IntYueGan + intMg - 2) Mod 10 + 1)
    End Sub

    '起运、大运、小运：阳男阴女顺排，阴男阳女逆排
    Private Sub PaiDayun()
        ' The order runs forward when the year branch number is odd and the gender code is 1, or
        ' when it is even and the code is not 1. Otherwise it runs backward.
        Dim bShun As Boolean = ((IntDiZhishu(BaZi(2)) Mod 2 = 1) = (GetIntXingbie(Xingbie) = 1))
        Dim intYue As Short = IntHjzshu(BaZi(3) & BaZi(4))
        Dim intShi As Short = IntHjzshu(BaZi(7) & BaZi(8))
        Dim i As Short
        For i = 0 To 9
            ' VB's Mod keeps the sign of the dividend, so 60 is added before the second Mod.
            ' Counting backward one step from pillar 1 gives ((0 - 1) Mod 60 + 60) Mod 60 + 1 =
            ' 60.
            dayun(i) = ArrLiuShiJiaZi(((intYue - 1 + IIf(bShun, i + 1, -(i + 1))) Mod 60 + 60) Mod 60 + 1)
        Next i
        ' The minor luck moves one step per year from the hour pillar for 80 years and is stored
        ' split into stem and branch at indexes 1 to 80.
        For i = 1 To 80
            Dim strXy As String = ArrLiuShiJiaZi(((intShi - 1 + IIf(bShun, i, -i)) Mod 60 + 60) Mod 60 + 1)
            XiaoYun_Gan(i) = Mid(strXy, 1, 1) : XiaoYun_Zhi(i) = Mid(strXy, 2, 1)
        Next i

        '出生到所取之节的时间：三天为一年，一天为四个月，一个时辰为十天
        Dim dtSheng As New Date(Gyear, GMonth, GDay, GHour, GMinute, 0)
        Dim intJieNian As Short = Gyear, intJieYue As Short = jqm
        ' A jie month of 13 means January of the next year, and 0 means December of the previous
        ' year.
        If jqm = 13 Then intJieNian += 1 : intJieYue = 1
        If jqm = 0 Then intJieNian -= 1 : intJieYue = 12
        Dim dtJie As Date = dtSheng
        Try
            ' If these fields don't form a valid date, dtJie stays equal to the birth time. That
            ' gives zero minutes, so luck starts at birth with no message.
            dtJie = New Date(intJieNian, intJieYue, jqd, jqh, jqmm, 0)
        Catch ex As Exception
        End Try
        ' Taking the absolute value makes forward and backward counting give the same span.
        Dim lngFen As Long = Math.Abs(CLng(DateDiff(DateInterval.Minute, dtSheng, dtJie)))
        ' Three days per year makes one month equal to 360 minutes, and one double hour equal to
        ' ten days makes 12 minutes one day. For example, 5000 minutes gives 13 months, with 320 \
        ' 12 = 26 days left over, so luck starts after 1 year, 1 month and 26 days.
        Dim intYueshu As Integer = CInt(lngFen \ 360)
        Dim intTian As Short = CShort((lngFen Mod 360) \ 12)
        dayun_year = CShort(intYueshu \ 12)
        qyy = dayun_year
        Dim dtJiaoyun As Date = dtSheng.AddMonths(intYueshu).AddDays(intTian)
        begin_year = dtJiaoyun.Year
        '交运的农历月日（与 NMonth、NDay 比较）
        gdd = NDay + intTian : gdm = NMonth + intYueshu Mod 12
        If gdd > 30 Then gdd -= 30 : gdm += 1
        If gdm > 12 Then gdm -= 12
        ' The last digits of the start year and of the start year plus 5 give the two handover
        ' year endings. For example, 1993 gives 3 and 8.
        strQiyun = "起运：出生后" & dayun_year & "年" & intYueshu Mod 12 & "个月" & intTian & "天起运" & vbCrLf _
                 & "交运：" & dtJiaoyun.Year & "年" & dtJiaoyun.Month & "月" & dtJiaoyun.Day & "日交运，以后逢" _
                 & Microsoft.VisualBasic.Strings.Right(CStr(dtJiaoyun.Year), 1) & "、" & Microsoft.VisualBasic.Strings.Right(CStr(dtJiaoyun.Year + 5), 1) & "年交大运" & vbCrLf
    End Sub

    '十神、藏干、大运十神
    Private Sub PaiShishen()
        Dim i, j As Short
        ' These are the year, month and hour stems. The day stem in slot 5 is the reference every
        ' ten-god lookup compares against.
        Dim intZhu() As Short = {1, 3, 7}
        For i = 0 To 2
            LiuqinG(i) = Shishen(BaZi(intZhu(i)), BaZi(5))
        Next i
        For i = 0 To 3
            Dim strCg As String = ZhiCanggan(BaZi(i * 2 + 2))
            For j = 0 To 2
                ' Columns are cleared first so a branch with fewer than three hidden stems leaves
                ' blanks instead of the previous branch's values.
                ZhCG(i, j) = "" : LiuqinZ(i, j) = ""
            Next j
            '第 1 列为本气，第 2 列中气，第 0 列余气
            For j = 1 To Len(strCg)
                ' j Mod 3 sends the first character to column 1, the second to column 2 and the
                ' third to column 0. A two-character string leaves column 0 blank.
                ZhCG(i, j Mod 3) = Mid(strCg, j, 1)
                LiuqinZ(i, j Mod 3) = Shishen(Mid(strCg, j, 1), BaZi(5))
            Next j
        Next i
        ' Only the first eight of the ten luck pillars are analysed here and printed in the
        ' report.
        For i = 0 To 7
            LiuqinDayunG(i) = Shishen(Mid(dayun(i), 1, 1), BaZi(5))
            Dim strCg As String = ZhiCanggan(Mid(dayun(i), 2, 1))
            For j = 0 To 2
                gstrDaYunZhCG(i, j) = "" : gLiuqinstrDaYunZhCG(i, j) = ""
            Next j
            For j = 1 To Len(strCg)
                gstrDaYunZhCG(i, j Mod 3) = Mid(strCg, j, 1)
                gLiuqinstrDaYunZhCG(i, j Mod 3) = Shishen(Mid(strCg, j, 1), BaZi(5))
            Next j
            ' The luck branch's ten god is taken from column 1, the first hidden stem listed.
            LiuqinDayunZ(i) = gLiuqinstrDaYunZhCG(i, 1)
        Next i

    End Sub

    '旺衰：Module5 的干支作用、Module19 的五行得分，定出日主旺衰等级、各十神强弱与喜忌
    Private Sub PaiWangshuai()
        ' HGuan and the other counters below are only incremented here, so correct counts depend
        ' on them having been reset before this point.
        InitSome()
        Dizhi_ChongXingHai()
        TianganHuahe()
        DizhiSanhui()
        DizhiSanhe()
        WangZhiBanHe()
        DizhiLiuhe()
        TianGganShengKe()
        GanZhiShengKe()
        DizhiXingFen()
        wangshuaiInit()
        RiganDeling(BaZi(5), BaZi(4), BaZi(6))
        '十神个数：三个天干与四个地支本气
        Dim i As Short
        ' These are the three non-day stems plus column 1 of each of the four branches, seven
        ' entries in all. Entries matching no case, such as "", are ignored.
        Dim strShishen As New List(Of String) From {LiuqinG(0), LiuqinG(1), LiuqinG(2), LiuqinZ(0, 1), LiuqinZ(1, 1), LiuqinZ(2, 1), LiuqinZ(3, 1)}
        For Each strSs As String In strShishen
            Select Case strSs
                Case "官" : HGuan += 1
                Case "杀" : HSha += 1
                Case "印" : HYin += 1
                Case "枭" : HXiao += 1
                Case "比" : HBi += 1
                Case "劫" : HJie += 1
                Case "伤" : HShang += 1
                Case "食" : HShi += 1
                Case "财" : HZCai += 1
                Case "才" : HPCai += 1
            End Select
        Next
        FindAllvar()
        '五行个数：本气取 Ganzhiwuxing 的 gintBaZiWuhang（金、木、水、火、土），连藏干再加地支所藏天干
        For i = 0 To 4
            SizhuWuhang(i) = gintBaZiWuhang(i)
            SizhuWuhangYuqi(i) = gintTianganWuhang(i)
            ' For Each over the two-dimensional ZhCG visits all twelve cells. Choose maps i = 0 to
            ' 4 onto the element names in the same order as the arrays.
            For Each strGan As String In ZhCG
                If strGan <> "" AndAlso StrTianganWuXing(strGan) = Choose(i + 1, "金", "木", "水", "火", "土") Then SizhuWuhangYuqi(i) += 1
            Next
        Next i
        FuncMingJuFenXi_19()
        '各十神的强弱取其五行类别得分（1 同我、2 生我、3 克我、4 我克、5 我生）的四分之一
        dqbid = gBaziShishenDefen(1) \ 4 : dqjied = dqbid
        dqyind = gBaziShishenDefen(2) \ 4 : dqxiaod = dqyind
        dqguand = gBaziShishenDefen(3) \ 4 : dqshad = dqguand
        dqzcaid = gBaziShishenDefen(4) \ 4 : dqpcaid = dqzcaid
        dqshid = gBaziShishenDefen(5) \ 4 : dqshangd = dqshid
        GTLiuQinWang()

        '日主旺衰等级：WSH(0) 最旺 … WSH(4) 最弱
        For i = 0 To 4
            WSH(i) = False
        Next i
        Dim strDengji() As String = {"很旺", "偏旺", "中和", "偏弱", "很弱"}
        Dim intDengji As Short
        ' Boundary values: 20 gives level 0, 19 and 5 give 1, 4 and -4 give 2, -5 and -19 give 3,
        ' and -20 gives 4.
        Select Case gBaziZongheDefen
            Case Is >= 20 : intDengji = 0
            Case Is >= 5 : intDengji = 1
            Case Is > -5 : intDengji = 2
            Case Is > -20 : intDengji = 3
            Case Else : intDengji = 4
        End Select
        ' After the reset loop, exactly one WSH flag is true.
        WSH(intDengji) = True
        gstrWangshuai = "日主" & BaZi(5) & StrTianganWuXing(BaZi(5)) & strDengji(intDengji)
        '喜忌：身旺喜克泄耗，身弱喜生扶
        Dim bWang As Boolean = intDengji <= 1, bRuo As Boolean = intDengji >= 3
        gbxiguan = bWang : gbxisha = bWang : gbxishi = bWang : gbxishang = bWang : gbxizcai = bWang : gbxipcai = bWang
        gbxiyin = bRuo : gbxixiao = bRuo : gbxibi = bRuo : gbxijie = bRuo
        Dim strRi As String = StrTianganWuXing(BaZi(5))
        For Each strWx As String In New String() {"金", "木", "水", "火", "土"}
            Dim strGx As String = StrWuXingGuanxi(strRi, strWx)
            ' An element counts as supporting when StrWuXingGuanxi reports 比和 from the day master
            ' to it, or 相生 from it to the day master.
            Dim bTong As Boolean = (strGx = "比和" Or StrWuXingGuanxi(strWx, strRi) = "相生")
            Dim bXi As Boolean = (bTong And bRuo) Or (Not bTong And bWang)
            Select Case strWx
                Case "金" : gbxijin = bXi
                Case "木" : gbximu = bXi
                Case "水" : gbxishui = bXi
                Case "火" : gbxihuo = bXi
                Case "土" : gbxitu = bXi
            End Select
        Next
        strshuoming = "八字旺衰：" & gstrWangshuai & "（综合旺衰得分" & gBaziZongheDefen & "）"
    End Sub

    '----------------------------把结果写成报告----------------------------
    Private Function XieBaogao() As String
        Dim sb As New System.Text.StringBuilder()
        Dim strName As String = Trim(txtName.Text)
        Dim i, j As Short
        Dim strZhuming() As String = {"年柱", "月柱", "日柱", "时柱"}

        If gstrBeginInfo <> "" Then sb.Append(gstrBeginInfo & vbCrLf)
        '表头：姓名与出生地区
        strBaziDayun = IIf(gbweizhishengfen, "未知", ComboBoxPro.Text & ComboBoxCou.Text & "（经度" & GstrJingdu & "，纬度" & GstrWeidu & "）")
        sb.Append("姓名：" & strName & "　　出生地区：" & strBaziDayun & vbCrLf)
        sb.Append("性别：" & Xingbie & "　　出生时间：" & IIf(Yangyinli = "阴", "农历" & Yearstr & "年" & IIf(Runyue = "是", "闰", "") & Monthstr & "月" & Daystr & "日 ", "") _
                  & "阳历" & GBJyear & "年" & GBJMonth & "月" & GBJDay & "日" & GBJHour & "时" & GBJMinute & "分" & vbCrLf)
        If Not gbweizhishengfen Then sb.Append("真太阳时：" & Gyear & "年" & GMonth & "月" & GDay & "日" & GHour & "时" & GMinute & "分" & vbCrLf)
        sb.Append("农历：" & NYear & "年" & IIf(Runyue = "是", "闰", "") & NMonth & "月" & NDay & "日" & BaZi(8) & "时　　" _
                  & "生肖：" & funcShuXiang(BaZi(2)) & "　　" & gsNlriye & vbCrLf)
        sb.Append(gstrJieqi & vbCrLf & vbCrLf)

        '八字与大运
        Dim intShunxu() As Short = {0, 1, 2, 3}
        ' The reversed column order applies only when the YZ option is set and the ZY option is
        ' not.
        If gbRdbBaZiDayunShuYZ And Not gbRdbBaZiDayunShuZY Then intShunxu = New Short() {3, 2, 1, 0}
        Dim strShishenG(3), strZhi(3), strCanggan(3), strWangshuai(3) As String
        For i = 0 To 3
            ' The day pillar's column shows 日主 in place of a ten god.
            strShishenG(i) = IIf(i = 2, "日主", ShishenQuanming(Shishen(BaZi(i * 2 + 1), BaZi(5))))
            strCanggan(i) = ZhiCanggan(BaZi(i * 2 + 2))
            strWangshuai(i) = tiangan_diwang(BaZi(5), BaZi(i * 2 + 2))
        Next i
        ' The horizontal layout is used only when neither vertical option is set. Otherwise the
        ' rows are built through LieHang in intShunxu order.
        If gbRdbBaZiDayunHengPai And Not gbRdbBaZiDayunShuZY And Not gbRdbBaZiDayunShuYZ Then
            sb.Append("　　　　　　" & String.Join("", Array.ConvertAll(strZhuming, Function(s) s & New String("　"c, 5))) & vbCrLf)
            ' String.Join with start index 1 and count 4 takes gsSizhu(1) to gsSizhu(4).
            sb.Append("八字：　　　" & String.Join(New String("　"c, 5), gsSizhu, 1, 4) & vbCrLf)
            sb.Append("十神：　　　" & String.Join("", Array.ConvertAll(strShishenG, Function(s) Lie(s, 7))).TrimEnd("　"c) & vbCrLf)
            sb.Append("藏干：　　　" & String.Join("", Array.ConvertAll(strCanggan, Function(s) Lie(s, 7))) & vbCrLf)
            sb.Append("四支旺衰：　" & String.Join("", Array.ConvertAll(strWangshuai, Function(s) Lie(s, 7))) & vbCrLf)
        Else
            sb.Append("　　　　　　" & LieHang(strZhuming, intShunxu, 7) & vbCrLf)
            sb.Append("十神：　　　" & LieHang(strShishenG, intShunxu, 7) & vbCrLf)
            For i = 0 To 3
                strZhi(i) = BaZi(i * 2 + 1)
            Next i
            sb.Append("八字：　　　" & LieHang(strZhi, intShunxu, 7) & vbCrLf)
            For i = 0 To 3
                strZhi(i) = BaZi(i * 2 + 2)
            Next i
            sb.Append("　　　　　　" & LieHang(strZhi, intShunxu, 7) & vbCrLf)
            sb.Append("藏干：　　　" & LieHang(strCanggan, intShunxu, 7) & vbCrLf)
            sb.Append("四支旺衰：　" & LieHang(strWangshuai, intShunxu, 7) & vbCrLf)
        End If
        sb.Append("胎元：" & Taiyuan(0) & Taiyuan(1) & "　　命宫：" & minggong(0) & minggong(1) & "　　空亡：" & Strkongwang(BaZi(5) & BaZi(6)) & vbCrLf & vbCrLf)

        Dim strDyShishen(7), strDyGan(7), strDyZhi(7), strDyWangshuai(7), strDyNian(7), strDyCanggan(7) As String
        Dim intDyShunxu(7) As Short
        For i = 0 To 7
            ' When the order is reversed, luck pillar 7 is printed first.
            intDyShunxu(i) = IIf(gbRdbBaZiDayunShuYZ And Not gbRdbBaZiDayunShuZY, 7 - i, i)
            strDyShishen(i) = ShishenQuanming(LiuqinDayunG(i))
            strDyGan(i) = Mid(dayun(i), 1, 1) : strDyZhi(i) = Mid(dayun(i), 2, 1)
            strDyWangshuai(i) = tiangan_diwang(BaZi(5), strDyZhi(i))
            ' Each luck pillar covers ten years from begin_year. For example, 1993 gives 1993,
            ' 2003 and so on up to 2063.
            strDyNian(i) = CStr(begin_year + 10 * i)
            strDyCanggan(i) = ZhiCanggan(strDyZhi(i))
        Next i
        If gbRdbBaZiDayunHengPai And Not gbRdbBaZiDayunShuZY And Not gbRdbBaZiDayunShuYZ Then
            sb.Append("大运：　　 " & String.Join("　　", dayun, 0, 8) & vbCrLf)
            sb.Append("十神：　　 " & String.Join("", Array.ConvertAll(strDyShishen, Function(s) Lie(s, 4))) & vbCrLf)
            sb.Append("运支旺衰： " & String.Join("", Array.ConvertAll(strDyWangshuai, Function(s) Lie(s, 4))) & vbCrLf)
            sb.Append("交运年：　 " & String.Join("", Array.ConvertAll(strDyNian, Function(s) Lie(s, 4))) & vbCrLf)
        Else
            sb.Append("大运：　　 " & LieHang(strDyGan, intDyShunxu, 4) & vbCrLf)
            sb.Append("　　　　　 " & LieHang(strDyZhi, intDyShunxu, 4) & vbCrLf)
            sb.Append("十神：　　 " & LieHang(strDyShishen, intDyShunxu, 4) & vbCrLf)
            sb.Append("藏干：　　 " & LieHang(strDyCanggan, intDyShunxu, 4) & vbCrLf)
            sb.Append("运支旺衰： " & LieHang(strDyWangshuai, intDyShunxu, 4) & vbCrLf)
            sb.Append("交运年：　 " & LieHang(strDyNian, intDyShunxu, 4) & vbCrLf)
        End If
        sb.Append(strQiyun & vbCrLf)

        '纳音、五行个数、藏干数量
        sb.Append("四柱纳音：" & nayin(gsSizhu(1)) & "　" & nayin(gsSizhu(2)) & "　" & nayin(gsSizhu(3)) & "　" & nayin(gsSizhu(4)) & vbCrLf)
        sb.Append("八字五行个数（本气）：金" & SizhuWuhang(0) & "　木" & SizhuWuhang(1) & "　水" & SizhuWuhang(2) & "　火" & SizhuWuhang(3) & "　土" & SizhuWuhang(4) & vbCrLf)
        sb.Append("八字天干藏干数量：金" & SizhuWuhangYuqi(0) & "　木" & SizhuWuhangYuqi(1) & "　水" & SizhuWuhangYuqi(2) & "　火" & SizhuWuhangYuqi(3) & "　土" & SizhuWuhangYuqi(4) & vbCrLf & vbCrLf)

        '神煞
        sb.Append("四柱神煞：" & vbCrLf & Sizhushensha & vbCrLf)
        sb.Append("胎元神煞：" & Taiyuanshensha & vbCrLf & "命宫神煞：" & Minggongshensha & vbCrLf)
        sb.Append(Changyongshensha & vbCrLf)
        sb.Append("大运神煞：" & vbCrLf & DaYunshensha & vbCrLf)

        '以下各项由“排八字设置”决定
        If FujiaXiaoyun Then Xiaoyun() : sb.Append(vbCrLf & StrXiaoYun & vbCrLf)
        If Fujiawangshuai Then sb.Append(vbCrLf & gstrBaziWXDF & vbCrLf & strshuoming & vbCrLf)
        If Fujiaxingge Then Xingge() : sb.Append(vbCrLf & gstrXingge & vbCrLf)
        If Fujiazhongdaguankou Then
            ' The array is cleared before funcMadaolx runs, and only positive ages are listed. An
            ' empty list prints 无.
            For i = 0 To 8
                gintMadalxXusui(i) = 0
            Next i
            funcMadaolx()
            Dim strSui As New List(Of String)
            For i = 0 To 8
                If gintMadalxXusui(i) > 0 Then strSui.Add(gintMadalxXusui(i) & "岁")
            Next i
            sb.Append(vbCrLf & "一生重大关口：" & IIf(strSui.Count = 0, "无", String.Join("、", strSui)) & "（虚岁）" & vbCrLf)
        End If
        If chkRiShilunduan Then
            sb.Append(vbCrLf & "三命通会日时断：" & BaZi(5) & "日" & BaZi(7) & BaZi(8) & "时，时干为" & ShishenQuanming(LiuqinG(2)) _
                      & "，时支" & BaZi(8) & "为日干之" & tiangan_diwang(BaZi(5), BaZi(8)) & "，时柱纳音" & nayin(gsSizhu(4)) & vbCrLf)
        End If
        If chkQiongTongBaoJian Then getQiongtbj() : sb.Append(vbCrLf & gstrQiongTBJ & vbCrLf)
        If chkMinggong Then
            sb.Append(vbCrLf & "命宫趋向：命宫" & minggong(0) & minggong(1) & "，纳音" & nayin(minggong(0) & minggong(1)) & "，宫干为日干之" _
                      & ShishenQuanming(Shishen(minggong(0), BaZi(5))) & "，宫支与日支" & IIf(Bdizhichong(minggong(1), BaZi(6)), "相冲", IIf(Bdizhihe(minggong(1), BaZi(6)), "相合", "无冲合")) & vbCrLf)
        End If
        If chkChenggu Then Chenggujisuan() : sb.Append(gstrChenggugeShuju)
        If chkLiuNianJiRi Then getTKDCH() : sb.Append(vbCrLf & gstrTKDCH & vbCrLf)
        If FujiaRiganLunm Then
            sb.Append(vbCrLf & "日干论命：日干" & BaZi(5) & "，" & Tiangan_yinyang(BaZi(5)) & StrTianganWuXing(BaZi(5)) & "，生于" & BaZi(4) & "月（" _
                      & dizhi_siji(BaZi(4)) & "季），坐" & BaZi(6) & "为" & tiangan_diwang(BaZi(5), BaZi(6)) & "，" & gstrWangshuai & "。" & vbCrLf)
        End If
        If FujiaShuzimy Then
            sb.Append(vbCrLf & "数字命运：年柱" & gsSizhu(1) & "为六十甲子第" & IntHjzshu(gsSizhu(1)) & "，月柱" & gsSizhu(2) & "第" & IntHjzshu(gsSizhu(2)) _
                      & "，日柱" & gsSizhu(3) & "第" & IntHjzshu(gsSizhu(3)) & "，时柱" & gsSizhu(4) & "第" & IntHjzshu(gsSizhu(4)) _
                      & "，合计" & IntHjzshu(gsSizhu(1)) + IntHjzshu(gsSizhu(2)) + IntHjzshu(gsSizhu(3)) + IntHjzshu(gsSizhu(4)) & vbCrLf)
        End If
        If Fujialiunianliuyue Then LiunianLiuyue() : sb.Append(StrLiunianLiuyue & vbCrLf)
        If Fujialiunianshensha Then LiunianShensha() : sb.Append(LNShensha & vbCrLf)
        If Fujiachonghe Then Tiankedichong() : sb.Append(vbCrLf & StrChonghe & vbCrLf)
        If FujiaLiuNianBianhua Then
            gStrXingYun = "流年变化：" & vbCrLf
            For i = 0 To 9
                Dim strLn As String = LiuNianGZh(CShort(CurYear + i))
                gStrXingYun &= (CurYear + i) & "年" & strLn & "：天干" & ShishenQuanming(Shishen(Mid(strLn, 1, 1), BaZi(5))) _
                    & IIf(funcTiankeDichong(strLn, gsSizhu(3)), "，与日柱天克地冲", "") & IIf(funcTianheDihe(strLn, gsSizhu(3)), "，与日柱天合地合", "") _
                    & IIf(Bdizhichong(Mid(strLn, 2, 1), BaZi(2)), "，冲年支", "") & vbCrLf
            Next i
            sb.Append(vbCrLf & gStrXingYun)
        End If
        If Fujiafanfuyin Then
            sb.Append(vbCrLf & "反吟伏吟：" & vbCrLf)
            For i = 0 To 7
                For j = 1 To 4
                    If dayun(i) = gsSizhu(j) Then sb.Append(dayun(i) & "运与" & strZhuming(j - 1) & "伏吟　")
                    If funcTiankeDichong(dayun(i), gsSizhu(j)) Then sb.Append(dayun(i) & "运与" & strZhuming(j - 1) & "反吟　")
                Next j
            Next i
            sb.Append(vbCrLf)
        End If
        If FujiaLNWuxingfen Then funcLNGzhDefen() : sb.Append(vbCrLf & gstrLNWxFen & vbCrLf)
        If chkFujiaZhongshenGua Then
            NianZhiQiGuaNianzhi()
            FuncAllLiuYao(gStrLshiSG)
            sb.Append(vbCrLf & "终身卦（以年支数起）：" & funcLshsgChengwei(gstrShangGua, gstrXiaGua) & "　上卦为" & gStrShangguaflag & vbCrLf)
            For i = 6 To 1 Step -1
                sb.Append(gStrLshsgYao(i) & vbCrLf)
            Next i
            ' The second calculation overwrites the hexagram fields, so the first hexagram's lines
            ' must be appended before this call.
            NianZhiQiGuaNiangan()
            FuncAllLiuYao(gStrLshiSG)
            sb.Append(vbCrLf & "终身卦（以年干数起）：" & funcLshsgChengwei(gstrShangGua, gstrXiaGua) & "　上卦为" & gStrShangguaflag & vbCrLf)
            For i = 6 To 1 Step -1
                sb.Append(gStrLshsgYao(i) & vbCrLf)
            Next i
        End If

        '六十年流年干支与大运流年表
        sb.Append(vbCrLf & "六十年流年干支：" & vbCrLf)
        For i = 0 To 59
            ' Sixty years from the birth year are printed, with a line break after every tenth
            ' year.
            sb.Append(Gyear + i & LiuNianGZh(CShort(Gyear + i)) & IIf(i Mod 10 = 9, vbCrLf, "　"))
        Next i
        subDayunLiunian()
        sb.Append(vbCrLf & "大运流年：" & vbCrLf)
        For i = 1 To 9
            ' Row 1 is the period before luck starts, and row i shows dayun(i - 2), so rows 2 to 9
            ' cover luck pillars 0 to 7.
            sb.Append(If(i = 1, "运前　", dayun(Math.Max(i - 2, 0)) & "运　"))
            For j = 1 To 10
                ' Blank cells and cells holding two full-width spaces are skipped.
                If Trim(strarrNian(i, j)) <> "" And strarrNian(i, j) <> "　　" Then sb.Append(Lie(strarrNian(i, j) & gstrarrGanzhi(i, j), 7))
            Next j
            sb.Append(vbCrLf)
        Next i

        '婚姻、楼层、配婚、桃花、文昌、方位、男女孩、卦运
        Long_GetAll()
        sb.Append(vbCrLf & "婚姻运势（依大运）：" & gstrHunYinYunShi & vbCrLf)
        For Each strDuan As String In New String() {gstrLouCeng, gstrPeiHun, gstrTaohua, gstrWenchang, gstrFangWei, gstrNanNvHai, gstrGuaYouNian}
            If strDuan <> "" Then sb.Append(strDuan & vbCrLf)
        Next

        ' The unregistered notice is appended only when RegInfoFlag is false.
        If RegData.RegInfoFlag = False Then sb.Append(unRegister)
        If gstrEndInfo <> "" Then sb.Append(vbCrLf & gstrEndInfo & vbCrLf)
        Return sb.ToString()
    End Function

    '按给定次序把各项排成一行，每项占 intKuan 个全角字宽
    Private Function LieHang(ByVal strXiang() As String, ByVal intShunxu() As Short, ByVal intKuan As Integer) As String
        Dim strHang As String = ""
        ' intShunxu decides both which items appear and in what order. Passing {3, 2, 1, 0} prints
        ' the hour column first.
        For Each i As Short In intShunxu
            strHang &= Lie(strXiang(i), intKuan)
        Next
        ' Trailing full-width padding is removed so the row ends on its last item.
        Return strHang.TrimEnd("　"c)
    End Function

    Private Function Lie(ByVal s As String, ByVal intKuan As Integer) As String
        ' Len counts characters, not display width. An item at or beyond the width still gets one
        ' full-width space so columns don't run together. With width 4, "甲子" gets two spaces added
        ' and a five-character item gets one.
        If Len(s) >= intKuan Then Return s & "　"
        Return s & New String("　"c, intKuan - Len(s))
    End Function

End Class
