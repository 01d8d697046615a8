' Lookup helpers for stem-branch metaphysics: each function maps stem or branch characters, or
' two-character stem-branch pairs, to an element, a yin/yang label, an element relation or a nayin
' name. The functions share no state and need no call order, and an unrecognised input gives an
' empty string rather than an error. Option Compare Text makes every = comparison below a text
' comparison, not a binary one.
Option Compare Text

Partial Module Module3
    Public Function Sdizhisanhui(ByRef d As String, ByRef dd As String, ByRef ddd As String) As String
        ' And binds tighter than Or in VB, so each clause is one complete ordered triple. All six
        ' orderings of each three-branch group are listed, which makes the result
        ' order-independent: ("午","未","巳") reaches the 火 branch. Any incomplete or mixed triple
        ' falls through to "".
        If d = "寅" And dd = "卯" And ddd = "辰" Or d = "寅" And dd = "辰" And ddd = "卯" Or d = "卯" And dd = "寅" And ddd = "辰" Or d = "卯" And dd = "辰" And ddd = "寅" Or d = "辰" And dd = "卯" And ddd = "寅" Or d = "辰" And dd = "寅" And ddd = "卯" Then
            Return "木"
        ElseIf d = "巳" And dd = "午" And ddd = "未" Or d = "巳" And dd = "未" And ddd = "午" Or d = "午" And dd = "巳" And ddd = "未" Or d = "午" And dd = "未" And ddd = "巳" Or d = "未" And dd = "巳" And ddd = "午" Or d = "未" And dd = "午" And ddd = "巳" Then
            Return "火"
        ElseIf d = "申" And dd = "酉" And ddd = "戌" Or d = "申" And dd = "戌" And ddd = "酉" Or d = "酉" And dd = "申" And ddd = "戌" Or d = "酉" And dd = "戌" And ddd = "申" Or d = "戌" And dd = "酉" And ddd = "申" Or d = "戌" And dd = "申" And ddd = "酉" Then
            Return "金"
        ElseIf d = "亥" And dd = "子" And ddd = "丑" Or d = "亥" And dd = "丑" And ddd = "子" Or d = "子" And dd = "亥" And ddd = "丑" Or d = "子" And dd = "丑" And ddd = "亥" Or d = "丑" And dd = "亥" And ddd = "子" Or d = "丑" And dd = "子" And ddd = "亥" Then
            Return "水"
        Else
            Return ""
        End If
    End Function
    '获取天干五行
    Public Function StrTianganWuXing(ByRef StrTiangan As String) As String
        ' The five If blocks test disjoint pairs, so at most one assigns. Unknown input keeps the
        ' initial "".
        Dim i As String = ""
        If StrTiangan = "甲" Or StrTiangan = "乙" Then
            i = "木"
        End If
        If StrTiangan = "丙" Or StrTiangan = "丁" Then
            i = "火"
        End If
        If StrTiangan = "戊" Or StrTiangan = "己" Then
            i = "土"
        End If
        If StrTiangan = "庚" Or StrTiangan = "辛" Then
            i = "金"
        End If
        If StrTiangan = "壬" Or StrTiangan = "癸" Then
            i = "水"
        End If
        Return i
    End Function
    '获取地支五行
    Public Function StrDizhiWuXing(ByRef StrDizhi As String) As String
        If StrDizhi = "寅" Or StrDizhi = "卯" Then
            Return "木"
        ElseIf StrDizhi = "巳" Or StrDizhi = "午" Then
            Return "火"
        ElseIf StrDizhi = "丑" Or StrDizhi = "辰" Or StrDizhi = "未" Or StrDizhi = "戌" Then
            Return "土"
        ElseIf StrDizhi = "申" Or StrDizhi = "酉" Then
            Return "金"
        ElseIf StrDizhi = "亥" Or StrDizhi = "子" Then
            Return "水"
        Else
            Return ""
        End If
    End Function
    '获取五行关系
    Public Function StrWuXingGuanxi(ByRef WuXing1 As String, ByRef WuXing2 As String) As String
        ' Equality is tested first, so two empty strings (for example from failed element lookups)
        ' also return 比和.
        If WuXing1 = WuXing2 Then
            Return "比和"
        ElseIf WuXing1 = "金" And WuXing2 = "水" Or WuXing1 = "水" And WuXing2 = "木" Or WuXing1 = "木" And WuXing2 = "火" Or WuXing1 = "火" And WuXing2 = "土" Or WuXing1 = "土" And WuXing2 = "金" Then
            Return "相生"
        ElseIf WuXing1 = "金" And WuXing2 = "木" Or WuXing1 = "水" And WuXing2 = "火" Or WuXing1 = "木" And WuXing2 = "土" Or WuXing1 = "火" And WuXing2 = "金" Or WuXing1 = "土" And WuXing2 = "水" Then
            Return "相克"
        Else
            Return ""
        End If
    End Function

    Public Function Tiangan_yinyang(ByRef gan As String) As String
        Dim i As String = ""
        ' Stems alternate yang/yin in their usual order, so the odd positions are yang and the
        ' even positions are yin.
        If gan = "甲" Or gan = "丙" Or gan = "戊" Or gan = "庚" Or gan = "壬" Then
            i = "阳"
        End If
        If gan = "乙" Or gan = "丁" Or gan = "己" Or gan = "辛" Or gan = "癸" Then
            i = "阴"
        End If
        Return i
    End Function
    Public Function Dizhi_yinyang(ByRef zhi As String) As String
        Dim i As String = ""
        ' Branches alternate the same way, starting from yang 子. The two lists together cover
        ' twelve characters; anything else returns "".
        If zhi = "子" Or zhi = "寅" Or zhi = "辰" Or zhi = "午" Or zhi = "申" Or zhi = "戌" Then
            i = "阳"
        End If
        If zhi = "丑" Or zhi = "卯" Or zhi = "巳" Or zhi = "未" Or zhi = "酉" Or zhi = "亥" Then
            i = "阴"
        End If
        Return i
    End Function
    '纳音

    Public Function nayin(ByRef huajiazi As String) As String
        ' The input must be exactly the stem character followed by the branch character. A
        ' reversed or padded string matches nothing and returns "".
        Dim i As String = ""
        ' Each of the thirty If blocks pairs two consecutive cycle entries, covering all sixty
        ' combinations. No entry appears in two blocks, so at most one assignment happens and the
        ' order of the blocks does not matter.
        If huajiazi = "甲子" Or huajiazi = "乙丑" Then
            i = "海中金"
        End If
        If huajiazi = "丙寅" Or huajiazi = "丁卯" Then
            i = "炉中火"
        End If
        If huajiazi = "戊辰" Or huajiazi = "己巳" Then
            i = "大林木"
        End If
        If huajiazi = "庚午" Or huajiazi = "辛未" Then
            i = "路旁土"
        End If
        If huajiazi = "壬申" Or huajiazi = "癸酉" Then
            i = "剑锋金"
        End If
        If huajiazi = "甲戌" Or huajiazi = "乙亥" Then
            i = "山头火"
        End If
        If huajiazi = "丙子" Or huajiazi = "丁丑" Then
            i = "涧下水"
        End If
        If huajiazi = "戊寅" Or huajiazi = "己卯" Then
            i = "城头土"
        End If
        If huajiazi = "庚辰" Or huajiazi = "辛巳" Then
            i = "白蜡金"
        End If
        If huajiazi = "壬午" Or huajiazi = "癸未" Then
            i = "杨柳木"
        End If
        If huajiazi = "甲申" Or huajiazi = "乙酉" Then
            i = "泉中水"
        End If
        If huajiazi = "丙戌" Or huajiazi = "丁亥" Then
            i = "屋上土"
        End If
        If huajiazi = "戊子" Or huajiazi = "己丑" Then
            i = "霹雳火"
        End If
        If huajiazi = "庚寅" Or huajiazi = "辛卯" Then
            i = "松柏木"
        End If
        If huajiazi = "壬辰" Or huajiazi = "癸巳" Then
            i = "长流水"
        End If
        If huajiazi = "甲午" Or huajiazi = "乙未" Then
            i = "沙中金"
        End If
        If huajiazi = "丙申" Or huajiazi = "丁酉" Then
            i = "山下火"
        End If
        If huajiazi = "戊戌" Or huajiazi = "己亥" Then
            i = "平地木"
        End If
        If huajiazi = "庚子" Or huajiazi = "辛丑" Then
            i = "壁上土"
        End If
        If huajiazi = "壬寅" Or huajiazi = "癸卯" Then
            i = "金箔金"
        End If
        If huajiazi = "甲辰" Or huajiazi = "乙巳" Then
            i = "佛灯火"
        End If
        If huajiazi = "丙午" Or huajiazi = "丁未" Then
            i = "天河水"
        End If
        If huajiazi = "戊申" Or huajiazi = "己酉" Then
            i = "大驿土"
        End If
        If huajiazi = "庚戌" Or huajiazi = "辛亥" Then
            i = "钗钏金"
        End If
        If huajiazi = "壬子" Or huajiazi = "癸丑" Then
            i = "桑柘木"
        End If
        If huajiazi = "甲寅" Or huajiazi = "乙卯" Then
            i = "大溪水"
        End If
        If huajiazi = "丙辰" Or huajiazi = "丁巳" Then
            i = "沙中土"
        End If
        If huajiazi = "戊午" Or huajiazi = "己未" Then
            i = "天上火"
        End If
        If huajiazi = "庚申" Or huajiazi = "辛酉" Then
            i = "石榴木"
        End If
        If huajiazi = "壬戌" Or huajiazi = "癸亥" Then
            i = "大海水"
        End If
        Return i
    End Function
    '纳音五行
    Public Function NayinWuxing(ByRef huajiazi As String) As String
        ' Gives the element of the same pairs used by nayin. For example, 甲子 yields 金 here and 海中金
        ' there. Five groups of twelve cover all sixty pairs.
        Dim i As String = ""
        ' The trailing underscore continues the condition on the next line. The twelve entries
        ' come from six nayin pairs, not from one stem or branch set.
        If huajiazi = "甲子" Or huajiazi = "乙丑" Or huajiazi = "壬申" Or huajiazi = "癸酉" Or huajiazi = "庚辰" Or huajiazi = "辛巳" _
            Or huajiazi = "甲午" Or huajiazi = "乙未" Or huajiazi = "壬寅" Or huajiazi = "癸卯" Or huajiazi = "庚戌" Or huajiazi = "辛亥" Then

            i = "金"
        End If
        If huajiazi = "戊辰" Or huajiazi = "己巳" Or huajiazi = "壬子" Or huajiazi = "癸丑" Or huajiazi = "壬午" Or huajiazi = "癸未" _
           Or huajiazi = "庚寅" Or huajiazi = "辛卯" Or huajiazi = "庚申" Or huajiazi = "辛酉" Or huajiazi = "戊戌" Or huajiazi = "己亥" Then

            i = "木"
        End If
        If huajiazi = "丙子" Or huajiazi = "丁丑" Or huajiazi = "甲申" Or huajiazi = "乙酉" Or huajiazi = "壬辰" Or huajiazi = "癸巳" _
           Or huajiazi = "丙午" Or huajiazi = "丁未" Or huajiazi = "甲寅" Or huajiazi = "乙卯" Or huajiazi = "壬戌" Or huajiazi = "癸亥" Then

            i = "水"
        End If
        If huajiazi = "甲戌" Or huajiazi = "乙亥" Or huajiazi = "丙寅" Or huajiazi = "丁卯" Or huajiazi = "戊午" Or huajiazi = "己未" _
           Or huajiazi = "戊子" Or huajiazi = "己丑" Or huajiazi = "丙申" Or huajiazi = "丁酉" Or huajiazi = "甲辰" Or huajiazi = "乙巳" Then

            i = "火"
        End If
        If huajiazi = "丙戌" Or huajiazi = "丁亥" Or huajiazi = "庚子" Or huajiazi = "辛丑" Or huajiazi = "戊申" Or huajiazi = "己酉" _
           Or huajiazi = "戊寅" Or huajiazi = "己卯" Or huajiazi = "丙辰" Or huajiazi = "丁巳" Or huajiazi = "庚午" Or huajiazi = "辛未" Then

            i = "土"
        End If
        ' If the input matches none of the five groups, i is never reassigned and the initial ""
        ' is returned.
        Return i
    End Function

End Module
