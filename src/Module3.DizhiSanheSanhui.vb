' Tests whether two or three earthly-branch characters form a fixed combination and, for the
' String functions, names the element that combination yields. Each function compares its
' arguments against hard-coded character literals. It accepts every ordering of a listed set by
' spelling out all permutations, so a set with a repeated branch never matches. Bdizhisanhe and
' Sdizhisanhe list the same four triples, so the Boolean is True exactly when the String result is
' not empty. Option Compare Text makes every = here a text comparison rather than a binary one.
Option Compare Text

Partial Module Module3
    Public Function Bdizhisanhe(ByRef zhi1 As String, ByRef zhi2 As String, ByRef zhi3 As String) As Boolean

        ' The chain relies on And binding tighter than Or, so each three-way test groups correctly
        ' without parentheses. Because And and Or do not short-circuit, every comparison is
        ' evaluated even after a match. The arguments are passed ByRef but are only read.
        If zhi1 = "子" And zhi2 = "申" And zhi3 = "辰" Or zhi1 = "子" And zhi2 = "辰" And zhi3 = "申" Or zhi1 = "申" And zhi2 = "子" And zhi3 = "辰" Or zhi1 = "申" And zhi2 = "辰" And zhi3 = "子" Or zhi1 = "辰" And zhi2 = "申" And zhi3 = "子" Or zhi1 = "辰" And zhi2 = "子" And zhi3 = "申" Or
          zhi1 = "巳" And zhi2 = "丑" And zhi3 = "酉" Or zhi1 = "巳" And zhi2 = "酉" And zhi3 = "丑" Or zhi1 = "酉" And zhi2 = "丑" And zhi3 = "巳" Or zhi1 = "酉" And zhi2 = "巳" And zhi3 = "丑" Or zhi1 = "丑" And zhi2 = "巳" And zhi3 = "酉" Or zhi1 = "丑" And zhi2 = "酉" And zhi3 = "巳" Or
          zhi1 = "亥" And zhi2 = "卯" And zhi3 = "未" Or zhi1 = "亥" And zhi2 = "未" And zhi3 = "卯" Or zhi1 = "卯" And zhi2 = "亥" And zhi3 = "未" Or zhi1 = "卯" And zhi2 = "未" And zhi3 = "亥" Or zhi1 = "未" And zhi2 = "卯" And zhi3 = "亥" Or zhi1 = "未" And zhi2 = "亥" And zhi3 = "卯" Or
          zhi1 = "寅" And zhi2 = "午" And zhi3 = "戌" Or zhi1 = "寅" And zhi2 = "戌" And zhi3 = "午" Or zhi1 = "午" And zhi2 = "寅" And zhi3 = "戌" Or zhi1 = "午" And zhi2 = "戌" And zhi3 = "寅" Or zhi1 = "戌" And zhi2 = "午" And zhi3 = "寅" Or zhi1 = "戌" And zhi2 = "寅" And zhi3 = "午" Then
            Bdizhisanhe = True
        Else
            Bdizhisanhe = False
        End If
    End Function
    Public Function Bdizhisanhui(ByRef zhi1 As String, ByRef zhi2 As String, ByRef zhi3 As String) As Boolean

        ' This is the same permutation test as Bdizhisanhe, run over four different triples; any
        ' other input, for example 子, 子, 丑, gives False.
        If zhi1 = "子" And zhi2 = "丑" And zhi3 = "亥" Or zhi1 = "子" And zhi2 = "亥" And zhi3 = "丑" Or zhi1 = "丑" And zhi2 = "子" And zhi3 = "亥" Or zhi1 = "丑" And zhi2 = "亥" And zhi3 = "子" Or zhi1 = "亥" And zhi2 = "丑" And zhi3 = "子" Or zhi1 = "亥" And zhi2 = "子" And zhi3 = "丑" Or
          zhi1 = "巳" And zhi2 = "午" And zhi3 = "未" Or zhi1 = "巳" And zhi2 = "未" And zhi3 = "午" Or zhi1 = "午" And zhi2 = "未" And zhi3 = "巳" Or zhi1 = "午" And zhi2 = "巳" And zhi3 = "未" Or zhi1 = "未" And zhi2 = "午" And zhi3 = "巳" Or zhi1 = "未" And zhi2 = "巳" And zhi3 = "午" Or
          zhi1 = "寅" And zhi2 = "卯" And zhi3 = "辰" Or zhi1 = "寅" And zhi2 = "辰" And zhi3 = "卯" Or zhi1 = "卯" And zhi2 = "寅" And zhi3 = "辰" Or zhi1 = "卯" And zhi2 = "辰" And zhi3 = "寅" Or zhi1 = "辰" And zhi2 = "寅" And zhi3 = "卯" Or zhi1 = "辰" And zhi2 = "卯" And zhi3 = "寅" Or
          zhi1 = "申" And zhi2 = "酉" And zhi3 = "戌" Or zhi1 = "申" And zhi2 = "戌" And zhi3 = "酉" Or zhi1 = "酉" And zhi2 = "申" And zhi3 = "戌" Or zhi1 = "酉" And zhi2 = "戌" And zhi3 = "申" Or zhi1 = "戌" And zhi2 = "申" And zhi3 = "酉" Or zhi1 = "戌" And zhi2 = "酉" And zhi3 = "申" Then
            Bdizhisanhui = True
        Else
            Bdizhisanhui = False
        End If
    End Function

    Public Function Sdizhihe(ByRef d As String, ByRef dd As String) As String
        Dim dizhihe As String

        ' The result starts empty so that an unmatched pair returns an empty string. The five
        ' tests cover disjoint pairs, so at most one assignment fires and their order does not
        ' matter: (酉, 辰) sets 金, while (子, 子) stays empty.
        dizhihe = ""

        If d = "子" And dd = "丑" Or d = "午" And dd = "未" Or d = "丑" And dd = "子" Or d = "未" And dd = "午" Then dizhihe = "土"

        If d = "辰" And dd = "酉" Or d = "酉" And dd = "辰" Then dizhihe = "金"

        If d = "巳" And dd = "申" Or d = "申" And dd = "巳" Then dizhihe = "水"

        If d = "寅" And dd = "亥" Or d = "亥" And dd = "寅" Then dizhihe = "木"

        If d = "卯" And dd = "戌" Or d = "戌" And dd = "卯" Then dizhihe = "火"

        Sdizhihe = dizhihe
    End Function
    Public Function Sdizhisanhe(ByRef d As String, ByRef dd As String, ByRef ddd As String) As String
        ' The groups are tried in order, but the four triples share no branch, so at most one test
        ' can match; for example, (午, 戌, 寅) fails the first two tests and returns 火.
        If d = "子" And dd = "申" And ddd = "辰" Or d = "子" And dd = "辰" And ddd = "申" Or d = "申" And dd = "子" And ddd = "辰" Or d = "申" And dd = "辰" And ddd = "子" Or d = "辰" And dd = "申" And ddd = "子" Or d = "辰" And dd = "子" And ddd = "申" Then
            Sdizhisanhe = "水"
        ElseIf d = "亥" And dd = "卯" And ddd = "未" Or d = "亥" And dd = "未" And ddd = "卯" Or d = "卯" And dd = "亥" And ddd = "未" Or d = "卯" And dd = "未" And ddd = "亥" Or d = "未" And dd = "卯" And ddd = "亥" Or d = "未" And dd = "亥" And ddd = "卯" Then
            Sdizhisanhe = "木"
        ElseIf d = "寅" And dd = "午" And ddd = "戌" Or d = "寅" And dd = "戌" And ddd = "午" Or d = "午" And dd = "寅" And ddd = "戌" Or d = "午" And dd = "戌" And ddd = "寅" Or d = "戌" And dd = "午" And ddd = "寅" Or d = "戌" And dd = "寅" And ddd = "午" Then
            Sdizhisanhe = "火"
        ElseIf d = "巳" And dd = "酉" And ddd = "丑" Or d = "巳" And dd = "丑" And ddd = "酉" Or d = "酉" And dd = "巳" And ddd = "丑" Or d = "酉" And dd = "丑" And ddd = "巳" Or d = "丑" And dd = "酉" And ddd = "巳" Or d = "丑" And dd = "巳" And ddd = "酉" Then
            Sdizhisanhe = "金"
        Else
            ' This empty result is the case in which Bdizhisanhe returns False for the same three
            ' arguments.
            Sdizhisanhe = ""
        End If
    End Function

End Module
