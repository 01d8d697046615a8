' Derives calendar values from a password-protected Jet database and writes them into module-level
' globals instead of returning them. NianYRGanZhi takes a solar date and time, reads the calendar
' rows for the month before, the month itself and the month after, and fills BaZi(1) to BaZi(4),
' the lunar NYear/NMonth/NDay, Runyue, gstrJieqi, gstrMinggongYuezhi and the jq* fields.
' TurnNongLitoGongli runs the other way, from a lunar date to GBJyear/GBJMonth/GBJDay.
' Chenggujisuan reads BaZi, NMonth and NDay, so NianYRGanZhi must run before it. Option Compare
' Text makes the LeapFlag tests against "True", "Yes" and "On" ignore case.
Option Compare Text
Imports System.Data.OleDb
Module ModDataBase

    ''' <summary>
    ''' The ByRef arguments are only read; every result goes to a global. Runyue seeds rn on entry
    ''' and is rewritten from rn at the end, so any other incoming value leaves rn at zero.
    ''' </summary>
    Public Sub NianYRGanZhi(ByRef y As Short, ByRef m As Short, ByRef d As Short, ByRef h As Short, ByRef mi As Short)
        Dim rn As Short
        ' Index 0, 1 and 2 of the JBZ arrays and LeapFlag hold the rows for the previous, current
        ' and next solar month. ZHMonth, ZHNDay and ZHMinute receive the ZhongqiDay, ZhongqiHour
        ' and ZhongqiMinute columns.
        Dim JNDay, JBZDate(3), JBZHour(3), JBZMinute(3), ZHMonth, ZHNDay, ZHMinute As Short
        Dim LMonth, LdaysPrev, Ldays, LdaysA As Short
        Dim LeapFlag(3) As String

        If Runyue = "是" Then
            rn = 1
        End If
        If Runyue = "否" Then
            rn = 0
        End If
        Dim nb As Short
        Dim GaiYueFlag As Short = 0
        Dim liuYFlag As Short = 0
        Dim iny, inm, inn As Short
        Dim YearGanzhi As String
        Dim yGan As Short
        Dim Chart1Flag As Short
        Dim NewYearFlag As Short = 0
        ' ya/ma hold the year and month for the three lookups, wrapped across the year: for y=2000
        ' and m=1, slot 0 is 1999/12, and for m=12, slot 2 is 2001/1.
        Dim ya(2) As Integer
        Dim ma(2) As Integer

        'Get Jieqi and Zhongqi of y,m,d
        ya(0) = y
        ma(0) = (m - 1)
        If ma(0) = 0 Then
            ma(0) = 12 : ya(0) = y - 1
        End If
        ya(1) = y
        ma(1) = m
        ya(2) = y
        ma(2) = m + 1
        If ma(2) = 13 Then
            ma(2) = 1 : ya(2) = y + 1
        End If
        Dim connStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gstrDataFileName & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;" '这里不能直接使用中文，应该为全局定义的变量
        Dim sql As String = "SELECT JieqiDay, Lmonth, JieqiNDay, JieqiHour, JieqiMinute, ZhongqiDay, ZhongqiHour, ZhongqiMinute, Ldays, LdaysA, LeapFlag " &
                                "from calendar WHERE Nian = ? AND JieqiMonth = ? "
        ' When no row matches, the previous-month values stay zero. When several rows match, the
        ' last one read wins. A failure only shows a message box, and the method goes on with
        ' whatever it has.
        Using Conn As New OleDbConnection(connStr)
            Dim sqlCmd As New OleDbCommand(sql, Conn)
            ' OleDb binds "?" placeholders by position, so the parameters carry no names and must
            ' be added in Nian, JieqiMonth order.
            sqlCmd.Parameters.AddWithValue("", ya(0))
            sqlCmd.Parameters.AddWithValue("", ma(0))  'add parameter to sql
            Try
                Dim myRd As OleDbDataReader
                Conn.Open()
                myRd = sqlCmd.ExecuteReader()
                While myRd.Read()
                    JBZDate(0) = CType(myRd(0), Short) : JBZHour(0) = CType(myRd(3), Short) : JBZMinute(0) = CType(myRd(4), Short)
                    LdaysPrev = CType(myRd(8), Short) : LeapFlag(0) = CType(myRd(10), String)
                End While
                myRd.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Using

        ' The current-month row supplies the lunar month, the lunar day of its jieqi, both month
        ' lengths and the zhongqi moment that the later steps depend on.
        Using Conn As New OleDbConnection(connStr)
            Dim sqlCmd As New OleDbCommand(sql, Conn)
            sqlCmd.Parameters.AddWithValue("", ya(1))
            sqlCmd.Parameters.AddWithValue("", ma(1))  'add parameter to sql
            Try
                Dim myRd As OleDbDataReader
                Conn.Open()
                myRd = sqlCmd.ExecuteReader()
                While myRd.Read()
                    JBZDate(1) = CType(myRd(0), Short)
                    LMonth = CType(myRd(1), Short) : JNDay = CType(myRd(2), Short)
                    Ldays = CType(myRd(8), Short) : LdaysA = CType(myRd(9), Short)
                    JBZHour(1) = CType(myRd(3), Short) : JBZMinute(1) = CType(myRd(4), Short) : LeapFlag(1) = CType(myRd(10), String)
                    ZHMonth = CType(myRd(5), Short) : ZHNDay = CType(myRd(6), Short) : ZHMinute = CType(myRd(7), Short)
                End While
                myRd.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Using
        gstrJieqi = "当月节气：" & ArrJieQi(m) & "（" & JBZDate(1) & "日" & JBZHour(1) & "：" & JBZMinute(1) & "）；中气：" & ArrZhongQi(m) _
                  & "（" & ZHMonth & "日" & ZHNDay & "：" & ZHMinute & "）"
        gintjieqiri = JBZDate(1)

        'Get Minggong Yuezhi

        If m = 1 Then
            If (d > ZHMonth) Or (d = ZHMonth And h > ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi >= ZHMinute) Then gstrMinggongYuezhi = "寅"
            If (d < ZHMonth) Or (d = ZHMonth And h < ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi < ZHMinute) Then gstrMinggongYuezhi = "丑"
        End If
        If m = 2 Then
            If (d > ZHMonth) Or (d = ZHMonth And h > ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi >= ZHMinute) Then gstrMinggongYuezhi = "卯"
            If (d < ZHMonth) Or (d = ZHMonth And h < ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi < ZHMinute) Then gstrMinggongYuezhi = "寅"
        End If
        If m = 3 Then
            If (d > ZHMonth) Or (d = ZHMonth And h > ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi >= ZHMinute) Then gstrMinggongYuezhi = "辰"
            If (d < ZHMonth) Or (d = ZHMonth And h < ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi < ZHMinute) Then gstrMinggongYuezhi = "卯"
        End If
        If m = 4 Then
            If (d > ZHMonth) Or (d = ZHMonth And h > ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi >= ZHMinute) Then gstrMinggongYuezhi = "巳"
            If (d < ZHMonth) Or (d = ZHMonth And h < ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi < ZHMinute) Then gstrMinggongYuezhi = "辰"
        End If
        If m = 5 Then
            If (d > ZHMonth) Or (d = ZHMonth And h > ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi >= ZHMinute) Then gstrMinggongYuezhi = "午"
            If (d < ZHMonth) Or (d = ZHMonth And h < ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi < ZHMinute) Then gstrMinggongYuezhi = "巳"
        End If
        If m = 6 Then
            If (d > ZHMonth) Or (d = ZHMonth And h > ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi >= ZHMinute) Then gstrMinggongYuezhi = "未"
            If (d < ZHMonth) Or (d = ZHMonth And h < ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi < ZHMinute) Then gstrMinggongYuezhi = "午"
        End If
        If m = 7 Then
            If (d > ZHMonth) Or (d = ZHMonth And h > ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi >= ZHMinute) Then gstrMinggongYuezhi = "申"
            If (d < ZHMonth) Or (d = ZHMonth And h < ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi < ZHMinute) Then gstrMinggongYuezhi = "未"
        End If
        If m = 8 Then
            If (d > ZHMonth) Or (d = ZHMonth And h > ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi >= ZHMinute) Then gstrMinggongYuezhi = "酉"
            If (d < ZHMonth) Or (d = ZHMonth And h < ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi < ZHMinute) Then gstrMinggongYuezhi = "申"
        End If
        If m = 9 Then
            If (d > ZHMonth) Or (d = ZHMonth And h > ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi >= ZHMinute) Then gstrMinggongYuezhi = "戌"
            If (d < ZHMonth) Or (d = ZHMonth And h < ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi < ZHMinute) Then gstrMinggongYuezhi = "酉"
        End If
        If m = 10 Then
            If (d > ZHMonth) Or (d = ZHMonth And h > ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi >= ZHMinute) Then gstrMinggongYuezhi = "亥"
            If (d < ZHMonth) Or (d = ZHMonth And h < ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi < ZHMinute) Then gstrMinggongYuezhi = "戌"
        End If
        If m = 11 Then
            If (d > ZHMonth) Or (d = ZHMonth And h > ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi >= ZHMinute) Then gstrMinggongYuezhi = "子"
            If (d < ZHMonth) Or (d = ZHMonth And h < ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi < ZHMinute) Then gstrMinggongYuezhi = "亥"
        End If
        If m = 12 Then
            If (d > ZHMonth) Or (d = ZHMonth And h > ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi >= ZHMinute) Then gstrMinggongYuezhi = "丑"
            If (d < ZHMonth) Or (d = ZHMonth And h < ZHNDay) Or (d = ZHMonth And h = ZHNDay And mi < ZHMinute) Then gstrMinggongYuezhi = "子"
        End If

        ' The next-month row is used only below, when the following jieqi is chosen for jq*.
        Using Conn As New OleDbConnection(connStr)
            Dim sqlCmd As New OleDbCommand(sql, Conn)
            sqlCmd.Parameters.AddWithValue("", ya(2))
            sqlCmd.Parameters.AddWithValue("", ma(2))  'add parameter to sql
            Try
                Dim myRd As OleDbDataReader
                Conn.Open()
                myRd = sqlCmd.ExecuteReader()
                While myRd.Read()
                    JBZDate(2) = CType(myRd(0), Short) : JBZHour(2) = CType(myRd(3), Short) : JBZMinute(2) = CType(myRd(4), Short) : LeapFlag(2) = CType(myRd(10), String)
                End While
                myRd.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Using
        ' The year changes at month 2's jieqi moment. Example: y=2000 gives 2000-1882+19=137 at or
        ' after it, and 136 before it, with NYear set to y-1. liuYFlag and NewYearFlag record
        ' which side was taken, for the corrections at the end.
        If (m > 2) Or (m = 2 And d > JBZDate(1)) Or (m = 2 And d = JBZDate(1) And h > JBZHour(1)) Or (m = 2 And d = JBZDate(1) And h = JBZHour(1) And mi >= JBZMinute(1)) Then yGan = CType(y - 1882 + 19, Short) : NYear = y : liuYFlag = 1
        If (m < 2) Or (m = 2 And d < JBZDate(1)) Or (m = 2 And d = JBZDate(1) And h < JBZHour(1)) Or (m = 2 And d = JBZDate(1) And h = JBZHour(1) And mi < JBZMinute(1)) Then yGan = CType(y - 1882 + 19 - 1, Short) : NYear = CType(y - 1, Short) : NewYearFlag = 1
        yGan = CType(yGan Mod 60, Short)
        ' Mod 60 yields 0 to 59, and mapping 0 to 60 keeps the index in 1 to 60. Example: 137 Mod
        ' 60 = 17, so ArrLiuShiJiaZi(17) is read.
        If yGan = 0 Then yGan = 60
        YearGanzhi = ArrLiuShiJiaZi(yGan)

        BaZi(1) = Mid$(YearGanzhi, 1, 1) : BaZi(2) = Mid$(YearGanzhi, 2, 1)
        ' nb is m when the date is at or after this month's jieqi, and m-1 before it. 0 wraps to
        ' 12. inn is nb+1 wrapped into 1 to 12. Example: m=1 before its jieqi gives nb=0, then 12,
        ' then inn=13, then 1.
        If (d < JBZDate(1)) Or (d = JBZDate(1) And h < JBZHour(1)) Or (d = JBZDate(1) And h = JBZHour(1) And mi < JBZMinute(1)) Then nb = CType(m - 1, Short)
        If (d > JBZDate(1)) Or (d = JBZDate(1) And h > JBZHour(1)) Or (d = JBZDate(1) And h = JBZHour(1) And mi >= JBZMinute(1)) Then nb = m
        If nb = 0 Then nb = 12
        inn = nb + 1
        If inn > 12 Then inn = inn - 12
        BaZi(4) = ArrDizhi(inn)
        ' The month stem below reads IntYueGan after NianQiYue has been given the year stem.
        NianQiYue(BaZi(1))
        ' Moving inn 1 and 2 to 13 and 14 keeps inn-3 non-negative. Example: inn=3 with
        ' IntYueGan=1 gives inm=1, and inn=1 gives (10+IntYueGan) Mod 10, where a result of 0
        ' becomes 10.
        If inn = 1 Then inn = 13
        If inn = 2 Then inn = 14
        inm = (inn - 3 + IntYueGan) Mod 10
        If inm = 0 Then inm = 10
        BaZi(3) = ArrTiangan(inm)

        'Get Bazi day
        iny = d - JBZDate(1)
        ' The lunar day is the lunar day of this month's jieqi plus the solar days since it.
        ' Example: JNDay=15, jieqi on day 6 and d=3 give NDay=12. The result can be zero or less,
        ' or beyond Ldays, and the blocks below correct that.
        NDay = CType(JNDay + iny, Short)
        ' With h=23 and FujiaYezishi False, the date counts as the following day.
        If h = 23 And FujiaYezishi = False Then NDay = CType(NDay + 1, Short)
        ' A day of zero or less falls in the previous lunar month. Its length is LdaysA when that
        ' is non-zero, otherwise LdaysPrev. Example: NDay=-2 with LdaysA=29 gives day 27 of
        ' LMonth-1. A leap flag on the previous row also sets rn.
        If NDay <= 0 And (LdaysA <> 0 And LeapFlag(0) <> "True" And LeapFlag(0) <> "Yes" And LeapFlag(0) <> "On") Then
            NMonth = CType(LMonth - 1, Short) : NDay = CType(LdaysA + NDay, Short) : GaiYueFlag = 1
        End If
        If NDay <= 0 And (LdaysA <> 0 And (LeapFlag(0) = "True" Or LeapFlag(0) = "Yes" Or LeapFlag(0) = "On")) Then
            NMonth = CType(LMonth - 1, Short) : NDay = CType(LdaysA + NDay, Short) : GaiYueFlag = 1 : rn = 1
        End If
        If NDay <= 0 And LdaysA = 0 And LeapFlag(0) <> "True" And LeapFlag(0) <> "Yes" And LeapFlag(0) <> "On" Then
            NMonth = CType(LMonth - 1, Short) : NDay = CType(LdaysPrev + NDay, Short) : GaiYueFlag = 1
        End If
        If NDay <= 0 And LdaysA = 0 And (LeapFlag(0) = "True" Or LeapFlag(0) = "Yes" Or LeapFlag(0) = "On") Then
            NMonth = CType(LMonth - 1, Short) : NDay = CType(LdaysPrev + NDay, Short) : GaiYueFlag = 1 : rn = 1
        End If

        ' Stepping back from lunar month 1 leaves 0, which becomes 12.
        If NMonth = 0 Then NMonth = 12
        ' Inside the current lunar month the month is LMonth. It is leap when the current row's
        ' flag is set.
        If NDay > 0 And NDay <= Ldays And GaiYueFlag = 0 And LeapFlag(1) <> "True" And LeapFlag(1) <> "Yes" And LeapFlag(1) <> "On" Then NMonth = LMonth
        If NDay > 0 And NDay <= Ldays And GaiYueFlag = 0 And (LeapFlag(1) = "True" Or LeapFlag(1) = "Yes" Or LeapFlag(1) = "On") Then
            NMonth = LMonth : rn = 1 : Runyue = "是"
        End If
        ' Beyond Ldays the date moves to the next lunar month: Ldays=30 and NDay=32 give day 2. If
        ' the next row is flagged leap, the month number stays LMonth with rn=1.
        If NDay > 0 And NDay > Ldays And GaiYueFlag = 0 And LeapFlag(2) <> "True" And LeapFlag(2) <> "Yes" And LeapFlag(2) <> "On" Then NMonth = CType(LMonth + 1, Short) : NDay = CType(NDay - Ldays, Short) : rn = 0
        If NDay > 0 And NDay > Ldays And GaiYueFlag = 0 And (LeapFlag(2) = "True" Or LeapFlag(2) = "Yes" Or LeapFlag(2) = "On") Then
            NMonth = LMonth : NDay = CType(NDay - Ldays, Short) : rn = 1 : Runyue = "是"
        End If

        If NMonth > 12 Then NMonth = CType(NMonth - 12, Short)
        ' If the date is after month 2's jieqi but still in lunar month 12, the lunar year is the
        ' previous one.
        If liuYFlag = 1 And NMonth = 12 And m = 2 Then NYear = CType(y - 1, Short)

        ' Chart1Flag is 1 only for the six listed year branches.
        If BaZi(2) = "子" Or BaZi(2) = "寅" Or BaZi(2) = "辰" Or BaZi(2) = "午" Or BaZi(2) = "申" Or BaZi(2) = "戌" Then
            Chart1Flag = 1
        Else
            Chart1Flag = 0
        End If
        If rn = 1 Then Runyue = "是"
        If rn = 0 Then Runyue = "否"

        ' VB evaluates And before Or, so each first group reads as (a And b) Or (c And d). When
        ' the GetIntXingbie result and Chart1Flag agree, the next jieqi is taken: this month's if
        ' the date is before it, otherwise next month's. When they differ, the preceding jieqi is
        ' taken: this month's if the date is at or after it, otherwise last month's.
        If (GetIntXingbie(Xingbie) = 1 And Chart1Flag = 1 Or GetIntXingbie(Xingbie) = 0 And Chart1Flag = 0) And (d > JBZDate(1) Or (d = JBZDate(1) And h > JBZHour(1)) Or (d = JBZDate(1) And h = JBZHour(1) And mi >= JBZMinute(1))) Then
            jqm = CType(m + 1, Short) : jqd = JBZDate(2) : jqh = JBZHour(2) : jqmm = JBZMinute(2)
        End If
        If (GetIntXingbie(Xingbie) = 1 And Chart1Flag = 1 Or GetIntXingbie(Xingbie) = 0 And Chart1Flag = 0) And (d < JBZDate(1) Or (d = JBZDate(1) And h < JBZHour(1)) Or (d = JBZDate(1) And h = JBZHour(1) And mi < JBZMinute(1))) Then
            jqm = m : jqd = JBZDate(1) : jqh = JBZHour(1) : jqmm = JBZMinute(1)
        End If
        If (GetIntXingbie(Xingbie) = 1 And Chart1Flag = 0 Or GetIntXingbie(Xingbie) = 0 And Chart1Flag = 1) And (d > JBZDate(1) Or (d = JBZDate(1) And h > JBZHour(1)) Or (d = JBZDate(1) And h = JBZHour(1) And mi >= JBZMinute(1))) Then
            jqm = m : jqd = JBZDate(1) : jqh = JBZHour(1) : jqmm = JBZMinute(1)
        End If
        If (GetIntXingbie(Xingbie) = 1 And Chart1Flag = 0 Or GetIntXingbie(Xingbie) = 0 And Chart1Flag = 1) And (d < JBZDate(1) Or (d = JBZDate(1) And h < JBZHour(1)) Or (d = JBZDate(1) And h = JBZHour(1) And mi < JBZMinute(1))) Then
            jqm = CType(m - 1, Short) : jqd = JBZDate(0) : jqh = JBZHour(0) : jqmm = JBZMinute(0)
        End If
        ' A date before month 2's jieqi that is already in lunar month 1 has passed the lunar new
        ' year, so NYear, set to y-1 above, moves forward again.
        If NewYearFlag = 1 And NMonth = 1 Then NYear += 1
    End Sub

    ''' <summary>
    ''' Converts lunar NY/NM/ND, taken as leap when Runyue is "是", into GBJyear/GBJMonth/GBJDay. It
    ''' works from the calendar row of solar month NM+1, or NM+2 for a leap month. In the second
    ''' query, JYear receives the Lmonth column, JMonth receives JieqiNDay and JNDay receives Ldays.
    ''' </summary>
    Public Sub TurnNongLitoGongli(ByRef NY As Short, ByRef NM As Short, ByRef ND As Short)
        Dim M, TY, nlj, cuod As Short
        Dim JYear As Short
        Dim JBZDate As Short
        Dim JMonth As Short
        Dim JNDay, Ldays, LdaysA As Short
        Dim crossLYFlag As Short
        Dim RunFlag As Short

        If Runyue = "是" Then
            RunFlag = 1
        End If
        If Runyue = "否" Then
            RunFlag = 0
        End If

        crossLYFlag = 0
' The leap check below jumps back here with RunFlag cleared. crossLYFlag is set before this label
' and is not reset on retry.
Retry:
        TY = NY
        If RunFlag = 0 Then
            M = NM + 1
        End If
        If RunFlag = 1 Then
            M = NM + 2
        End If
        ' Example: NM=12 with no leap gives M=13, which becomes month 1 of NY+1.
        If M > 12 Then
            M = 1 : TY = TY + 1
        End If


        Dim connStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gstrDataFileName & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;" '这里不能直接使用中文，应该为全局定义的变量
        Dim sql As String = "SELECT JieqiDay, Lmonth, JieqiNDay, Ldays, LdaysA " &
                                 "from calendar WHERE Nian = ? AND JieqiMonth = ? "

        ' In a single-line If, every statement after a colon belongs to Then, so the year changes
        ' only when the month wraps.
        M = M - 1 : If M = 0 Then M = 12 : TY = TY - 1
        Using Conn As New OleDbConnection(connStr)
            Dim sqlCmd As New OleDbCommand(sql, Conn)
            sqlCmd.Parameters.AddWithValue("", TY)
            sqlCmd.Parameters.AddWithValue("", M)  'add parameter to sql
            Try
                Dim myRd As OleDbDataReader
                Conn.Open()
                myRd = sqlCmd.ExecuteReader()
                While myRd.Read()
                    Ldays = CType(myRd(3), Short)
                End While
                myRd.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Using

        M = M + 1 : If M = 13 Then M = 1 : TY = TY + 1

        Using Conn As New OleDbConnection(connStr)
            Dim sqlCmd As New OleDbCommand(sql, Conn)
            sqlCmd.Parameters.AddWithValue("", TY)
            sqlCmd.Parameters.AddWithValue("", M)  'add parameter to sql
            Try
                Dim myRd As OleDbDataReader
                Conn.Open()
                myRd = sqlCmd.ExecuteReader()
                While myRd.Read()
                    JBZDate = CType(myRd(0), Short) : JYear = CType(myRd(1), Short) : JMonth = CType(myRd(2), Short)
                    JNDay = CType(myRd(3), Short) : LdaysA = CType(myRd(4), Short)
                End While
                myRd.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Using
        ' If a leap month was asked for and NongLiLeap confirms it, the method continues. If not,
        ' it warns, clears the leap choice, sets RunyueFlag and repeats the lookup for NM+1. With
        ' no leap choice, neither line fires.
        If NongLiLeap(NY, NM) = 1 And RunFlag = 1 Then RunyueFlag = 0 : GoTo Goodend
        If NongLiLeap(NY, NM) = 0 And RunFlag = 1 Then RunFlag = 0 : MsgBox("农历本月非闰月，不要选择农历闰月！") : Runyue = "否" : RunyueFlag = 1 : GoTo Retry
Goodend:
        GBJyear = CType(TY, Short)
        ' nlj is the number of lunar days from the row's jieqi to ND. When the row's lunar month
        ' equals NM, nlj is ND minus the jieqi's lunar day: 15-10 gives 5, and a jieqi on solar
        ' day 6 then gives day 11. When the row's month is lower, or more than 10 higher across
        ' the year wrap, the jieqi lies in the month before, so nlj adds that month's length:
        ' 3+29-20 gives 12.
        If JYear = NM Then
            nlj = CType(ND - JMonth, Short) : GBJMonth = CType(M, Short)
        End If
        If JYear < NM Or JYear - NM > 10 Then
            nlj = CType(ND + JNDay - JMonth, Short) : GBJMonth = CType(M, Short)
        End If

        GBJDay = CType(JBZDate + nlj, Short)

        ' VB evaluates And before Or, so this is the Gregorian rule: 2000 is a leap year, 1900 is
        ' not.
        If GBJyear Mod 4 = 0 And GBJyear Mod 100 <> 0 Or GBJyear Mod 400 = 0 Then crossLYFlag = 1
        ' An overflowing day subtracts the length of month M, with February in a leap year counted
        ' as IntMonthday(2)+1. An underflow borrows from the month before M, and cuod wraps 0 to
        ' 12.
        If GBJDay > 29 And M = 2 And crossLYFlag = 1 Then GBJDay = CType(GBJDay - IntMonthday(M) - 1, Short) : GBJMonth = CType(GBJMonth + 1, Short)
        If GBJDay > IntMonthday(M) And (crossLYFlag = 0 Or (crossLYFlag = 1 And M <> 2)) Then GBJMonth = CType(GBJMonth + 1, Short) : GBJDay = CType(GBJDay - IntMonthday(M), Short)
        cuod = CType(M - 1, Short) : If cuod = 0 Then cuod = 12
        If GBJDay <= 0 And (crossLYFlag = 0 Or (crossLYFlag = 1 And cuod <> 2)) Then GBJMonth = CType(GBJMonth - 1, Short) : GBJDay = CType(GBJDay + IntMonthday(cuod), Short)
        If GBJDay <= 0 And crossLYFlag = 1 And cuod = 2 Then GBJMonth = CType(GBJMonth - 1, Short) : GBJDay = CType(GBJDay + IntMonthday(cuod) + 1, Short)

        ' A month that wraps past either end also moves the year.
        If GBJMonth = 0 Then GBJMonth = 12 : GBJyear = CType(GBJyear - 1, Short)
        If GBJMonth > 12 Then GBJMonth = 1 : GBJyear = CType(GBJyear + 1, Short)
    End Sub


    ''' <summary>
    ''' Adds the weights for the year ganzhi, the lunar month, the lunar day and the hour branch in
    ''' BaZi(8). Ten times the sum becomes the Chenggu.Amount key. Example: 3.6 gives 36, which
    ''' gives ArrNyue(3) and ArrNyue(6). CType rounds rather than truncates, so a Single sum just
    ''' under a tenth still lands on it.
    ''' </summary>
    Public Sub Chenggujisuan()
        Dim dmg, mzg, dng, szg As Single
        Dim dmgs As Single
        Dim zeroc As String
        Dim onec As String
        Dim ccgind As Short

        dmg = ArrNianLiang(IntHjzshu(BaZi(1) & BaZi(2)))
        mzg = ArrYueLiang(NMonth)
        dng = ArrRiLiang(NDay)
        szg = ArrShiLiang(IntDiZhishu(BaZi(8)))
        dmgs = dmg + mzg + dng + szg
        ccgind = CType((10) * dmgs, Short)
        gstrChenggugeShuju = vbCrLf & "袁天罡称骨算命：" & vbCrLf
        zeroc = ArrNyue(CType(Mid$(CType(ccgind, String), 1, 1), Short))
        ' Len converts the Single to text, so a whole sum such as 4 has length 1 and takes the "两"
        ' form with no "钱" part.
        If Len(dmgs) > 1 Then
            onec = ArrNyue(CType(Mid$(CType(ccgind, String), 2, 1), Short))
        Else
            onec = "零"
        End If
        Dim connStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gstrDataFileName & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;" '这里不能直接使用中文，应该为全局定义的变量
        Dim sql As String = "SELECT Text from Chenggu WHERE Amount = ? "
        Using Conn As New OleDbConnection(connStr)
            Dim sqlCmd As New OleDbCommand(sql, Conn)
            sqlCmd.Parameters.AddWithValue("", ccgind)
            Try
                Dim myRd As OleDbDataReader
                Conn.Open()
                myRd = sqlCmd.ExecuteReader()
                ' Each matching row adds a line. When there is no match, only the header and the
                ' trailing blank lines remain.
                While myRd.Read()
                    If onec <> "零" Then
                        gstrChenggugeShuju = gstrChenggugeShuju & "此命局为" & zeroc & "两" & onec & "钱：" & vbCrLf & myRd(0)
                    Else
                        gstrChenggugeShuju = gstrChenggugeShuju & "此命局为" & zeroc & "两：" & vbCrLf & myRd(0)
                    End If
                End While
                myRd.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Using
        gstrChenggugeShuju = gstrChenggugeShuju & vbCrLf & vbCrLf
    End Sub
    ''' <summary>
    ''' Shows the Content of the textbook row named tname in a new window titled title. The last
    ''' matching row wins. The text is empty when nothing matches or the read fails. Show does not
    ''' block.
    ''' </summary>
    Public Sub funcShowAllBook(ByRef title As String, ByRef tname As String)
        Dim shuju As String = ""
        Dim win As New frmNewWindow
        Dim connStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gstrDataFileName & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;" '这里不能直接使用中文，应该为全局定义的变量
        Dim sql As String = "SELECT Content from textbook WHERE Name = ? "
        Using Conn As New OleDbConnection(connStr)
            Dim sqlCmd As New OleDbCommand(sql, Conn)
            sqlCmd.Parameters.AddWithValue("", tname)
            Try
                Dim myRd As OleDbDataReader
                Conn.Open()
                myRd = sqlCmd.ExecuteReader()
                While myRd.Read()
                    shuju = CType(myRd(0), String)
                End While
                myRd.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Using
        win.Text = title
        win.RichTextBox1.Text = shuju & vbCrLf
        win.Show()

    End Sub


End Module
