' Maps pairs of Chinese characters to stage labels by chained literal comparisons. tiangan_diwang
' takes a heavenly stem g and an earthly branch d and returns one of twelve single-character stage
' labels. wuxingwshStr takes an element character and a branch and returns one of four stage
' words. The two functions share no state and neither calls the other, so call order does not
' matter. Option Compare Text makes every = comparison in this module a text comparison rather
' than a binary one.
Option Compare Text

Partial Module Module3
    ''' <summary>
    ''' The twelve If blocks are separate Ifs, not ElseIf, so a later match would overwrite an
    ''' earlier one. For 甲 the twelve branches fall into twelve different blocks, so one pair
    ''' selects one label. Neither ByRef argument is ever assigned.
    ''' </summary>
    Public Function tiangan_diwang(ByRef g As String, ByRef d As String) As String
        Dim zd As String = ""
        ' And binds tighter than Or, so each condition is a list of stem-and-branch pairs. And and
        ' Or do not short-circuit, so every comparison runs. Example: g=乙, d=午 matches the second
        ' pair and zd becomes 长, while 甲 reaches 长 only at 亥.
        If g = "甲" And d = "亥" Or g = "乙" And d = "午" Or g = "丙" And d = "寅" Or g = "丁" And d = "酉" Or g = "戊" And d = "寅" Or g = "己" And d = "酉" Or g = "庚" And d = "巳" Or g = "辛" And d = "子" Or g = "壬" And d = "申" Or g = "癸" And d = "卯" Then
            zd = "长"
        End If
        If g = "甲" And d = "子" Or g = "乙" And d = "巳" Or g = "丙" And d = "卯" Or g = "丁" And d = "申" Or g = "戊" And d = "卯" Or g = "己" And d = "申" Or g = "庚" And d = "午" Or g = "辛" And d = "亥" Or g = "壬" And d = "酉" Or g = "癸" And d = "寅" Then
            zd = "沐"
        End If
        If g = "甲" And d = "丑" Or g = "乙" And d = "辰" Or g = "丙" And d = "辰" Or g = "丁" And d = "未" Or g = "戊" And d = "辰" Or g = "己" And d = "未" Or g = "庚" And d = "未" Or g = "辛" And d = "戌" Or g = "壬" And d = "戌" Or g = "癸" And d = "丑" Then
            zd = "冠"
        End If
        If g = "甲" And d = "寅" Or g = "乙" And d = "卯" Or g = "丙" And d = "巳" Or g = "丁" And d = "午" Or g = "戊" And d = "巳" Or g = "己" And d = "午" Or g = "庚" And d = "申" Or g = "辛" And d = "酉" Or g = "壬" And d = "亥" Or g = "癸" And d = "子" Then
            zd = "临"
        End If
        If g = "甲" And d = "卯" Or g = "乙" And d = "寅" Or g = "丙" And d = "午" Or g = "丁" And d = "巳" Or g = "戊" And d = "午" Or g = "己" And d = "巳" Or g = "庚" And d = "酉" Or g = "辛" And d = "申" Or g = "壬" And d = "子" Or g = "癸" And d = "亥" Then
            zd = "帝"
        End If
        If g = "甲" And d = "辰" Or g = "乙" And d = "丑" Or g = "丙" And d = "未" Or g = "丁" And d = "辰" Or g = "戊" And d = "未" Or g = "己" And d = "辰" Or g = "庚" And d = "戌" Or g = "辛" And d = "未" Or g = "壬" And d = "丑" Or g = "癸" And d = "戌" Then
            zd = "衰"
        End If
        If g = "甲" And d = "巳" Or g = "乙" And d = "子" Or g = "丙" And d = "申" Or g = "丁" And d = "卯" Or g = "戊" And d = "申" Or g = "己" And d = "卯" Or g = "庚" And d = "亥" Or g = "辛" And d = "午" Or g = "壬" And d = "寅" Or g = "癸" And d = "酉" Then
            zd = "病"
        End If
        If g = "甲" And d = "午" Or g = "乙" And d = "亥" Or g = "丙" And d = "酉" Or g = "丁" And d = "寅" Or g = "戊" And d = "酉" Or g = "己" And d = "寅" Or g = "庚" And d = "子" Or g = "辛" And d = "巳" Or g = "壬" And d = "卯" Or g = "癸" And d = "申" Then
            zd = "死"
        End If
        If g = "甲" And d = "未" Or g = "乙" And d = "戌" Or g = "丙" And d = "戌" Or g = "丁" And d = "丑" Or g = "戊" And d = "戌" Or g = "己" And d = "丑" Or g = "庚" And d = "丑" Or g = "辛" And d = "辰" Or g = "壬" And d = "辰" Or g = "癸" And d = "未" Then
            zd = "墓"
        End If
        If g = "甲" And d = "申" Or g = "乙" And d = "酉" Or g = "丙" And d = "亥" Or g = "丁" And d = "子" Or g = "戊" And d = "亥" Or g = "己" And d = "子" Or g = "庚" And d = "寅" Or g = "辛" And d = "卯" Or g = "壬" And d = "巳" Or g = "癸" And d = "午" Then
            zd = "绝"
        End If
        If g = "甲" And d = "酉" Or g = "乙" And d = "申" Or g = "丙" And d = "子" Or g = "丁" And d = "亥" Or g = "戊" And d = "子" Or g = "己" And d = "亥" Or g = "庚" And d = "卯" Or g = "辛" And d = "寅" Or g = "壬" And d = "午" Or g = "癸" And d = "巳" Then
            zd = "胎"
        End If
        If g = "甲" And d = "戌" Or g = "乙" And d = "未" Or g = "丙" And d = "丑" Or g = "丁" And d = "戌" Or g = "戊" And d = "丑" Or g = "己" And d = "戌" Or g = "庚" And d = "辰" Or g = "辛" And d = "丑" Or g = "壬" And d = "未" Or g = "癸" And d = "辰" Then
            zd = "养"

        End If
        ' A stem or branch outside the tables, including an empty string, matches no block, so the
        ' result stays an empty string.
        Return zd
    End Function

    ''' <summary>
    ''' Uses the same pattern as tiangan_diwang, with wh as the element character and dzh as the
    ''' branch.
    ''' </summary>
    Public Function wuxingwshStr(ByRef wh As String, ByRef dzh As String) As String
        Dim wxws As String = ""

        If wh = "金" And dzh = "巳" Or wh = "火" And dzh = "寅" Or wh = "木" And dzh = "亥" Or wh = "水" And dzh = "申" Then
            wxws = "长生"

        End If
        ' 土 appears only in this block, taking 旺 at any of 辰, 戌, 丑 or 未. The parentheses keep
        ' those four Ors inside the 土 test. Every other 土 pair returns an empty string.
        If wh = "金" And dzh = "酉" Or wh = "火" And dzh = "午" Or wh = "木" And dzh = "卯" Or wh = "水" And dzh = "子" Or wh = "土" And (dzh = "辰" Or dzh = "戌" Or dzh = "丑" Or dzh = "未") Then
            wxws = "旺"

        End If
        If wh = "金" And dzh = "子" Or wh = "火" And dzh = "酉" Or wh = "木" And dzh = "午" Or wh = "水" And dzh = "卯" Then
            wxws = "死"

        End If
        If wh = "金" And dzh = "丑" Or wh = "火" And dzh = "戌" Or wh = "木" And dzh = "未" Or wh = "水" And dzh = "辰" Then
            wxws = "墓"

        End If

        ' Only four stages are covered, so for example 金 with 午 matches nothing and returns an
        ' empty string.
        Return wxws
    End Function

End Module
