' Handles the main window's interactive behaviour. Preset menu entries load fixed birth records
' into shared fields and rerun the display. The date and time combo boxes are filled with their
' ranges and defaulted to the current moment, and Enter in any input box presses the OK button.
' Printing spreads the contents of RtbPrintCtrl1 over as many pages as needed by carrying a
' character offset, checkPrint, from BeginPrint through each PrintPage call. The right-click menu
' forwards to the main-menu handlers, and window geometry and the chosen background colour are
' written to the current user's registry. Option Compare Text makes the string comparisons below
' case-insensitive, and Option Strict Off lets numbers be assigned straight to combo box Text.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "对外接口Public"
    ''' <summary>
    ''' Loads a fixed sample record. The fields Xingbie, Yangyinli, Runyue, Yearstr, Monthstr,
    ''' Daystr, GBJHour and GBJMinute and the name box must all be set before diaplay runs, because
    ''' diaplay is called with no arguments and works from this shared state.
    ''' </summary>
    Public Sub Menu_QuQiuBai_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_QuQiuBai.Click
        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1899
        Monthstr = 1
        Daystr = 29
        GBJHour = 18
        GBJMinute = 20
        txtName.Text = "瞿秋白"
        ' diaplay runs before the flag test, so unfindmdbflag must already hold the value that the
        ' result depends on when the test below reads it.
        diaplay()
        ' When unfindmdbflag is set, the output text is cleared instead of coloured, and the combo
        ' boxes are left showing whatever they held before.
        If unfindmdbflag Then
            RtbPrintCtrl1.Text = ""
        Else
            ChangeColor()
            ' MingliShuzhi copies GHour and GMinute into the hour and minute boxes, not the
            ' GBJHour and GBJMinute fields assigned above. The hour and minute shown are therefore
            ' whatever those fields hold after diaplay returns.
            MingliShuzhi()
        End If

    End Sub

    ''' <summary>
    ''' Same sequence as the first preset, with a different fixed record.
    ''' </summary>
    Public Sub Menu_QiaoDan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_QiaoDan.Click
        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1963
        Monthstr = 2
        Daystr = 17
        GBJHour = 10
        GBJMinute = 20
        txtName.Text = "乔丹"
        diaplay()
        If unfindmdbflag Then
            RtbPrintCtrl1.Text = ""
        Else
            ChangeColor()
            MingliShuzhi()
        End If

    End Sub

    Public Sub Menu_ShiTaiLong_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_ShiTaiLong.Click
        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1946
        Monthstr = 7
        Daystr = 6
        GBJHour = 20
        GBJMinute = 20
        txtName.Text = "史泰龙"
        diaplay()
        If unfindmdbflag Then
            RtbPrintCtrl1.Text = ""
        Else
            ChangeColor()
            MingliShuzhi()
        End If

    End Sub

    ''' <summary>
    ''' Same sequence again; this record uses the other Xingbie value from the first three presets.
    ''' </summary>
    Public Sub Menu_MarryLian_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_MarryLian.Click
        Xingbie = "女"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1926
        Monthstr = 6
        Daystr = 1
        GBJHour = 10
        GBJMinute = 20
        txtName.Text = "玛丽莲·梦露"
        diaplay()
        If unfindmdbflag Then
            RtbPrintCtrl1.Text = ""
        Else
            ChangeColor()
            MingliShuzhi()
        End If

    End Sub

    Public Sub Menu_YiLiShaBai_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_YiLiShaBai.Click
        Xingbie = "女"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1926
        Monthstr = 4
        Daystr = 21
        GBJHour = 2
        GBJMinute = 20
        txtName.Text = "伊利沙白女王二世"
        diaplay()
        If unfindmdbflag Then
            RtbPrintCtrl1.Text = ""
        Else
            ChangeColor()
            MingliShuzhi()
        End If

    End Sub

    Public Sub Menu_myweb_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_myweb.Click
        Dim lngReturn As Integer
        ' ShellExecute with the "open" verb hands the address to the shell's default handler. The
        ' final 1 asks for a normal window, and the returned code is stored but never checked.
        lngReturn = ShellExecute(Me.Handle.ToInt32, "open", "http://www.fortune-software.example", vbNullString, vbNullString, 1)
    End Sub

    Public Sub mnu_Client_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_Client.Click
        ' The wait cursor covers only the Show call. Show is non-modal, so the cursor returns to
        ' normal as soon as the client form is displayed, not when it closes.
        Me.Cursor = Cursors.WaitCursor
        frmClient.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub mnu_Info_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_Info.Click
        ' ShowDialog is modal, so the main window stays blocked until the personal-info form
        ' closes.
        frmPersonalInfo.ShowDialog()
    End Sub

#End Region
#Region "窗体内动作"

    Private Sub frmMain_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        ' Every resize, including minimising, is routed through ResizeNote so that other code can
        ' call the same logic directly.
        ResizeNote()
    End Sub

    Public Sub ResizeNote()
        If Me.WindowState = FormWindowState.Minimized Then
        End If
    End Sub

    ''' <summary>
    ''' The KeyPress handlers below share one pattern. KeyAscii 13 (Enter) submits the form through
    ''' cmdOk.PerformClick, so Enter in any bound box behaves like clicking OK. The character is
    ''' then written back unchanged, and other keys pass through normally.
    ''' </summary>
    Private Sub Combo1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Combo1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            cmdOk.PerformClick()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub Combo2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Combo2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            cmdOk.PerformClick()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub Combo3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Combo3.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            cmdOk.PerformClick()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub Combo4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Combo4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            cmdOk.PerformClick()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub Combo5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Combo5.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            cmdOk.PerformClick()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub Combo6_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            cmdOk.PerformClick()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub Combo7_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            cmdOk.PerformClick()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub Combo8_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            cmdOk.PerformClick()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub txtName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            cmdOk.PerformClick()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Public Sub Menu_Send_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Send.Click
        Dim lngReturn As Integer
        ' Opening the bare "mailto:" scheme with no recipient starts the default mail client on a
        ' blank message. The application folder is passed as the working directory.
        lngReturn = ShellExecute(Me.Handle.ToInt32, "Open", "mailto:", "", My.Application.Info.DirectoryPath, 1)
    End Sub

    Public Sub mnu_Riganzhi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_Riganzhi.Click
        ' Modal, so the day-stem form must close before the main window takes input again.
        frmRgzh.ShowDialog()
    End Sub

    ''' <summary>
    ''' Position and size are stored only when the window is not minimised, because a minimised form
    ''' reports placeholder coordinates rather than its real bounds. Each value goes under the same
    ''' key as a string via CStr.
    ''' </summary>
    Private Sub KeepSize_FrmMain_Click()
        '当窗体不是最小化时，保存窗体尺寸和位置
        If Me.WindowState = FormWindowState.Minimized Then
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "MainWidth", CStr(Me.Width))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "MainHeight", CStr(Me.Height))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "MainLeft", CStr(Me.Left))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "MainTop", CStr(Me.Top))
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Pushes the shared date and time fields back into the five combo boxes, so the input boxes
    ''' show the record that was just displayed. Option Strict Off converts the numbers to text
    ''' implicitly.
    ''' </summary>
    Private Sub MingliShuzhi()
        Combo1.Text = Yearstr
        Combo2.Text = Monthstr
        Combo3.Text = Daystr
        Combo4.Text = GHour
        Combo5.Text = GMinute
    End Sub

    ''' <summary>
    ''' Fills the input lists once. Combo1 gets 179 years, 1882 + 0 through 1882 + 178 = 2060. Days
    ''' always run 1 to 31 whatever the month, so the day list does not stop invalid dates. Hours
    ''' run 0 to 23 and minutes 0 to 59.
    ''' </summary>
    Private Sub InitFrame()
        Dim i As Short
        For i = 0 To 178
            Combo1.Items.Add(1882 + i)
        Next i
        For i = 0 To 11
            Combo2.Items.Add(1 + i)
        Next i
        For i = 0 To 30
            Combo3.Items.Add(1 + i)
        Next i
        For i = 0 To 23
            Combo4.Items.Add(i)
        Next i
        For i = 0 To 59
            Combo5.Items.Add(i)
        Next i

        ' Defaults the selection to the current local date and time. Each value is set as text, so
        ' it need not match a list item exactly.
        Combo1.Text = Year(Now)
        Combo2.Text = Month(Now)
        Combo3.Text = VB.Day(Now)
        Combo4.Text = Hour(Now)
        Combo5.Text = Minute(Now)
        ' The first entry is the "unknown place" choice that both location boxes default to below.
        ' All the rest are regions, listed in a fixed order that the other code may rely on by
        ' position.
        ComboBoxPro.Items.Add("未知地")
        ComboBoxPro.Items.Add("北京")
        ComboBoxPro.Items.Add("上海")
        ComboBoxPro.Items.Add("天津")
        ComboBoxPro.Items.Add("重庆")
        ComboBoxPro.Items.Add("河北")
        ComboBoxPro.Items.Add("山西")
        ComboBoxPro.Items.Add("河南")
        ComboBoxPro.Items.Add("辽宁")
        ComboBoxPro.Items.Add("吉林")
        ComboBoxPro.Items.Add("黑龙江")
        ComboBoxPro.Items.Add("内蒙古")
        ComboBoxPro.Items.Add("江苏")
        ComboBoxPro.Items.Add("山东")
        ComboBoxPro.Items.Add("安徽")
        ComboBoxPro.Items.Add("浙江")
        ComboBoxPro.Items.Add("福建")
        ComboBoxPro.Items.Add("湖北")
        ComboBoxPro.Items.Add("湖南")
        ComboBoxPro.Items.Add("广东")
        ComboBoxPro.Items.Add("广西")
        ComboBoxPro.Items.Add("江西")
        ComboBoxPro.Items.Add("四川")
        ComboBoxPro.Items.Add("海南")
        ComboBoxPro.Items.Add("贵州")
        ComboBoxPro.Items.Add("云南")
        ComboBoxPro.Items.Add("西藏")
        ComboBoxPro.Items.Add("陕西")
        ComboBoxPro.Items.Add("甘肃")
        ComboBoxPro.Items.Add("青海")
        ComboBoxPro.Items.Add("宁夏")
        ComboBoxPro.Items.Add("新疆")
        ComboBoxPro.Items.Add("台湾")
        ComboBoxPro.Items.Add("香港")
        ComboBoxPro.Items.Add("澳门")
        ' The Text values are set while both boxes still have their designer style. Only after
        ' that are they locked to DropDownList, which prevents free typing from then on.
        ComboBoxPro.Text = "未知地"
        ComboBoxCou.Text = "未知地"
        ComboBoxPro.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBoxCou.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Resets the print offset at the start of every print job, including each preview render.
        ' Without this reset, a second print or a print after a preview would start where the last
        ' job stopped and skip text.
        checkPrint = 0
    End Sub


    Private Sub pdoc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Prints from offset checkPrint up to the end of the text onto this page, and stores the
        ' returned position as the start of the next page. For example, with 5000 characters and
        ' about 1800 fitting per page, the calls go 0→1800, 1800→3600 and 3600→5000, and
        ' HasMorePages becomes False after the third.
        checkPrint = RtbPrintCtrl1.Print(checkPrint, RtbPrintCtrl1.TextLength, e)

        '检查是否继续打印，如果还有文本，则e.HasMorePages设为true，打印机会自动继续打印
        If checkPrint < RtbPrintCtrl1.TextLength Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If

    End Sub


    Private Sub PagesetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PagesetupToolStripMenuItem.Click
        ' 设置页眉页脚边距
        With PageSetupDialog1
            ' The dialog is bound to the document and seeded with its current defaults, so it
            ' opens showing the settings now in use.
            .Document = PrintDocument1
            .PageSettings = PrintDocument1.DefaultPageSettings
        End With

        Dim PD As DialogResult = PageSetupDialog1.ShowDialog()
        If PD = System.Windows.Forms.DialogResult.OK Then
            ' Settings are copied back only on OK; Cancel leaves the document's page settings
            ' unchanged.
            PrintDocument1.DefaultPageSettings = PageSetupDialog1.PageSettings
        End If

    End Sub


    Private Sub PreviewToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewToolStripMenuItem1.Click
        Try
            ' A fresh preview dialog is built on every click. Showing it raises BeginPrint, so
            ' checkPrint is reset before the preview pages are generated. Any exception from
            ' rendering is shown in a message box instead of ending the program.
            Dim PrintPreviewDialog As New PrintPreviewDialog()
            PrintPreviewDialog.Document = PrintDocument1
            PrintPreviewDialog.Size = New System.Drawing.Size(400, 600)
            PrintPreviewDialog.Text = "打印预览窗口"
            PrintPreviewDialog.MaximizeBox = False
            PrintPreviewDialog.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''定制右键菜单的显示'
    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        ' Each context-menu item reuses the matching main-menu handler, passing the main-menu item
        ' as sender, so both menus share one implementation.
        Menu_Undo_Click(Menu_Undo, New System.EventArgs())
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        Menu_Cut_Click(Menu_Cut, New System.EventArgs())
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Menu_Copy_Click(Menu_Copy, New System.EventArgs())
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        Menu_Paste_Click(Menu_Paste, New System.EventArgs())
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        Menu_All_Click(Menu_All, New System.EventArgs())
    End Sub

    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        Menu_Search_Click(Menu_Search, New System.EventArgs())
    End Sub

    Private Sub FontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontToolStripMenuItem.Click
        Menu_Font_Click(Menu_Font, New System.EventArgs())
    End Sub


    Private Sub docContextMenuStrip_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles docContextMenuStrip.Opening
        ' Cut and Copy are enabled only while text is selected in RtbPrintCtrl1.
        If RtbPrintCtrl1.SelectedText = "" Then
            CutToolStripMenuItem.Enabled = False
            CopyToolStripMenuItem.Enabled = False
        Else
            CutToolStripMenuItem.Enabled = True
            CopyToolStripMenuItem.Enabled = True
        End If
        ' Paste is enabled if the clipboard holds either RTF or plain text. Both the context item
        ' and the main-menu Paste are updated together so they stay in step. Because And does not
        ' short-circuit, both clipboard formats are always read.
        If My.Computer.Clipboard.GetText(TextDataFormat.Rtf) = "" And My.Computer.Clipboard.GetText(TextDataFormat.Text) = "" Then
            PasteToolStripMenuItem.Enabled = False
            Menu_Paste.Enabled = False
        Else
            PasteToolStripMenuItem.Enabled = True
            Menu_Paste.Enabled = True
        End If
    End Sub

    Private Sub ChangeBckcolorBToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeBckcolorBToolStripMenuItem.Click
        Dim myDlg As New ColorDialog
        ' A cancelled colour dialog changes nothing. On OK the colour is applied at once, and its
        ' red, green and blue bytes are stored as three separate strings. Alpha is not stored.
        If myDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            RtbPrintCtrl1.BackColor = myDlg.Color ''保存用户设置的背景色
            BackColor_R = myDlg.Color.R
            BackColor_G = myDlg.Color.G
            BackColor_B = myDlg.Color.B
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "BackColor_R", CStr(BackColor_R))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "BackColor_G", CStr(BackColor_G))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "BackColor_B", CStr(BackColor_B))
        End If
    End Sub

    Private Sub Wangfengyi1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi1ToolStripMenuItem.Click
        ' Each chapter item calls funcShowAllBook with a display title and a key string. The key,
        ' not the title, tells the chapters apart.
        funcShowAllBook("王凤仪言行录（序）", "Wangfengyi1")
    End Sub

    Private Sub Wangfengyi2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi2ToolStripMenuItem.Click
        funcShowAllBook("第一章 童年", "Wangfengyi2")
    End Sub

    Private Sub Wangfengyi3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi3ToolStripMenuItem.Click
        funcShowAllBook("第二章 佣工", "Wangfengyi3")

    End Sub

    Private Sub Wangfengyi4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi4ToolStripMenuItem.Click
        funcShowAllBook("第三章 实行", "Wangfengyi4")
    End Sub

    Private Sub Wangfengyi5ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi5ToolStripMenuItem.Click
        funcShowAllBook("第四章 明道", "Wangfengyi5")
    End Sub

    Private Sub Wangfengyi6ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi6ToolStripMenuItem.Click
        funcShowAllBook("第五章 讲病齐家", "Wangfengyi6")
    End Sub

    Private Sub Wangfengyi7ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi7ToolStripMenuItem.Click
        funcShowAllBook("第六章 守墓", "Wangfengyi7")
    End Sub

    Private Sub Wangfengyi8ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi8ToolStripMenuItem.Click
        funcShowAllBook("第七章 度世化人", "Wangfengyi8")
    End Sub

    Private Sub Wangfengyi9ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi9ToolStripMenuItem.Click
        funcShowAllBook("第八章 倡办女学", "Wangfengyi9")
    End Sub

    Private Sub Wangfengyi10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi10ToolStripMenuItem.Click
        funcShowAllBook("第九章 兴学受挫", "Wangfengyi10")
    End Sub

    Private Sub Wangfengyi11ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi11ToolStripMenuItem.Click
        funcShowAllBook("第十章 讲病兴学", "Wangfengyi11")
    End Sub

    Private Sub Wangfengyi12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi12ToolStripMenuItem.Click
        funcShowAllBook("第十一章 吉林省兴学", "Wangfengyi12")
    End Sub

    Private Sub Wangfengyi13ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi13ToolStripMenuItem.Click
        funcShowAllBook("第十二章 黑龙江省兴学", "Wangfengyi13")
    End Sub

    Private Sub Wangfengyi14ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi14ToolStripMenuItem.Click
        funcShowAllBook("第十三章 兴学大会", "Wangfengyi14")
    End Sub

    Private Sub Wangfengyi15ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi15ToolStripMenuItem.Click
        funcShowAllBook("第十四章 游行讲演团(", "Wangfengyi15")
    End Sub

    Private Sub Wangfengyi16ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi16ToolStripMenuItem.Click
        funcShowAllBook("第十五章 贮金立业", "Wangfengyi16")
    End Sub

    Private Sub Wangfengyi17ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi17ToolStripMenuItem.Click
        funcShowAllBook("第十六章 家庭教育研究大会", "Wangfengyi17")
    End Sub

    Private Sub Wangfengyi18ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi18ToolStripMenuItem.Click
        funcShowAllBook("第十七章 崇俭结婚", "Wangfengyi18")
    End Sub

    Private Sub Wangfengyi19ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi19ToolStripMenuItem.Click
        funcShowAllBook("第十八章 北平万国道德总会", "Wangfengyi19")
    End Sub

    Private Sub Wangfengyi20ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi20ToolStripMenuItem.Click
        funcShowAllBook("第十九章 教人行道", "Wangfengyi20")
    End Sub

    Private Sub Wangfengyi21ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi21ToolStripMenuItem.Click
        funcShowAllBook("第二十章 东北立会", "Wangfengyi21")
    End Sub

    Private Sub Wangfengyi22ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi22ToolStripMenuItem.Click
        funcShowAllBook("第二十一章 游行讲道", "Wangfengyi22")
    End Sub

    Private Sub Wangfengyi23ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi23ToolStripMenuItem.Click
        funcShowAllBook("第二十二章 高级班", "Wangfengyi23")
    End Sub

    Private Sub Wangfengyi24ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi24ToolStripMenuItem.Click
        funcShowAllBook("第二十三章 圣者仪范", "Wangfengyi24")
    End Sub

    Private Sub Wangfengyi25ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi25ToolStripMenuItem.Click
        funcShowAllBook("王凤仪嘉言录", "Wangfengyi25")
    End Sub

    Private Sub Wangfengyi26ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wangfengyi26ToolStripMenuItem.Click
        ' This key differs from the one above even though both pass the same title, so the two
        ' items can show different content under one heading.
        funcShowAllBook("王凤仪嘉言录", "Wangfengyi26")
    End Sub
    ''' <summary>
    ''' A change of province runs the five ComboBoxPro helpers in fixed order, one after another, on
    ''' every change of selection.
    ''' </summary>
    Private Sub ComboBoxPro_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxPro.SelectedValueChanged
        ComboBoxPro1()
        ComboBoxPro2()
        ComboBoxPro3()
        ComboBoxPro4()
        ComboBoxPro5()
    End Sub

End Class
