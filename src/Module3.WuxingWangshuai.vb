' Looks up fixed Chinese five-element relationships from single-character inputs: whether an
' element is strong in an earthly branch, a branch's season and zodiac animal, whether a heavenly
' stem is stored in a branch, and the controlling, generating and same-element relations between
' two elements. Every function is a pure lookup on its arguments and keeps no shared state, so
' they can be called in any order. The ByRef parameters are only read, never assigned. Option
' Compare Text makes every = comparison here a text comparison rather than a binary one.
Option Compare Text
Partial Module Module3

    '五行生旺死衰计算
    Public Function wuxingwshInt(ByRef wh As String, ByRef dzh As String) As Boolean
        ' Each element is tested against the branches where it counts as strong; for example, wh
        ' "金" with dzh "戌" returns True, and with "子" returns False.
        If wh = "木" And (dzh = "亥" Or dzh = "子" Or dzh = "丑" Or dzh = "寅" Or dzh = "卯" Or dzh = "辰") Then
            Return True
        ElseIf wh = "木" And (dzh = "巳" Or dzh = "午" Or dzh = "未" Or dzh = "申" Or dzh = "酉" Or dzh = "戌") Then
            Return False
        ElseIf wh = "火" And (dzh = "寅" Or dzh = "卯" Or dzh = "辰" Or dzh = "巳" Or dzh = "午" Or dzh = "未") Then
            Return True
        ElseIf wh = "火" And (dzh = "申" Or dzh = "酉" Or dzh = "戌" Or dzh = "亥" Or dzh = "子" Or dzh = "丑") Then
            Return False
        ElseIf wh = "土" And (dzh = "戌" Or dzh = "丑" Or dzh = "巳" Or dzh = "午" Or dzh = "未" Or dzh = "辰") Then
            Return True
        ElseIf wh = "土" And (dzh = "申" Or dzh = "寅" Or dzh = "酉" Or dzh = "亥" Or dzh = "子" Or dzh = "卯") Then
            Return False
        ElseIf wh = "金" And (dzh = "未" Or dzh = "申" Or dzh = "酉" Or dzh = "戌") Then
            Return True
        ElseIf wh = "金" And (dzh = "亥" Or dzh = "子" Or dzh = "丑" Or dzh = "寅" Or dzh = "卯" Or dzh = "辰" Or dzh = "巳" Or dzh = "午") Then
            Return False
        ElseIf wh = "水" And (dzh = "申" Or dzh = "酉" Or dzh = "丑" Or dzh = "亥" Or dzh = "子") Then
            Return True
        ElseIf wh = "水" And (dzh = "戌" Or dzh = "寅" Or dzh = "卯" Or dzh = "辰" Or dzh = "巳" Or dzh = "午" Or dzh = "未") Then
            Return False
        End If
        ' Any element or branch outside these lists, including text that is not a single element
        ' or branch, falls through to False.
        Return False
    End Function

    Public Function dizhi_siji(ByRef d As String) As String '四季
        Dim a As String = ""
        ' Branches are grouped three to a season, so 辰 gives 春 and 丑 gives 冬; any other input
        ' leaves the empty string.
        If d = "寅" Or d = "卯" Or d = "辰" Then
            a = "春"
        End If
        If d = "巳" Or d = "午" Or d = "未" Then
            a = "夏"
        End If
        If d = "申" Or d = "酉" Or d = "戌" Then
            a = "秋"
        End If
        If d = "子" Or d = "丑" Or d = "亥" Then
            a = "冬"
        End If
        Return a
    End Function

    Public Function dizhi_shengxiao(ByRef d As String) As String '生肖
        Dim a As String = ""
        ' At most one test can match, so the order of these lines does not matter; an unknown
        ' branch returns the empty string.
        If d = "子" Then a = "鼠"
        If d = "丑" Then a = "牛"
        If d = "寅" Then a = "虎"
        If d = "卯" Then a = "兔"
        If d = "辰" Then a = "龙"
        If d = "巳" Then a = "蛇"
        If d = "午" Then a = "马"
        If d = "未" Then a = "羊"
        If d = "申" Then a = "猴"
        If d = "酉" Then a = "鸡"
        If d = "戌" Then a = "狗"
        If d = "亥" Then a = "猪"
        Return a
    End Function '生肖

    '地支五行关系
    Public Function dzh_wh_wsh(ByRef zh As String, ByRef wh As String) As Boolean
        ' The branch comes first and the element second, the reverse of wuxingwshInt. The True
        ' sets match that function except for earth, which lacks 巳 and 午 here, so the two
        ' functions disagree for earth in those two branches.
        If (zh = "亥" Or zh = "子" Or zh = "卯" Or zh = "寅" Or zh = "丑" Or zh = "辰") And wh = "木" Then
            Return True
        ElseIf (zh = "寅" Or zh = "卯" Or zh = "辰" Or zh = "巳" Or zh = "午" Or zh = "未") And wh = "火" Then
            Return True
        ElseIf (zh = "未" Or zh = "申" Or zh = "酉" Or zh = "戌") And wh = "金" Then
            Return True
        ElseIf (zh = "申" Or zh = "酉" Or zh = "丑" Or zh = "亥" Or zh = "子") And wh = "水" Then
            Return True
        ElseIf (zh = "丑" Or zh = "辰" Or zh = "戌" Or zh = "未") And wh = "土" Then
            Return True
        Else
            Return False
        End If
    End Function

    '天干四库
    Public Function tiangan_muku(ByRef g As String, ByRef d As String) As Boolean
        ' Each pair of same-element stems maps to one branch: 甲乙 to 未, 丙丁 to 戌, 庚辛 to 丑, 壬癸 to 辰.
        ' 戊 and 己 have no entry and always give False.
        If ((g = "甲" Or g = "乙") And d = "未") Or ((g = "丙" Or g = "丁") And d = "戌") Or ((g = "壬" Or g = "癸") And d = "辰") Or ((g = "庚" Or g = "辛") And d = "丑") Then
            Return True
        Else
            Return False
        End If
    End Function

    '五行相克
    Public Function bWuXingKe(ByRef WuXing1 As String, ByRef WuXing2 As String) As Boolean
        ' The test is directional: WuXing1 must overcome WuXing2 along the cycle fire, metal,
        ' wood, earth, water, fire, so ("火","金") is True but ("金","火") is False.
        If WuXing1 = "火" And WuXing2 = "金" Then
            Return True
        ElseIf WuXing1 = "金" And WuXing2 = "木" Then
            Return True
        ElseIf WuXing1 = "木" And WuXing2 = "土" Then
            Return True
        ElseIf WuXing1 = "土" And WuXing2 = "水" Then
            Return True
        ElseIf WuXing1 = "水" And WuXing2 = "火" Then
            Return True
        Else
            Return False
        End If
    End Function

    '五行相生
    Public Function bWuXingSheng(ByRef WuXing1 As String, ByRef WuXing2 As String) As Boolean
        ' This is also directional: WuXing1 must generate WuXing2 along wood, fire, earth, metal,
        ' water, wood, so ("木","火") is True and ("火","木") is False.
        If WuXing1 = "火" And WuXing2 = "土" Then
            Return True
        ElseIf WuXing1 = "金" And WuXing2 = "水" Then
            Return True
        ElseIf WuXing1 = "木" And WuXing2 = "火" Then
            Return True
        ElseIf WuXing1 = "土" And WuXing2 = "金" Then
            Return True
        ElseIf WuXing1 = "水" And WuXing2 = "木" Then
            Return True
        Else
            Return False
        End If
    End Function

    '五行相同
    Public Function bWuXingBihe(ByRef WuXing1 As String, ByRef WuXing2 As String) As Boolean
        ' Compares the two strings directly with no check that they name an element, so any two
        ' equal strings give True.
        If WuXing1 = WuXing2 Then
            Return True
        Else
            Return False
        End If
    End Function

End Module
