Imports System.Linq

'报告各段、三种排法、输入生日、命例
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class BaogaoTests
    Inherits ChengxuCeshi

    <Test> Public Sub Baogao_QuanbuDuanluoYuBaziRtf()
        Paipan(f, "王五", 2000, 1, 1, 12, 0, False)
        Dim strBaogao As String = f.RtbPrintCtrl1.Text
        ' Each heading below must occur somewhere in the report text for this 2000-01-01 12:00
        ' female chart.
        For Each strBiaoti As String In {"出生地区", "四支旺衰", "运支旺衰", "八字五行个数（本气）", "八字天干藏干数量：", "四柱纳音：", "年柱：", "胎元神煞",
                                        "常用神煞", "排小运", "流年流月", "流年神煞：", "流年与大运", "八字五行得分：", "性格简评：", "一生重大关口：",
                                        "八字、大运、流年五行综合得分：", "流年变化：", "日干论命", "数字命运", "命宫趋向", "袁天罡称骨算命：", "三命通会日时断：",
                                        "《穷通宝鉴》调侯用神参考：", "年需注意的日子", "终身卦（以年支数起）：", "终身卦（以年干数起）：", "六十年流年干支：", "您还没有注册本软件"}
            StringAssert.Contains(strBiaoti, strBaogao)
        Next
        ' This chart must produce no 反吟伏吟 section.
        Assert.IsFalse(strBaogao.Contains("反吟伏吟："))
        ' YanseZai looks at the first character of the first match, here the start of the 八字 line,
        ' which must be red.
        Assert.AreEqual(System.Drawing.Color.Red, YanseZai("八字：　　　"))
        ' The report is also saved as bazi.rtf in the program folder. The file must start as RTF,
        ' and when loaded back it must give the same text once CRs and trailing whitespace are
        ' dropped.
        Dim strRtf As String = File.ReadAllText(Path.Combine(Global.PaiBazi.My.MyProject.Application.Info.DirectoryPath, "bazi.rtf"))
        StringAssert.StartsWith("{\rtf", strRtf)
        f.RtbPrintCtrl1.LoadFile(Path.Combine(Global.PaiBazi.My.MyProject.Application.Info.DirectoryPath, "bazi.rtf"))
        Assert.AreEqual(strBaogao.Replace(vbCr, "").TrimEnd(), f.RtbPrintCtrl1.Text.Replace(vbCr, "").TrimEnd())
    End Sub

    <Test> Public Sub Baogao_SanzhongPaifa()
        ' Both charts use the same birth and differ only in the layout flags set before each call.
        ' In the second layout the stems run hour, day, month, year: 辛 乙 辛 庚 is the stems of 庚午 辛巳
        ' 乙酉 辛巳 reversed.
        gbRdbBaZiDayunShuZY = False : gbRdbBaZiDayunHengPai = True
        Paipan(f, "张三", 1990, 5, 20, 10, 30, True)
        StringAssert.Contains("八字：　　　庚午　　　　　辛巳　　　　　乙酉　　　　　辛巳", f.RtbPrintCtrl1.Text)
        StringAssert.Contains("大运：　　 壬午　　癸未", f.RtbPrintCtrl1.Text)
        gbRdbBaZiDayunHengPai = False : gbRdbBaZiDayunShuYZ = True
        Paipan(f, "张三", 1990, 5, 20, 10, 30, True)
        StringAssert.Contains("八字：　　　辛　　　　　　乙　　　　　　辛　　　　　　庚", f.RtbPrintCtrl1.Text)
        StringAssert.Contains("大运：　　 己　　　戊　　　丁", f.RtbPrintCtrl1.Text)
        Assert.AreEqual(System.Drawing.Color.Red, YanseZai("大运：　　 "))
    End Sub

    <Test> Public Sub ShuruShengri()
        Using d As New Duihua(AddressOf Shuru)
            ' The first line must give the four pillars below. The second line, with a Chinese
            ' month, must be rejected with a 格式不对 message and leave Combo1 at 1997 from the first
            ' input.
            strShuru = "1 1997 12 2 13 40 1"
            f.Menu_InputBirthday.PerformClick()
            Assert.AreEqual("丁丑 辛亥 戊寅 己未", Sizhu())
            strShuru = "1 1997 十二 2"
            f.Menu_InputBirthday.PerformClick()
            Assert.IsTrue(d.Xiaoxi.Any(Function(s) s.Contains("格式不对")))
            Assert.AreEqual("1997", f.Combo1.Text)
        End Using
    End Sub
    ''' <summary>
    ''' Shuru reads this when the timer finds the dialog, so it has to be set before each
    ''' PerformClick.
    ''' </summary>
    Private strShuru As String

    '在“输入生日”框里输入一行并确定
    Private Function Shuru(ByVal frm As Form) As Boolean
        ' Fills the first TextBox among the dialog's direct controls and presses its AcceptButton.
        Dim txt As TextBox = frm.Controls.OfType(Of TextBox)().First()
        txt.Text = strShuru
        frm.AcceptButton.PerformClick()
        Return True
    End Function

    <Test> Public Sub Minglie_Maozedong()
        f.Menu_maozedong.PerformClick()
        Assert.AreEqual("癸巳 甲子 丁酉 甲辰", Sizhu())
        StringAssert.Contains("姓名：毛泽东", f.RtbPrintCtrl1.Text)
        Assert.IsFalse(RegData.RegInfoFlag)
        Assert.AreEqual("1893", f.Combo1.Text)
    End Sub

    Private Function YanseZai(ByVal strZi As String) As System.Drawing.Color
        f.RtbPrintCtrl1.SelectionStart = f.RtbPrintCtrl1.Text.IndexOf(strZi)
        f.RtbPrintCtrl1.SelectionLength = 1
        Return f.RtbPrintCtrl1.SelectionColor
    End Function
End Class
