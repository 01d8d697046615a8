' Looks up a one-character label for a stem character g and a branch character d. Stems are
' handled in five pairs, and 丙丁 share the same row with 戊己. Each of the twelve labels has one If
' that lists the branch it takes for each pair. Within a pair every branch appears in exactly one
' If, so at most one assignment fires and the order of the Ifs does not change the result.
Option Compare Text
Partial Module Module3
    ''' <summary>
    ''' Neither ByRef argument is modified. If g is not one of the ten listed stems or d is not one
    ''' of the twelve branches, the result is the empty string.
    ''' </summary>
    Public Function tiangan_dw(ByRef g As String, ByRef d As String) As String
        ' This empty default is what comes back when nothing matches.
        Dim s_t As String: s_t = ""
        ' And binds tighter than Or, so each condition reads as a set of (stem pair And branch)
        ' terms joined by Or. For example, g="丙" with d="寅" gives "长".
        If (g = "甲" Or g = "乙") And d = "亥" Or (g = "丙" Or g = "丁") And d = "寅" Or (g = "戊" Or g = "己") And d = "寅" Or (g = "庚" Or g = "辛") And d = "巳" Or (g = "壬" Or g = "癸") And d = "申" Then s_t = "长"
        If (g = "甲" Or g = "乙") And d = "子" Or (g = "丙" Or g = "丁") And d = "卯" Or (g = "戊" Or g = "己") And d = "卯" Or (g = "庚" Or g = "辛") And d = "午" Or (g = "壬" Or g = "癸") And d = "酉" Then s_t = "沐"
        If (g = "甲" Or g = "乙") And d = "丑" Or (g = "丙" Or g = "丁") And d = "辰" Or (g = "戊" Or g = "己") And d = "辰" Or (g = "庚" Or g = "辛") And d = "未" Or (g = "壬" Or g = "癸") And d = "戌" Then s_t = "冠"
        If (g = "甲" Or g = "乙") And d = "寅" Or (g = "丙" Or g = "丁") And d = "巳" Or (g = "戊" Or g = "己") And d = "巳" Or (g = "庚" Or g = "辛") And d = "申" Or (g = "壬" Or g = "癸") And d = "亥" Then s_t = "临"
        If (g = "甲" Or g = "乙") And d = "卯" Or (g = "丙" Or g = "丁") And d = "午" Or (g = "戊" Or g = "己") And d = "午" Or (g = "庚" Or g = "辛") And d = "酉" Or (g = "壬" Or g = "癸") And d = "子" Then s_t = "帝"
        If (g = "甲" Or g = "乙") And d = "辰" Or (g = "丙" Or g = "丁") And d = "未" Or (g = "戊" Or g = "己") And d = "未" Or (g = "庚" Or g = "辛") And d = "戌" Or (g = "壬" Or g = "癸") And d = "丑" Then s_t = "衰"
        If (g = "甲" Or g = "乙") And d = "巳" Or (g = "丙" Or g = "丁") And d = "申" Or (g = "戊" Or g = "己") And d = "申" Or (g = "庚" Or g = "辛") And d = "亥" Or (g = "壬" Or g = "癸") And d = "寅" Then s_t = "病"
        ' Worked case: g="庚" with d="子" matches the 庚辛 term here, giving "死".
        If (g = "甲" Or g = "乙") And d = "午" Or (g = "丙" Or g = "丁") And d = "酉" Or (g = "戊" Or g = "己") And d = "酉" Or (g = "庚" Or g = "辛") And d = "子" Or (g = "壬" Or g = "癸") And d = "卯" Then s_t = "死"
        If (g = "甲" Or g = "乙") And d = "未" Or (g = "丙" Or g = "丁") And d = "戌" Or (g = "戊" Or g = "己") And d = "戌" Or (g = "庚" Or g = "辛") And d = "丑" Or (g = "壬" Or g = "癸") And d = "辰" Then s_t = "墓"
        If (g = "甲" Or g = "乙") And d = "申" Or (g = "丙" Or g = "丁") And d = "亥" Or (g = "戊" Or g = "己") And d = "亥" Or (g = "庚" Or g = "辛") And d = "寅" Or (g = "壬" Or g = "癸") And d = "巳" Then s_t = "绝"
        If (g = "甲" Or g = "乙") And d = "酉" Or (g = "丙" Or g = "丁") And d = "子" Or (g = "戊" Or g = "己") And d = "子" Or (g = "庚" Or g = "辛") And d = "卯" Or (g = "壬" Or g = "癸") And d = "午" Then s_t = "胎"
        If (g = "甲" Or g = "乙") And d = "戌" Or (g = "丙" Or g = "丁") And d = "丑" Or (g = "戊" Or g = "己") And d = "丑" Or (g = "庚" Or g = "辛") And d = "辰" Or (g = "壬" Or g = "癸") And d = "未" Then s_t = "养"
        Return s_t
    End Function


End Module
