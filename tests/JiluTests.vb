Imports System.Linq
Imports Microsoft.Win32

'记录树、客户资料、抬头及结尾信息、排八字设置、启动密码、关于、注册
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class JiluTests
    Inherits ChengxuCeshi
    ''' <summary>
    ''' Folder of the assembly that holds frmMain; the Kehujilu records folder, Kehuziliao.txt and
    ''' Info.txt are deleted and checked here, so the tests look where the program keeps them.
    ''' </summary>
    Private ReadOnly strMulu As String = Path.GetDirectoryName(GetType(frmMain).Assembly.Location)

    ''' <summary>
    ''' Cleaning before MyBase.Qidong means the program starts with no records, client list or
    ''' header file left from an earlier run.
    ''' </summary>
    Public Overrides Sub Qidong()
        Qingli()
        MyBase.Qidong()
    End Sub

    Public Overrides Sub Guanbi()
        ' Cleaning again after shutdown leaves the program folder without these files for the next
        ' fixture.
        MyBase.Guanbi()
        Qingli()
    End Sub

    '删掉测试在程序目录里留下的记录、客户资料和 Info.txt
    Private Sub Qingli()
        ' Directory.Delete throws on a missing folder, so it is checked first; File.Delete does
        ' not throw for a missing file.
        If Directory.Exists(Path.Combine(strMulu, "Kehujilu")) Then Directory.Delete(Path.Combine(strMulu, "Kehujilu"), True)
        File.Delete(Path.Combine(strMulu, "Kehuziliao.txt"))
        File.Delete(Path.Combine(strMulu, "Info.txt"))
    End Sub

    '像用户那样关掉程序再启动（保留注册表和文件）
    Private Sub Chongqi()
        ' The old main form must be closed before GuanbiChengxu. Once it is disposed,
        ' My.Forms.frmMain hands back a fresh instance whose Load reads the saved tree, settings
        ' and registry again, as a real restart would.
        f.Close()
        GuanbiChengxu()
        f = Global.PaiBazi.My.MyProject.Forms.frmMain
        f.Show()
        Application.DoEvents()
    End Sub

    '做 actDianji（点菜单项、重启……），其间打开的模态窗体交给 caozuo，消息框按“确定”；返回消息框的文字
    Private Function Dakai(ByVal actDianji As Action, Optional ByVal caozuo As Action(Of Form) = Nothing) As List(Of String)
        ' Collects message-box texts in the order they appear.
        Dim lstXiaoxi As New List(Of String)
        ' A WinForms timer still ticks while actDianji is blocked inside ShowDialog or MsgBox,
        ' because the modal loop pumps messages. Each tick, every 100 ms, handles whatever modal
        ' dialog is open.
        Using tmr As New Timer() With {.Interval = 100}
            AddHandler tmr.Tick, Sub()
                                     ' ToList takes a snapshot, because closing a dialog changes
                                     ' Application.OpenForms while it is being walked.
                                     For Each frm As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.Modal).ToList()
                                         If frm.GetType().Name = "MessageBoxForm" Then
                                             ' The message box's text is read from its private
                                             ' msgbox_text field by reflection. Setting
                                             ' DialogResult to OK closes it.
                                             lstXiaoxi.Add(CStr(frm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm)))
                                             frm.DialogResult = DialogResult.OK
                                         ElseIf caozuo IsNot Nothing Then
                                             ' caozuo must close the dialog it is given. Otherwise
                                             ' it is called again on every tick, and actDianji
                                             ' never returns if caozuo is Nothing.
                                             caozuo(frm)
                                         End If
                                     Next
                                 End Sub
            tmr.Start()
            ' actDianji returns only after all its dialogs are closed. Leaving the Using block
            ' then disposes the timer, so no tick outlives the call.
            actDianji()
        End Using
        Return lstXiaoxi
    End Function

    Private Function Jiedian(ByVal strLujing As String) As TreeNode
        ' Searches only the root folders and their direct children. Paths use "." between folder
        ' and record, as FullPath gives them, e.g. "亲人.张三". First throws if nothing matches.
        Return f.TreeView1.Nodes.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(n.Nodes.Cast(Of TreeNode)())).First(Function(n) n.FullPath = strLujing)
    End Function

    <Test> Public Sub Jilu_BaocunChongqiHouShuangjiDakaiBingTongji()
        Paipan(f, "张三", 1990, 5, 20, 10, 30, True)
        ' Node 0 is the first root folder, 亲人, so the record is saved as 亲人.张三.
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
        f.ToolStripMenuItem16.PerformClick()
        Chongqi()
        f.TreeView1.SelectedNode = Jiedian("亲人.张三")
        ' OnDoubleClick is protected, so it is invoked by reflection to open the record the way a
        ' user's double-click would.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.TreeView1, {EventArgs.Empty})
        ' 庚午 is the year pillar of 1990. Finding it shows the saved report came back after the
        ' restart.
        StringAssert.Contains("庚午", f.RtbPrintCtrl1.Text)
        Assert.AreEqual("张三", f.txtName.Text)
        Assert.AreEqual({"'亲人'里有 1 个记录。"}, Dakai(AddressOf f.TongjiJToolStripMenuItem.PerformClick).ToArray())
    End Sub

    <Test> Public Sub Jilu_ChongmingmingTianjiaMuluQuxiao()
        Paipan(f, "张三", 1990, 5, 20, 10, 30, True)
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
        f.ToolStripMenuItem16.PerformClick()
        f.txtName.Text = "王.五" : f.ToolStripMenuItem16.PerformClick()
        Dim strXinming As String = "李四"
        ' The lambda captures strXinming itself, so each later assignment decides what the next
        ' dialog receives. An empty name presses Cancel instead of OK.
        Dim caozuo As Action(Of Form) = Sub(frm)
                                            Dim txt As TextBox = frm.Controls("txtName")
                                            txt.Text = strXinming
                                            CType(frm.Controls(If(strXinming = "", "cmdCancel", "cmdOK")), Button).PerformClick()
                                        End Sub
        f.TreeView1.SelectedNode = Jiedian("亲人.张三")
        Dakai(AddressOf f.RenameToolStripMenuItem.PerformClick, caozuo)
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
        ' Renaming the root folder 亲人 to 家人 must carry its records along; 李四 is found under 家人
        ' after the restart.
        strXinming = "家人" : Dakai(AddressOf f.RenameToolStripMenuItem.PerformClick, caozuo)
        strXinming = "新目录" : Dakai(AddressOf f.AddGenjiedianAToolStripMenuItem.PerformClick, caozuo)
        ' The cancelled add must leave no folder, so only 新目录 is appended at the end of the list
        ' checked below.
        strXinming = "" : Dakai(AddressOf f.AddGenjiedianAToolStripMenuItem.PerformClick, caozuo)
        Chongqi()
        Assert.AreEqual({"家人", "同学", "同事", "朋友", "客户", "其它", "新目录"}, f.TreeView1.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
        Assert.IsTrue(File.Exists(Path.Combine(strMulu, "Kehujilu", "家人.王.五.rtf")))
        f.TreeView1.SelectedNode = Jiedian("家人.李四")
        ' An empty list means opening the renamed record raised no message box, i.e. its file was
        ' found under the new name.
        Assert.IsEmpty(Dakai(AddressOf f.NToolStripMenuItemOpenfile.PerformClick))
        StringAssert.Contains("庚午", f.RtbPrintCtrl1.Text)
    End Sub

    '第一次运行就查重名；删掉记录或目录后，数组仍与树一致：重名照样拒绝，删掉的目录名可以再用
    <Test> Public Sub Jilu_ShanchuJiluHeMuluHouChongmingRengJujue()
        Dim strChongming As String = "此目录里有相同的客户名了，请修改求占人姓名，然后再保存。"
        Paipan(f, "张三", 1990, 5, 20, 10, 30, True)
        ' Root order at start is 亲人, 同学, 同事, 朋友, 客户, 其它, so index 4 is 客户.
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(4)
        f.ToolStripMenuItem16.PerformClick()
        f.txtName.Text = "李四" : f.ToolStripMenuItem16.PerformClick()
        f.txtName.Text = "张三"
        Assert.AreEqual({strChongming}, Dakai(AddressOf f.ToolStripMenuItem16.PerformClick).ToArray())
        f.TreeView1.SelectedNode = Jiedian("客户.张三")
        ' ToolStripMenuItem17 deletes the selected node; Dakai answers its confirmation boxes with
        ' OK.
        Dakai(AddressOf f.ToolStripMenuItem17.PerformClick)
        Assert.IsFalse(File.Exists(Path.Combine(strMulu, "Kehujilu", "客户.张三.rtf")))
        ' Selecting the root folder 同学 makes the next delete remove the whole folder, together
        ' with the 赵.六 record just saved in it.
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(1)
        f.txtName.Text = "赵.六" : f.ToolStripMenuItem16.PerformClick()
        Dakai(AddressOf f.ToolStripMenuItem17.PerformClick)
        Assert.IsFalse(File.Exists(Path.Combine(strMulu, "Kehujilu", "同学.赵.六.rtf")))
        ' Re-adding 同学 must raise no duplicate message, because the deleted folder name is free
        ' again. It is appended at the end.
        Assert.IsEmpty(Dakai(AddressOf f.AddGenjiedianAToolStripMenuItem.PerformClick, Sub(frm)
                                                                                          frm.Controls("txtName").Text = "同学"
                                                                                          CType(frm.Controls("cmdOK"), Button).PerformClick()
                                                                                      End Sub))
        ' After 同学 moved to the end the order is 亲人, 同事, 朋友, 客户, 其它, 同学, so index 3 is now 客户.
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(3)
        f.txtName.Text = "王五" : f.ToolStripMenuItem16.PerformClick()
        f.txtName.Text = "李四"
        Assert.AreEqual({strChongming}, Dakai(AddressOf f.ToolStripMenuItem16.PerformClick).ToArray())
        Chongqi()
        Assert.AreEqual({"亲人", "同事", "朋友", "客户", "其它", "同学"}, f.TreeView1.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
        ' 张三 was deleted, so 客户 holds only 李四 and the newly saved 王五.
        Assert.AreEqual({"李四", "王五"}, f.TreeView1.Nodes(3).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
    End Sub

    <Test> Public Sub Kehu_PaipanYuCuowuJujue()
        Dim kh As frmClient = Global.PaiBazi.My.MyProject.Forms.frmClient
        ' Dakai answers any message box raised while the client form loads.
        Dakai(AddressOf kh.Show)
        kh.TextBox1.Text = "李四：1 2000 1 1 12 0 1" : kh.ButtonAdd.PerformClick()
        kh.TextBox1.Text = "王五：1 1990 5 二十 10 30 1" : kh.ButtonAdd.PerformClick()
        ' ButtonUpdate writes the list to disk; the restart then proves it was reloaded.
        kh.ButtonUpdate.PerformClick()
        kh.ButtonClose.PerformClick()
        Chongqi()
        kh = Global.PaiBazi.My.MyProject.Forms.frmClient
        kh.Show()
        Dim item As ListViewItem = kh.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) x.Text.StartsWith("李四"))
        ' Both Selected and Focused are set, as a mouse click would set them, before ButtonOk is
        ' pressed.
        item.Selected = True : item.Focused = True
        kh.ButtonOk.PerformClick()
        Assert.AreEqual("李四", f.txtName.Text)
        ' 2000-1-1 12:00 falls in 己卯 year, 丙子 month, 戊午 day and 戊午 hour.
        Assert.AreEqual("己卯 丙子 戊午 戊午", Sizhu())
        StringAssert.Contains("戊午", f.RtbPrintCtrl1.Text)
        item = kh.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) x.Text.StartsWith("王五"))
        item.Selected = True : item.Focused = True
        Assert.AreEqual({"输入的格式不对，请按提示的格式输入。"}, Dakai(AddressOf kh.ButtonOk.PerformClick).ToArray())
        ' The rejected entry leaves the main form on the previous person.
        Assert.AreEqual("李四", f.txtName.Text)
        kh.Close()
    End Sub

    <Test> Public Sub Kehu_ZidongJiaruZhiXianZhuce()
        ' Turns automatic adding to the client list on; the restart makes the program read it.
        Registry.SetValue(RegData.KEY_SUBKEY_CURRENT_USER_PAIBAZI, "FujiaJiarukhzl", "1")
        Chongqi()
        Paipan(f, "张三", 1990, 5, 20, 10, 30, True)
        ' While unregistered, charting adds nothing even with the setting on.
        Assert.IsFalse(File.Exists(clientfilepath))
        RegData.RegInfoFlag = True '只在本测试里当作已注册的一份
        Try
            Paipan(f, "张三", 1990, 5, 20, 10, 30, True)
            ' The same person is charted twice, but the file must hold exactly one entry, so a
            ' duplicate is not appended again.
            Paipan(f, "张三", 1990, 5, 20, 10, 30, True)
        Finally
            ' The flag is reset in Finally so other tests still run unregistered if an assert
            ' fails.
            RegData.RegInfoFlag = False
        End Try
        Assert.AreEqual("张三：1 1990 5 20 10 30 1", File.ReadAllText(clientfilepath))
    End Sub

    <Test> Public Sub Xinxi_TaitouJieweiChongqiHouZaiBaogaoLi()
        Dakai(AddressOf f.mnu_Info.PerformClick, Sub(frm)
                                                     Dim xx As frmPersonalInfo = frm
                                                     xx.BeginInfoRichtxt.Text = "欢迎光临" & vbLf & "青木易学"
                                                     xx.EndInfoRichtxt.Text = "预测师：张三"
                                                     xx.cmdOk.PerformClick()
                                                 End Sub)
        ' Clearing the globals before the restart proves that the values asserted next were
        ' reloaded from disk, not left in memory.
        gstrBeginInfo = "" : gstrEndInfo = ""
        Chongqi()
        Assert.AreEqual("欢迎光临" & vbLf & "青木易学", gstrBeginInfo)
        Assert.AreEqual("预测师：张三", gstrEndInfo)
        Paipan(f, "张三", 1990, 5, 20, 10, 30, True)
        ' The header must open the report, and the footer appears later in it.
        StringAssert.StartsWith("欢迎光临" & vbLf & "青木易学", f.RtbPrintCtrl1.Text)
        StringAssert.Contains("预测师：张三", f.RtbPrintCtrl1.Text)
    End Sub

    <Test> Public Sub Shezhi_XiaoyunGuanhouXiayiPanMeiyou()
        Paipan(f, "张三", 1990, 5, 20, 10, 30, True)
        ' The minor-luck section is on by default.
        StringAssert.Contains("排小运", f.RtbPrintCtrl1.Text)
        Dakai(AddressOf f.mnu_Set.PerformClick, Sub(frm)
                                                    Dim sz As frmFujiaxinxi = frm
                                                    sz.chkXiaoyun.Checked = False
                                                    sz.cmdOk.PerformClick()
                                                End Sub)
        Paipan(f, "张三", 1990, 5, 20, 10, 30, True)
        Assert.IsFalse(f.RtbPrintCtrl1.Text.Contains("排小运"))
        ' After the restart the unchecked setting must still hold, so it was saved rather than
        ' kept only in memory.
        Chongqi()
        Paipan(f, "张三", 1990, 5, 20, 10, 30, True)
        Assert.IsFalse(f.RtbPrintCtrl1.Text.Contains("排小运"))
    End Sub

    '只选“五号”就确定：整篇报告（不只 ChangeColor 改过的各段）都是 10.5 磅；命宫仍照程序的默认由中气起
    <Test> Public Sub Shezhi_WuhaoZitiYuZhongqiMinggong()
        Dakai(AddressOf f.mnu_Set.PerformClick, Sub(frm)
                                                    Dim sz As frmFujiaxinxi = frm
                                                    sz.CombFontSize.Text = "五号"
                                                    sz.cmdOk.PerformClick()
                                                End Sub)
        ' With the default, 2000-1-1 12:00 must give 命宫 壬申.
        Paipan(f, "张三", 2000, 1, 1, 12, 0, True)
        StringAssert.Contains("命宫：壬申", f.RtbPrintCtrl1.Text)
        For Each strZi As String In {"胎元：", "性格简评：", "您还没有注册本软件"}
            ' The offset of two past the label lands inside the text that follows it, so the
            ' checked font belongs to report content and not to the label. The third argument
            ' names the label if the check fails.
            f.RtbPrintCtrl1.SelectionStart = f.RtbPrintCtrl1.Text.IndexOf(strZi) + strZi.Length + 2
            f.RtbPrintCtrl1.SelectionLength = 1
            Assert.AreEqual(10.5F, f.RtbPrintCtrl1.SelectionFont.Size, strZi)
        Next
    End Sub

    <Test> Public Sub Mima_XiaciQidongYaoShuru()
        Dakai(AddressOf f.mnu_SetPass.PerformClick, Sub(frm)
                                                        Dim sm As frmSetPass = frm
                                                        sm.txtPassword.Text = "qingmu"
                                                        sm.cmdOK.PerformClick()
                                                    End Sub)
        ' The stored start password must not contain the plain text typed.
        StringAssert.DoesNotContain("qingmu", CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "StartPass", "")))
        Dim bDenglu As Boolean = False
        gbStartPass = False
        ' The login dialog opens modally during the restart. bDenglu records that it really
        ' appeared.
        Dakai(AddressOf Chongqi, Sub(frm)
                                     Dim dl As frmLogin = frm
                                     bDenglu = True
                                     dl.txtPassword.Text = "qingmu"
                                     dl.OK.PerformClick()
                                 End Sub)
        Assert.IsTrue(bDenglu)
        Assert.IsTrue(gbStartPass)
        ' Once a password is set, the menu offers to cancel or change it.
        Assert.AreEqual("取消或修改启动密码(&D)", f.mnu_SetPass.Text)
    End Sub

    <Test> Public Sub Guanyu_BanbenYuWeizhuce()
        Dim strBanben As String = "", strYonghu As String = ""
        Dakai(AddressOf f.Menu_about.PerformClick, Sub(frm)
                                                       Dim gy As frmAboutBox = frm
                                                       ' The labels are read before Button1 closes the box.
                                                       strBanben = gy.LabelVersion.Text : strYonghu = gy.LabelUser.Text
                                                       gy.Button1.PerformClick()
                                                   End Sub)
        Assert.AreEqual("版本 7.3.7", strBanben)
        Assert.AreEqual("本软件尚未注册！", strYonghu)
    End Sub

    <Test> Public Sub Zhuce_CuowuZhucemaBeiJujue()
        Dim strJieguo As String = ""
        Dakai(AddressOf f.Menu_zhuce.PerformClick, Sub(frm)
                                                       Dim zc As frmRegister = frm
                                                       zc.txtName.Text = "张三"
                                                       zc.txtRegNum.Text = "ABCDDFAFEFGHB5"
                                                       zc.cmdOK.PerformClick()
                                                       ' txtOk shows the result of checking the code; it is
                                                       ' read before cmdExit closes the form.
                                                       strJieguo = zc.txtOk.Text
                                                       zc.cmdExit.PerformClick()
                                                   End Sub)
        Assert.AreEqual("注册码不对！", strJieguo)
        ' No registration file may be written for a wrong code, and after the restart the program
        ' must still be unregistered, with the client menu disabled.
        Assert.IsFalse(File.Exists(RegData.gStrSystemDir & RegData.FILE_NAME_R))
        Chongqi()
        Assert.IsFalse(RegData.RegInfoFlag)
        Assert.IsFalse(f.mnu_Client.Enabled)
    End Sub
End Class
