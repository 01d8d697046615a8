Imports System.Linq

'工具菜单的对话框、二十四孝图、八字图解、查找替换、打印
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class GongjuTests
    Inherits ChengxuCeshi

    '像用户那样点菜单打开一个模式对话框，在 caozuo 里操作它，然后关掉它；返回其间弹出的消息框文字。
    'caozuo 放到计时器事件之外去做（BeginInvoke），这样它弹出的消息框也能被计时器关掉。
    Private Function Dakai(ByVal mnu As ToolStripItem, ByVal caozuo As Action(Of Form)) As List(Of String)
        ' bYijing lets only the first modal dialog found receive caozuo. Later ticks return False
        ' at once, even while that same dialog is still open.
        Dim bYijing As Boolean = False
        Dim excCuowu As Exception = Nothing
        Using d As New Duihua(Function(frm)
                                  If bYijing Then Return False
                                  bYijing = True
                                  frm.BeginInvoke(New MethodInvoker(Sub()
                                                                        ' An exception from caozuo is caught and stored
                                                                        ' because it is raised in the UI message loop rather
                                                                        ' than in the test. It is rethrown once PerformClick
                                                                        ' has returned.
                                                                        Try
                                                                            caozuo(frm)
                                                                        Catch ex As Exception
                                                                            excCuowu = ex
                                                                        End Try
                                                                        ' The dialog is then closed unless caozuo already
                                                                        ' disposed it, which ends the modal loop and lets
                                                                        ' mnu.PerformClick return.
                                                                        If Not frm.IsDisposed Then frm.Close()
                                                                    End Sub))
                                  Return True
                              End Function)
            mnu.PerformClick()
            If excCuowu IsNot Nothing Then Throw excCuowu
            ' If the menu opened no modal dialog, PerformClick returns without any callback, and
            ' bYijing is still False.
            Assert.IsTrue(bYijing, "对话框没有打开")
            ' The list stays usable after the Using block ends, because Dispose only stops and
            ' frees the timer.
            Return d.Xiaoxi
        End Using
    End Function

    <Test> Public Sub Riganzhi_Yiyue_Gongyuan1800()
        Dim str2000 As String = "", str1800 As String = ""
        Dim lstXiaoxi = Dakai(f.mnu_Riganzhi, Sub(frm)
                                                  Dim k As frmRgzh = CType(frm, frmRgzh)
                                                  ' Each cmdOk click fills RichTextBox1 anew, so its
                                                  ' text is copied right after. CRs are removed so the
                                                  ' checks below can match on vbLf alone.
                                                  k.TxtNian.Text = "2000" : k.TxtYue.Text = "1" : k.cmdOk.PerformClick()
                                                  str2000 = k.RichTextBox1.Text.Replace(vbCr, "")
                                                  k.TxtNian.Text = "1800" : k.cmdOk.PerformClick()
                                                  str1800 = k.RichTextBox1.Text.Replace(vbCr, "")
                                                  '年份空着时从一月翻到上个月：提示年份不对
                                                  k.TxtNian.Text = ""
                                                  ' A Label has no PerformClick, so the protected
                                                  ' Control.OnClick is invoked by reflection to raise
                                                  ' Label5's Click as a mouse click would.
                                                  GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(k.Label5, {EventArgs.Empty})
                                              End Sub)
        Assert.IsTrue(lstXiaoxi.Any(Function(s) s.Contains("年份不对")))
        '2000 年 1 月 1 日戊午，星期六（第六栏）；1800 年在 1863 年之前，1 日庚寅，星期三
        StringAssert.StartsWith(" 公元2000年(庚辰)1月", str2000)
        StringAssert.Contains(vbLf & New String(" "c, 40) & "1 戊午  2 己未" & vbLf, str2000)
        StringAssert.StartsWith(" 公元1800年(庚申)1月", str1800)
        StringAssert.Contains(vbLf & New String(" "c, 16) & "1 庚寅  2 辛卯", str1800)
    End Sub

    <Test> Public Sub BaziQiuRiqi_Paibazi()
        Paipan(f, "张三", 1990, 5, 20, 10, 30, True)
        ' The first chart's eight characters are kept in strBazi(0..7), year stem to hour branch,
        ' before a second chart replaces BaZi. The final checks then show that the dialog brought
        ' back the 1990 chart.
        Dim strBazi() As String = Enumerable.Range(1, 8).Select(Function(i) BaZi(i)).ToArray()
        Paipan(f, "王五", 2000, 1, 1, 12, 0, True)
        Dim strRiqi As New List(Of String)
        Dakai(f.bazitodateToolStripMenuItem, Sub(frm)
                                                 Dim k As frmBaziToDate = CType(frm, frmBaziToDate)
                                                 k.CmbYearGan.Text = strBazi(0) : k.CmbYearZhi.Text = strBazi(1)
                                                 k.CmbMonthGan.Text = strBazi(2) : k.CmbMonthZhi.Text = strBazi(3)
                                                 k.CmbDayGan.Text = strBazi(4) : k.CmbDayZhi.Text = strBazi(5)
                                                 ' The hour stem strBazi(6) is not entered, only the
                                                 ' hour branch, and the dialog must still find the
                                                 ' date.
                                                 k.CmbHourZhi.Text = strBazi(7)
                                                 k.cmdOk.PerformClick()
                                                 ' Up to three candidate dates are shown as radio
                                                 ' buttons. The visible ones are collected, and the
                                                 ' one matching the known birth date is checked
                                                 ' before ButPaibazi passes it back to frmMain.
                                                 For Each rdb As RadioButton In {k.rdbDate1, k.rdbDate2, k.rdbDate3}
                                                     If rdb.Visible Then strRiqi.Add(rdb.Text)
                                                     If rdb.Text = "1990年5月20日" Then rdb.Checked = True
                                                 Next
                                                 k.ButPaibazi.PerformClick()
                                             End Sub)
        CollectionAssert.Contains(strRiqi, "1990年5月20日")
        Assert.AreEqual({"1990", "5", "20"}, {f.Combo1.Text, f.Combo2.Text, f.Combo3.Text})
        Assert.AreEqual("庚午 辛巳 乙酉 辛巳", Sizhu())
        StringAssert.Contains("阳历1990年5月20日", f.RtbPrintCtrl1.Text)
    End Sub

    <Test> Public Sub Liushijiazishu()
        Dim strJieguo As New List(Of String)
        Dim lstXiaoxi = Dakai(f.Menu_Liushijiazi, Sub(frm)
                                                      Dim k As frmLiushijiazishu = CType(frm, frmLiushijiazishu)
                                                      ' Five lookups run in both directions, ending with
                                                      ' the invalid 甲丑. txtJieguo is cleared before each
                                                      ' click, so a rejected input leaves an empty result
                                                      ' instead of the previous one.
                                                      For Each s() As String In {({"由干支查数", "甲子"}), ({"由干支查数", "癸亥"}), ({"由数查干支", "1"}), ({"由数查干支", "60"}), ({"由干支查数", "甲丑"})}
                                                          k.cmbSelect.Text = s(0) : k.txtInput.Text = s(1) : k.txtJieguo.Text = ""
                                                          k.cmdOk.PerformClick()
                                                          strJieguo.Add(k.txtJieguo.Text)
                                                      Next
                                                  End Sub)
        Assert.AreEqual({"1", "60", "甲子", "癸亥", ""}, strJieguo.ToArray())
        CollectionAssert.Contains(lstXiaoxi, "输入的干支不对，请重新输入")
    End Sub

    <Test> Public Sub Tujie_PaipanHouDakai()
        Using d As New Duihua()
            ' Before any chart, Button1 only shows a message and opens no frmPaint. After a chart
            ' it opens exactly one, modeless, so PerformClick returns while the window is still
            ' shown.
            f.Button1.PerformClick()
            CollectionAssert.Contains(d.Xiaoxi, "您还没有排出八字来！")
        End Using
        Assert.IsEmpty(Application.OpenForms.OfType(Of frmPaint)())
        Paipan(f, "张三", 1990, 5, 20, 10, 30, True)
        f.Button1.PerformClick()
        Dim k As frmPaint = Application.OpenForms.OfType(Of frmPaint)().Single()
        Assert.IsTrue(k.Visible)
        Assert.AreEqual("八字五行十神图解 - 张三", k.Text)
        ' Closing it here matters because GuanbiChengxu disposes only frmMain.
        k.Close()
    End Sub

    <Test> Public Sub Ershisixiaotu()
        Dim strBiaoti As String = "", bTu As Boolean
        Dakai(f.Menu_Ershisixiao, Sub(frm)
                                      Dim k As frmErshisx = CType(frm, frmErshisx)
                                      ' Setting SelectedIndex raises the list's selection change,
                                      ' which must update the title label and picture without any
                                      ' click.
                                      k.lstBiaoti.SelectedIndex = 5
                                      strBiaoti = k.lblBiaoti.Text
                                      bTu = k.picTu.Image IsNot Nothing
                                  End Sub)
        Assert.AreEqual("鹿乳奉亲", strBiaoti)
        Assert.IsTrue(bTu)
    End Sub

    <Test> Public Sub Chazhao_Tihuan()
        f.RtbPrintCtrl1.Text = "乙丑 甲子 乙丑 甲子"
        f.Menu_Search.PerformClick()
        ' frmSearch is the default instance and modeless, so Menu_Search returns at once and the
        ' test drives the form directly.
        Dim k As frmSearch = Global.PaiBazi.My.MyProject.Forms.frmSearch
        k.txtSearchText.Text = "乙丑"
        k.cmdSearch.PerformClick()
        Assert.AreEqual(0, f.RtbPrintCtrl1.SelectionStart)
        k.txtSearchText.Text = "甲子"
        k.cmdSearch.PerformClick()
        ' 甲子 starts at index 3 of "乙丑 甲子 乙丑 甲子". After that match is replaced with 丙寅, the next 甲子
        ' is found at index 9, the last word.
        Assert.AreEqual(3, f.RtbPrintCtrl1.SelectionStart)
        k.txtReplaceText.Text = "丙寅"
        k.cmdReplace.PerformClick()
        Assert.AreEqual("乙丑 丙寅 乙丑 甲子", f.RtbPrintCtrl1.Text)
        Assert.AreEqual(9, f.RtbPrintCtrl1.SelectionStart)
        k.cmdCancel.PerformClick()
    End Sub

    <Test> Public Sub Dayinyulan_Duoye()
        Paipan(f, "张三", 1990, 5, 20, 10, 30, True)
        Dim intYe As Integer = 0
        ' Each PrintPage call is one page rendered for the preview, so more than one call means
        ' the report was split across pages.
        AddHandler f.PrintDocument1.PrintPage, Sub(o, e) intYe += 1
        '预览窗口里的页面由 PrintDocument1 经 RtbPrintCtrl1.Print 一页一页画出（要有一台打印机，哪怕是 PDF 打印机）
        Dim lstXiaoxi = Dakai(f.PreviewToolStripMenuItem1, Sub(frm) Application.DoEvents())
        Assert.IsEmpty(lstXiaoxi)
        Assert.Greater(intYe, 1)
    End Sub
End Class
