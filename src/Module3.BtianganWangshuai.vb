' Decides, for a stem character g and a branch character d, whether the pair yields True under a
' fixed table: each stem has five branches that give True, and every other case gives False. It
' keeps no state and only reads its ByRef arguments, so calls can come in any order.
Option Compare Text

Partial Module Module3
#Region "旺衰"
    Public Function btiangan_wangshuai(ByRef g As String, ByRef d As String) As Boolean
        ' Checks run top to bottom and the first match returns; g = 甲 with d = 子 returns True
        ' here, while 甲 with 午 falls to the next line and returns False.
        If g = "甲" And (d = "亥" Or d = "子" Or d = "丑" Or d = "寅" Or d = "卯") Then Return True
        If g = "甲" And (d = "辰" Or d = "巳" Or d = "午" Or d = "未" Or d = "申" Or d = "酉" Or d = "戌") Then Return False
        ' 丙 and 戊 share one set of five branches; 丁 and 己 below share another.
        If (g = "丙" Or g = "戊") And (d = "寅" Or d = "卯" Or d = "辰" Or d = "巳" Or d = "午") Then Return True
        If (g = "丙" Or g = "戊") And (d = "亥" Or d = "子" Or d = "丑" Or d = "未" Or d = "申" Or d = "酉" Or d = "戌") Then Return False
        If g = "庚" And (d = "巳" Or d = "午" Or d = "未" Or d = "申" Or d = "酉") Then Return True
        If g = "庚" And (d = "亥" Or d = "子" Or d = "丑" Or d = "寅" Or d = "卯" Or d = "辰" Or d = "戌") Then Return False
        If g = "壬" And (d = "申" Or d = "酉" Or d = "戌" Or d = "亥" Or d = "子") Then Return True
        If g = "壬" And (d = "巳" Or d = "午" Or d = "丑" Or d = "寅" Or d = "卯" Or d = "辰" Or d = "未") Then Return False
        If g = "乙" And (d = "午" Or d = "巳" Or d = "辰" Or d = "卯" Or d = "寅") Then Return True
        If g = "乙" And (d = "申" Or d = "酉" Or d = "戌" Or d = "亥" Or d = "子" Or d = "丑" Or d = "未") Then Return False
        If (g = "丁" Or g = "己") And (d = "酉" Or d = "申" Or d = "未" Or d = "午" Or d = "巳") Then Return True
        If (g = "丁" Or g = "己") And (d = "寅" Or d = "卯" Or d = "戌" Or d = "亥" Or d = "子" Or d = "丑" Or d = "辰") Then Return False
        If g = "辛" And (d = "子" Or d = "亥" Or d = "戌" Or d = "酉" Or d = "申") Then Return True
        If g = "辛" And (d = "寅" Or d = "卯" Or d = "辰" Or d = "巳" Or d = "午" Or d = "丑" Or d = "未") Then Return False
        If g = "癸" And (d = "卯" Or d = "寅" Or d = "丑" Or d = "子" Or d = "亥") Then Return True
        If g = "癸" And (d = "申" Or d = "酉" Or d = "辰" Or d = "巳" Or d = "午" Or d = "戌" Or d = "未") Then Return False
        ' Any unlisted stem or branch, including an empty string, ends here as False.
        Return False
    End Function
#End Region

End Module
