Option Compare Text

Imports System.Data.OleDb.OleDbConnection
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports System.IO

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' With On Error Resume Next, a statement that throws is skipped and loading goes on at the
        ' next line. A failed registry read, file write or CDate therefore leaves its variable at
        ' its earlier value instead of stopping the form.
        On Error Resume Next

        Dim strToday, strOKtoday, strEndtime As Date

        ' strToday holds only the date part and strOKtoday only the time of day. The time part
        ' feeds hour1 and minu1 further down.
        strToday = Today : strOKtoday = TimeOfDay
        ' The literal is converted to a Date for this comparison. An earlier system date shows the
        ' message, and End closes the whole application.
        If strToday < "2025-12-2" Then
            MsgBox("您电脑的系统日期时间不对，请双击桌面右下角的时间予以更正，否则程序不能正常工作！")
            End
        End If


        KEHUJILUWENJIANJIA = Directory.GetCurrentDirectory & "\Kehujilu\"
        JIEDIANFILE = Directory.GetCurrentDirectory & "\Kehujilu\Jiedian.dat"
        strCurrentDirectory = Directory.GetCurrentDirectory

        Dim Vstrstarpass As String, month1 As Short, day1 As Short, hour1 As Short, minu1 As Short
        ' GetValue returns the default "" when StartPass is absent, so an empty result means no
        ' start password is set.
        Vstrstarpass = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "StartPass", "")
        If Vstrstarpass = "" Then
            Me.mnu_SetPass.Text = "设置启动密码(&D)"
        End If
        ' A non-blank password opens the login dialog modally. Loading continues only if the
        ' dialog leaves gbStartPass True; otherwise End exits.
        If Trim(Vstrstarpass) <> "" Then
            frmLogin.ShowDialog()
            If gbStartPass = True Then
                Me.mnu_SetPass.Text = "取消或修改启动密码(&D)"
            Else
                End
            End If
        End If

        Init()

        Dim XiaoleiQiecuoxiafen As String
        ' Default category content has six names, each followed by a line holding 1, with every
        ' line ending in CR LF.
        XiaoleiQiecuoxiafen = "亲人" & Chr(13) + Chr(10) _
                & "1" & Chr(13) + Chr(10) _
                & "同学" & Chr(13) + Chr(10) _
                & "1" & Chr(13) + Chr(10) _
                & "同事" & Chr(13) + Chr(10) _
                & "1" & Chr(13) + Chr(10) _
                & "朋友" & Chr(13) + Chr(10) _
                & "1" & Chr(13) + Chr(10) _
                & "客户" & Chr(13) + Chr(10) _
                & "1" & Chr(13) + Chr(10) _
                & "其它" & Chr(13) + Chr(10) _
                & "1" & Chr(13) + Chr(10)


        If Not File.Exists(JIEDIANFILE) Then '第一次运行：先写好默认目录，下面一样读入
            My.Computer.FileSystem.CreateDirectory(KEHUJILUWENJIANJIA)
            File.WriteAllText(JIEDIANFILE, XiaoleiQiecuoxiafen)
        End If
        ' These run after the first-run write above, so they read either the saved categories or
        ' the defaults just written.
        getXiaoleimingcheng()
        Creatjiedian()

        ' TreeView.FullPath joins node texts with this separator, so node paths use "." rather
        ' than the default backslash.
        TreeView1.PathSeparator = "."
        CurYear = Year(strToday)

        month1 = Month(strToday) : day1 = Day(strToday) : hour1 = Hour(strOKtoday) : minu1 = Minute(strOKtoday)

        InitFrame()
        Call loadForm()

        '获取系统目录
        Call funcGetSystemDir()

        '取本机电脑信息
        Call funcGetPcCode()
        ' This fallback applies when funcGetPcCode leaves gstrPCNumber empty. Whichever value
        ' results is then stored in the registry as PCNB.
        If String.IsNullOrEmpty(gstrPCNumber) Then gstrPCNumber = "93421-31212-51260-40738"

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "PCNB", gstrPCNumber)
        Err.Clear()

        paibaziOk = False
        Me.Text = "青木排八字专业程序 V" & Myversion() & "   <青木易学系列程序> "
        ' Only paths longer than 3 characters get a backslash appended, because a root such as
        ' "C:\" already ends in one. Example: "D:\Bazi" becomes "D:\Bazi\PaibaziCld.mdb".
        gstrDataFileName = IIf(Len(My.Application.Info.DirectoryPath) > 3, My.Application.Info.DirectoryPath & "\", My.Application.Info.DirectoryPath) + "PaibaziCld.mdb"
        ' A missing database only produces a warning, and loading continues.
        If File.Exists(gstrDataFileName) = False Then
            MessageBox.Show("找不到数据库文件。")
        End If

        Call GetFujiaxinxi()
        ' A fontSize of 0 after GetFujiaxinxi means no size was loaded, so 12 is used.
        If fontSize = 0 Then fontSize = 12

        '获取各种注册信息
        Call SomeInfo()
        '写硬盘数据
        Call FirstWriteHardData()
        '检查是否注册
        Call CheckIfReg()
        '检查使用时间
        Passflag = RegInfoFlag

        Dim sDateUse As String
        RtbPrintCtrl1.BackColor = Color.FromArgb(RegData.BackColor_R, RegData.BackColor_G, RegData.BackColor_B)
        If RegInfoFlag = True Then
        Else
            '如果未注册::::::::::::: 
            sDateUse = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "YourDate", "")
            ' On the first unregistered run, today's date is stored as YourDate. Later runs find
            ' it and parse it with CDate.
            If sDateUse = "" Then
                '第一次运行此程序，记录安装时的日期
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "YourDate", CStr(strToday))
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "Year", "1995")
            End If
            If sDateUse <> "" Then
                strEndtime = CDate(sDateUse)
            End If
        End If
        TmpPassflag = RegInfoFlag
        Call MenuOK_NO() '菜单中的功能按钮，在注册前是隐藏的
        Menu_Cut.Enabled = False '左键菜单上的:“剪切”
        Menu_Copy.Enabled = False '左键菜单上的:“复制”
        Menu_Paste.Enabled = False '左键菜单上的:“粘贴”
        Menu_All.Enabled = False '左键菜单上的:"全选 "
        Menu_SaveAs.Enabled = False '左键菜单上的:"另存为"
        Menu_Print.Enabled = False '左键菜单上的:"打印"
        Menu_Font.Enabled = False '左键菜单上的:"字体"
        Menu_Search.Enabled = False '左键菜单上的:"查找"


        ' Paste is enabled only when the clipboard holds plain text or RTF. The same check is
        ' repeated at the end of this method, where it also covers PasteToolStripMenuItem.
        If My.Computer.Clipboard.GetText(TextDataFormat.Text) = "" And My.Computer.Clipboard.GetText(TextDataFormat.Rtf) = "" Then
            Menu_Paste.Enabled = False '左键菜单上的:“粘贴”
        Else
            Menu_Paste.Enabled = True '左键菜单上的:“粘贴”
        End If

        Me.Cursor = Cursors.Default     '默认鼠标指针   

        Dim strTempDate As Integer
        '计算是否超过试用期
        strTempDate = DateDiff(DateInterval.Day, CDate("2030-12-01"), Today)

        ' strTempDate is the day count from the fixed cutoff to today. It is zero or negative up
        ' to the cutoff and positive after it. Example: 5 days after gives 5, which shows
        ' shengjitishi; 25 days after falls into the branch further down.
        If strTempDate <= 0 Then
            gstrLiaofansixun = "左边树型目录可以保存记录。用鼠标右键点击，会弹出菜单，可里面有相关的记录操作功能。" & vbCrLf & vbCrLf & "各菜单项说明：" _
                    & vbCrLf & "保存记录：会将文本框里的内容（程序排出的内容可以编辑）保存到程序安装路径里的‘Kehujilu’里。" _
                    & vbCrLf & "          以求占人姓名做为文件名，注意不要重名。" _
                    & vbCrLf & "打开记录：可以打开此记录文件，用鼠标双击此记录名也可。" _
                    & vbCrLf & "删除记录：可删除目录名，也可删除记录名。（如果删除目录，里面的所有记录也将被删除。）" _
                    & vbCrLf & "重 命 名：重新修改目录名或记录名，注意不要重名。" _
                    & vbCrLf & "添加目录：添加新的目录名称。注意不要和其他目录重名。" _
                    & vbCrLf & "统计记录：统计此目录里有多少条记录。" _
                    & vbCrLf & vbCrLf & vbCrLf & "注意：记录保存在程序安装路径里的‘Kehujilu’里，您可定期将此文件夹里的所有文件拷贝出来备份。" _
                    & vbCrLf & "重新安装程序后，再将这些文件拷贝到‘Kehujilu’路径里。" & vbCrLf
            RtbPrintCtrl1.Text = "查看程序最新更新信息，请访问：http://www.qingmu-soft.example" & vbCrLf & vbCrLf & gstrLiaofansixun
        End If

        If strTempDate > 0 And strTempDate <= 20 Then
            RtbPrintCtrl1.Text = shengjitishi
        End If

        Dim gtyear1 As String, gtmonth1 As String, gtday1 As String, tmpday As Long
        ' The previous gtyear, gtmonth and gtday are kept before being overwritten, and tmpday
        ' counts the days from today to the date they form. The count goes negative once that date
        ' has passed. If they form no valid date, CDate fails and tmpday stays 0.
        gtyear1 = gtyear : gtmonth1 = gtmonth : gtday1 = gtday
        gtyear = "68477"
        gtmonth = "5678"
        gtday = "623"
        tmpday = DateDiff(DateInterval.Day, Today, CDate(gtyear1 & "-" & gtmonth1 & "-" & gtday1))

        ' When either limit is passed, a marker file is created in the system directory if it is
        ' absent, and a notice replaces the report text. When both limits hold, the expiry message
        ' wins because it is set last. Both flags are cleared after MenuOK_NO has already run with
        ' TmpPassflag.
        If strTempDate > 20 Or tmpday < 0 Then
            If Not File.Exists(gStrSystemDir & "\syspbaz737.dll") Then
                File.WriteAllText(gStrSystemDir & "\syspbaz737.dll", "")
                File.SetAttributes(gStrSystemDir & "\syspbaz737.dll", IO.FileAttributes.System)
                File.SetAttributes(gStrSystemDir & "\syspbaz737.dll", IO.FileAttributes.Hidden)
            End If

            If strTempDate > 20 Then
                RtbPrintCtrl1.Text = shengjitishi
            End If
            If tmpday < 0 Then
                RtbPrintCtrl1.Text = vbCrLf & "本软件使用期已过，请与青木联系。QQ：12345678，手机：13800000000"
            End If
            Passflag = False
            RegInfoFlag = False
        End If


        ' This runs last, so it decides the final enabled state of both paste items.
        If My.Computer.Clipboard.GetText(TextDataFormat.Rtf) = "" And My.Computer.Clipboard.GetText(TextDataFormat.Text) = "" Then
            PasteToolStripMenuItem.Enabled = False
            Menu_Paste.Enabled = False
        Else
            PasteToolStripMenuItem.Enabled = True
            Menu_Paste.Enabled = True
        End If

    End Sub

End Class
