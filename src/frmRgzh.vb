' Displays a month calendar in which each day carries its label from a 60-entry cycle, for a year
' from 1 to 5000 and a month from 1 to 12 typed into two text boxes. Every way of choosing a month
' funnels into cmdOk_Click: the form's load, the Enter key in either box, and the four labels that
' step the year or month. cmdOk_Click validates the input, calls riganzhi5000, and then lays out a
' seven-column grid from the results. riganzhi5000 fills the form-level array, day count and first
' weekday, so it must run before the grid is built. October 1582 gets its own 21-day layout in
' both methods.
Option Strict Off
Option Explicit On

Friend Class frmRgzh
  Inherits System.Windows.Forms.Form
  '本月各日的日干支、本月天数、1日是星期几（1 为星期一）
  Dim StrRiGanZhi(31) As String
  ''' <summary>
  ''' intWeekday is always 1..7 after riganzhi5000, because a remainder of 0 is mapped to 7.
  ''' IntMonthDays already includes the leap day for February.
  ''' </summary>
  Dim IntMonthDays, intWeekday As Short

  Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
    Me.Close()
  End Sub
  Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
    MsgBox("在年、月输入框里输入想要查看的年份(公元1至5000年)、月份(1至12月)，再点击'确定'或按回车键即可。" & "所计算和显示日干支均为公历数据。", MsgBoxStyle.Information, "计算日干支帮助")
  End Sub
  ''' <summary>
  ''' Steps the year back by one and redisplays. Text that is empty, non-numeric or outside the
  ''' Short range fails the conversion, shows a message and leaves the box unchanged.
  ''' </summary>
  Private Sub Label3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label3.Click
    Dim intNian As Short
    Try
      intNian = CType(TxtNian.Text, Short) - 1
    Catch excep As Exception
      Windows.Forms.MessageBox.Show("年份不对，重新输入。", Me.Text, MessageBoxButtons.OK)
      Exit Sub
    End Try
    TxtNian.Text = CStr(intNian)
    ' The clamp runs after the box is written, so year 1 stays at 1 instead of showing 0.
    If intNian < 1 Then TxtNian.Text = "1"
    cmdOk.PerformClick()
  End Sub
  Private Sub Label4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label4.Click
    Dim tmpNian As Short
    Try
      tmpNian = CType(TxtNian.Text, Short) + 1
    Catch excep As Exception
      Windows.Forms.MessageBox.Show("年份不对，重新输入。", Me.Text, MessageBoxButtons.OK)
      Exit Sub
    End Try
    TxtNian.Text = CStr(tmpNian)
    ' Same clamp on the upper side: 5000 stepped forward stays at 5000.
    If tmpNian > 5000 Then TxtNian.Text = "5000"
    cmdOk.PerformClick()
  End Sub
  ''' <summary>
  ''' Steps the month back with a year borrow. For example, 2000 and 1 becomes 1999 and 12, because
  ''' the month wraps and the year drops by one.
  ''' </summary>
  Private Sub Label5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label5.Click
    Dim tmpyue As Short
    Try
      tmpyue = CType(TxtYue.Text, Short) - 1
    Catch excep As Exception
      Windows.Forms.MessageBox.Show("月份不对，重新输入。", Me.Text, MessageBoxButtons.OK)
      Exit Sub
    End Try
    TxtYue.Text = CStr(tmpyue)
    If tmpyue < 1 Then
      TxtYue.Text = "12"
      Try
        TxtNian.Text = CStr(CType(TxtNian.Text, Short) - 1)
      Catch excep As Exception
        Windows.Forms.MessageBox.Show("年份不对，重新输入。", Me.Text, MessageBoxButtons.OK)
        Exit Sub
      End Try
      ' The year is clamped to 1 after the borrow. cmdOk_Click then validates whatever ends up in
      ' the boxes.
      If CDbl(TxtNian.Text) < 1 Then TxtNian.Text = "1"
    End If
    cmdOk.PerformClick()
  End Sub
  ''' <summary>
  ''' Steps the month forward with a year carry. For example, 2000 and 12 becomes 2001 and 1, and
  ''' 5000 and 12 becomes month 1 with the year held at 5000.
  ''' </summary>
  Private Sub Label6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label6.Click
    Dim tmpyue As Short
    Try
      tmpyue = CType(TxtYue.Text, Short) + 1
    Catch excep As Exception
      Windows.Forms.MessageBox.Show("月份不对，重新输入。", Me.Text, MessageBoxButtons.OK)
      Exit Sub
    End Try
    TxtYue.Text = CStr(tmpyue)
    If tmpyue > 12 Then
      TxtYue.Text = "1"
      Try
        TxtNian.Text = CStr(CType(TxtNian.Text, Short) + 1)
      Catch excep As Exception
        Windows.Forms.MessageBox.Show("年份不对，重新输入。", Me.Text, MessageBoxButtons.OK)
        Exit Sub
      End Try
      If CDbl(TxtNian.Text) > 5000 Then TxtNian.Text = "5000"
    End If
    cmdOk.PerformClick()
  End Sub

  Private Sub TxtNian_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtNian.KeyPress
    Dim keyascii As Short = Asc(eventArgs.KeyChar)
    ' Enter (character code 13) recalculates the calendar, so typing a value and pressing Enter
    ' works like the OK button.
    If keyascii = 13 Then
      cmdOk.PerformClick()
    End If
    eventArgs.KeyChar = Chr(keyascii)
    If keyascii = 0 Then
      eventArgs.Handled = True
    End If
  End Sub

  Private Sub TxtYue_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtYue.KeyPress
    Dim keyascii As Short = Asc(eventArgs.KeyChar)
    ' Same Enter shortcut for the month box.
    If keyascii = 13 Then
      cmdOk.PerformClick()
    End If
    eventArgs.KeyChar = Chr(keyascii)
    If keyascii = 0 Then
      eventArgs.Handled = True
    End If
  End Sub

  Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
    '----------------------------------------------------------------------------------
    Dim intNian As Short, intYue As Short, strDisplay As String
    '----------------------------------------------------------------------------------
    TxtNian.ForeColor = System.Drawing.Color.Black
    TxtYue.ForeColor = System.Drawing.Color.Black
    TxtNian.Text = Trim(TxtNian.Text)
    TxtYue.Text = Trim(TxtYue.Text)
    Try
      ' A failed conversion marks the offending box red and stops before any calculation. The
      ' range checks below run only on values that parsed.
      intNian = CType(TxtNian.Text, Short)
    Catch excep As Exception
      MsgBox("输入的年份不对！")
      TxtNian.ForeColor = System.Drawing.Color.Red
      Exit Sub
    End Try

    Try
      intYue = CType(TxtYue.Text, Short)
    Catch excep As Exception
      MsgBox("输入的月份不对！")
      TxtYue.ForeColor = System.Drawing.Color.Red
      Exit Sub
    End Try

    ' This range check matters for riganzhi5000, whose day-count arithmetic and leap rules are
    ' only handled for years 1 to 5000.
    If intNian < 1 Or intNian > 5000 Then
      MsgBox("输入年份不对，应在1-5000范围内，请重新输入!")
      Exit Sub
    End If

    If intYue < 1 Or intYue > 12 Then
      MsgBox("输入月份不对，应在1-12范围内，请重新输入!")
      Exit Sub
    End If

    ' The header line contains the text returned by LiuNianGZh for the year. Each weekday heading
    ' is eight characters wide, which sets the column width used by every grid row below.
    strDisplay = " 公元" & CStr(intNian) & "年" & "(" & LiuNianGZh(intNian) & ")" & CStr(intYue) & "月每天的日干支是：" & "    " & vbCrLf & vbCrLf & "星期一  星期二  星期三  星期四  星期五  星期六  星期日" & vbCrLf

    ' Must run before the branches below, which read intWeekday, IntMonthDays and StrRiGanZhi from
    ' this call.
    riganzhi5000(intNian, intYue)

    ' Each branch indents day 1 by 8 × (intWeekday − 1) spaces so it falls under its weekday
    ' column. Each cell is a two-character day number ("1 " padded, "10" not), the label and two
    ' spaces. Rows break after every Sunday. With intWeekday = 1, day 29 is a Monday, so it starts
    ' a new row.
    If intWeekday = 1 Then
      strDisplay = strDisplay & "1 " & StrRiGanZhi(1) & "  2 " & StrRiGanZhi(2) & "  3 " & StrRiGanZhi(3) & "  4 " & StrRiGanZhi(4) & "  5 " & StrRiGanZhi(5) & "  6 " & StrRiGanZhi(6) & "  7 " & StrRiGanZhi(7) & vbCrLf & "8 " & StrRiGanZhi(8) & "  9 " & StrRiGanZhi(9) & "  10" & StrRiGanZhi(10) & "  11" & StrRiGanZhi(11) & "  12" & StrRiGanZhi(12) & "  13" & StrRiGanZhi(13) & "  14" & StrRiGanZhi(14) & vbCrLf & "15" & StrRiGanZhi(15) & "  16" & StrRiGanZhi(16) & "  17" & StrRiGanZhi(17) & "  18" & StrRiGanZhi(18) & "  19" & StrRiGanZhi(19) & "  20" & StrRiGanZhi(20) & "  21" & StrRiGanZhi(21) & vbCrLf & "22" & StrRiGanZhi(22) & "  23" & StrRiGanZhi(23) & "  24" & StrRiGanZhi(24) & "  25" & StrRiGanZhi(25) & "  26" & StrRiGanZhi(26) & "  27" & StrRiGanZhi(27) & "  28" & StrRiGanZhi(28)
      If IntMonthDays = 29 Then strDisplay = strDisplay & vbCrLf & "29" & StrRiGanZhi(29)
      If IntMonthDays = 30 Then strDisplay = strDisplay & vbCrLf & "29" & StrRiGanZhi(29) & "  30" & StrRiGanZhi(30)
      If IntMonthDays = 31 Then strDisplay = strDisplay & vbCrLf & "29" & StrRiGanZhi(29) & "  30" & StrRiGanZhi(30) & "  31" & StrRiGanZhi(31)
    End If
    If intWeekday = 2 Then
      ' Tuesday start: days 7, 14, 21 and 28 are Mondays, so 28 opens the last row and 29 to 31
      ' follow on it.
      strDisplay = strDisplay & "        1 " & StrRiGanZhi(1) & "  2 " & StrRiGanZhi(2) & "  3 " & StrRiGanZhi(3) & "  4 " & StrRiGanZhi(4) & "  5 " & StrRiGanZhi(5) & "  6 " & StrRiGanZhi(6) & vbCrLf & "7 " & StrRiGanZhi(7) & "  8 " & StrRiGanZhi(8) & "  9 " & StrRiGanZhi(9) & "  10" & StrRiGanZhi(10) & "  11" & StrRiGanZhi(11) & "  12" & StrRiGanZhi(12) & "  13" & StrRiGanZhi(13) & vbCrLf & "14" & StrRiGanZhi(14) & "  15" & StrRiGanZhi(15) & "  16" & StrRiGanZhi(16) & "  17" & StrRiGanZhi(17) & "  18" & StrRiGanZhi(18) & "  19" & StrRiGanZhi(19) & "  20" & StrRiGanZhi(20) & vbCrLf & "21" & StrRiGanZhi(21) & "  22" & StrRiGanZhi(22) & "  23" & StrRiGanZhi(23) & "  24" & StrRiGanZhi(24) & "  25" & StrRiGanZhi(25) & "  26" & StrRiGanZhi(26) & "  27" & StrRiGanZhi(27) & vbCrLf & "28" & StrRiGanZhi(28)
      If IntMonthDays = 29 Then strDisplay = strDisplay & "  29" & StrRiGanZhi(29)
      If IntMonthDays = 30 Then strDisplay = strDisplay & "  29" & StrRiGanZhi(29) & "  30" & StrRiGanZhi(30)
      If IntMonthDays = 31 Then strDisplay = strDisplay & "  29" & StrRiGanZhi(29) & "  30" & StrRiGanZhi(30) & "  31" & StrRiGanZhi(31)
    End If
    If intWeekday = 3 Then
      strDisplay = strDisplay & "                1 " & StrRiGanZhi(1) & "  2 " & StrRiGanZhi(2) & "  3 " & StrRiGanZhi(3) & "  4 " & StrRiGanZhi(4) & "  5 " & StrRiGanZhi(5) & vbCrLf & "6 " & StrRiGanZhi(6) & "  7 " & StrRiGanZhi(7) & "  8 " & StrRiGanZhi(8) & "  9 " & StrRiGanZhi(9) & "  10" & StrRiGanZhi(10) & "  11" & StrRiGanZhi(11) & "  12" & StrRiGanZhi(12) & vbCrLf & "13" & StrRiGanZhi(13) & "  14" & StrRiGanZhi(14) & "  15" & StrRiGanZhi(15) & "  16" & StrRiGanZhi(16) & "  17" & StrRiGanZhi(17) & "  18" & StrRiGanZhi(18) & "  19" & StrRiGanZhi(19) & vbCrLf & "20" & StrRiGanZhi(20) & "  21" & StrRiGanZhi(21) & "  22" & StrRiGanZhi(22) & "  23" & StrRiGanZhi(23) & "  24" & StrRiGanZhi(24) & "  25" & StrRiGanZhi(25) & "  26" & StrRiGanZhi(26) & vbCrLf & "27" & StrRiGanZhi(27) & "  28" & StrRiGanZhi(28)
      If IntMonthDays = 29 Then strDisplay = strDisplay & "  29" & StrRiGanZhi(29)
      If IntMonthDays = 30 Then strDisplay = strDisplay & "  29" & StrRiGanZhi(29) & "  30" & StrRiGanZhi(30)
      If IntMonthDays = 31 Then strDisplay = strDisplay & "  29" & StrRiGanZhi(29) & "  30" & StrRiGanZhi(30) & "  31" & StrRiGanZhi(31)
    End If
    If intWeekday = 4 Then
      strDisplay = strDisplay & "                        1 " & StrRiGanZhi(1) & "  2 " & StrRiGanZhi(2) & "  3 " & StrRiGanZhi(3) & "  4 " & StrRiGanZhi(4) & vbCrLf & "5 " & StrRiGanZhi(5) & "  6 " & StrRiGanZhi(6) & "  7 " & StrRiGanZhi(7) & "  8 " & StrRiGanZhi(8) & "  9 " & StrRiGanZhi(9) & "  10" & StrRiGanZhi(10) & "  11" & StrRiGanZhi(11) & vbCrLf & "12" & StrRiGanZhi(12) & "  13" & StrRiGanZhi(13) & "  14" & StrRiGanZhi(14) & "  15" & StrRiGanZhi(15) & "  16" & StrRiGanZhi(16) & "  17" & StrRiGanZhi(17) & "  18" & StrRiGanZhi(18) & vbCrLf & "19" & StrRiGanZhi(19) & "  20" & StrRiGanZhi(20) & "  21" & StrRiGanZhi(21) & "  22" & StrRiGanZhi(22) & "  23" & StrRiGanZhi(23) & "  24" & StrRiGanZhi(24) & "  25" & StrRiGanZhi(25) & vbCrLf & "26" & StrRiGanZhi(26) & "  27" & StrRiGanZhi(27) & "  28" & StrRiGanZhi(28)
      If IntMonthDays = 29 Then strDisplay = strDisplay & "  29" & StrRiGanZhi(29)
      If IntMonthDays = 30 Then strDisplay = strDisplay & "  29" & StrRiGanZhi(29) & "  30" & StrRiGanZhi(30)
      If IntMonthDays = 31 Then strDisplay = strDisplay & "  29" & StrRiGanZhi(29) & "  30" & StrRiGanZhi(30) & "  31" & StrRiGanZhi(31)
    End If

    If intWeekday = 5 Then
      strDisplay = strDisplay & "                                1 " & StrRiGanZhi(1) & "  2 " & StrRiGanZhi(2) & "  3 " & StrRiGanZhi(3) & vbCrLf & "4 " & StrRiGanZhi(4) & "  5 " & StrRiGanZhi(5) & "  6 " & StrRiGanZhi(6) & "  7 " & StrRiGanZhi(7) & "  8 " & StrRiGanZhi(8) & "  9 " & StrRiGanZhi(9) & "  10" & StrRiGanZhi(10) & vbCrLf & "11" & StrRiGanZhi(11) & "  12" & StrRiGanZhi(12) & "  13" & StrRiGanZhi(13) & "  14" & StrRiGanZhi(14) & "  15" & StrRiGanZhi(15) & "  16" & StrRiGanZhi(16) & "  17" & StrRiGanZhi(17) & vbCrLf & "18" & StrRiGanZhi(18) & "  19" & StrRiGanZhi(19) & "  20" & StrRiGanZhi(20) & "  21" & StrRiGanZhi(21) & "  22" & StrRiGanZhi(22) & "  23" & StrRiGanZhi(23) & "  24" & StrRiGanZhi(24) & vbCrLf & "25" & StrRiGanZhi(25) & "  26" & StrRiGanZhi(26) & "  27" & StrRiGanZhi(27) & "  28" & StrRiGanZhi(28)
      If IntMonthDays = 29 Then strDisplay = strDisplay & "  29" & StrRiGanZhi(29)
      If IntMonthDays = 30 Then strDisplay = strDisplay & "  29" & StrRiGanZhi(29) & "  30" & StrRiGanZhi(30)
      If IntMonthDays = 31 Then strDisplay = strDisplay & "  29" & StrRiGanZhi(29) & "  30" & StrRiGanZhi(30) & "  31" & StrRiGanZhi(31)
    End If

    If intWeekday = 6 Then
      ' Saturday start: days 3, 10, 17, 24 and 31 are Mondays, so only a 31-day month needs a
      ' sixth row, holding 31 alone.
      strDisplay = strDisplay & "                                        1 " & StrRiGanZhi(1) & "  2 " & StrRiGanZhi(2) & vbCrLf & "3 " & StrRiGanZhi(3) & "  4 " & StrRiGanZhi(4) & "  5 " & StrRiGanZhi(5) & "  6 " & StrRiGanZhi(6) & "  7 " & StrRiGanZhi(7) & "  8 " & StrRiGanZhi(8) & "  9 " & StrRiGanZhi(9) & vbCrLf & "10" & StrRiGanZhi(10) & "  11" & StrRiGanZhi(11) & "  12" & StrRiGanZhi(12) & "  13" & StrRiGanZhi(13) & "  14" & StrRiGanZhi(14) & "  15" & StrRiGanZhi(15) & "  16" & StrRiGanZhi(16) & vbCrLf & "17" & StrRiGanZhi(17) & "  18" & StrRiGanZhi(18) & "  19" & StrRiGanZhi(19) & "  20" & StrRiGanZhi(20) & "  21" & StrRiGanZhi(21) & "  22" & StrRiGanZhi(22) & "  23" & StrRiGanZhi(23) & vbCrLf & "24" & StrRiGanZhi(24) & "  25" & StrRiGanZhi(25) & "  26" & StrRiGanZhi(26) & "  27" & StrRiGanZhi(27) & "  28" & StrRiGanZhi(28)
      If IntMonthDays = 29 Then strDisplay = strDisplay & "  29" & StrRiGanZhi(29)
      If IntMonthDays = 30 Then strDisplay = strDisplay & "  29" & StrRiGanZhi(29) & "  30" & StrRiGanZhi(30)
      If IntMonthDays = 31 Then strDisplay = strDisplay & "  29" & StrRiGanZhi(29) & "  30" & StrRiGanZhi(30) & vbCrLf & "31" & StrRiGanZhi(31)
    End If
    If intWeekday = 7 Then
      ' Sunday start: day 1 sits alone on the first row, and day 30 (a Monday) opens a sixth row
      ' for 30-day and 31-day months.
      strDisplay = strDisplay & "                                                1 " & StrRiGanZhi(1) & vbCrLf & "2 " & StrRiGanZhi(2) & "  3 " & StrRiGanZhi(3) & "  4 " & StrRiGanZhi(4) & "  5 " & StrRiGanZhi(5) & "  6 " & StrRiGanZhi(6) & "  7 " & StrRiGanZhi(7) & "  8 " & StrRiGanZhi(8) & vbCrLf & "9 " & StrRiGanZhi(9) & "  10" & StrRiGanZhi(10) & "  11" & StrRiGanZhi(11) & "  12" & StrRiGanZhi(12) & "  13" & StrRiGanZhi(13) & "  14" & StrRiGanZhi(14) & "  15" & StrRiGanZhi(15) & vbCrLf & "16" & StrRiGanZhi(16) & "  17" & StrRiGanZhi(17) & "  18" & StrRiGanZhi(18) & "  19" & StrRiGanZhi(19) & "  20" & StrRiGanZhi(20) & "  21" & StrRiGanZhi(21) & "  22" & StrRiGanZhi(22) & vbCrLf & "23" & StrRiGanZhi(23) & "  24" & StrRiGanZhi(24) & "  25" & StrRiGanZhi(25) & "  26" & StrRiGanZhi(26) & "  27" & StrRiGanZhi(27) & "  28" & StrRiGanZhi(28)
      If IntMonthDays = 29 Then strDisplay = strDisplay & "  29" & StrRiGanZhi(29)
      If IntMonthDays = 30 Then strDisplay = strDisplay & "  29" & StrRiGanZhi(29) & vbCrLf & "30" & StrRiGanZhi(30)
      If IntMonthDays = 31 Then strDisplay = strDisplay & "  29" & StrRiGanZhi(29) & vbCrLf & "30" & StrRiGanZhi(30) & "  31" & StrRiGanZhi(31)
    End If
    ' October 1582 replaces whatever the weekday branch built. It has 21 entries, shown as day
    ' numbers 1 to 4 and then 15 to 31. Each row of day numbers is followed by a row of labels,
    ' taken from StrRiGanZhi(1..21) in order.
    If intNian = 1582 And intYue = 10 Then
      strDisplay = " 公元" & CStr(intNian) & "年" & "(" & LiuNianGZh(intNian) & ")" & CStr(intYue) & "月每天的日干支是：" & "     " & vbCrLf & vbCrLf & "    星期一 星期二 星期三 星期四 星期五 星期六 星期日" & vbCrLf
      strDisplay = strDisplay & "    1      2      3      4      15     16     17" & vbCrLf & "    " & StrRiGanZhi(1) & "   " & StrRiGanZhi(2) & "   " & StrRiGanZhi(3) & "   " & StrRiGanZhi(4) & "   " & StrRiGanZhi(5) & "   " & StrRiGanZhi(6) & "   " & StrRiGanZhi(7) & vbCrLf & "    18     19     20     21     22     23     24" & vbCrLf & "    " & StrRiGanZhi(8) & "   " & StrRiGanZhi(9) & "   " & StrRiGanZhi(10) & "   " & StrRiGanZhi(11) & "   " & StrRiGanZhi(12) & "   " & StrRiGanZhi(13) & "   " & StrRiGanZhi(14) & vbCrLf & "    25     26     27     28     29     30     31" & vbCrLf & "    " & StrRiGanZhi(15) & "   " & StrRiGanZhi(16) & "   " & StrRiGanZhi(17) & "   " & StrRiGanZhi(18) & "   " & StrRiGanZhi(19) & "   " & StrRiGanZhi(20) & "   " & StrRiGanZhi(21)
    End If
    ' 在richtextbox1中显示日干支
    RichTextBox1.Text = strDisplay
    ' InStr returns a 1-based position, or 0 when the text is absent, and Option Strict Off lets
    ' that number act as the If test. SelectionStart is 0-based, hence ik − 1.
    Dim ik As Integer = InStr(RichTextBox1.Text, "公元", CompareMethod.Text)
    If ik Then
      RichTextBox1.SelectionStart = ik - 1 : RichTextBox1.SelectionLength = 22
      RichTextBox1.SelectionColor = System.Drawing.ColorTranslator.FromOle(8388608)
        RichTextBox1.SelectionFont = New Font("宋体", 12, FontStyle.Regular)
    Else
      Exit Sub
    End If
    ik = InStr(RichTextBox1.Text, "星期一", CompareMethod.Text)
    If ik Then
      ' In the normal header, 23 characters span exactly the headings Monday through Friday (five
      ' 3-character headings and four 2-space gaps). Those headings are coloured blue.
      RichTextBox1.SelectionStart = ik - 1 : RichTextBox1.SelectionLength = 23
      RichTextBox1.SelectionColor = System.Drawing.Color.Blue
    Else
      Exit Sub
    End If
    ik = InStr(RichTextBox1.Text, "星期六", CompareMethod.Text)
    If ik Then
      ' Eight characters cover the Saturday and Sunday headings with their 2-space gap. They are
      ' recoloured red after the blue pass, so the order of these two steps matters.
      RichTextBox1.SelectionStart = ik - 1 : RichTextBox1.SelectionLength = 8
      RichTextBox1.SelectionColor = System.Drawing.Color.Red
    Else
      Exit Sub
    End If
    ' Collapses the selection so the last coloured range is not left highlighted.
    RichTextBox1.SelectionLength = 0
    cmdOk.TabIndex = 0
  End Sub

  ''' <summary>
  ''' Builds a running day count from the start of year 1 to day 1 of month m, then takes it modulo
  ''' 60 for the label index and modulo 7 for the weekday. The label index continues day by day
  ''' through the month.
  ''' </summary>
  Sub riganzhi5000(ByRef y As Short, ByRef m As Short)
    '-------------------------------------------------------
    '计算y年m月日干支，y=1-5000
    '-------------------------------------------------------
    Dim i As Short, n As Short, gz As Short, riindex As Short, icount As Integer, tianyear As Integer, itotal As Integer
    Dim j As Short, nn As Short, iriganzhi As Integer, k As Short
    '-------------------------------------------------------
    n = 0 : j = m
    ' j is decremented before use, so the loop sums the table entries m−1 down to 0. For example,
    ' m = 3 adds IntMonthday(2), IntMonthday(1) and IntMonthday(0).
    For i = 1 To m
      j = j - 1 : n = n + IntMonthday(j)
    Next i
    gz = n + 1
    ' gz is the position of day 1 counted from the table sums alone. The 365-day years before y
    ' are added, and leap days are handled separately below.
    tianyear = y - 1 : icount = tianyear * 365 + gz
    ' One leap day for every four full years before y, adjusted by leap_variable for the same year
    ' and month.
    iriganzhi = Int(CDbl(y - 1) / 4) - leap_variable(y, m, 1)
    If y > 1582 Then
      ' The current year's leap day counts only from March on. After 1582 the century rule applies
      ' (divisible by 4 but not 100, or divisible by 400). Up to 1582 every fourth year counts.
      If (y Mod 4 = 0 And y Mod 100 <> 0 Or y Mod 400 = 0) And m >= 3 Then iriganzhi = iriganzhi + 1
    Else
      If y Mod 4 = 0 And m >= 3 Then iriganzhi = iriganzhi + 1
    End If
    '如果是闰年，并且y月在3以后，再加1
    '-------------------------------------------------------
    itotal = icount + iriganzhi
    ' The constants 13 and 5 fix the alignment of the 60-cycle and the week. For example, itotal =
    ' 2 gives riindex 15 and weekday (5 + 2) Mod 7 = 0, which becomes 7.
    riindex = ((12 + 1) + itotal) Mod 60 : intWeekday = (5 + itotal) Mod 7
    If intWeekday = 0 Then intWeekday = 7
    ' 计算y年m月共有几天
    IntMonthDays = IntMonthday(m)
    If y > 1582 Then
      ' February gains a day under the same year rules used for the leap-day offset above, so the
      ' grid length and the day count stay consistent.
      If (y Mod 4 = 0 And y Mod 100 <> 0 Or y Mod 400 = 0) And m = 2 Then IntMonthDays = IntMonthDays + 1
    Else
      If y Mod 4 = 0 And m = 2 Then IntMonthDays = IntMonthDays + 1
    End If
    ' 求y年m月每日的干支
    '-------------------------------------------------------
    For i = 1 To 31
      StrRiGanZhi(i) = ""
    Next i
    ' This single-line If sets both riindex and k only for October 1582; every other month takes
    ' the Else and keeps the computed riindex with k = 0.
    If y = 1582 And m = 10 Then riindex = 7 : k = 1 Else k = 0
    Select Case k
      Case 0
        For i = 0 To IntMonthDays - 1
          ' The remainder 0 is mapped to 60, so the lookup index stays in 1..60. For example,
          ' riindex 59 gives 59, 60 gives 60, and 61 gives 1.
          nn = (riindex Mod 60) : If nn = 0 Then nn = 60 ' 生成日干支
          StrRiGanZhi(i + 1) = ArrLiuShiJiaZi(nn)
          riindex = riindex + 1 ' 求y月下一日的干支
        Next i
      Case 1
        ' Fills exactly 21 entries, the count laid out in cmdOk_Click's October 1582 grid,
        ' starting from the fixed index 7.
        For i = 0 To 20
          nn = (riindex Mod 60) : If nn = 0 Then nn = 60 ' 生成日干支
          StrRiGanZhi(i + 1) = ArrLiuShiJiaZi(nn)
          riindex = riindex + 1 ' 求y月下一日的干支
        Next i
    End Select
  End Sub

  ''' <summary>
  ''' Opens on the current month: today's year and month are placed in the boxes and the OK click is
  ''' triggered, so the grid is shown without any input.
  ''' </summary>
  Private Sub frmRgzh_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    '---------------------------------------------------------------------
    Dim [Cdate] As Date, Cyear As Short, Cmonth As Short
    '---------------------------------------------------------------------
    [Cdate] = Today
    Cyear = Year([Cdate]) '当前年份
    Cmonth = Month([Cdate]) '当前月份
    TxtNian.Text = CStr(Cyear)
    TxtYue.Text = CStr(Cmonth)
    '---------------------------------------------------------------------
    TxtNian.SelectionLength = 4
    cmdOk.PerformClick()

  End Sub
End Class
