' Holds the main form's print and OK button handlers and a place lookup helper. Printing shows the
' print dialog, then prints PrintDocument1. The OK handler outlines the button, calls fuzhi, and
' unless a flag stops it redraws the header and copies the lunar date into the three combo boxes.
' temp fills the shared longitude and latitude globals from the JingWeiShich table.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO 'Path(GetFullPath),File(Exists,Copy)
Imports System.Data.OleDb
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	'标记时间转换值为Integer时已进位时的值为0\否则为-1
	
	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        Try
            If PrintDialog1.ShowDialog() = DialogResult.OK Then
                PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController '打印预览后 Mono 留下的是预览的控制器
                PrintDocument1.Print()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
	End Sub
	
	
	
	Private Sub temp(ByVal diqu As String)
		'ACCESS数据库连接字符串
		Dim connString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gstrDataFileName & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
		'SQL语句
		Dim sql As String = "SELECT jingdu, shicha, weidu from JingWeiShich WHERE diqu = ? "
		'创建Connection，使用Using语法糖自动关闭资源
		Using conn As New OleDbConnection(connString)
			'创建Command
			Dim cmd As New OleDbCommand(sql, conn)
			'加入参数
			cmd.Parameters.AddWithValue("", diqu)
			'连接数据库，使用Try异常捕获
			Try
				'打开Connection
				conn.Open()
				'创建DataReader
				Dim reader As OleDbDataReader = cmd.ExecuteReader()
				'通过Read方法读取数据
				While reader.Read()
					'注意reader(N)中的索引
                    GstrJingdu = CStr(reader(0)) '经度
                    ' When several rows match, the last row read wins; with no match, GstrJingdu
                    ' and GstrWeidu keep their earlier values.
                    GstrWeidu = CStr(reader(2)) '纬度
                End While
				reader.Close()
			Catch ex As Exception
				'处理异常
				MsgBox(ex.Message)
			End Try
		End Using
    End Sub
	
    Public Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Dim CommandHwnd As System.Drawing.Graphics
        Dim aColor As Pen
        Dim rect As Rectangle

		RunyueFlag = 0 '给闰月标记赋值0
		Cursor = System.Windows.Forms.Cursors.WaitCursor
		'画出命令按钮的虚线边框
		CommandHwnd = cmdOk.CreateGraphics
		aColor = New Pen(System.Drawing.Color.Firebrick, 2)
		aColor.DashStyle = Drawing2D.DashStyle.DashDot
		
		rect = cmdOk.ClientRectangle
		' Shrinking by 2 pixels on each side keeps the 2-pixel dash-dot pen inside the button's
		' client area.
		rect.Inflate(-2, -2)
		CommandHwnd.DrawRectangle(aColor, rect)
		
		CommandHwnd.Dispose()
		aColor.Dispose()
		
		fuzhi() '给农历的阳历
		
		'找不到农历阳历数据库时，不能立即跳出，此时阳历已经出来了，只是需要把表格清空
		'立即退出此时阳历显示的是上一次的，再点也不会刷新
		If unfindmdbflag Then
		Else
            If IntKeepFlag = 1 Then GoTo ResetCursor '标记时间转换值为Integer时已进位时跳过,防止全年表格数据重复出现
            ChangeColor() '表头绘图。
			
			'完成阳历时间与农历时间值同步
			If Yangyinli = "阴" And GHour <> 23 Then
				Combo1.Text = CStr(NYear)
				Combo2.Text = CStr(NMonth)
				Combo3.Text = CStr(NDay)
			End If
			
			'完成阳历时间与农历时差值后直接跳，为避开，在子时时同步提前一天
			If Yangyinli = "阴" And GHour = 23 And NDay >= 2 And NDay <= 30 Then
				Combo1.Text = CStr(NYear)
				Combo2.Text = CStr(NMonth)
				' At hour 23 the day box shows the day before unless FujiaYezishi is set, so NDay
				' 15 shows 14; the range check leaves out day 1, so the shown day is never 0.
				If FujiaYezishi Then
					Combo3.Text = CStr(NDay)
				Else
					Combo3.Text = CStr(NDay - 1)
				End If
			End If
			
			' funcJirukhzl runs only when both FujiaJiarukhzl and RegData.RegInfoFlag are true.
			If FujiaJiarukhzl And RegData.RegInfoFlag Then funcJirukhzl()
		End If

' The IntKeepFlag jump also lands here, so the wait cursor is reset on each normal exit.
ResetCursor:
        Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	
End Class
