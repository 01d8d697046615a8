' Finds Gregorian dates whose year, month and day pillars match the ones the user picks, then
' hands the chosen date to frmMain. cmdOk_Click drives the flow. getstr reads and checks the
' picks, funcNYGztoNY turns the year pillar into candidate years and the month branch into a month
' number, funcNYRi reads solar-term days from the calendar database and scans for the matching
' day, and getbazi confirms each candidate before it is shown. Form-level arrays carry state
' between these steps, so they must run in that order. Option Compare Text governs the = and <>
' string tests but not the String.Equals calls.
Option Compare Text
Friend Class frmBaziToDate
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Slots 1 to 3 hold the year, month and day pillars as stem-plus-branch strings; slot 0 is
    ''' unused.
    ''' </summary>
    Dim sizhu(4) As String
    ''' <summary>
    ''' Set to True by getstr when an input check fails, which makes cmdOk_Click stop before any
    ''' search.
    ''' </summary>
    Dim flagok As Boolean
    ''' <summary>
    ''' Indexed by (candidate 1..3, part) with part 1 = year, 2 = month, 3 = day; a zero part marks
    ''' a candidate with no usable date.
    ''' </summary>
    Dim intNYR(3, 3) As Short
	''' <summary>
	''' Indexed by (candidate, term) with term 1 for the candidate month's solar term and term 2 for
	''' the following month's; filled by funcNYRi.
	''' </summary>
	Dim JieqiDayNYRi(3, 2) As Short
	Dim JieqiHourNYRi(3, 2) As Short
	Dim JieqiMinuteNYRi(3, 2) As Short
	
    ''' <summary>
    ''' The defaults 甲子 year, 丙子 month and 甲子 day are chosen so that they pass the year-to-month
    ''' rule checked in getstr.
    ''' </summary>
    Private Sub frmBaziToDate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Label7.Visible = False
        rdbDate1.Visible = False
        rdbDate2.Visible = False
        rdbDate3.Visible = False
        ButPaibazi.Enabled = False
        CmbYearGan.Items.Clear()
        CmbMonthGan.Items.Clear()
        CmbDayGan.Items.Clear()
        CmbYearZhi.Items.Clear()
        CmbMonthZhi.Items.Clear()
        CmbDayZhi.Items.Clear()
        CmbHourZhi.Items.Clear()
        For i = 1 To 10
            CmbYearGan.Items.Add(ArrTiangan(i))
            CmbMonthGan.Items.Add(ArrTiangan(i))
            CmbDayGan.Items.Add(ArrTiangan(i))
        Next i
        For i = 1 To 12
            CmbYearZhi.Items.Add(ArrDizhi(i))
            CmbMonthZhi.Items.Add(ArrDizhi(i))
            CmbDayZhi.Items.Add(ArrDizhi(i))
            CmbHourZhi.Items.Add(ArrDizhi(i))
        Next i
        CmbYearGan.Text = "甲"
        CmbMonthGan.Text = "丙"
        CmbDayGan.Text = "甲"
        CmbYearZhi.Text = "子"
        CmbMonthZhi.Text = "子"
        CmbDayZhi.Text = "子"
        CmbHourZhi.Text = "子"
    End Sub

    ''' <summary>
    ''' Each click starts from a clean state: flags, candidate dates, radio buttons and the transfer
    ''' button are reset before validation.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Dim i, j As Integer
		Dim tf(3) As Boolean


		flagok = False
		
		For i = 1 To 3
			tf(i) = False
		Next i
		
		tf(1) = False
		tf(2) = False
		tf(3) = False


		For i = 1 To 3
			For j = 1 To 3
				intNYR(i, j) = 0
			Next j
		Next i
		
		rdbDate1.Visible = False
		rdbDate2.Visible = False
		rdbDate3.Visible = False
		ButPaibazi.Enabled = False
		
		getstr()
		
		If flagok Then Exit Sub

        funcNYGztoNY()
        funcNYRi()
        ' A candidate needs a year from 1882 on and a nonzero month and day, and must also pass
        ' getbazi. Because each passing candidate sets Checked, the last one shown ends up
        ' selected.
        If intNYR(1, 1) >= 1882 And intNYR(1, 2) <> 0 And intNYR(1, 3) <> 0 Then
            If getbazi(intNYR(1, 1), intNYR(1, 2), intNYR(1, 3)) Then
                rdbDate1.Visible = True
                rdbDate1.Text = CStr(intNYR(1, 1)) + "年" + CStr(intNYR(1, 2)) + "月" + CStr(intNYR(1, 3)) + "日"
                rdbDate1.Checked = True
                ButPaibazi.Enabled = True
                Label7.Visible = False
            End If
        Else
            ' tf marks only candidates without a full date. One that has a date but fails getbazi
            ' stays hidden without setting tf, so Label7 appears only when all three lack a date.
            tf(1) = True
        End If

        If intNYR(2, 1) >= 1882 And intNYR(2, 2) <> 0 And intNYR(2, 3) <> 0 Then
            If getbazi(intNYR(2, 1), intNYR(2, 2), intNYR(2, 3)) Then
                rdbDate2.Visible = True
                rdbDate2.Text = CStr(intNYR(2, 1)) + "年" + CStr(intNYR(2, 2)) + "月" + CStr(intNYR(2, 3)) + "日"
                rdbDate2.Checked = True
                ButPaibazi.Enabled = True
                Label7.Visible = False
            End If
        Else
            tf(2) = True
        End If

        If intNYR(3, 1) >= 1882 And intNYR(3, 2) <> 0 And intNYR(3, 3) <> 0 Then
            If getbazi(intNYR(3, 1), intNYR(3, 2), intNYR(3, 3)) Then
                rdbDate3.Visible = True
                rdbDate3.Text = CStr(intNYR(3, 1)) + "年" + CStr(intNYR(3, 2)) + "月" + CStr(intNYR(3, 3)) + "日"
                rdbDate3.Checked = True
                ButPaibazi.Enabled = True
                Label7.Visible = False
            End If
        Else
            tf(3) = True
        End If

        If tf(1) = True And tf(2) = True And tf(3) = True Then
            Label7.Visible = True
            rdbDate1.Visible = False
            rdbDate2.Visible = False
            rdbDate3.Visible = False
            ButPaibazi.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the pillars for the given date at the chosen hour and reports whether the year,
    ''' month and day pillars equal the user's picks in sizhu. The hour branch maps to the first
    ''' hour of its two-hour period, so 子 gives 0, 丑 gives 1, and so on up to 亥 giving 21.
    ''' </summary>
    Public Function getbazi(ByRef year As Short, ByRef month As Short, ByRef day As Short) As Boolean
        Dim flag As Short
        If BaZi(8).Equals("子") Then flag = 0
        If BaZi(8).Equals("丑") Then flag = 1
        If BaZi(8).Equals("寅") Then flag = 3
        If BaZi(8).Equals("卯") Then flag = 5
        If BaZi(8).Equals("辰") Then flag = 7
        If BaZi(8).Equals("巳") Then flag = 9
        If BaZi(8).Equals("午") Then flag = 11
        If BaZi(8).Equals("未") Then flag = 13
        If BaZi(8).Equals("申") Then flag = 15
        If BaZi(8).Equals("酉") Then flag = 17
        If BaZi(8).Equals("戌") Then flag = 19
        If BaZi(8).Equals("亥") Then flag = 21

        ' Minute(Today) is always 0, because Today carries no time of day.
        NianYRGanZhi(year, month, day, flag, CShort(Minute(Today)))
        riganzhi(year, month, day, flag)

        ' Compares against BaZi(1) to BaZi(6) as they stand after the two calls above.
        If sizhu(1) = BaZi(1) & BaZi(2) And sizhu(2) = BaZi(3) & BaZi(4) And sizhu(3) = BaZi(5) & BaZi(6) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Copies the combo box text into sizhu and BaZi(8), then stops at the first failed check with
    ''' a message and flagok set.
    ''' </summary>
    Public Sub getstr()
        sizhu(1) = CmbYearGan.Text & CmbYearZhi.Text
        sizhu(2) = CmbMonthGan.Text & CmbMonthZhi.Text
        sizhu(3) = CmbDayGan.Text & CmbDayZhi.Text
        BaZi(8) = CmbHourZhi.Text

		If Not funcBaziOk(sizhu(1)) Then
			MsgBox("年柱不对，请重新选择。")
			flagok = True
			Exit Sub
		End If
		If Not funcBaziOk(sizhu(2)) Then
			MsgBox("月柱不对，请重新选择。")
			flagok = True
			Exit Sub
		End If
		If Not funcBaziOk(sizhu(3)) Then
			MsgBox("日柱不对，请重新选择。")
			flagok = True
			Exit Sub
		End If
		' Typed text can be anything, so the hour must be one of the twelve branches.
		If BaZi(8) <> "子" And BaZi(8) <> "丑" And BaZi(8) <> "寅" And BaZi(8) <> "卯" And BaZi(8) <> "辰" And BaZi(8) <> "巳" And BaZi(8) <> "午" And BaZi(8) <> "未" And BaZi(8) <> "申" And BaZi(8) <> "酉" And BaZi(8) <> "戌" And BaZi(8) <> "亥" Then
			MsgBox("时辰不对，请重新选择。")
			flagok = True
			Exit Sub
		End If
		' Each year stem pair allows only twelve month pillars. For example, a 甲 or 己 year allows
		' 丙寅 through 丁丑, so 戊寅 in a 甲 year is rejected.
		If (Mid(sizhu(1), 1, 1) = "甲" Or Mid(sizhu(1), 1, 1) = "己") And sizhu(2) <> "丙寅" And sizhu(2) <> "丁卯" And sizhu(2) <> "戊辰" And sizhu(2) <> "己巳" And sizhu(2) <> "庚午" And sizhu(2) <> "辛未" And sizhu(2) <> "壬申" And sizhu(2) <> "癸酉" And sizhu(2) <> "甲戌" And sizhu(2) <> "乙亥" And sizhu(2) <> "丙子" And sizhu(2) <> "丁丑" Then
			MsgBox("年月柱不对，不符合年上起月法，请仔细检查。")
			flagok = True
			Exit Sub
		End If
		If (Mid(sizhu(1), 1, 1) = "乙" Or Mid(sizhu(1), 1, 1) = "庚") And sizhu(2) <> "戊寅" And sizhu(2) <> "己卯" And sizhu(2) <> "庚辰" And sizhu(2) <> "辛巳" And sizhu(2) <> "壬午" And sizhu(2) <> "癸未" And sizhu(2) <> "甲申" And sizhu(2) <> "乙酉" And sizhu(2) <> "丙戌" And sizhu(2) <> "丁亥" And sizhu(2) <> "戊子" And sizhu(2) <> "己丑" Then
			MsgBox("年月柱不对，不符合年上起月法，请仔细检查。")
			flagok = True
			Exit Sub
		End If
		If (Mid(sizhu(1), 1, 1) = "丙" Or Mid(sizhu(1), 1, 1) = "辛") And sizhu(2) <> "庚寅" And sizhu(2) <> "辛卯" And sizhu(2) <> "壬辰" And sizhu(2) <> "癸巳" And sizhu(2) <> "甲午" And sizhu(2) <> "乙未" And sizhu(2) <> "丙申" And sizhu(2) <> "丁酉" And sizhu(2) <> "戊戌" And sizhu(2) <> "己亥" And sizhu(2) <> "庚子" And sizhu(2) <> "辛丑" Then
			MsgBox("年月柱不对，不符合年上起月法，请仔细检查。")
			flagok = True
			Exit Sub
		End If
		If (Mid(sizhu(1), 1, 1) = "丁" Or Mid(sizhu(1), 1, 1) = "壬") And sizhu(2) <> "壬寅" And sizhu(2) <> "癸卯" And sizhu(2) <> "甲辰" And sizhu(2) <> "乙巳" And sizhu(2) <> "丙午" And sizhu(2) <> "丁未" And sizhu(2) <> "戊申" And sizhu(2) <> "己酉" And sizhu(2) <> "庚戌" And sizhu(2) <> "辛亥" And sizhu(2) <> "壬子" And sizhu(2) <> "癸丑" Then
			MsgBox("年月柱不对，不符合年上起月法，请仔细检查。")
			flagok = True
			Exit Sub
		End If
		If (Mid(sizhu(1), 1, 1) = "戊" Or Mid(sizhu(1), 1, 1) = "癸") And sizhu(2) <> "甲寅" And sizhu(2) <> "乙卯" And sizhu(2) <> "丙辰" And sizhu(2) <> "丁巳" And sizhu(2) <> "戊午" And sizhu(2) <> "己未" And sizhu(2) <> "庚申" And sizhu(2) <> "辛酉" And sizhu(2) <> "壬戌" And sizhu(2) <> "癸亥" And sizhu(2) <> "甲子" And sizhu(2) <> "乙丑" Then
			MsgBox("年月柱不对，不符合年上起月法，请仔细检查。")
			flagok = True
			Exit Sub
		End If
	End Sub
	
	''' <summary>
	''' Linear search of the 60-entry cycle table; True on the first exact match.
	''' </summary>
	Public Function funcBaziOk(ByRef BaZi As String) As Boolean
		Dim i As Short
		For i = 1 To 60
			If BaZi = ArrLiuShiJiaZi(i) Then
				funcBaziOk = True
				Exit Function
			End If
		Next i
		funcBaziOk = False
	End Function
	
	''' <summary>
	''' Maps the year pillar's position in the 60-cycle (sjz) onto years counted from 1882, where
	''' position 19 falls. For example, sjz = 19 gives 1882, 1942 and 2002, while sjz = 1 gives 1924
	''' and 1984 and leaves the third candidate at 0.
	''' </summary>
	Public Sub funcNYGztoNY()
		Dim i As Short
		Dim sjz As Short
		
		' The loop keeps the last match; getstr has already ensured there is one.
		For i = 1 To 60
			If sizhu(1) = ArrLiuShiJiaZi(i) Then
				sjz = i
			End If
		Next i
		If sjz >= 19 Then
			intNYR(1, 1) = 1882 + sjz - 19
			intNYR(2, 1) = 1882 + sjz - 19 + 60
			intNYR(3, 1) = 1882 + sjz - 19 + 120
			If intNYR(3, 1) > 2060 Then
				intNYR(3, 1) = 0
			End If
		End If
		If sjz < 19 Then
			intNYR(1, 1) = 1882 + sjz - 19 + 60
			intNYR(2, 1) = 1882 + sjz - 19 + 120
		End If
		
		' A 丑 month pillar moves every candidate year forward by one. This also turns an unused
		' third year of 0 into 1, which the later 1882 test still rejects.
		If Mid(sizhu(2), 2, 1) = "丑" Then
			intNYR(1, 1) = intNYR(1, 1) + 1
			intNYR(2, 1) = intNYR(2, 1) + 1
			intNYR(3, 1) = intNYR(3, 1) + 1
		End If
		
		' The month number is one less than IntDiZhishu for the month branch, and a result of 0
		' wraps to 12. All three candidates share this month.
		intNYR(1, 2) = IntDiZhishu(Mid(sizhu(2), 2, 1)) - 1
		If intNYR(1, 2) = 0 Then
			intNYR(1, 2) = 12
		End If
		intNYR(2, 2) = intNYR(1, 2)
		intNYR(3, 2) = intNYR(1, 2)
		
	End Sub

    ''' <summary>
    ''' For each candidate, it finds the day of that month's solar term and of the next month's,
    ''' then tests every day in between with riganzhiBZto against the day pillar. A match overwrites
    ''' the candidate's year, month and day; without a match the day stays 0.
    ''' </summary>
    Public Sub funcNYRi()
        Dim DateStr1, DateStr2 As String
        Dim Ni, Yi, Ri As Short
        Dim NYi(3, 2) As Short
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Dim TempDate As Date
        For Ni = 1 To 3
            For Yi = 1 To 2
                JieqiDayNYRi(Ni, Yi) = 0
                JieqiHourNYRi(Ni, Yi) = 0
                JieqiMinuteNYRi(Ni, Yi) = 0
                NYi(Ni, Yi) = 0
            Next Yi
        Next Ni

        Dim sDBConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gstrDataFileName & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        Dim sSQLSelectCmdStr As String = "SELECT JieqiDay, JieqiHour, JieqiMinute from calendar WHERE Nian = ? AND JieqiMonth = ? "

        For Ni = 1 To 3
            If intNYR(Ni, 1) >= 1882 And intNYR(Ni, 2) > 0 And intNYR(Ni, 2) < 13 Then

                Using ObjDBConnection As New OleDb.OleDbConnection(sDBConnectionString)
                    Dim ObjDBCommand As New OleDb.OleDbCommand(sSQLSelectCmdStr, ObjDBConnection)
                    ObjDBCommand.Parameters.AddWithValue("", intNYR(Ni, 1))
                    ObjDBCommand.Parameters.AddWithValue("", intNYR(Ni, 2))
                    Try
                        ObjDBConnection.Open()
                        Dim ObjDBDataReader As OleDb.OleDbDataReader = ObjDBCommand.ExecuteReader()


                        ' If several rows match, the last one read wins.
                        While ObjDBDataReader.Read()

                            JieqiDayNYRi(Ni, 1) = ObjDBDataReader.Item(0)
                            JieqiHourNYRi(Ni, 1) = ObjDBDataReader.Item(1)
                            JieqiMinuteNYRi(Ni, 1) = ObjDBDataReader.Item(2)

                        End While
                        ObjDBDataReader.Close()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End Using
                ' A term that falls in hour 23 is counted from the next day.
                If JieqiHourNYRi(Ni, 1) = 23 Then
                    JieqiDayNYRi(Ni, 1) = JieqiDayNYRi(Ni, 1) + 1
                End If
                ' The next month wraps from 12 to 1 of the following year.
                NYi(Ni, 2) = intNYR(Ni, 2) + 1
                If NYi(Ni, 2) = 13 Then
                    NYi(Ni, 2) = 1
                    NYi(Ni, 1) = intNYR(Ni, 1) + 1
                Else
                    NYi(Ni, 1) = intNYR(Ni, 1)
                End If

                Using ObjDBConnection As New OleDb.OleDbConnection(sDBConnectionString)
                    Dim ObjDBCommand As New OleDb.OleDbCommand(sSQLSelectCmdStr, ObjDBConnection)
                    ObjDBCommand.Parameters.AddWithValue("", NYi(Ni, 1))
                    ObjDBCommand.Parameters.AddWithValue("", NYi(Ni, 2))
                    Try
                        ObjDBConnection.Open()
                        Dim ObjDBDataReader As OleDb.OleDbDataReader = ObjDBCommand.ExecuteReader()

                        While ObjDBDataReader.Read()

                            JieqiDayNYRi(Ni, 2) = ObjDBDataReader.Item(0)
                            JieqiHourNYRi(Ni, 2) = ObjDBDataReader.Item(1)
                            JieqiMinuteNYRi(Ni, 2) = ObjDBDataReader.Item(2)

                        End While
                        ObjDBDataReader.Close()


                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End Using

            End If

            ' These strings are built even for skipped candidates. The day scan runs only when
            ' both parse as dates.
            DateStr1 = intNYR(Ni, 1) & "-" & intNYR(Ni, 2) & "-" & JieqiDayNYRi(Ni, 1)
            DateStr2 = NYi(Ni, 1) & "-" & NYi(Ni, 2) & "-" & JieqiDayNYRi(Ni, 2)
            If IsDate(DateStr1) And IsDate(DateStr2) Then
                Dim diff As Short = DateDiff(DateInterval.Day, CDate(DateStr1), CDate(DateStr2))
                ' TempDate equals the start date plus Ri, so both term days are included. A span
                ' of about 30 days is shorter than the 60-day cycle, so at most one day normally
                ' matches.
                For Ri = 0 To diff
                    TempDate = DateAdd(DateInterval.Day, 1, DateAdd(DateInterval.Day, Ri - 1, CDate(DateStr1)))
                    Dim iYear, iMonth, iDay As Short
                    iYear = Year(TempDate)
                    iMonth = Month(TempDate)
                    iDay = Microsoft.VisualBasic.DateAndTime.Day(TempDate)
                    If (riganzhiBZto(iYear, iMonth, iDay) = sizhu(3)) Then
                        intNYR(Ni, 1) = Year(TempDate)
                        intNYR(Ni, 2) = Month(TempDate)
                        intNYR(Ni, 3) = Microsoft.VisualBasic.DateAndTime.Day(TempDate)
                    End If

                Next Ri
            End If


        Next Ni

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Counts days from a fixed origin to y-m-d and maps the count onto the 60-cycle. tmp is the
    ''' day of the year from IntMonthday, b adds 365 for each earlier year, and c adds leap days
    ''' corrected by leap_variable. In a leap year, one more day is added from March onward.
    ''' </summary>
    Public Function riganzhiBZto(ByRef y As Short, ByRef m As Short, ByRef d As Short) As String
		Dim tiandi As Short
		Dim tmp As Short
		Dim b As Integer
		Dim c As Integer
		Dim i As Short
		Dim day_c As Integer
		Dim month_c As Short
		Dim mp As Short
		
		month_c = 0
		mp = 1
		i = m
		
		' The month index is decremented before each add, so m = 3 sums IntMonthday(2) and
		' IntMonthday(1), and m = 1 sums nothing.
		Do Until mp = m
			i = i - 1
			month_c = month_c + IntMonthday(i)
			mp = mp + 1
		Loop 
		
		tmp = month_c + d
		
		b = (y - 1) * 365 + tmp
		c = Int((y - 1) / 4) - leap_variable(y, m, d)
		If ((y Mod 4 = 0 And y Mod 100 <> 0) Or y Mod 400 = 0) And m >= 3 Then
			c = Int((y - 1) / 4) - leap_variable(y, m, d) + 1
		End If
		
		day_c = b + c
		' A remainder of 0 becomes 60 because the cycle table is indexed 1 to 60.
		tiandi = (13 + day_c) Mod 60
		If tiandi = 0 Then
			tiandi = 60
		End If
		
		riganzhiBZto = ArrLiuShiJiaZi(tiandi)
		
	End Function
	
	''' <summary>
	''' Sends the selected candidate date and the hour-branch start hour to frmMain, runs frmMain's
	''' OK handler, and closes this form. If no radio button is checked, the preset values 2016-1-1
	''' at hour 0 are sent.
	''' </summary>
	Private Sub ButPaibazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButPaibazi.Click
		Dim aNian As String = "2016"
		Dim aYue As String = "1"
		Dim aRi As String = "1"
		Dim aHour As String = "0"

		If rdbDate1.Checked Then
			aNian = intNYR(1, 1).ToString
            aYue = intNYR(1, 2).ToString
            aRi = intNYR(1, 3).ToString
        End If
        If rdbDate2.Checked Then
            aNian = intNYR(2, 1).ToString
            aYue = intNYR(2, 2).ToString
            aRi = intNYR(2, 3).ToString
        End If
        If rdbDate3.Checked Then
            aNian = intNYR(3, 1).ToString
            aYue = intNYR(3, 2).ToString
            aRi = intNYR(3, 3).ToString
        End If

        If BaZi(8).Equals("子") Then aHour = "0"
        If BaZi(8).Equals("丑") Then aHour = "1"
        If BaZi(8).Equals("寅") Then aHour = "3"
        If BaZi(8).Equals("卯") Then aHour = "5"
        If BaZi(8).Equals("辰") Then aHour = "7"
        If BaZi(8).Equals("巳") Then aHour = "9"
        If BaZi(8).Equals("午") Then aHour = "11"
        If BaZi(8).Equals("未") Then aHour = "13"
        If BaZi(8).Equals("申") Then aHour = "15"
        If BaZi(8).Equals("酉") Then aHour = "17"
        If BaZi(8).Equals("戌") Then aHour = "19"
        If BaZi(8).Equals("亥") Then aHour = "21"

        frmMain.Combo1.Text = aNian
        frmMain.Combo2.Text = aYue
        frmMain.Combo3.Text = aRi
        frmMain.Combo4.Text = aHour
        frmMain.ComboBoxPro.Text = "未知地"
		frmMain.ComboBoxCou.Text = "未知地"

        ' If neither gender button is checked, frmMain's gender is left as it was.
        If rdbMan.Checked Then frmMain.rdbNan.Checked = True
        If rdbWoman.Checked Then frmMain.rdbNv.Checked = True

        frmMain.rdbYangli.Checked = True
        frmMain.rdbYinli.Checked = False
        frmMain.cmdOK_Click(cmdOk, New System.EventArgs())

        Me.Close()
    End Sub

End Class
