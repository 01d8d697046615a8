' Takes a birth date and time, fills the form from it, validates it and then shows the result.
' Menu_InputBirthday_Click reads one line typed into an input box, passes it to getstr and writes
' the parsed globals into the option buttons and combo boxes. It then clicks cmdOk, so that typed
' and manually selected dates take the same path. fuzhi reads the combo boxes into shared globals
' and checks each field. It calls diaplay only when no check has set IntKeepFlag. loadForm
' restores the window bounds from the registry, and the other handlers open forms or a web page.
Option Compare Text
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	Public Sub Menu_InputBirthday_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_InputBirthday.Click
		' The prompt shows the line format: calendar flag (1 solar, 0 lunar), year, month, day,
		' hour, minute, gender flag (1 male), then a leap-month flag for lunar dates.
		Dim prompt, title, [Default] As String
		prompt = "输入出生日期时间" & Chr(13) & Chr(10) & _
				 "如：1 1997 12 2 13 40 1（阳历1997年12月2日13点40分，男性）" & Chr(13) & Chr(10) & "    0 1997 12 2 13 40 0 0（阴历1997年12月2日13点40分，女性）"
		title = "输入生日"
		' The previous entry becomes the default text, so the user can edit it rather than retype
		' it.
		[Default] = gstrMyValue
		' The parsed globals are zeroed so that values from an earlier entry are not reused.
		Yangyinlistr = 0
		Yearstr = 0
		Monthstr = 0
		Daystr = 0
		Hourstr = 0
		Minutestr = 0
		Xingbiestr = 0
		Runyuestr = 0

		gstrMyValue = InputBox(prompt, title, [Default])

		' InputBox returns an empty string on Cancel; any entry of two characters or fewer is
		' ignored.
		If Len(gstrMyValue) <= 2 Then Exit Sub

		' The Narrow conversion turns full-width digits and spaces, as typed with an IME, into
		' half-width ones before parsing.
		Call getstr(StrConv(gstrMyValue, VbStrConv.Narrow))
		If Intflag = False Then Exit Sub
		' Any value other than 1 selects lunar; the same applies to gender (female) and the
		' leap-month flag (unchecked).
		If Yangyinlistr = 1 Then
			rdbYangli.Checked = True
		Else
			rdbYinli.Checked = True
		End If
		If Xingbiestr = 1 Then
			rdbNan.Checked = True
		Else
			rdbNv.Checked = True
		End If
		If Runyuestr = 1 Then
			chkNongliRunyue.Checked = True
		Else
			chkNongliRunyue.Checked = False
		End If
		Combo1.Text = Yearstr
		Combo2.Text = Monthstr
		Combo3.Text = Daystr
		Combo4.Text = Hourstr
		Combo5.Text = Minutestr
		' This raises cmdOk's Click as if the user pressed OK.
		cmdOk.PerformClick()
	End Sub

	''' <summary>
	''' Each of the four values falls back to a default (40, 40, 1000, 720) when the key has no such
	''' value; the value is read once to test and again to assign.
	''' </summary>
	Private Sub loadForm()
		'获取程序窗体大小
		If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "MainLeft", Nothing) Is Nothing Then
			Me.Left = 40
		Else
			Me.Left = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "MainLeft", Nothing)
		End If
		If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "MainTop", Nothing) Is Nothing Then
			Me.Top = 40
		Else

			Me.Top = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "MainTop", Nothing)
		End If
		If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "MainWidth", Nothing) Is Nothing Then
			Me.Width = 1000
		Else

			Me.Width = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "MainWidth", Nothing)
		End If
		If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "MainHeight", Nothing) Is Nothing Then
			Me.Height = 720
		Else

			Me.Height = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "MainHeight", Nothing)
		End If

	End Sub


	Public Sub Menu_Search_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Search.Click
		frmSearch.Show()
	End Sub


	'打开软件网站
	Private Sub Picture1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim intValue As Integer
		' The window handle is converted to an Integer for RegData.ShellExecute.
		intValue = Me.Handle.ToInt32
		Call RegData.ShellExecute(intValue, "open", "http://www.zenvitia.com", Nothing, Nothing, 0)
	End Sub


	''' <summary>
	''' Every check runs even after one fails, so all bad fields turn red and report together; any
	''' failure sets IntKeepFlag to 1.
	''' </summary>
	Private Sub fuzhi()
		Dim IntWarn, IntFlag As Short
		Dim Minute As Integer '计算日期是否存在
		IntFlag = 1
		IntKeepFlag = 0
		' Colours are reset first, so only the fields that fail this run stay red.
		Combo1.ForeColor = System.Drawing.Color.Black
		Combo2.ForeColor = System.Drawing.Color.Black
		Combo3.ForeColor = System.Drawing.Color.Black
		Combo4.ForeColor = System.Drawing.Color.Black
		Combo5.ForeColor = System.Drawing.Color.Black
		'--value-----------------------------------------------------------
		Combo1.Text = Trim(Combo1.Text)
		' CShort rejects non-numeric text and values above 32767; the target then keeps its
		' previous value and the range checks below see that value.
		Combo2.Text = Trim(Combo2.Text)
		Combo3.Text = Trim(Combo3.Text)
		Combo4.Text = Trim(Combo4.Text)
		Combo5.Text = Trim(Combo5.Text)
		Try
			Yearstr = CShort(Combo1.Text)
		Catch ex As Exception
			MsgBox("年份输入太大或不是数字！")
			IntKeepFlag = 1
			Me.Cursor = System.Windows.Forms.Cursors.Default
		End Try
		Try
			Monthstr = CShort(Combo2.Text)
		Catch ex As Exception
			MsgBox("月份输入太大或不是数字！")
			IntKeepFlag = 1
			Me.Cursor = System.Windows.Forms.Cursors.Default
		End Try
		Try
			Daystr = CShort(Combo3.Text)
		Catch ex As Exception
			MsgBox("日期输入太大或不是数字！")
			IntKeepFlag = 1
			Me.Cursor = System.Windows.Forms.Cursors.Default
		End Try
		Try
			GBJHour = CShort(Combo4.Text)
		Catch ex As Exception
			MsgBox("小时输入太大或不是数字！")
			IntKeepFlag = 1
			Me.Cursor = System.Windows.Forms.Cursors.Default
		End Try
		Try
			GBJMinute = CShort(Combo5.Text)
		Catch ex As Exception
			MsgBox("分钟输入太大或不是数字！")
			IntKeepFlag = 1
			Me.Cursor = System.Windows.Forms.Cursors.Default
		End Try

		' Gender, calendar and leap month are stored as the Chinese strings the rest of the
		' program compares against.
		If rdbNan.Checked = True Then Xingbie = "男"
		If rdbNv.Checked = True Then Xingbie = "女"
		If rdbYangli.Checked = True Then Yangyinli = "阳"
		If rdbYinli.Checked = True Then Yangyinli = "阴"
		If chkNongliRunyue.Checked = True Then Runyue = "是" Else Runyue = "否"
		' A leap month only applies to the lunar calendar, so it is cleared for solar dates.
		If rdbYangli.Checked = True And chkNongliRunyue.Checked = True Then
			MessageBox.Show("选择了阳历，就不要选择农历闰月了。")
			chkNongliRunyue.Checked = False
			Runyue = "否"
		End If
		'--日期对吗？--------------------------------------------------
		If Yearstr < 1882 Or Yearstr > 2060 Then
			Combo1.ForeColor = System.Drawing.Color.Red
			IntWarn = MsgBox("年必须是1882至2060之间", 0, "年不对")
			IntKeepFlag = 1
			Me.Cursor = System.Windows.Forms.Cursors.Default
		End If
		If Monthstr < 1 Or Monthstr > 12 Then
			Combo2.ForeColor = System.Drawing.Color.Red
			IntWarn = MsgBox("月份必须是1至12", 0, "月份不对")
			IntKeepFlag = 1
			Me.Cursor = System.Windows.Forms.Cursors.Default
		End If
		If Daystr < 1 Or Daystr > 31 Then
			Combo3.ForeColor = System.Drawing.Color.Red
			IntWarn = MsgBox("日期必须是1至31", 0, "日期不对")
			IntKeepFlag = 1
			Me.Cursor = System.Windows.Forms.Cursors.Default
		End If

		If GBJHour < 0 Or GBJHour > 23 Then
			Combo4.ForeColor = System.Drawing.Color.Red
			IntWarn = MsgBox("小时必须是0至23", 0, "小时不对")
			IntKeepFlag = 1
			Me.Cursor = System.Windows.Forms.Cursors.Default
		End If

		If GBJMinute < 0 Or GBJMinute > 59 Then
			Combo5.ForeColor = System.Drawing.Color.Red
			IntWarn = MsgBox("分钟必须是1至60", 0, "分钟不对")
			IntKeepFlag = 1
			Me.Cursor = System.Windows.Forms.Cursors.Default
		End If
		Minute = 0
		' For solar dates, building a DateTime checks the day against the month, e.g. 2023-2-29
		' throws; lunar dates only get the 1–31 check above.
		If Yangyinli = "阳" Then
			Try
				Dim sdate = New DateTime(Yearstr, Monthstr, Daystr, 12, 14, 00)
			Catch ex As Exception
				IntKeepFlag = 1
				Minute = 1
				MessageBox.Show("日期不对，请重新输入。")
				Exit Sub
			End Try
		End If

		If Yangyinli = "阳" And Minute <> 0 Then
			Combo2.ForeColor = System.Drawing.Color.Red
			Combo3.ForeColor = System.Drawing.Color.Red
			IntWarn = MsgBox("请检查月日是否正确", 0, "日期不对")
			IntKeepFlag = 1
			Me.Cursor = System.Windows.Forms.Cursors.Default
		End If
		'----------------------判断日期对吗？---------------------------------

		GHour = GBJHour
		GMinute = GBJMinute

		If IntKeepFlag = 1 Then
			Exit Sub
		Else
			diaplay()
		End If
	End Sub

	Public Sub mnu_SetPass_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_SetPass.Click
		' The exact menu caption decides which dialog opens; any other caption does nothing.
		If mnu_SetPass.Text = "设置启动密码(&D)" Then
			frmSetPass.ShowDialog()
		ElseIf mnu_SetPass.Text = "取消或修改启动密码(&D)" Then
			frmCancelPass.ShowDialog()
		End If
	End Sub
End Class
