' Maps a heavenly stem and an earthly branch, each passed as one Chinese character, to one of
' twelve stage labels through a fixed table written as twelve If blocks. Option Compare Text makes
' every = comparison in this module a text comparison rather than a binary one.
Option Compare Text

Partial Module Module3


    ''' <summary>
    ''' Both arguments are only read, so ByRef changes nothing for the caller. Yang stems step
    ''' forward through the branches and yin stems step backward: 甲 gives 长 at 亥, 沐 at 子 and 冠 at 丑,
    ''' while 乙 gives 长 at 午, 沐 at 巳 and 冠 at 辰. 丙 and 戊 share every row, as do 丁 and 己.
    ''' </summary>
    Function stiangan_diwang(ByRef g As String, ByRef d As String) As String
        ' Stays empty when the stem or branch is not one the table lists.
        Dim ret2 As String = ""

        ' And binds tighter than Or, so each condition reads as a list of stem and branch pairs.
        ' Neither operator short-circuits, so every comparison runs.
        If g = "甲" And d = "亥" Or g = "丙" And d = "寅" Or g = "戊" And d = "寅" Or g = "庚" And d = "巳" Or g = "壬" And d = "申" Or g = "乙" And d = "午" Or g = "丁" And d = "酉" Or g = "己" And d = "酉" Or g = "辛" And d = "子" Or g = "癸" And d = "卯" Then
            ret2 = "长"
        End If
        If g = "甲" And d = "子" Or g = "丙" And d = "卯" Or g = "戊" And d = "卯" Or g = "庚" And d = "午" Or g = "壬" And d = "酉" Or g = "乙" And d = "巳" Or g = "丁" And d = "申" Or g = "己" And d = "申" Or g = "辛" And d = "亥" Or g = "癸" And d = "寅" Then
            ret2 = "沐"
        End If
        If g = "甲" And d = "丑" Or g = "丙" And d = "辰" Or g = "戊" And d = "辰" Or g = "庚" And d = "未" Or g = "壬" And d = "戌" Or g = "乙" And d = "辰" Or g = "丁" And d = "未" Or g = "己" And d = "未" Or g = "辛" And d = "戌" Or g = "癸" And d = "丑" Then
            ret2 = "冠"
        End If
        If g = "甲" And d = "寅" Or g = "丙" And d = "巳" Or g = "戊" And d = "巳" Or g = "庚" And d = "申" Or g = "壬" And d = "亥" Or g = "乙" And d = "卯" Or g = "丁" And d = "午" Or g = "己" And d = "午" Or g = "辛" And d = "酉" Or g = "癸" And d = "子" Then
            ret2 = "临"
        End If
        If g = "甲" And d = "卯" Or g = "丙" And d = "午" Or g = "戊" And d = "午" Or g = "庚" And d = "酉" Or g = "壬" And d = "子" Or g = "乙" And d = "寅" Or g = "丁" And d = "巳" Or g = "己" And d = "巳" Or g = "辛" And d = "申" Or g = "癸" And d = "亥" Then
            ret2 = "帝"
        End If
        ' For example, 戊 with 未 matches here through the pair it shares with 丙, giving 衰.
        If g = "甲" And d = "辰" Or g = "丙" And d = "未" Or g = "戊" And d = "未" Or g = "庚" And d = "戌" Or g = "壬" And d = "丑" Or g = "乙" And d = "丑" Or g = "丁" And d = "辰" Or g = "己" And d = "辰" Or g = "辛" And d = "未" Or g = "癸" And d = "戌" Then
            ret2 = "衰"
        End If
        If g = "甲" And d = "巳" Or g = "丙" And d = "申" Or g = "戊" And d = "申" Or g = "庚" And d = "亥" Or g = "壬" And d = "寅" Or g = "乙" And d = "子" Or g = "丁" And d = "卯" Or g = "己" And d = "卯" Or g = "辛" And d = "午" Or g = "癸" And d = "酉" Then
            ret2 = "病"
        End If
        If g = "甲" And d = "午" Or g = "丙" And d = "酉" Or g = "戊" And d = "酉" Or g = "庚" And d = "子" Or g = "壬" And d = "卯" Or g = "乙" And d = "亥" Or g = "丁" And d = "寅" Or g = "己" And d = "寅" Or g = "辛" And d = "巳" Or g = "癸" And d = "申" Then
            ret2 = "死"
        End If
        If g = "甲" And d = "未" Or g = "丙" And d = "戌" Or g = "戊" And d = "戌" Or g = "庚" And d = "丑" Or g = "壬" And d = "辰" Or g = "乙" And d = "戌" Or g = "丁" And d = "丑" Or g = "己" And d = "丑" Or g = "辛" And d = "辰" Or g = "癸" And d = "未" Then
            ret2 = "墓"
        End If
        If g = "甲" And d = "申" Or g = "丙" And d = "亥" Or g = "戊" And d = "亥" Or g = "庚" And d = "寅" Or g = "壬" And d = "巳" Or g = "乙" And d = "酉" Or g = "丁" And d = "子" Or g = "己" And d = "子" Or g = "辛" And d = "卯" Or g = "癸" And d = "午" Then
            ret2 = "绝"
        End If
        If g = "甲" And d = "酉" Or g = "丙" And d = "子" Or g = "戊" And d = "子" Or g = "庚" And d = "卯" Or g = "壬" And d = "午" Or g = "乙" And d = "申" Or g = "丁" And d = "亥" Or g = "己" And d = "亥" Or g = "辛" And d = "寅" Or g = "癸" And d = "巳" Then
            ret2 = "胎"
        End If
        If g = "甲" And d = "戌" Or g = "丙" And d = "丑" Or g = "戊" And d = "丑" Or g = "庚" And d = "辰" Or g = "壬" And d = "未" Or g = "乙" And d = "未" Or g = "丁" And d = "戌" Or g = "己" And d = "戌" Or g = "辛" And d = "丑" Or g = "癸" And d = "辰" Then
            ret2 = "养"
        End If

        ' Every block is tested even after a match. Each of the ten stems meets each of the twelve
        ' branches in exactly one block, so a listed pair is assigned once and the block order
        ' does not affect the result.
        stiangan_diwang = ret2
    End Function

End Module
