''' <summary>
''' Fills module-level grids with consecutive years and the value LiuNianGZh returns for each year,
''' starting from Gyear and offset by k = begin_year - Gyear. Row 1 holds the years before that
''' offset and placeholders after it. Rows 2 to 9 each hold ten consecutive years, for 80 years in
''' all. subDayunLiunian clears the grids first and then writes them, so callers must set Gyear,
''' begin_year and qyy beforehand and read the arrays afterwards.
''' </summary>
Module ModBaziDayunLiunian


    ''' <summary>
    ''' Only indices 1 to 3 are cleared by subDayunLiunian; indices 0 and 4 keep earlier values.
    ''' </summary>
    Public gstrDayunLiunianBabu(4) As String


    ''' <summary>
    ''' All three grids use rows 1 to 9 and columns 1 to 10 or 11; index 0 stays empty, and column
    ''' 11 is cleared but never filled.
    ''' </summary>
    Public gstrarrGanzhi(9, 11), strarrNian(9, 11), strarrXiaoyun(9, 11) As String


    Public Sub subDayunLiunian()
        Dim i, j, k As Integer
        Dim s_gdm As String
        s_gdm = gdm
        ' Clearing first stops values from an earlier chart from surviving in cells that this call
        ' leaves unwritten.
        For i = 1 To 9
            For j = 1 To 11
                strarrNian(i, j) = ""
                gstrarrGanzhi(i, j) = ""
                strarrXiaoyun(i, j) = ""
            Next j
        Next i
        For i = 1 To 3
            gstrDayunLiunianBabu(i) = ""
        Next i
        ' Example: Gyear 1990 and begin_year 1993 give k = 3.
        k = begin_year - Gyear
        i = 0
        '  排小运
        If qyy = 0 Then
            ' Each placeholder is two full-width spaces, so empty cells stay as wide as filled
            ' ones.
            For i = 0 To 9
                strarrNian(1, i + 1) = "　　"
                gstrarrGanzhi(1, i + 1) = "　　"
                strarrXiaoyun(1, i + 1) = "　　"
            Next i
            j = 1
            ' Because qyy is 0 here, this starts at Gyear, and each later loop starts ten years
            ' on.
            For i = qyy To qyy + 9
                strarrNian(2, j) = Gyear + i
                gstrarrGanzhi(2, j) = LiuNianGZh(CShort(Gyear + i))
                j = j + 1
            Next i
            j = 1
            For i = qyy + 10 To qyy + 10 + 9
                strarrNian(3, j) = Gyear + i
                gstrarrGanzhi(3, j) = LiuNianGZh(CShort(Gyear + i))
                j = j + 1
            Next i
            j = 1
            For i = qyy + 20 To qyy + 20 + 9
                strarrNian(4, j) = Gyear + i
                gstrarrGanzhi(4, j) = LiuNianGZh(CShort(Gyear + i))
                j = j + 1
            Next i
            j = 1
            For i = qyy + 30 To qyy + 30 + 9
                strarrNian(5, j) = Gyear + i
                gstrarrGanzhi(5, j) = LiuNianGZh(CShort(Gyear + i))
                j = j + 1
            Next i
            j = 1
            For i = qyy + 40 To qyy + 40 + 9
                strarrNian(6, j) = Gyear + i
                gstrarrGanzhi(6, j) = LiuNianGZh(CShort(Gyear + i))
                j = j + 1
            Next i
            j = 1
            For i = qyy + 50 To qyy + 50 + 9
                strarrNian(7, j) = Gyear + i
                gstrarrGanzhi(7, j) = LiuNianGZh(CShort(Gyear + i))
                j = j + 1
            Next i
            j = 1
            For i = qyy + 60 To qyy + 60 + 9
                strarrNian(8, j) = Gyear + i
                gstrarrGanzhi(8, j) = LiuNianGZh(CShort(Gyear + i))
                j = j + 1
            Next i
            j = 1
            For i = qyy + 70 To qyy + 70 + 9
                strarrNian(9, j) = Gyear + i
                gstrarrGanzhi(9, j) = LiuNianGZh(CShort(Gyear + i))
                j = j + 1
            Next i
        End If
        '*起运- 到多少岁起运，中间小运空着，再排大运干支和流年干支
        If k <> 0 Or (k = 0 And qyy <> 0) Then
            ' A negative k skips this, so row 1 keeps the placeholders or empty strings set
            ' earlier.
            If k >= 0 Then
                ' With k = 3, columns 1 to 3 get 1990, 1991 and 1992, and columns 4 to 10 get
                ' placeholders; strarrXiaoyun is not rewritten here.
                For i = 0 To k - 1
                    strarrNian(1, i + 1) = Gyear + i
                    gstrarrGanzhi(1, i + 1) = LiuNianGZh(CShort(Gyear + i))
                Next i
                For i = k To 9
                    strarrNian(1, i + 1) = "　　"
                    gstrarrGanzhi(1, i + 1) = "　　"
                Next i
            End If
            j = 1
            ' This overwrites the rows the qyy = 0 block wrote. With k = 3, row 2 runs 1993 to
            ' 2002, and row 9 ends at Gyear + k + 79, which is 2072.
            For i = k To k + 9
                strarrNian(2, j) = Gyear + i
                gstrarrGanzhi(2, j) = LiuNianGZh(CShort(Gyear + i))
                j = j + 1
            Next i
            j = 1
            For i = k + 10 To k + 10 + 9
                strarrNian(3, j) = Gyear + i
                gstrarrGanzhi(3, j) = LiuNianGZh(CShort(Gyear + i))
                j = j + 1
            Next i
            j = 1
            For i = k + 20 To k + 20 + 9
                strarrNian(4, j) = Gyear + i
                gstrarrGanzhi(4, j) = LiuNianGZh(CShort(Gyear + i))
                j = j + 1
            Next i
            j = 1
            For i = k + 30 To k + 30 + 9
                strarrNian(5, j) = Gyear + i
                gstrarrGanzhi(5, j) = LiuNianGZh(CShort(Gyear + i))
                j = j + 1
            Next i
            j = 1
            For i = k + 40 To k + 40 + 9
                strarrNian(6, j) = Gyear + i
                gstrarrGanzhi(6, j) = LiuNianGZh(CShort(Gyear + i))
                j = j + 1
            Next i
            j = 1
            For i = k + 50 To k + 50 + 9
                strarrNian(7, j) = Gyear + i
                gstrarrGanzhi(7, j) = LiuNianGZh(CShort(Gyear + i))
                j = j + 1
            Next i
            j = 1
            For i = k + 60 To k + 60 + 9
                strarrNian(8, j) = Gyear + i
                gstrarrGanzhi(8, j) = LiuNianGZh(CShort(Gyear + i))
                j = j + 1
            Next i
            j = 1
            For i = k + 70 To k + 70 + 9
                strarrNian(9, j) = Gyear + i
                gstrarrGanzhi(9, j) = LiuNianGZh(CShort(Gyear + i))
                j = j + 1
            Next i
        End If
    End Sub
  
End Module
