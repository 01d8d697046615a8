' Answers yes-or-no questions about how two heavenly stems or two earthly branches relate, mostly
' by checking the pair against a fixed list of character pairs, and names the element a combining
' stem pair yields. No function reassigns its arguments, even though they are passed ByRef. Input
' outside a list, including an empty string, gives False or an empty result. The public arrays and
' strings are module-wide state that these functions do not read or write. Option Compare Text
' makes every = comparison here a text comparison.
Option Compare Text

Partial Module Module3

    ''' <summary>
    ''' Bounds are upper indices, so LiuqinG holds three entries and each 2-D array below holds 4 by
    ''' 3 entries.
    ''' </summary>
    Public LiuqinG(2) As String
    Public LiuqinZ(3, 2) As String
    Public ZhCG(3, 2) As String

    ''' <summary>
    ''' Eight entries each, indices 0 through 7, matching the first dimension of the two 2-D arrays
    ''' that follow.
    ''' </summary>
    Public LiuqinDayunG(7) As String
    Public LiuqinDayunZ(7) As String

    Public gstrDaYunZhCG(7, 2) As String
    Public gLiuqinstrDaYunZhCG(7, 2) As String

    Public StrXiaoYun As String
    Public StrLiunianLiuyue As String
    Public StrChonghe As String

    '天干关系

    Public Function Btianganhe(ByRef gan1 As String, ByRef gan2 As String) As Boolean
        ' Symmetric: true for the five stem pairs five apart in the order 甲乙丙丁戊己庚辛壬癸, e.g. 甲 at 0
        ' and 己 at 5; a stem with itself is False.
        If (gan1 = "甲" And gan2 = "己") Or (gan1 = "己" And gan2 = "甲") Or (gan1 = "乙" And gan2 = "庚") Or (gan1 = "庚" And gan2 = "乙") Or (gan1 = "丙" And gan2 = "辛") Or (gan1 = "辛" And gan2 = "丙") Or (gan1 = "丁" And gan2 = "壬") Or (gan1 = "壬" And gan2 = "丁") Or (gan1 = "戊" And gan2 = "癸") Or (gan1 = "癸" And gan2 = "戊") Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Btiangansheng(ByRef gan1 As String, ByRef gan2 As String) As Boolean
        ' Directional: true only when gan1's two-stem group comes just before gan2's in the cycle
        ' 甲乙, 丙丁, 戊己, 庚辛, 壬癸, wrapping back to 甲乙, so (甲, 丙) is True but (丙, 甲) is False.
        If ((gan1 = "甲" Or gan1 = "乙") And (gan2 = "丙" Or gan2 = "丁")) Or ((gan1 = "丙" Or gan1 = "丁") And (gan2 = "戊" Or gan2 = "己")) Or ((gan1 = "戊" Or gan1 = "己") And (gan2 = "庚" Or gan2 = "辛")) Or ((gan1 = "庚" Or gan1 = "辛") And (gan2 = "壬" Or gan2 = "癸")) Or ((gan1 = "壬" Or gan1 = "癸") And (gan2 = "甲" Or gan2 = "乙")) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Btianganke(ByRef gan1 As String, ByRef gan2 As String) As Boolean
        ' Directional like Btiangansheng, but gan2's group is two steps ahead of gan1's, wrapping,
        ' e.g. (庚, 甲) goes from the fourth group to the first.
        If ((gan1 = "甲" Or gan1 = "乙") And (gan2 = "戊" Or gan2 = "己")) Or ((gan1 = "丙" Or gan1 = "丁") And (gan2 = "庚" Or gan2 = "辛")) Or ((gan1 = "戊" Or gan1 = "己") And (gan2 = "壬" Or gan2 = "癸")) Or ((gan1 = "庚" Or gan1 = "辛") And (gan2 = "甲" Or gan2 = "乙")) Or ((gan1 = "壬" Or gan1 = "癸") And (gan2 = "丙" Or gan2 = "丁")) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Btianganbihe(ByRef gan1 As String, ByRef gan2 As String) As Boolean
        ' True only for the two different stems of one group; identical stems such as (甲, 甲)
        ' return False.
        If (gan1 = "甲" And gan2 = "乙") Or (gan1 = "乙" And gan2 = "甲") Or (gan1 = "丙" And gan2 = "丁") Or (gan1 = "丁" And gan2 = "丙") Or (gan1 = "戊" And gan2 = "己") Or (gan1 = "己" And gan2 = "戊") Or (gan1 = "庚" And gan2 = "辛") Or (gan1 = "辛" And gan2 = "庚") Or (gan1 = "壬" And gan2 = "癸") Or (gan1 = "癸" And gan2 = "壬") Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function stianganhe(ByRef gan1 As String, ByRef gan2 As String) As String
        ' Starts empty so a non-combining pair returns an empty string; the five pairs match those
        ' in Btianganhe, e.g. (壬, 丁) yields 木.
        Dim strTemp As String = ""
        If (gan1 = "甲" And gan2 = "己") Or (gan1 = "己" And gan2 = "甲") Then strTemp = "土"
        If (gan1 = "乙" And gan2 = "庚") Or (gan1 = "庚" And gan2 = "乙") Then strTemp = "金"
        If (gan1 = "丙" And gan2 = "辛") Or (gan1 = "辛" And gan2 = "丙") Then strTemp = "水"
        If (gan1 = "丁" And gan2 = "壬") Or (gan1 = "壬" And gan2 = "丁") Then strTemp = "木"
        If (gan1 = "戊" And gan2 = "癸") Or (gan1 = "癸" And gan2 = "戊") Then strTemp = "火"
        Return strTemp
    End Function

    '地支关系

    Public Function Bdizhichong(ByRef zhi1 As String, ByRef zhi2 As String) As Boolean
        ' Symmetric: pairs six apart in the order 子丑寅卯辰巳午未申酉戌亥, e.g. 寅 at 2 and 申 at 8.
        If (zhi1 = "子" And zhi2 = "午") Or (zhi1 = "午" And zhi2 = "子") Or (zhi1 = "丑" And zhi2 = "未") Or (zhi1 = "未" And zhi2 = "丑") Or (zhi1 = "寅" And zhi2 = "申") Or (zhi1 = "申" And zhi2 = "寅") Or (zhi1 = "卯" And zhi2 = "酉") Or (zhi1 = "酉" And zhi2 = "卯") Or (zhi1 = "辰" And zhi2 = "戌") Or (zhi1 = "戌" And zhi2 = "辰") Or (zhi1 = "巳" And zhi2 = "亥") Or (zhi1 = "亥" And zhi2 = "巳") Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Bdizhixing(ByRef zhi1 As String, ByRef zhi2 As String) As Boolean
        ' Three kinds of pair are accepted: 子 with 卯, any two distinct members of 丑未戌 or of 寅巳申,
        ' and 辰, 午, 酉 or 亥 with itself; (子, 子) is False.
        If (zhi1 = "子" And zhi2 = "卯") Or (zhi1 = "卯" And zhi2 = "子") Or (zhi1 = "丑" And zhi2 = "未") Or (zhi1 = "未" And zhi2 = "丑") Or (zhi1 = "丑" And zhi2 = "戌") Or (zhi1 = "戌" And zhi2 = "丑") Or (zhi1 = "未" And zhi2 = "戌") Or (zhi1 = "戌" And zhi2 = "未") Or (zhi1 = "巳" And zhi2 = "申") Or (zhi1 = "申" And zhi2 = "巳") Or (zhi1 = "巳" And zhi2 = "寅") Or (zhi1 = "寅" And zhi2 = "巳") Or (zhi1 = "申" And zhi2 = "寅") Or (zhi1 = "寅" And zhi2 = "申") Or (zhi1 = "辰" And zhi2 = "辰") Or (zhi1 = "午" And zhi2 = "午") Or (zhi1 = "酉" And zhi2 = "酉") Or (zhi1 = "亥" And zhi2 = "亥") Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Bdizhihai(ByRef zhi1 As String, ByRef zhi2 As String) As Boolean
        If (zhi1 = "子" And zhi2 = "未") Or (zhi1 = "未" And zhi2 = "子") Or (zhi1 = "丑" And zhi2 = "午") Or (zhi1 = "午" And zhi2 = "丑") Or (zhi1 = "寅" And zhi2 = "巳") Or (zhi1 = "巳" And zhi2 = "寅") Or (zhi1 = "卯" And zhi2 = "辰") Or (zhi1 = "辰" And zhi2 = "卯") Or (zhi1 = "戌" And zhi2 = "酉") Or (zhi1 = "酉" And zhi2 = "戌") Or (zhi1 = "申" And zhi2 = "亥") Or (zhi1 = "亥" And zhi2 = "申") Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Bdizhisheng(ByRef zhi1 As String, ByRef zhi2 As String) As Boolean
        ' Directional over the groups 子亥, 寅卯, 午巳, 丑未辰戌, 申酉 in that cyclic order: true when zhi2's
        ' group is the next one after zhi1's, e.g. (申, 亥) is True and (亥, 申) is False.
        If ((zhi1 = "子" Or zhi1 = "亥") And (zhi2 = "寅" Or zhi2 = "卯")) Or ((zhi1 = "寅" Or zhi1 = "卯") And (zhi2 = "午" Or zhi2 = "巳")) Or ((zhi1 = "午" Or zhi1 = "巳") And (zhi2 = "丑" Or zhi2 = "未" Or zhi2 = "辰" Or zhi2 = "戌")) Or ((zhi1 = "丑" Or zhi1 = "未" Or zhi1 = "辰" Or zhi1 = "戌") And (zhi2 = "酉" Or zhi2 = "申")) Or ((zhi1 = "申" Or zhi1 = "酉") And (zhi2 = "子" Or zhi2 = "亥")) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Bdizhike(ByRef zhi1 As String, ByRef zhi2 As String) As Boolean
        ' Same groups as Bdizhisheng, with zhi2's group two steps ahead and wrapping, e.g. (申, 卯).
        If ((zhi1 = "子" Or zhi1 = "亥") And (zhi2 = "午" Or zhi2 = "巳")) Or ((zhi1 = "寅" Or zhi1 = "卯") And (zhi2 = "丑" Or zhi2 = "未" Or zhi2 = "辰" Or zhi2 = "戌")) Or ((zhi1 = "午" Or zhi1 = "巳") And (zhi2 = "酉" Or zhi2 = "申")) Or ((zhi1 = "丑" Or zhi1 = "未" Or zhi1 = "辰" Or zhi1 = "戌") And (zhi2 = "子" Or zhi2 = "亥")) Or ((zhi1 = "申" Or zhi1 = "酉") And (zhi2 = "寅" Or zhi2 = "卯")) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Bdizhibihe(ByRef zhi1 As String, ByRef zhi2 As String) As Boolean
        ' There is no pair list here; the result depends entirely on StrDizhiWuXing returning
        ' equal strings for both branches.
        If StrDizhiWuXing(zhi1) = StrDizhiWuXing(zhi2) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Bdizhihe(ByRef zhi1 As String, ByRef zhi2 As String) As Boolean
        ' Symmetric list of six pairs; a branch paired with itself is False.
        If (zhi1 = "子" And zhi2 = "丑") Or (zhi1 = "丑" And zhi2 = "子") Or (zhi1 = "午" And zhi2 = "未") Or (zhi1 = "未" And zhi2 = "午") Or (zhi1 = "寅" And zhi2 = "亥") Or (zhi1 = "亥" And zhi2 = "寅") Or (zhi1 = "卯" And zhi2 = "戌") Or (zhi1 = "戌" And zhi2 = "卯") Or (zhi1 = "辰" And zhi2 = "酉") Or (zhi1 = "酉" And zhi2 = "辰") Or (zhi1 = "巳" And zhi2 = "申") Or (zhi1 = "申" And zhi2 = "巳") Then
            Return True
        Else
            Return False
        End If
    End Function

End Module
