' Sets the shared year gintTrueYear by comparing what LiuNianGZh returns for three candidate years
' with BaZi(1) joined to BaZi(2); Option Compare Text makes these comparisons text comparisons
' rather than binary ones.
Option Compare Text

Module Module4
    Public gStrZhongdaGuankou As String
    Public gintTrueYear As Short
    Public gStrXingYun As String           '大运流年
    Public Sub functrueyear()

        '确定真正的大运
        '定位，计算该大运的起始年龄在流年的那一年(通过柱子进行遍历)。
        '先只从当年开始遍历

        '先确定当前时刻所处的大运之干支
        '如果农历年干支等于大运干支，那么最后一交大运的起始年份->遍历至当前时刻
        '否则，下一交大运的起始年份->遍历至当前时刻

        '可能存在乱颠倒的可能：
        '为避免此种情况，对每个数进行遍历，逆向判断。
        '故包含以下几种情况：
        '农历年数-1
        '农历年数
        '农历年数+1
        '然后通过天干地支对比，判定真正的起运时间。
        '农历年数+1=下一年，对下一年的天干地支进行判断

        If LiuNianGZh(Gyear) = BaZi(1) & BaZi(2) Then
            gintTrueYear = Gyear
        End If

        If LiuNianGZh(NYear) = BaZi(1) & BaZi(2) Then
            gintTrueYear = NYear
        End If

        ' Checked last, so a match here overrides earlier matches; with no match gintTrueYear
        ' keeps its prior value.
        If LiuNianGZh(NYear - 1) = BaZi(1) & BaZi(2) Then
            gintTrueYear = NYear - 1
        End If



    End Sub
End Module
