Imports PaiBazi.ModDataBase
Imports PaiBazi.ModTaiyangshi
Imports PaiBazi.Module1
Imports PaiBazi.RegData

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each reference-text handler passes two strings to funcShowAllBook: a Chinese heading and a
    ''' separate ASCII key. Each menu entry has its own pair, so a new entry needs both a heading
    ''' and a key.
    ''' </summary>
    Public Sub Menu_guchenguaxiu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_guchenguaxiu.Click

        Dim TmpStrName As String

        TmpStrName = "孤辰寡宿"
        ' The key guchengx is a shortened romanization of the heading, and funcShowAllBook
        ' receives it exactly as written. Changing a single letter changes what the call receives,
        ' while the heading can be reworded on its own.
        funcShowAllBook(TmpStrName, "guchengx")

    End Sub
    Public Sub Menu_yuanchen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_yuanchen.Click

        Dim TmpStrName As String

        TmpStrName = "元辰"
        ' yuanchen spells out both syllables of its heading in full, unlike the shortened keys
        ' guchengx and shiedb. The keys in this file follow no single rule for abbreviating.
        funcShowAllBook(TmpStrName, "yuanchen")

    End Sub
    Public Sub Menu_kongwang_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_kongwang.Click

        Dim TmpStrName As String

        TmpStrName = "空亡"
        ' kongwang is another key that spells out both syllables of a two-character heading. The
        ' heading is still assigned to the local first and the pair is then passed in a single
        ' call.
        funcShowAllBook(TmpStrName, "kongwang")

    End Sub
    Public Sub Menu_shierdabai_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_shierdabai.Click

        Dim TmpStrName As String

        TmpStrName = "十恶大败"
        ' shiedb shortens a four-character heading to six letters. The keys have no fixed length:
        ' pima has four letters and Xiaoerguansha has thirteen, so neither the length nor the
        ' spelling of one key predicts another.
        funcShowAllBook(TmpStrName, "shiedb")

    End Sub
    Public Sub Menu_xianchi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_xianchi.Click

        Dim TmpStrName As String

        TmpStrName = "咸池"
        ' xianchi is written in full and in lower case, like the other keys in the Menu_ handlers.
        funcShowAllBook(TmpStrName, "xianchi")

    End Sub
    Public Sub Menu_guluansha_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_guluansha.Click

        Dim TmpStrName As String

        TmpStrName = "孤鸾煞"
        ' The heading 孤鸾煞 has three characters, but the key stops at guluansh, eight letters. It
        ' does not spell the last syllable in full.
        funcShowAllBook(TmpStrName, "guluansh")

    End Sub
    Public Sub Menu_yinyangchacuo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_yinyangchacuo.Click

        Dim TmpStrName As String

        TmpStrName = "阴阳差错"
        ' yinyangchc is ten letters long. It writes out the first two syllables and reduces the
        ' last two to consonants, so the abbreviation changes partway through the word.
        funcShowAllBook(TmpStrName, "yinyangchc")

    End Sub
    Public Sub Menu_sifei_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_sifei.Click

        Dim TmpStrName As String

        TmpStrName = "四废"
        ' sifei is one of the shortest keys, and its heading is one of the two-character headings.
        funcShowAllBook(TmpStrName, "sifei")

    End Sub
    Public Sub Menu_pima_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_pima.Click

        Dim TmpStrName As String

        ' The heading joins three names with the ideographic comma, but the key is the single word
        ' pima, so the heading and key do not correspond word for word.
        TmpStrName = "披麻、吊客、丧门"
        funcShowAllBook(TmpStrName, "pima")

    End Sub
    ''' <summary>
    ''' Unlike the handlers around it, this Sub takes no event arguments. Its body follows the same
    ''' pattern, assigning the heading to the local and passing the key fanyinfuyin.
    ''' </summary>
    Private Sub Menu_fanyinfuyin_Click()

        Dim TmpStrName As String

        TmpStrName = "反吟伏吟"
        funcShowAllBook(TmpStrName, "fanyinfuyin")

    End Sub
    Public Sub Menu_hongluan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_hongluan.Click

        Dim TmpStrName As String

        TmpStrName = "红鸾、天喜"
        ' The heading joins two names with the ideographic comma, as the pima entry does. The key
        ' hongluan names only the first, so a key is not built mechanically from its heading.
        funcShowAllBook(TmpStrName, "hongluan")

    End Sub

    ''' <summary>
    ''' These two keys begin with a capital letter, unlike the keys in the Menu_ handlers. Keep the
    ''' case exactly as written, because the key is passed through unchanged.
    ''' </summary>
    Private Sub XiaoerguanshaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles XiaoerguanshaToolStripMenuItem.Click

        Dim TmpStrName As String

        TmpStrName = "小儿关煞解释"
        ' The heading carries a two-character suffix after the topic name, but the key
        ' Xiaoerguansha covers only the topic part. The heading is free text for display, while
        ' the key must stay exactly as written.
        funcShowAllBook(TmpStrName, "Xiaoerguansha")
    End Sub

    Private Sub WuxingyshToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WuxingyshToolStripMenuItem.Click

        Dim TmpStrName As String

        TmpStrName = "五行用事"
        ' Wuxingysh shortens its final syllable, in the manner of guchengx and shiedb. Unlike
        ' those keys, it keeps the leading capital letter.
        funcShowAllBook(TmpStrName, "Wuxingysh")
    End Sub

    ''' <summary>
    ''' Sets all four gShow flags and gSoftProtect to False together; none of the five keeps its
    ''' previous value.
    ''' </summary>
    Private Sub Somefalse111()


        gShowSanshyinguojing = False
        gShowBazirumen = False
        gShowXinmingge = False
        gShowLiaofansixun = False
        gSoftProtect = False


    End Sub
    ''' <summary>
    ''' Sample-chart handler. Every sample handler runs the same steps in the same order: assign all
    ''' birth inputs to the shared globals, call diaplay, stop if unfindmdbflag is set, then call
    ''' ChangeColor and then MingliShuzhi.
    ''' </summary>
    Public Sub Menu_Jiangjieshi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Jiangjieshi.Click


        ' 男 is male and 女 is female. The sample handlers use only these two values.
        Xingbie = "男"
        ' Every sample uses 阳 with Runyue set to 否 (no), so each date below is given as a solar
        ' date with no leap month.
        Yangyinli = "阳"
        Runyue = "否"
        ' The date and time values are module-level state that persists between charts. Each
        ' handler must set all eight inputs and the name, or a value left out carries over from
        ' the previously shown chart.
        Yearstr = 1887
        Monthstr = 10
        ' Daystr 31 appears only in this sample. Month 10 has 31 days, so the date exists on the
        ' calendar. No other sample goes beyond day 29.
        Daystr = 31
        ' GBJHour is on a 24-hour clock (the samples range from 0 to 22), and GBJMinute is the
        ' minute within that hour. Here, 12 and 20 mean 12:20.
        GBJHour = 12
        GBJMinute = 20
        ' The name is set together with the birth data, before diaplay runs.
        txtName.Text = "蒋介石"

        ' diaplay takes no arguments, so the values above reach it only through the shared
        ' globals. It must therefore run after every one of them is assigned.
        Call diaplay()


        ' If the chart data is not found, the output box is cleared and the handler returns.
        ' ChangeColor and MingliShuzhi never run for a chart that failed to load.
        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ' In every sample handler, colouring runs before MingliShuzhi and only after diaplay has
        ' succeeded.
        ChangeColor()

        ' The numeric destiny scores are computed last, after the chart has been displayed and
        ' coloured.
        Call MingliShuzhi()

    End Sub

    ''' <summary>
    ''' Same steps as the first sample, with only the input values changed. Here hour 2 and minute
    ''' 10 give 2:10, one of the early-morning charts.
    ''' </summary>
    Public Sub Menu_jiangkun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_jiangkun.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1950
        Monthstr = 10
        Daystr = 20
        ' Hour 2 on the 24-hour clock is before dawn, so GBJHour 2 with GBJMinute 10 is 2:10 and
        ' not 14:10.
        GBJHour = 2
        GBJMinute = 10
        txtName.Text = "姜昆"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' The time here is hour 8 and minute 30, which is 8:30. Month 11 and day 6 complete the date.
    ''' </summary>
    Public Sub Menu_fanzhiyi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_fanzhiyi.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1969
        Monthstr = 11
        ' Daystr 6 is assigned as a plain number with no leading zero, as every other day and
        ' month value in these handlers is.
        Daystr = 6
        GBJHour = 8
        GBJMinute = 30
        txtName.Text = "范志毅"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' The date is month 2, day 14. Day 14 falls well inside February in any year, so leap years do
    ''' not affect it.
    ''' </summary>
    Public Sub Menu_nieer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_nieer.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1912
        Monthstr = 2
        Daystr = 14
        GBJHour = 12
        ' Hour 12 with minute 30 is 12:30, half an hour past noon.
        GBJMinute = 30
        txtName.Text = "聂耳"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' One of the two samples that change RegInfoFlag. The restore sits between ChangeColor and
    ''' MingliShuzhi, so this handler's steps are not in exactly the same shape as the others.
    ''' </summary>
    Public Sub Menu_maozedong_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_maozedong.Click

        '2003年2月1日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1893
        Monthstr = 12
        Daystr = 26
        GBJHour = 8
        GBJMinute = 30
        txtName.Text = "毛泽东"

        ' This sample and the 邓小平 sample are the only handlers that set RegInfoFlag to True before
        ' diaplay.
        RegInfoFlag = True
        Call diaplay()


        ' A failed load exits here, before RegInfoFlag is reassigned. In that case the flag keeps
        ' the True value set above after the handler returns.
        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        ' RegInfoFlag is restored from TmpPassflag only after ChangeColor, so diaplay and
        ' ChangeColor both run while it is True and MingliShuzhi runs with the restored value.
        RegInfoFlag = TmpPassflag
        Call MingliShuzhi()

    End Sub

    ''' <summary>
    ''' Same pattern as Menu_maozedong: set the inputs, set RegInfoFlag to True, call diaplay,
    ''' colour, restore the flag from TmpPassflag, then score.
    ''' </summary>
    Public Sub Menu_dengxiaoping_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_dengxiaoping.Click

        '2003年2月1日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1904
        Monthstr = 8
        Daystr = 22
        ' Hour 0 is the first hour after midnight, so this time is 0:20.
        GBJHour = 0
        GBJMinute = 20
        txtName.Text = "邓小平"

        ' RegInfoFlag is True during diaplay, as in the 毛泽东 sample.
        RegInfoFlag = True
        Call diaplay()


        ' As in Menu_maozedong, a failed load returns before RegInfoFlag is restored, so the flag
        ' is left True.
        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        ' RegInfoFlag is restored after ChangeColor and before MingliShuzhi, the same placement as
        ' in the 毛泽东 sample.
        RegInfoFlag = TmpPassflag
        Call MingliShuzhi()

    End Sub


    ''' <summary>
    ''' Yearstr 1882 is the earliest year among the samples, and it is shared with Menu_caie.
    ''' </summary>
    Public Sub Menu_shaolizi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_shaolizi.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1882
        Monthstr = 12
        Daystr = 7
        ' GBJHour 16 on the 24-hour clock is the afternoon. With minute 30, the time is 16:30, or
        ' 4:30 pm.
        GBJHour = 16
        GBJMinute = 30
        txtName.Text = "邵力子"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Hour 12 and minute 30 give 12:30, the same time as Menu_nieer. Only the date and the name
    ''' differ between the two.
    ''' </summary>
    Public Sub Menu_puyi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_puyi.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1906
        Monthstr = 2
        Daystr = 7
        GBJHour = 12
        GBJMinute = 30
        txtName.Text = "溥仪"

        ' diaplay here works from the values just assigned, not from any text the user typed into
        ' the form's date fields. This holds because these globals are overwritten right before
        ' the call.
        Call diaplay()

        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub

    ''' <summary>
    ''' The time is hour 7 and minute 10, giving 7:10. Day 7 of month 12 is the same day and month
    ''' as Menu_shaolizi, but in a different year.
    ''' </summary>
    Public Sub Menu_linbiao_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_linbiao.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1907
        Monthstr = 12
        Daystr = 7
        GBJHour = 7
        GBJMinute = 10
        txtName.Text = "林彪"

        Call diaplay()

        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Yearstr 1957 with month 9 and day 22, at 10:30.
    ''' </summary>
    Public Sub Menu_zhuboshi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_zhuboshi.Click

        '2005年09月16日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1957
        Monthstr = 9
        Daystr = 22
        GBJHour = 10
        GBJMinute = 30
        txtName.Text = "朱博士"

        Call diaplay()

        ' Even when the load fails, txtName already shows this sample's name. Only RtbPrintCtrl1
        ' is cleared.
        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' One of the four samples that set Xingbie to 女. The others are Menu_denglijun, Menu_hudie and
    ''' Menu_Diana, and every other sample uses 男.
    ''' </summary>
    Public Sub Menu_ruanlingyu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_ruanlingyu.Click

        '2003年1月7日

        Xingbie = "女"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1910
        Monthstr = 6
        Daystr = 3
        ' Hour 20 and minute 10 give 20:10, which is 8:10 pm.
        GBJHour = 20
        GBJMinute = 10
        txtName.Text = "阮玲玉"

        Call diaplay()

        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Hour 4 and minute 30 give 4:30 in the early morning.
    ''' </summary>
    Public Sub Menu_liguangyao_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_liguangyao.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1923
        Monthstr = 9
        Daystr = 16
        GBJHour = 4
        GBJMinute = 30
        txtName.Text = "李光耀"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Another sample with Xingbie set to 女. Month 1 and day 29 fall late in January, and the time
    ''' is 2:30.
    ''' </summary>
    Public Sub Menu_denglijun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_denglijun.Click

        '2003年1月7日

        Xingbie = "女"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1954
        Monthstr = 1
        ' Daystr 29 in month 1 is valid in every year, because January has 31 days. Only February
        ' would make day 29 depend on the year.
        Daystr = 29
        GBJHour = 2
        GBJMinute = 30
        txtName.Text = "邓丽君"

        Call diaplay()

        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' GBJHour 22 is the latest hour used by any sample, shared with Menu_bill and Menu_MaoDun.
    ''' With minute 20, the time is 22:20.
    ''' </summary>
    Public Sub Menu_yanxishan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_yanxishan.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1883
        Monthstr = 10
        Daystr = 8
        GBJHour = 22
        GBJMinute = 20
        txtName.Text = "阎锡山"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' A 女 sample. Hour 2 and minute 20 give 2:20, the same time as Menu_RiKen.
    ''' </summary>
    Public Sub Menu_hudie_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_hudie.Click

        '2003年1月7日

        Xingbie = "女"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1903
        Monthstr = 3
        Daystr = 26
        GBJHour = 2
        GBJMinute = 20
        txtName.Text = "胡蝶"

        Call diaplay()

        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' The date is month 6, day 3, the same month and day as Menu_ruanlingyu, though the year and
    ''' the time differ.
    ''' </summary>
    Public Sub Menu_zhangxueliang_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_zhangxueliang.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1901
        Monthstr = 6
        Daystr = 3
        ' Hour 0 with minute 30 is 0:30, just after midnight.
        GBJHour = 0
        GBJMinute = 30
        ' This name is written to the form's name box before diaplay runs. If the load fails, the
        ' box still shows this name, even though the output box is cleared.
        txtName.Text = "张学良"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' GBJHour 14 is 2 pm, so 14 and 20 give 14:20. Menu_KenNiDi uses the same time.
    ''' </summary>
    Public Sub Menu_hushi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_hushi.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1891
        Monthstr = 12
        Daystr = 17
        GBJHour = 14
        GBJMinute = 20
        txtName.Text = "胡适"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Hour 18 and minute 10 give 18:10, which is 6:10 pm.
    ''' </summary>
    Public Sub Menu_sunchuanfang_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_sunchuanfang.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1885
        Monthstr = 4
        Daystr = 17
        GBJHour = 18
        GBJMinute = 10
        txtName.Text = "孙传芳"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' 22:20 again, the latest time among the samples, shared with Menu_yanxishan and Menu_MaoDun.
    ''' </summary>
    Public Sub Menu_bill_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_bill.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1955
        Monthstr = 10
        Daystr = 29
        GBJHour = 22
        GBJMinute = 20
        ' The name text is not limited to the characters used elsewhere. Any string assigned here
        ' ends up in txtName.
        txtName.Text = "比尔盖茨"

        Call diaplay()

        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Yearstr 1883 is also used by Menu_yanxishan. Samples can share a year and still differ in
    ''' month, day and hour.
    ''' </summary>
    Public Sub Menu_wangjingwei_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_wangjingwei.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1883
        Monthstr = 5
        Daystr = 4
        GBJHour = 10
        GBJMinute = 10
        txtName.Text = "汪精卫"


        ' The blank line before this call has no effect. What matters is that every input above
        ' has been assigned before diaplay is called.
        Call diaplay()

        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()
        Call MingliShuzhi()

    End Sub

    ''' <summary>
    ''' Hour 12 and minute 10 give 12:10, ten minutes after noon.
    ''' </summary>
    Public Sub Menu_zhouenlai_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_zhouenlai.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1898
        Monthstr = 3
        Daystr = 5
        GBJHour = 12
        GBJMinute = 10
        txtName.Text = "周恩来"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()
        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Yearstr 1882 ties with Menu_shaolizi as the earliest year in the samples. The time is 6:30.
    ''' </summary>
    Public Sub Menu_caie_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_caie.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1882
        Monthstr = 2
        Daystr = 22
        GBJHour = 6
        GBJMinute = 30
        txtName.Text = "蔡锷"

        Call diaplay()

        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Hour 4 and minute 10 give 4:10. Month 11 and day 22 share the year 1898 with Menu_zhouenlai.
    ''' </summary>
    Public Sub Menu_Zhuziqing_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Zhuziqing.Click

        '2003年1月7日
        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1898
        Monthstr = 11
        Daystr = 22
        GBJHour = 4
        GBJMinute = 10
        txtName.Text = "朱自清"

        Call diaplay()

        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' The last of the four samples that set Xingbie to 女. The time is 18:20.
    ''' </summary>
    Public Sub Menu_Diana_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Diana.Click

        '2003年1月7日

        Xingbie = "女"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1961
        Monthstr = 7
        Daystr = 1
        GBJHour = 18
        GBJMinute = 20
        txtName.Text = "戴安娜"

        Call diaplay()

        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    Public Sub Menu_PanhanNian_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_PanhanNian.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1906
        Monthstr = 1
        Daystr = 12
        ' Hour 17 and minute 57 give 17:57, three minutes before hour 18. It is the only sample
        ' whose minute is not a multiple of ten.
        GBJHour = 17
        ' GBJMinute accepts any minute from 0 to 59. This sample uses 57, while most samples use a
        ' multiple of ten.
        GBJMinute = 57
        txtName.Text = "潘汉年"

        Call diaplay()

        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Hour 16 and minute 20 give 16:20. Year 1892 is shared with Menu_GuoMoRuo.
    ''' </summary>
    Public Sub Menu_ChenGuoFu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_ChenGuoFu.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1892
        Monthstr = 10
        Daystr = 27
        GBJHour = 16
        GBJMinute = 20
        txtName.Text = "陈果夫"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' 12:20 is the same time as Menu_Jiangjieshi and Menu_BuShi, so only the date and the name
    ''' separate these charts.
    ''' </summary>
    Public Sub Menu_GuoMoRuo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_GuoMoRuo.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1892
        Monthstr = 11
        Daystr = 16
        GBJHour = 12
        GBJMinute = 20
        txtName.Text = "郭沫若"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Hour 20 and minute 20 give 20:20, the same as Menu_LianZhan.
    ''' </summary>
    Public Sub Menu_HeLong_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_HeLong.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1896
        Monthstr = 3
        Daystr = 22
        GBJHour = 20
        GBJMinute = 20
        txtName.Text = "贺龙"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' 8:20 is the most common time among the samples. Six handlers use it: this one,
    ''' Menu_ChenBoDa, Menu_ZhuDe, Menu_LiLianJie, Menu_LiAo and Menu_LittleBuShi.
    ''' </summary>
    Public Sub Menu_ChenYi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_ChenYi.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1901
        Monthstr = 8
        Daystr = 26
        GBJHour = 8
        GBJMinute = 20
        txtName.Text = "陈毅"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Another 8:20 chart. Year 1904 is shared with Menu_dengxiaoping, but this handler leaves
    ''' RegInfoFlag untouched.
    ''' </summary>
    Public Sub Menu_ChenBoDa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_ChenBoDa.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1904
        Monthstr = 7
        Daystr = 29
        GBJHour = 8
        GBJMinute = 20
        txtName.Text = "陈伯达"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Daystr 1 is the lowest day value in the samples, shared with Menu_Diana, and it falls in
    ''' month 12.
    ''' </summary>
    Public Sub Menu_ZhuDe_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_ZhuDe.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1886
        Monthstr = 12
        Daystr = 1
        GBJHour = 8
        GBJMinute = 20
        txtName.Text = "朱德"

        Call diaplay()

        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Yearstr 1963 is the latest year among the samples. The time is 8:20.
    ''' </summary>
    Public Sub Menu_LiLianJie_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_LiLianJie.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1963
        Monthstr = 4
        Daystr = 26
        GBJHour = 8
        GBJMinute = 20
        txtName.Text = "李连杰"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()
        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Year 1935 with month 4 and day 25, at the common 8:20.
    ''' </summary>
    Public Sub Menu_LiAo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_LiAo.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1935
        Monthstr = 4
        Daystr = 25
        GBJHour = 8
        GBJMinute = 20
        txtName.Text = "李敖"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Hour 3 and minute 20 give 3:20, the same time as Menu_LiJiaCheng.
    ''' </summary>
    Public Sub Menu_LiDengHui_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_LiDengHui.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1923
        Monthstr = 1
        Daystr = 15
        GBJHour = 3
        GBJMinute = 20
        txtName.Text = "李登辉"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()
        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Here ChangeColor follows the End If directly, with no blank line. The order is still
    ''' colouring first, then scoring.
    ''' </summary>
    Public Sub Menu_LianZhan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_LianZhan.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1936
        Monthstr = 8
        Daystr = 27
        GBJHour = 20
        GBJMinute = 20
        txtName.Text = "连战"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If
        ChangeColor()
        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' 3:20 again, on month 6, day 13.
    ''' </summary>
    Public Sub Menu_LiJiaCheng_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_LiJiaCheng.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1928
        Monthstr = 6
        Daystr = 13
        GBJHour = 3
        GBJMinute = 20
        txtName.Text = "李嘉诚"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()
        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Hour 2 and minute 20 give 2:20, matching Menu_hudie.
    ''' </summary>
    Public Sub Menu_RiKen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_RiKen.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1911
        Monthstr = 2
        Daystr = 6
        GBJHour = 2
        GBJMinute = 20
        txtName.Text = "里根"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()
        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Hour 14 and minute 20 give 14:20, matching Menu_hushi.
    ''' </summary>
    Public Sub Menu_KenNiDi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_KenNiDi.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1917
        Monthstr = 5
        Daystr = 29
        GBJHour = 14
        GBJMinute = 20
        txtName.Text = "肯尼迪"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()
        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' 12:20 on month 6, day 12.
    ''' </summary>
    Public Sub Menu_BuShi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_BuShi.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1924
        Monthstr = 6
        Daystr = 12
        GBJHour = 12
        GBJMinute = 20
        txtName.Text = "布什"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()
        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Another 8:20 chart. Month 7 and day 6 give a summer date in 1946.
    ''' </summary>
    Public Sub Menu_LittleBuShi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_LittleBuShi.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1946
        Monthstr = 7
        Daystr = 6
        GBJHour = 8
        GBJMinute = 20
        txtName.Text = "小布什"

        Call diaplay()

        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()

        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' Hour 18 and minute 20 give 18:20, the same as Menu_Diana.
    ''' </summary>
    Public Sub Menu_Hittle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Hittle.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1889
        Monthstr = 4
        Daystr = 20
        GBJHour = 18
        GBJMinute = 20
        txtName.Text = "希特勒"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ChangeColor()
        Call MingliShuzhi()

    End Sub
    ''' <summary>
    ''' The last sample in the file. Its time of 22:20 ties for the latest hour with Menu_yanxishan
    ''' and Menu_bill.
    ''' </summary>
    Public Sub Menu_MaoDun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_MaoDun.Click

        '2003年1月7日

        Xingbie = "男"
        Yangyinli = "阳"
        Runyue = "否"
        Yearstr = 1896
        Monthstr = 7
        Daystr = 5
        GBJHour = 22
        GBJMinute = 20
        txtName.Text = "茅盾"

        Call diaplay()


        If unfindmdbflag = True Then
            RtbPrintCtrl1.Text = ""
            Exit Sub
        End If

        ' Colouring is still skipped when the load fails, because the Exit Sub above returns
        ' first.
        ChangeColor()

        Call MingliShuzhi()

    End Sub

End Class
