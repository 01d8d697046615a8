Imports System.Linq

'启动、日历数据、排盘
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class PaipanTests
    Inherits ChengxuCeshi

    <Test> Public Sub Qidong_ZhuchuangkouWeizhuce()
        StringAssert.StartsWith("青木排八字专业程序 V7.3.7", f.Text)
        ' Six root folders exist on a fresh start, since the records folder was removed before
        ' startup.
        Assert.AreEqual(6, f.TreeView1.Nodes.Count)
        Assert.IsFalse(RegData.RegInfoFlag)
        Assert.IsFalse(f.mnu_Client.Enabled)
        Assert.IsTrue(File.Exists(gstrDataFileName))
    End Sub

    <Test> Public Sub Rili_JieqiYuNongli()
        ' Each row is year, month, day, hour and minute. The last two rows fall on the same day,
        ' 2024-2-4, at 15:00 and 16:30; the expected year pillar changes from 癸卯 to 甲辰 between
        ' them.
        Dim dt(,) As Short = {{2000, 1, 1, 12, 0}, {1990, 5, 20, 10, 30}, {2024, 2, 4, 15, 0}, {2024, 2, 4, 16, 30}}
        Dim strQiwang() As String = {"己卯丙子 1999-11-25", "庚午辛巳 1990-4-26", "癸卯乙丑", "甲辰丙寅"}
        For i As Integer = 0 To 3
            ' Reset before every call, so no earlier iteration leaves leap-month or gender state
            ' behind.
            Runyue = "否" : Xingbie = "男"
            NianYRGanZhi(dt(i, 0), dt(i, 1), dt(i, 2), dt(i, 3), dt(i, 4))
            ' BaZi(1) and BaZi(2) are the year and month pillars. The lunar date is compared only
            ' for the first two rows.
            Dim strJieguo As String = BaZi(1) & BaZi(2) & BaZi(3) & BaZi(4) & If(i < 2, " " & NYear & "-" & NMonth & "-" & NDay, "")
            Assert.AreEqual(strQiwang(i), strJieguo)
        Next
        '农历转阳历：1990 年四月廿六，闰四月不存在时给出提示；2020 年闰四月初十
        Runyue = "否" : TurnNongLitoGongli(1990, 4, 26)
        Assert.AreEqual("1990-5-20", GBJyear & "-" & GBJMonth & "-" & GBJDay)
        Runyue = "是" : TurnNongLitoGongli(2020, 4, 10)
        Assert.AreEqual("2020-6-1", GBJyear & "-" & GBJMonth & "-" & GBJDay)
        Using d As New Duihua()
            ' 1990 has no leap fourth month. RunyueFlag becomes 1 and the date falls back to the
            ' ordinary month, giving 1990-5-20 again.
            Runyue = "是" : TurnNongLitoGongli(1990, 4, 26)
            Assert.AreEqual(1, RunyueFlag)
            Assert.AreEqual("1990-5-20", GBJyear & "-" & GBJMonth & "-" & GBJDay)
        End Using
    End Sub

    <Test> Public Sub Shuji_TianganDizhi()
        f.Menu_tiangandizhi.PerformClick()
        ' Last picks the window opened most recently.
        Dim win As frmNewWindow = Application.OpenForms.OfType(Of frmNewWindow)().Last()
        Assert.AreEqual("天干地支", win.Text)
        StringAssert.Contains("十天干", win.RichTextBox1.Text)
        win.Close()
    End Sub

    <Test> Public Sub Paipan_Yangli_Nan()
        Paipan(f, "张三", 1990, 5, 20, 10, 30, True)
        Assert.AreEqual("庚午 辛巳 乙酉 辛巳", Sizhu())
        Assert.AreEqual("1990-4-26", NYear & "-" & NMonth & "-" & NDay)
        ' The major-luck steps run forward from the month pillar 辛巳: 壬午, 癸未, 甲申.
        Assert.AreEqual({"壬午", "癸未", "甲申"}, dayun.Take(3).ToArray())
        Assert.AreEqual(5, qyy)
        StringAssert.Contains("八字：", f.RtbPrintCtrl1.Text)
        StringAssert.Contains(gstrJieqi, f.RtbPrintCtrl1.Text)
    End Sub

    <Test> Public Sub Paipan_Nv_DayunNipai()
        Paipan(f, "李四", 1990, 5, 20, 10, 30, False)
        ' For a woman born 1990 they run backward from 辛巳: 庚辰, 己卯.
        Assert.AreEqual({"庚辰", "己卯"}, dayun.Take(2).ToArray())
        Paipan(f, "王五", 2000, 1, 1, 12, 0, True)
        Assert.AreEqual("己卯 丙子 戊午 戊午", Sizhu())
        ' A man born in a 己卯 year also counts backward from 丙子.
        Assert.AreEqual({"乙亥", "甲戌"}, dayun.Take(2).ToArray())
        '起运超过十年、第十一年才交运：流年从交运那年起对第一步大运
        Paipan(f, "王五", 2000, 8, 7, 11, 0, False)
        StringAssert.Contains("2011(辛卯 交 壬午 大运)", f.RtbPrintCtrl1.Text)
    End Sub

    <Test> Public Sub Paipan_ZishiSuanCiri()
        Paipan(f, "王五", 2000, 1, 1, 23, 30, True)
        ' 23:30 counts as the next day's 子 hour, so the day becomes 己未 instead of 戊午, and the
        ' lunar day 25 becomes 26.
        Assert.AreEqual("己卯 丙子 己未 甲子", Sizhu())
        Assert.AreEqual(26, NDay)
    End Sub

    <Test> Public Sub Paipan_RiqiBudui()
        Paipan(f, "王五", 2000, 1, 1, 12, 0, True)
        Using d As New Duihua()
            Paipan(f, "王五", 2023, 2, 30, 12, 0, True)
            Assert.IsTrue(d.Xiaoxi.Any(Function(s) s.Contains("日期不对")))
        End Using
        ' The invalid 2023-2-30 is rejected, and the previous chart's pillars stay.
        Assert.AreEqual("己卯 丙子 戊午 戊午", Sizhu())
    End Sub

    <Test> Public Sub Paipan_Yinli()
        Paipan(f, "张三", 1990, 4, 26, 10, 30, True, bYinli:=True)
        Assert.AreEqual("庚午 辛巳 乙酉 辛巳", Sizhu())
        ' Lunar 1990-4-26 must give the same pillars as solar 1990-5-20.
        Assert.AreEqual("1990-5-20", Gyear & "-" & GMonth & "-" & GDay)
    End Sub

    <Test> Public Sub Paipan_ZhenTaiyangshi_Xinjiang()
        f.ComboBoxPro.Text = "新疆"
        ' Lets the county list fill after the province changes, before a county is read.
        Application.DoEvents()
        Dim strXian As String = f.ComboBoxCou.Text
        Paipan(f, "赵六", 1990, 5, 20, 10, 30, True, strSheng:="新疆", strXian:=strXian)
        Assert.IsFalse(gbweizhishengfen)
        ' The corrected Xinjiang time must be more than an hour earlier than the 10:30 entered.
        Assert.Less(GHour * 60 + GMinute, 10 * 60 + 30 - 60)
        StringAssert.Contains("新疆" & strXian, f.RtbPrintCtrl1.Text)
    End Sub

    <Test> Public Sub Paipan_RunyueBucunzai()
        ' The leap flag is on, but 1990 has no leap fourth month. A message must say so, and the
        ' ordinary month is used.
        f.chkNongliRunyue.Checked = True
        Using d As New Duihua()
            Paipan(f, "孙七", 1990, 4, 26, 10, 30, True, bYinli:=True)
            Assert.IsTrue(d.Xiaoxi.Any(Function(s) s.Contains("非闰月")))
        End Using
        Assert.AreEqual("1990-5-20", GBJyear & "-" & GBJMonth & "-" & GBJDay)
    End Sub
End Class
