' Holds scoring constants and module-wide state for a strength evaluation. RiganDeling classifies
' a stem against two branch characters, returning a Boolean and writing a score into RgDL as a
' side effect. wangshuaiInit zeroes the H, YH and dq counter groups and the score table. The max
' helpers pick the largest of four, five or ten Short values. Option Compare Text makes every
' string equality test here a text comparison rather than a binary one.
Option Compare Text

Module Module6
    '司令浪颠倒204 贪生忘杀224
    Public Const SHUIW As Short = 16 '单月
    Public Const SHUIS As Short = 11
    Public Const SHEW As Short = 15
    Public Const SHES As Short = 10
    Public Const ZBHEW As Short = 7  '支本和
    Public Const ZBHES As Short = 5
    Public Const GHEW As Short = 5
    Public Const ZHEW As Short = 4   '支合
    Public Const ZHES As Short = 2
    Public Const DD1 As Short = 14 '得地
    Public Const DD2 As Short = 8
    Public Const SWG As Short = 14
    Public Const SYG As Short = 6
    Public Const SWZ As Short = 14
    Public Const SYZ As Short = 5
    Public Const ZCGY As Short = 3   '资财官印
    Public Const YTX As Short = 1    '余同休
    Public Const YJ As Short = 1

    Public gstrWangshuai As String
    Public WSH(4) As Boolean
    ''' <summary>
    ''' Only RiganDeling writes this; inputs that match none of its branches leave it unchanged, so
    ''' it can still hold a value from an earlier call.
    ''' </summary>
    Public RgDL As Short
    Public tWSpoint As Short
    Public gintShishenDefen(10) As Short
    Public gstrYongShen(3) As String
    Public gstrShFYongShen(3) As String
    Public gstrTHyongshen(3) As String
    Public gstrTGyongshen(3) As String

    Public HXiao As Short
    Public HSha As Short
    Public HGuan As Short
    Public HYin As Short
    Public HBi As Short
    Public HZCai As Short
    Public HShang As Short
    Public HJie As Short
    Public HShi As Short
    Public HPCai As Short
    Public YHXiao As Short
    Public YHSha As Short
    Public YHGuan As Short
    Public YHYin As Short
    Public YHBi As Short
    Public YHZCai As Short
    Public YHShang As Short
    Public YHJie As Short
    Public YHShi As Short
    Public YHPCai As Short
    Public dqxiaod As Short
    Public dqshad As Short
    Public dqguand As Short
    Public dqyind As Short
    Public dqshangd As Short
    Public dqzcaid As Short
    Public dqbid As Short
    Public dqshid As Short
    Public dqjied As Short
    Public dqpcaid As Short
    Public SHHC As Boolean

    ''' <summary>
    ''' For each stem pair the tests run in order and the first match wins: both branches in the
    ''' favoured set give DD1 (14) and True, d alone in a wider set gives 7 and True, a short extra
    ''' list gives 7 and True, and the opposing list gives ZCGY (3) and False. Example: g = 甲, d =
    ''' 卯, dd = 寅 passes the first test, so RgDL = 14.
    ''' </summary>
    Public Function RiganDeling(ByRef g As String, ByRef d As String, ByRef dd As String) As Boolean '主干支干相对得令
        If g = "甲" Or g = "乙" Then
            If (d = "亥" Or d = "寅" Or d = "卯") And (dd = "亥" Or dd = "寅" Or dd = "卯") Then
                '得地
                RgDL = DD1
                Return True
            ElseIf (d = "亥" Or d = "子" Or d = "寅" Or d = "卯") And dd <> "亥" And dd <> "寅" And dd <> "卯" Then
                '次得地
                RgDL = 7
                Return True
            ElseIf d = "辰" Or d = "未" Then
                RgDL = 7
                Return True
            ElseIf d = "丑" Or d = "巳" Or d = "午" Or d = "申" Or d = "酉" Or d = "戌" Then
                RgDL = ZCGY
                Return False
                '其他只不得令 ''不得令 财官印
            End If
        ElseIf g = "丙" Or g = "丁" Then
            If (d = "寅" Or d = "巳" Or d = "午") And (dd = "寅" Or dd = "巳" Or dd = "午") Then
                RgDL = DD1
                Return True
            ElseIf (d = "寅" Or d = "卯" Or d = "巳" Or d = "午") And dd <> "寅" And dd <> "巳" And dd <> "午" Then
                RgDL = 7
                Return True
            ElseIf d = "戌" Or d = "未" Then
                RgDL = 7
                Return True
            ElseIf d = "亥" Or d = "辰" Or d = "子" Or d = "申" Or d = "酉" Or d = "丑" Then
                RgDL = ZCGY
                Return False
            End If
        ElseIf g = "戊" Or g = "己" Then
            If (d = "戌" Or d = "未" Or d = "巳" Or d = "午") And (dd = "戌" Or dd = "未" Or dd = "巳" Or dd = "午") Then
                RgDL = DD1
                Return True
            ElseIf (d = "戌" Or d = "未" Or d = "巳" Or d = "午") And dd <> "戌" And dd <> "未" And dd <> "巳" And dd <> "午" Then
                RgDL = 7
                Return True
            ElseIf d = "丑" Or d = "辰" Then
                RgDL = 7
                Return True
            ElseIf d = "亥" Or d = "子" Or d = "申" Or d = "酉" Or d = "寅" Or d = "卯" Then
                RgDL = ZCGY
                Return False
            End If

        ElseIf g = "庚" Or g = "辛" Then
            ' Here the favoured set is only 申 and 酉, and 戌, 未, 辰 and 丑 all score the secondary 7,
            ' so four branches outside that set still return True.
            If (d = "申" Or d = "酉") And (dd = "申" Or dd = "酉") Then
                RgDL = DD1
                Return True
            ElseIf (d = "申" Or d = "酉") And dd <> "申" And dd <> "酉" Then
                RgDL = 7
                Return True
            ElseIf d = "戌" Then
                RgDL = 7
                Return True
            ElseIf d = "未" Or d = "辰" Or d = "丑" Then
                ' This path returns True with the secondary score of 7.
                RgDL = 7
                Return True
            ElseIf d = "亥" Or d = "子" Or d = "寅" Or d = "卯" Or d = "巳" Or d = "午" Then
                RgDL = ZCGY
                Return False
            End If
        ElseIf g = "壬" Or g = "癸" Then
            If (d = "亥" Or d = "子" Or d = "申") And (dd = "亥" Or dd = "子" Or dd = "申") Then
                RgDL = DD1
                Return True
            ElseIf (d = "亥" Or d = "子" Or d = "申" Or d = "酉") And dd <> "亥" And dd <> "子" And dd <> "申" Then
                RgDL = 7
                Return True
            ElseIf d = "辰" Or d = "丑" Then
                RgDL = 7
                Return True
            ElseIf d = "戌" Or d = "未" Or d = "寅" Or d = "卯" Or d = "巳" Or d = "午" Then
                RgDL = ZCGY
                Return False
            End If
        End If

        ' Reached when g is not one of the ten listed stems or no test matched. Example: g = 甲, d
        ' = 子, dd = 寅 fails the first test (子 is not in it), the second (dd is excluded) and both
        ' lists, so the result is False and RgDL is not updated.
        Return False

    End Function

    ''' <summary>
    ''' Zeroes all thirty H, YH and dq counters and elements 1 to 10 of gintShishenDefen; element 0
    ''' and other globals such as RgDL, WSH and the yongshen arrays keep their values.
    ''' </summary>
    Public Sub wangshuaiInit()    '各神初始化
        HGuan = 0
        HSha = 0
        HYin = 0
        HXiao = 0
        HBi = 0
        HJie = 0
        HShang = 0
        HShi = 0
        HZCai = 0
        HPCai = 0
        YHGuan = 0
        YHSha = 0
        YHYin = 0
        YHXiao = 0
        YHBi = 0
        YHJie = 0
        YHShang = 0
        YHShi = 0
        YHZCai = 0
        YHPCai = 0
        dqguand = 0
        dqshad = 0
        dqyind = 0
        dqxiaod = 0 '当前大运
        dqshangd = 0
        dqshid = 0
        dqbid = 0
        dqjied = 0
        dqzcaid = 0
        dqpcaid = 0
        For Ishs As Short = 1 To 10
            gintShishenDefen(Ishs) = 0
        Next
    End Sub

    ''' <summary>
    ''' Running maximum in argument order; because the test is &lt;=, a tie moves to the later
    ''' argument, which yields the same value. Example: 3, 7, 7, 2 returns 7. The ByRef parameters
    ''' are only read.
    ''' </summary>
    Public Function max(ByRef i1 As Short, ByRef i2 As Short, ByRef i3 As Short, ByRef i4 As Short) As Short
        max = i1
        If max <= i2 Then max = i2
        If max <= i3 Then max = i3
        If max <= i4 Then max = i4
    End Function

    Public Function max5(ByRef i1 As Short, ByRef i2 As Short, ByRef i3 As Short, ByRef i4 As Short, ByRef i5 As Short) As Short
        max5 = i1
        If max5 <= i2 Then max5 = i2
        If max5 <= i3 Then max5 = i3
        If max5 <= i4 Then max5 = i4
        If max5 <= i5 Then max5 = i5
    End Function

    ''' <summary>
    ''' Same scan over ten values; if all ten are equal, that value is returned.
    ''' </summary>
    Public Function max10(ByRef i1 As Short, ByRef i2 As Short, ByRef i3 As Short, ByRef i4 As Short, ByRef i5 As Short, ByRef i6 As Short, ByRef i7 As Short, ByRef i8 As Short, ByRef i9 As Short, ByRef i10 As Short) As Short
        max10 = i1
        If max10 <= i2 Then max10 = i2
        If max10 <= i3 Then max10 = i3
        If max10 <= i4 Then max10 = i4
        If max10 <= i5 Then max10 = i5
        If max10 <= i6 Then max10 = i6
        If max10 <= i7 Then max10 = i7
        If max10 <= i8 Then max10 = i8
        If max10 <= i9 Then max10 = i9
        If max10 <= i10 Then max10 = i10
    End Function
End Module
