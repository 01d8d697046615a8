Option Compare Text
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Data.OleDb

''' <summary>
''' 全局的排盘状态、选项、常数表和各模块共用的函数，程序从这里的 Main 启动。
''' </summary>
Module Module1

    '----------------------------出生资料（输入）----------------------------
    Public Yearstr, Monthstr, Daystr, Hourstr, Minutestr As Short
    Public Yangyinlistr, Xingbiestr, Runyuestr As Short
    ''' <summary>
    ''' Intflag is True only after getstr has parsed every field it reads; getstrClient turns it
    ''' into errShengri.
    ''' </summary>
    Public Intflag As Boolean
    Public gstrMyValue As String = ""
    Public Yangyinli As String = "阳"
    Public Xingbie As String = "男"
    ''' <summary>
    ''' funcJirukhzl writes 1 for a lunar leap month only when this holds "是"; for solar dates it
    ''' writes no leap field.
    ''' </summary>
    Public Runyue As String = "否"
    Public RunyueFlag As Short

    '----------------------------排盘结果----------------------------
    '实际排盘用的阳历时间（已经过真太阳时修正）
    Public Gyear, GMonth, GDay, GHour, GMinute As Short
    '农历年月日
    Public NYear, NMonth, NDay As Short
    '四柱：奇数为天干，偶数为地支，1/2年，3/4月，5/6日，7/8时
    Public BaZi(8) As String
    '大运，0 为第一步大运
    Public dayun(9) As String
    Public qyy, dayun_year, gdm, gdd, begin_year As Short
    Public XiaoYun_Gan(80), XiaoYun_Zhi(80) As String
    Public Taiyuan(1), minggong(1) As String
    Public gstrMinggongYuezhi As String = ""
    Public gstrJieqi As String = ""
    Public gintjieqiri As Short
    Public jqm, jqd, jqh, jqmm As Short
    Public IntYueGan As Short
    Public CurYear As Short
    Public unfindmdbflag As Boolean
    Public gstrChenggugeShuju As String = ""
    ''' <summary>
    ''' Strtkdch fills rows 1 and 2, with column 1 the stem, column 2 the branch and column 3 the
    ''' joined pair; row 0 and column 0 are not used.
    ''' </summary>
    Public gstrBazitkdch(2, 3) As String

    '----------------------------排八字设置----------------------------
    Public FujiaXiaoyun, Fujialiunianliuyue, Fujialiunianshensha, Fujiachonghe, Fujiawangshuai As Boolean
    Public Fujiaxingge, Fujiazhongdaguankou, FujiaLNWuxingfen, FujiaLiuNianBianhua, Fujiafanfuyin As Boolean
    Public FujiaJiarukhzl, FujiaYezishi, FujiaRiganLunm, FujiaShuzimy, gbZhqiminggong As Boolean
    Public chkMinggong, chkChenggu, chkRiShilunduan, chkQiongTongBaoJian, chkLiuNianJiRi, chkFujiaZhongshenGua As Boolean
    Public gbRdbBaZiDayunShuZY, gbRdbBaZiDayunShuYZ, gbRdbBaZiDayunHengPai As Boolean
    Public fontSize As Single

    '----------------------------界面、记录、客户资料、注册----------------------------
    Public KEHUJILUWENJIANJIA As String = ""
    Public JIEDIANFILE As String = ""
    Public JIEDIANDALEI As Integer
    Public gstrOldRename As String = ""
    Public gstrRename As String = ""
    Public gintCancelRename As Integer
    Public gstrGenjdName As String = ""
    Public gintCancelGenjd As Integer
    Public errShengri As Boolean
    Public gintYangyinli, gintXingbie, gintRunyue As Integer
    Public gstrXingming As String = ""
    Public gstrShengri As String = ""
    Public clientfilepath As String = ""
    Public strCurrentDirectory As String = ""
    Public gstrBeginInfo As String = ""
    Public gstrEndInfo As String = ""
    Public gbStartPass As Boolean
    Public Passflag As Boolean
    Public RegisterName As String = ""
    Public gShowSanshyinguojing, gShowXinmingge, gShowLiaofansixun, gShowBazirumen, gSoftProtect As Boolean
    Public gstrLiaofansixun As String = ""

    '----------------------------常数表----------------------------
    Public ArrTiangan() As String = {"", "甲", "乙", "丙", "丁", "戊", "己", "庚", "辛", "壬", "癸"}
    Public ArrDizhi() As String = {"", "子", "丑", "寅", "卯", "辰", "巳", "午", "未", "申", "酉", "戌", "亥"}
    ''' <summary>
    ''' Init fills entries 1 to 60 and entry 0 stays Nothing, so Init must run before IntHjzshu,
    ''' Strtkdch or any other reader of this table.
    ''' </summary>
    Public ArrLiuShiJiaZi(60) As String
    '按阳历月份排列的节和中气
    Public ArrJieQi() As String = {"", "小寒", "立春", "惊蛰", "清明", "立夏", "芒种", "小暑", "立秋", "白露", "寒露", "立冬", "大雪"}
    Public ArrZhongQi() As String = {"", "大寒", "雨水", "春分", "谷雨", "小满", "夏至", "大暑", "处暑", "秋分", "霜降", "小雪", "冬至"}
    Public ArrNyue() As String = {"零", "一", "二", "三", "四", "五", "六", "七", "八", "九", "十", "十一", "十二"}
    '称骨：年（按六十甲子）、月、日、时（子=1）的骨重，单位两
    Public ArrNianLiang() As Single = {0,
        1.2, 0.9, 0.6, 0.7, 1.2, 0.5, 0.9, 0.8, 0.7, 0.8,
        1.5, 0.9, 1.6, 0.8, 0.8, 1.9, 1.2, 0.6, 0.8, 0.7,
        0.5, 1.5, 0.6, 1.6, 1.5, 0.7, 0.9, 1.2, 1.0, 0.7,
        1.5, 0.6, 0.5, 1.4, 1.4, 0.9, 0.7, 0.7, 0.9, 1.2,
        0.8, 0.7, 1.3, 0.5, 1.4, 0.5, 0.9, 1.7, 0.5, 0.7,
        1.2, 0.8, 0.8, 0.6, 1.9, 0.6, 0.8, 1.6, 1.0, 0.6}
    ''' <summary>
    ''' Each weight table has 0 at index 0: year by cycle number 1..60, month 1..12, day 1..30 and
    ''' hour by branch number.
    ''' </summary>
    Public ArrYueLiang() As Single = {0, 0.6, 0.7, 1.8, 0.9, 0.5, 1.6, 0.9, 1.5, 1.8, 0.8, 0.9, 0.5}
    Public ArrRiLiang() As Single = {0,
        0.5, 1.0, 0.8, 1.5, 1.6, 1.5, 0.8, 1.6, 0.8, 1.6,
        0.9, 1.7, 0.8, 1.7, 1.0, 0.8, 0.9, 1.8, 0.5, 1.5,
        1.0, 0.9, 0.8, 0.9, 1.5, 1.8, 0.7, 0.8, 1.6, 0.6}
    Public ArrShiLiang() As Single = {0, 1.6, 0.6, 0.7, 1.0, 0.9, 1.6, 1.0, 0.8, 0.8, 0.9, 0.6, 0.6}
    '平年各月天数，下标 0 为 0
    Public IntMonthday() As Short = {0, 31, 28, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}

    ''' <summary>
    ''' Windows Forms needs the single-threaded apartment on the UI thread for COM-based features
    ''' such as the clipboard and common dialogs.
    ''' </summary>
    <STAThread()>
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        ' Main does not call Init itself, and Run returns only when frmMain closes.
        Application.Run(frmMain)
    End Sub

    '程序启动时初始化常数表和文件路径
    Public Sub Init()
        Dim i As Short
        For i = 1 To 60
            ' Stem and branch advance together, mod 10 and mod 12. For i = 11 that is (10 Mod
            ' 10)+1 = 1, 甲, and (10 Mod 12)+1 = 11, 戌, giving 甲戌. For i = 60 it gives 癸亥.
            ArrLiuShiJiaZi(i) = ArrTiangan((i - 1) Mod 10 + 1) & ArrDizhi((i - 1) Mod 12 + 1)
        Next i
        clientfilepath = My.Application.Info.DirectoryPath & "\Kehuziliao.txt"
        InitBagua()
    End Sub

    Public Function Myversion() As String
        With My.Application.Info.Version
            Return .Major & "." & .Minor & "." & .Build
        End With
    End Function

    '甲=1 … 癸=10，不是天干时为 0
    Public Function IntTiganshu(ByVal gan As String) As Short
        ' The search starts at index 1, so "" does not match the empty entry 0. It gets -1 and
        ' then 0, like any text that is not a stem.
        Return CShort(Math.Max(Array.IndexOf(ArrTiangan, gan, 1), 0))
    End Function

    '子=1 … 亥=12，不是地支时为 0
    Public Function IntDiZhishu(ByVal zhi As String) As Short
        Return CShort(Math.Max(Array.IndexOf(ArrDizhi, zhi, 1), 0))
    End Function

    '甲子=1 … 癸亥=60，不是六十甲子时为 0
    Public Function IntHjzshu(ByVal ganzhi As String) As Short
        Return CShort(Math.Max(Array.IndexOf(ArrLiuShiJiaZi, ganzhi, 1), 0))
    End Function

    '男=1，女=0
    Public Function GetIntXingbie(ByVal xb As String) As Short
        ' Any other text, including "", counts as female.
        If xb = "男" Then Return 1 Else Return 0
    End Function

    '年上起月法：由年干求寅月的天干序号
    Public Sub NianQiYue(ByVal niangan As String)
        ' Text that is not a stem leaves IntYueGan unchanged. For example, 甲 gives 3, so the 寅
        ' month is 丙寅.
        Select Case niangan
            Case "甲", "己" : IntYueGan = 3
            Case "乙", "庚" : IntYueGan = 5
            Case "丙", "辛" : IntYueGan = 7
            Case "丁", "壬" : IntYueGan = 9
            Case "戊", "癸" : IntYueGan = 1
        End Select
    End Sub

    '儒略历与格里历的闰日差（1582年10月15日起改用格里历）
    Public Function leap_variable(ByVal y As Short, ByVal m As Short, ByVal d As Short) As Short
        If y < 1582 Or (y = 1582 And (m < 10 Or (m = 10 And d < 15))) Then Return 0
        ' For 2000, 1999\100 - 1999\400 - 2 = 19 - 4 - 2 = 13 days.
        Return CShort((y - 1) \ 100 - (y - 1) \ 400 - 2)
    End Function

    '农历 ny 年是否有闰 nm 月：1 有，0 没有
    Public Function NongLiLeap(ByVal ny As Short, ByVal nm As Short) As Short
        Dim intYou As Short = 0
        Dim connStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gstrDataFileName & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        Dim sql As String = "SELECT Nian, JieqiMonth from calendar WHERE Lmonth = ? AND LeapFlag = 'True' "
        Using Conn As New OleDbConnection(connStr)
            Dim sqlCmd As New OleDbCommand(sql, Conn)
            ' OleDb binds ? placeholders by position, so the parameter name is ignored and nm
            ' fills the only placeholder.
            sqlCmd.Parameters.AddWithValue("", nm)
            Try
                Conn.Open()
                Dim myRd As OleDbDataReader = sqlCmd.ExecuteReader()
                While myRd.Read()
                    '节所在的农历月号大于阳历月号时，这个农历月属于上一个农历年
                    If CShort(myRd(0)) - IIf(nm > CShort(myRd(1)), 1, 0) = ny Then intYou = 1
                End While
                myRd.Close()
            Catch ex As Exception
                ' After an error the message is shown and the function goes on to return whatever
                ' intYou holds, 0 unless an earlier row already matched.
                MsgBox(ex.Message)
            End Try
        End Using
        Return intYou
    End Function

    '日柱 BaZi(5,6) 与时柱 BaZi(7,8)；23 点不分夜子时时算作次日
    Public Sub riganzhi(ByVal y As Short, ByVal m As Short, ByVal d As Short, ByVal h As Short)
        ' New Date throws for an impossible y, m, d, and nothing here catches it.
        Dim dtCi As Date = New Date(y, m, d).AddDays(1)
        '23 点的子时天干由次日日干起；不分夜子时时日柱也算次日
        Dim strCi As String = frmBaziToDate.riganzhiBZto(CShort(dtCi.Year), CShort(dtCi.Month), CShort(dtCi.Day))
        Dim strRi As String = IIf(h = 23 And FujiaYezishi = False, strCi, frmBaziToDate.riganzhiBZto(y, m, d))
        BaZi(5) = Mid(strRi, 1, 1) : BaZi(6) = Mid(strRi, 2, 1)
        '五鼠遁：时干由日干起
        Dim intRigan As Short = IntTiganshu(Mid(IIf(h = 23, strCi, strRi), 1, 1))
        ' This maps hours to branches two hours apart. Hours 23 and 0 give (12 or 0) Mod 12 + 1 =
        ' 1, 子; hour 1 gives 2, 丑; hour 13 gives 8, 未.
        Dim intShi As Short = CShort(((h + 1) \ 2) Mod 12 + 1)
        BaZi(8) = ArrDizhi(intShi)
        ' For day stem 乙 (2) and 子 (1), (1*2 + 0) Mod 10 + 1 = 3, so the hour is 丙子.
        BaZi(7) = ArrTiangan((((intRigan - 1) Mod 5) * 2 + intShi - 1) Mod 10 + 1)
    End Sub

    '十神（单字）：gan 对日干 rigan 而言；同阴阳为前者（比、食、才、杀、枭），异阴阳为后者
    Public Function Shishen(ByVal gan As String, ByVal rigan As String) As String
        Dim intGan As Short = IntTiganshu(gan), intRi As Short = IntTiganshu(rigan)
        If intGan = 0 Or intRi = 0 Then Return ""
        Dim bTong As Boolean = (intGan Mod 2 = intRi Mod 2)
        ' (n-1)\2 turns a stem into an element index from 0 to 4. For 甲 as day stem and 庚 as gan,
        ' (3 - 0 + 5) Mod 5 = 3, and both stems are odd, so the result is 杀.
        Select Case ((intGan - 1) \ 2 - (intRi - 1) \ 2 + 5) Mod 5
            Case 0 : Return IIf(bTong, "比", "劫")
            Case 1 : Return IIf(bTong, "食", "伤")
            Case 2 : Return IIf(bTong, "才", "财")
            Case 3 : Return IIf(bTong, "杀", "官")
            Case Else : Return IIf(bTong, "枭", "印")
        End Select
    End Function

    Public Function ShishenQuanming(ByVal ss As String) As String
        ' "".IndexOf returns 0, so an empty string must be caught before Choose, or it would
        ' become 比肩.
        Dim i As Integer = "比劫食伤才财杀官枭印".IndexOf(ss)
        If ss = "" Or i < 0 Then Return ss
        Return Choose(i + 1, "比肩", "劫财", "食神", "伤官", "偏财", "正财", "七杀", "正官", "偏印", "正印")
    End Function

    '地支藏干，本气在前
    Public Function ZhiCanggan(ByVal zhi As String) As String
        Dim i As Short = IntDiZhishu(zhi)
        If i = 0 Then Return ""
        ' Choose is 1-based, so the branch number from IntDiZhishu picks the matching entry
        ' directly.
        Return Choose(i, "癸", "己癸辛", "甲丙戊", "乙", "戊乙癸", "丙庚戊", "丁己", "己丁乙", "庚壬戊", "辛", "戊辛丁", "壬甲")
    End Function

    '与日柱天克地冲的两个干支
    Public Sub Strtkdch()
        Dim i As Short, r As Short = 0
        For i = 1 To 60
            ' This keeps the first two hits in cycle order and ignores later ones. The rows are
            ' not cleared first, so a row with no hit keeps its earlier value.
            If funcTiankeDichong(BaZi(5) & BaZi(6), ArrLiuShiJiaZi(i)) And r < 2 Then
                r += 1
                gstrBazitkdch(r, 1) = Mid(ArrLiuShiJiaZi(i), 1, 1)
                gstrBazitkdch(r, 2) = Mid(ArrLiuShiJiaZi(i), 2, 1)
                gstrBazitkdch(r, 3) = ArrLiuShiJiaZi(i)
            End If
        Next i
    End Sub

    '读出抬头及结尾信息（frmPersonalInfo 写的 Info.txt）
    Public Sub SomeInfo()
        ' Both values are cleared first, so a missing file leaves them empty.
        gstrBeginInfo = "" : gstrEndInfo = ""
        Dim strFile As String = My.Application.Info.DirectoryPath & "\Info.txt"
        If Not File.Exists(strFile) Then Exit Sub
        Dim strInfo As String = File.ReadAllText(strFile, System.Text.Encoding.Default)
        ' Only one trailing CRLF is removed.
        If strInfo.EndsWith(vbCrLf) Then strInfo = strInfo.Substring(0, strInfo.Length - 2)
        ' Each label, with its full-width colon, is five characters, which is why 5 is skipped
        ' here and below.
        If strInfo.StartsWith("抬头信息：") Then strInfo = strInfo.Substring(5)
        Dim intJiewei As Integer = strInfo.IndexOf("结尾信息：")
        If intJiewei < 0 Then
            gstrBeginInfo = strInfo
        Else
            gstrBeginInfo = strInfo.Substring(0, intJiewei)
            ' For "抬头信息：ABC结尾信息：XYZ", the start text is "ABC" and the end text is "XYZ".
            gstrEndInfo = strInfo.Substring(intJiewei + 5)
        End If
    End Sub

    '解析“阳历或阴历 年 月 日 时 分 性别 [闰月]”，如“1 1997 12 2 13 40 1”
    Public Sub getstr(ByVal s As String)
        Intflag = False
        ' Runs of spaces are allowed, but tabs are not separators.
        Dim strParts() As String = Trim(s).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim intValue(7) As Short
        Dim i As Integer
        If strParts.Length < 7 Then
            MsgBox("输入的格式不对，请按提示的格式输入。")
            Exit Sub
        End If
        ' Only the first eight fields are parsed and any extra ones are ignored. With seven
        ' fields, intValue(7) stays 0, so Runyuestr becomes 0.
        For i = 0 To Math.Min(strParts.Length, 8) - 1
            ' TryParse checks only the Short range, not whether the date is real. Any bad field
            ' leaves Intflag False and the globals unchanged.
            If Not Short.TryParse(strParts(i), intValue(i)) Then
                MsgBox("输入的格式不对，请按提示的格式输入。")
                Exit Sub
            End If
        Next i
        Yangyinlistr = intValue(0) : Yearstr = intValue(1) : Monthstr = intValue(2) : Daystr = intValue(3)
        Hourstr = intValue(4) : Minutestr = intValue(5) : Xingbiestr = intValue(6) : Runyuestr = intValue(7)
        Intflag = True
    End Sub

    '客户资料的出生资料，格式同 getstr
    Public Sub getstrClient(ByVal s As String)
        ' Locale 2052 is Simplified Chinese, and Narrow turns full-width digits and spaces into
        ' half-width ones so getstr can parse them.
        getstr(StrConv(s, VbStrConv.Narrow, 2052))
        errShengri = Not Intflag
        If errShengri Then Exit Sub
        ' Only hour and minute are copied to GHour and GMinute here; the date stays in Yearstr,
        ' Monthstr and Daystr.
        gintYangyinli = Yangyinlistr : gintXingbie = Xingbiestr : gintRunyue = Runyuestr
        GHour = Hourstr : GMinute = Minutestr
    End Sub

    '排盘后把此人加入客户资料
    Public Sub funcJirukhzl()
        ' The record is in the getstr format after the name and "：". Solar dates have seven
        ' numbers and lunar dates add the leap flag. Hour and minute come from GBJHour and
        ' GBJMinute.
        Dim strJilu As String = Trim(frmMain.txtName.Text) & "：" & IIf(Yangyinli = "阳", 1, 0) & " " & Yearstr & " " & Monthstr & " " & Daystr _
            & " " & GBJHour & " " & GBJMinute & " " & GetIntXingbie(Xingbie) & IIf(Yangyinli = "阳", "", " " & IIf(Runyue = "是", 1, 0))
        Dim strAll As String = ""
        If File.Exists(clientfilepath) Then strAll = File.ReadAllText(clientfilepath, System.Text.Encoding.Default)
        ' Array.IndexOf uses exact equality, not Option Compare Text, so a record is skipped only
        ' if the same text is already stored.
        If Array.IndexOf(strAll.Split("|"c), strJilu) >= 0 Then Exit Sub
        ' The whole file is rewritten, with records joined by "|".
        File.WriteAllText(clientfilepath, strAll & IIf(strAll = "", "", "|") & strJilu, System.Text.Encoding.Default)
    End Sub

    '检查记录树的目录名或记录名，合格返回 ""，否则返回提示文字。
    '‘.’是 TreeView 的路径分隔符，也是‘目录.客户.rtf’文件名里的分隔符；‘1’在 Jiedian.dat 里是一个目录的结束标记。
    Public Function funcMingchengCuowu(ByVal strName As String) As String
        If strName = "" Then Return "名称不能为空，请输入名称。"
        If InStr(strName, ".") > 0 Then Return "名称里不能有‘.’，请重新输入。"
        ' The doubled quote in the literal is a single " character.
        For Each chrFeifa As Char In "\/:*?""<>|"
            If InStr(strName, chrFeifa) > 0 Then Return "名称里不能有 \ / : * ? "" < > | 这些字符，请重新输入。"
        Next
        If strName = "1" Then Return "不能用‘1’作名称，请重新输入。"
        Return ""
    End Function

    '启动密码在注册表里只存‘PBKDF2$盐$散列’，不存明文；空密码仍存 ""（没有启动密码）。
    '比较时与 Option Compare Text 一样，不分大小写和全角半角。
    Public Function funcMimaSanlie(ByVal strMima As String) As String
        If strMima = "" Then Return ""
        ' A fresh 16-byte salt is drawn on each call, so hashing the same password twice gives
        ' different stored strings.
        Dim bytYan(15) As Byte
        Security.Cryptography.RandomNumberGenerator.Create().GetBytes(bytYan)
        ' The Base64 alphabet has no "$", so splitting on "$" later gives exactly three parts.
        Return "PBKDF2$" & Convert.ToBase64String(bytYan) & "$" & funcMimaJisuan(strMima, bytYan)
    End Function

    '输入的密码与注册表里存的相符返回 True；存的若是明文（不是‘PBKDF2$’开头），照旧按文本比较。
    Public Function funcMimaDuibi(ByVal strMima As String, ByVal strCunchu As String) As Boolean
        Dim strDuan() As String = Split(strCunchu, "$")
        If UBound(strDuan) <> 2 OrElse strDuan(0) <> "PBKDF2" Then Return strMima = strCunchu
        ' Base64 is case-sensitive, so the comparison is ordinal. A malformed salt makes
        ' FromBase64String throw, and the exception goes to the caller.
        Return String.Equals(funcMimaJisuan(strMima, Convert.FromBase64String(strDuan(1))), strDuan(2), StringComparison.Ordinal)
    End Function

    Private Function funcMimaJisuan(ByVal strMima As String, ByVal bytYan() As Byte) As String
        ' NFKC and upper-casing make full-width or lower-case input give the same key. The key
        ' uses 10000 rounds of SHA-256 and is 32 bytes long.
        Using pbkdf2 As New Security.Cryptography.Rfc2898DeriveBytes(strMima.Normalize(System.Text.NormalizationForm.FormKC).ToUpperInvariant(), bytYan, 10000, Security.Cryptography.HashAlgorithmName.SHA256)
            Return Convert.ToBase64String(pbkdf2.GetBytes(32))
        End Using
    End Function

    '验证注册码：与下次启动时 RegData.FuncReadRegFile 的检查相同
    Public Function yanzheng(ByVal jqm As String, ByVal zcm As String) As Boolean
        Try
            ' The result comes back through the shared gstrZhucema, not a return value.
            funcGetZhucema(jqm)
            If gstrZhucema = "" Then Return False
            ' UCase on both sides makes the comparison case-insensitive.
            yanzheng = (UCase(zcm) = UCase(gstrZhucema))
            ' When the first check returns early, this overwrite does not run.
            gstrZhucema = "a@^*(^*ga$(&%io"
        Catch ex As Exception
            ' Any exception from the check counts as a failed check.
            Return False
        End Try
    End Function

End Module
