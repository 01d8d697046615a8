Option Compare Text
Option Strict Off
Option Explicit On
''' <summary>
''' The list index is the one key shared by strBiaoti, the list box and the Case numbers in
''' funcTupian, so titles and cases must stay in the same order, and a new story needs an entry in
''' both.
''' </summary>
Public Class frmErshisx
    '******************************************************************
    '二十四孝图。左边列出二十四个故事的标题，右边显示所选的图片。
    '标题按《二十四孝》的传统次序排列；图片取自 My.Resources.Resources。
    '******************************************************************

    Private ReadOnly strBiaoti() As String = {"孝感动天", "亲尝汤药", "啮指痛心", "百里负米", "芦衣顺母", "鹿乳奉亲", _
        "戏彩娱亲", "卖身葬父", "刻木事亲", "涌泉跃鲤", "怀橘遗亲", "埋儿奉母", _
        "扇枕温衾", "拾葚异器", "行佣供母", "闻雷泣墓", "哭竹生笋", "卧冰求鲤", _
        "扼虎救父", "恣蚊饱血", "尝粪忧心", "乳姑不怠", "涤亲溺器", "弃官寻母"}

    Private Sub frmErshisx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing first means the list holds exactly the 24 titles, in strBiaoti order, whenever
        ' Load runs.
        lstBiaoti.Items.Clear()
        lstBiaoti.Items.AddRange(strBiaoti)
        ' Setting SelectedIndex raises SelectedIndexChanged, which shows the first title and
        ' picture as the form loads.
        lstBiaoti.SelectedIndex = 0 '默认显示第一幅。
    End Sub

    Private Sub lstBiaoti_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstBiaoti.SelectedIndexChanged
        Dim i As Integer = lstBiaoti.SelectedIndex
        ' The old image is captured before the early exit, but when the index is -1 (no selection)
        ' the handler returns and the current picture and title stay as they are.
        Dim imgOld As System.Drawing.Image = picTu.Image
        If i < 0 Then Exit Sub
        lblBiaoti.Text = strBiaoti(i)
        ' The box is detached from the image before it is disposed, so it never paints a disposed
        ' bitmap.
        picTu.Image = Nothing
        If imgOld IsNot Nothing Then imgOld.Dispose() '每次取资源都会新建一个位图，旧的要释放。
        '资源缺失时（Resources.resx 里没有这幅图）图片留空，不让程序出错。
        Try
            ' Any index outside 0 to 23 makes funcTupian return Nothing, which leaves the box
            ' blank.
            picTu.Image = funcTupian(i)
        Catch ex As Exception
            ' If fetching the resource throws, the box stays empty and no message appears, while
            ' the label already shows the new title because it was set first.
            picTu.Image = Nothing
        End Try
    End Sub

    '******************************************************************
    '按 strBiaoti 的次序取出对应的图片。
    '******************************************************************
    Private Function funcTupian(ByVal i As Integer) As System.Drawing.Image
        Select Case i
            Case 0 : Return My.Resources.Resources.Xiaogandongtian '孝感动天
            Case 1 : Return My.Resources.Resources.Qinchangtangyao '亲尝汤药
            Case 2 : Return My.Resources.Resources.Niechitongxin '啮指痛心
            Case 3 : Return My.Resources.Resources.Bailifumi '百里负米
            Case 4 : Return My.Resources.Resources.Luyishunmu '芦衣顺母
            Case 5 : Return My.Resources.Resources.Lurufengtian '鹿乳奉亲
            Case 6 : Return My.Resources.Resources.Xicaiyuqin '戏彩娱亲
            Case 7 : Return My.Resources.Resources.Maishenzangfu '卖身葬父
            Case 8 : Return My.Resources.Resources.Kemushiqin '刻木事亲
            Case 9 : Return My.Resources.Resources.Yongquanyueli '涌泉跃鲤
            Case 10 : Return My.Resources.Resources.Huaijuyiqin '怀橘遗亲
            Case 11 : Return My.Resources.Resources.Maierfengmu '埋儿奉母
            Case 12 : Return My.Resources.Resources.Shanzhenwenqin '扇枕温衾
            Case 13 : Return My.Resources.Resources.Shishenyiqin '拾葚异器
            Case 14 : Return My.Resources.Resources.Xingyonggongmu '行佣供母
            Case 15 : Return My.Resources.Resources.Wenleiqimu '闻雷泣墓
            Case 16 : Return My.Resources.Resources.Kuzhushengsun '哭竹生笋
            Case 17 : Return My.Resources.Resources.Wobinqiuli '卧冰求鲤
            Case 18 : Return My.Resources.Resources.Ehujiufu '扼虎救父
            Case 19 : Return My.Resources.Resources.Ziwenbaoxue '恣蚊饱血
            Case 20 : Return My.Resources.Resources.Changfenyouxin '尝粪忧心
            Case 21 : Return My.Resources.Resources.Rugubudai '乳姑不怠
            Case 22 : Return My.Resources.Resources.Diqinniqi '涤亲溺器
            Case 23 : Return My.Resources.Resources.Qiguanxunmu '弃官寻母
            Case Else : Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Closing raises FormClosed, which disposes the bitmap on display.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmErshisx_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        '释放当前显示的位图。
        If picTu.Image IsNot Nothing Then
            Dim imgOld As System.Drawing.Image = picTu.Image
            ' This uses the same detach-then-dispose order as the selection handler.
            picTu.Image = Nothing
            imgOld.Dispose()
        End If
    End Sub
End Class
