' Builds this machine's PC number and the matching registration code. funcGetPcCode takes a
' five-digit first segment, either from the hidden file in the system directory or from hardware
' serials, and saves a new one through FuncWritePcnumFile. It then adds an OS-version segment, a
' processor segment and STRVERSIONNUM, and stores the result in gstrPCNumber. funcGetZhucema
' strips that number, scores it with getFalseMd5, passes the result to modMD5.md5 and reshuffles
' it with funcGetNumber_20100601 into gstrZhucema. Option Compare Text makes the string
' comparisons here case-insensitive, so the "O" test in funcGetNumber_20100601 also matches "o".
Option Compare Text
Partial Module ModPCAndRegcode
    ''' <summary>
    ''' Set only by funcGetPcCode, in the form first-processor-os-version.
    ''' </summary>
    Public gstrPCNumber As String
    ''' <summary>
    ''' Set only by funcGetZhucema; left as "" when the input is too short.
    ''' </summary>
    Public gstrZhucema As String
    Private pcNumFileName As String = "\mspcnumfirst.dll"
    '代表版本号,mspcnum目录可据此判断升级
    Public Const STRVERSIONNUM = "40738"
    ''' <summary>
    ''' Holds the decrypted five-digit code after FuncReadPcnumFile succeeds; funcGetPcCode reuses
    ''' it so the first segment stays fixed across runs.
    ''' </summary>
    Private firstPcNumber As String
    '找到文件,返回True,否则返回Fasle
    Public Function FuncReadPcnumFile() As Boolean
        Dim mystr As String
        Dim tstr As String
        tstr = ""
        '可以定义一个代表版本的全局常量,并写入首先计算的计算机特征号码以便能判断升级
        If My.Computer.FileSystem.FileExists(gStrSystemDir & pcNumFileName) Then
            ' Fixed file number 1. The file holds an empty first line and the encrypted code on
            ' the second line, the layout FuncWritePcnumFile writes.
            FileOpen(1, gStrSystemDir & pcNumFileName, OpenMode.Input)
            mystr = LineInput(1)
            tstr = LineInput(1)
            FileClose(1)
            tstr = GetDecrypt(tstr)

            '判断是不是正确的密码文件5位且是数字
            If tstr.Length = 5 And IsNumeric(tstr) Then
                firstPcNumber = tstr
                Return True
            Else
                Return False

            End If
        Else
            Return False

        End If
    End Function
    '将计算机特征号码写入系统目录下,以便判断升级
    Public Sub FuncWritePcnumFile(ByRef pcn As String)
        Dim mystr, tmpstr1 As String
        mystr = ""
        tmpstr1 = ""
        '生成一个代表版本的映射数字
        mystr = tmpstr1 + vbCrLf + GetEncrypt(pcn) + ""
        If System.IO.File.Exists(gStrSystemDir & pcNumFileName) Then System.IO.File.Delete(gStrSystemDir & pcNumFileName)
        System.IO.File.WriteAllText(gStrSystemDir & pcNumFileName, mystr)
        System.IO.File.SetAttributes(gStrSystemDir & pcNumFileName, IO.FileAttributes.System)
        System.IO.File.SetAttributes(gStrSystemDir & pcNumFileName, IO.FileAttributes.Hidden)
    End Sub
    ''' <summary>
    ''' Only one flag is left True, naming the source of the serial; funcGetPcCode encodes it in the
    ''' last digit of the first segment.
    ''' </summary>
    Private b_hardDisk, b_baseBoard, b_DiskDrive, b_CSerialNumber As Boolean
    ''' <summary>
    ''' strSerial is only appended to, never cleared here.
    ''' </summary>
    Private strSerial As String = ""
    '取一个序列号string值
    Public Sub strXuliehao()
        Dim mString As String = "", DriveModelString As String = ""
        Dim iIndex, StrLen As Integer

        Dim objOSSet As System.Management.ManagementObjectSearcher
        Dim objMSObj As System.Management.ManagementObject

        '硬件序列号
        '取主板序列号
        objOSSet = New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_BaseBoard ")
        For Each objMSObj In objOSSet.Get()
            mString = mString + (objMSObj("SerialNumber") & "|")
        Next
        ' More than five characters, counting the "|" separators, counts as a usable baseboard
        ' result, even if it holds no digits. Only the digits are kept, and the disk-model query
        ' is skipped.
        If mString.Length > 5 Then
            '从硬件序列号中检出序列号因为包含汉字，检查费时
            StrLen = mString.Length
            For iIndex = 1 To StrLen
                If IsNumeric(Mid(mString, iIndex, 1)) Then
                    strSerial = strSerial + Mid(mString, iIndex, 1)
                End If
            Next
            b_hardDisk = False : b_baseBoard = True : b_DiskDrive = False : b_CSerialNumber = False
            Exit Sub
        End If

        '取硬盘驱动器型号
        objOSSet = New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
        For Each objMSObj In objOSSet.Get()
            DriveModelString = DriveModelString + (objMSObj("Model") & "|")
        Next
        ' Fallback when the baseboard text is five characters or shorter: digits of the disk model
        ' names, flagged as DiskDrive.
        If DriveModelString.Length > 5 Then
            '从硬件序列号中检出序列号因为包含汉字，检查费时
            StrLen = DriveModelString.Length
            For iIndex = 1 To StrLen
                If IsNumeric(Mid(DriveModelString, iIndex, 1)) Then
                    strSerial = strSerial + Mid(DriveModelString, iIndex, 1)
                End If
            Next
            b_hardDisk = False : b_baseBoard = False : b_DiskDrive = True : b_CSerialNumber = False
            Exit Sub
        End If
    End Sub
    Public Sub funcGetPcCode()
        Dim tstr1, hardNum, tstr3 As String
        Dim lngNumTemp As Integer
        Dim tstr As String
        tstr1 = ""
        tstr3 = ""
        hardNum = PhysicalDrive.GetSerialNumber1(0)
        tstr = ""
        '取主板序列号
        '取硬盘第一个序列号
        Call GetHardData()
        ' A stored code wins. Hardware is only read when the file is absent or invalid.
        If FuncReadPcnumFile() Then
            tstr1 = firstPcNumber
        Else
            strXuliehao() 'strSerial根据这个函数返回
            '取主板序号/硬盘序号
            If hardNum.Length > 0 Then
                lngNumTemp = hardNum.Length
                For i = 1 To lngNumTemp
                    If IsNumeric(Mid$(hardNum, i, 1)) Then
                        tstr3 = tstr3 + Mid$(hardNum, i, 1)
                    End If
                Next
                b_hardDisk = True : b_baseBoard = False : b_DiskDrive = False : b_CSerialNumber = False
            ElseIf strSerial.Length <> 0 Then
                tstr3 = strSerial
            Else
                If CSerialNumber.Length >= 5 Then tstr3 = Right(CSerialNumber, 5)
                'hardNum取不到,取本机其余有数字的信息
                b_hardDisk = False : b_baseBoard = False : b_DiskDrive = False : b_CSerialNumber = True
            End If
            ' Normalises to five characters: keep the last five, or left-pad with the start of
            ' "9876", so "123" becomes "98123".
            If tstr3.Length >= 5 Then tstr3 = Right(tstr3, 5)
            If tstr3.Length = 4 Then tstr3 = "9" + tstr3
            If tstr3.Length = 3 Then tstr3 = "98" + tstr3
            If tstr3.Length = 2 Then tstr3 = "987" + tstr3
            If tstr3.Length = 1 Then tstr3 = "9876" + tstr3
            '如果都获取不到，设置默认值，保证程序可以运行
            If tstr3 = "" Then tstr3 = "55895"
            'tstr3中的最后一位标识序号从何而来
            If b_hardDisk = True Then
                tstr3 = Left(tstr3, 4) + "1"
            End If

            If b_baseBoard = True Then
                tstr3 = Left(tstr3, 4) + "2"
            End If

            If b_DiskDrive = True Then
                tstr3 = Left(tstr3, 4) + "3"
            End If

            If b_CSerialNumber = True Then
                tstr3 = Left(tstr3, 4) + "4"
            End If
            tstr1 = tstr3
            FuncWritePcnumFile(tstr1) '将计算机特征号码写入系统目录下,以便判断升级
        End If

        Try
            ' Dots are removed and the first five characters kept. The fixed value is used if
            ' reading the OS version throws.
            tstr = Replace(My.Computer.Info.OSVersion, ".", "")
        Catch ex As Exception
            tstr = "55225"
        End Try
        If tstr.Length >= 5 Then tstr = Left(tstr, 5)
        Call cmdSysInfo()
        ' cmdSysInfo is called just before so that ProcessorID is filled; its last five characters
        ' are used, or a fixed value if it has fewer than five.
        If Len(ProcessorID) < 5 Then
            tstr3 = "33133"
        Else
            tstr3 = Right(ProcessorID, 5)
        End If

        gstrPCNumber = tstr1 + "-" + tstr3 + "-" + tstr + "-" + STRVERSIONNUM
    End Sub

    '于2010年06月各种不同的语音及版本程序注册码一致
    Public Function funcGetNumber_20100601(ByRef tstr As String) As String
        ' Shows a message and returns "" when the input is shorter than 30 characters, so
        ' gstrZhucema ends up empty.
        If Len(tstr) < 30 Then
            MsgBox("本程序在您的电脑上无法注册，请与示例软件公司联系。")
            funcGetNumber_20100601 = ""
            Exit Function
        End If
        Dim ii As Integer, tstr1 As String
        Dim tstr2 As String, tvalue As String
        tstr1 = ""
        tstr2 = ""
        '用顺序如下
        tstr1 = tstr1 + Mid$(tstr, 6, 2) + Mid$(tstr, 17, 2) + Mid$(tstr, 5, 2) + _
                Mid$(tstr, 1, 2) + Mid$(tstr, 9, 2) + Mid$(tstr, 13, 2)
        For ii = 1 To 12
            If IsNumeric(Mid$(tstr1, ii, 1)) Then
                ' Digits are XORed with 4: "7" becomes "3", but "8" and "9" become "12" and "13",
                ' so tstr2 can grow past 12 characters and shift later positions.
                tstr2 = tstr2 + CStr(CInt(Mid$(tstr1, ii, 1)) Xor 4)
            Else
                ' Other characters move up by 20 minus their 1-based position, so "a" at position
                ' 1 becomes "t".
                tvalue = Chr((Asc(Mid$(tstr1, ii, 1)) + 20) - ii)
                If tvalue = "O" Then
                    tstr2 = tstr2 & "0"
                Else
                    tstr2 = tstr2 & tvalue
                End If
            End If
        Next
        tstr2 = Replace(tstr2, "0", "3") '有关注册码中不会出现0，但是可以显示出O这个字母来
        ' The eight-character result takes pairs at 2, 6, 5 and 9, and characters 6 to 7 and 5 to
        ' 6 overlap.
        funcGetNumber_20100601 = Mid$(tstr2, 2, 2) & Mid$(tstr2, 6, 2) & Mid$(tstr2, 5, 2) & Mid$(tstr2, 9, 2)
    End Function
    '用"md5" 算法将计算机的配置信息转换为注册码-----------------------------
    Public Sub funcGetZhucema(ByRef PCcode As String)
        Dim tstr As String
        Dim Md5Str As String
        tstr = ""
        '将中间的“-”去掉先
        tstr = Replace(PCcode, " ", "")
        tstr = Replace(tstr, "-", "")
        tstr = Replace(tstr, "－", "")
        tstr = Replace(tstr, ",", "")
        tstr = Replace(tstr, "　", "")

        ' A stripped PC number of more than 10 characters becomes its first 10 plus its last 5.
        ' With five-character segments, that is the first and processor segments plus "40738", so
        ' the OS segment does not affect the code.
        If tstr.Length > 10 Then
            'Md5经比对-当前Md5算法生成的注册码后5位实际是前面字符串后5位
            tstr = Left(tstr, 10) & Right(tstr, 5)
        End If

        Dim FalseMd5Str As String = getFalseMd5(tstr)
        Md5Str = modMD5.md5(FalseMd5Str)
        '每次计算注册码采用不同的加工过程
        gstrZhucema = funcGetNumber_20100601(Md5Str)
    End Sub
#Region "机器码,注册码计算函数"

    '程序被破解的原因是否在于用简单的加密方法造成加密结果的可重复性？
    '2022.01.19考虑将函数标准PHP中的Md5函数修改为伪Md5可以使用
    Public Function GetEncrypt(ByVal tmpstr As String) As String
        Dim i As Int16, TmpLen As Int16
        Dim Bytestr As String
        GetEncrypt = ""
        '加密方法:字符-15
        Bytestr = ""
        TmpLen = Len(tmpstr)
        If TmpLen > 0 Then
            For i = 0 To TmpLen - 1
                ' Each character code drops by 15, so "1" (49) becomes code 34. GetDecrypt is the
                ' exact inverse.
                Bytestr = Bytestr & Chr(CShort(Asc(Mid(tmpstr, i + 1, 1)) - 15))
            Next i
        End If
        GetEncrypt = Bytestr
    End Function

    Public Function GetDecrypt(ByVal tmpstr As String) As String
        Dim i As Int16, TmpLen As Int16
        Dim Bytestr As String
        GetDecrypt = ""
        '加密方法:字符-15
        Bytestr = ""
        TmpLen = Len(tmpstr)
        If TmpLen > 0 Then
            For i = 0 To TmpLen - 1
                Bytestr = Bytestr & Chr(CShort(Asc(Mid(tmpstr, i + 1, 1)) + 15))
            Next i
        End If
        GetDecrypt = Bytestr
    End Function
    Public Function md5_a(ByVal a As Integer, ByVal b As Integer, ByVal c As Integer) As Integer
        ' The four helpers are pure bit mixes of a, b and c. For "A", with a=65, b=72 and c=325,
        ' they give 324, 65, 64 and 0.
        md5_a = (a << 2) Or (b And c)
    End Function
    Public Function md5_b(ByVal a As Integer, ByVal b As Integer, ByVal c As Integer) As Integer
        md5_b = a And c And ((b << 3) Or c)
    End Function
    Public Function md5_c(ByVal a As Integer, ByVal b As Integer, ByVal c As Integer) As Integer
        md5_c = (a And (c << 2)) Or ((b << 3) And c)
    End Function
    Public Function md5_d(ByVal a As Integer, ByVal b As Integer, ByVal c As Integer) As Integer
        md5_d = (a << 4) And (c << 2) And ((b << 2) Or c)
    End Function
    Public Function getFalseMd5(ByVal strCode As String) As String
        Dim i, a, b, c, d As Integer
        Dim strMd5 As String
        Dim lNum As Long
        Dim iL As Integer
        iL = strCode.Length     '循环长度
        i = 0 : a = 0 : b = 0 : c = 0 : strMd5 = "" : lNum = 0
        ' Empty input skips every assignment, so the function returns Nothing.
        If iL > 0 Then

            For i = 0 To iL - 1
                a = Asc(strCode.Substring(i, 1))  'a赋值
                b = a + 7               'b赋值
                c = a * 5               'c赋值
                lNum = lNum + md5_a(a, b, c)             'a运算
                lNum = lNum + md5_b(a, b, c)             'b运算
                lNum = lNum + md5_c(a, b, c)             'c运算
                ' The running sum is multiplied by d plus 12. For "A" that gives (324+65+64)×12 =
                ' 5436.
                lNum = lNum * (md5_d(a, b, c) + 12L)     'd运算
                ' Totals over 100000000 are cut to their last seven digits, which keeps the Long
                ' small; leading zeros drop on the implicit conversion back.
                If lNum > 100000000 Then
                    lNum = Right(lNum.ToString, 7)
                End If

            Next

            strMd5 = lNum.ToString
            ' The result is the last six digits, or for shorter totals the total plus 523109, so
            ' "A" gives 5436+523109 = 528545.
            If strMd5.Length >= 6 Then
                getFalseMd5 = Right(strMd5, 6)
            Else
                getFalseMd5 = (lNum + 523109).ToString
            End If
        End If
    End Function
#End Region

End Module
