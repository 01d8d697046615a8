Option Compare Text
Option Strict Off
Option Explicit On
Public Class frmPaint
    '******************************************************************
    '八字五行十神图解。画出最后一次排出的八字：四柱干支按五行着色，
    '天干上方标出对日干（日主）的十神，下方画五行个数的柱状图。
    '每次点击都新建一个窗体，而且不是模式窗体，所以在 Load 里把要用的
    '全局变量复制下来，以后再排八字也不会改变已经打开的图。
    '******************************************************************

    Private strGan(3) As String '年、月、日、时干
    ''' <summary>
    ''' Index 0 to 3 is year, month, day and hour in both strGan and strZhi. Index 2, the day
    ''' pillar, is the reference for every 十神 and is treated separately in both Load and Paint.
    ''' </summary>
    Private strZhi(3) As String '年、月、日、时支
    Private strShishen(3) As String '各天干对日干的十神
    ''' <summary>
    ''' Load puts both five-element arrays into the 木火土金水 order of strWuxing, so one index names the
    ''' same element in all three arrays; Paint relies on this to match colour, label, count and
    ''' score.
    ''' </summary>
    Private intWuxingShu(4) As Integer '五行个数，次序为 木、火、土、金、水
    Private intWuxingDefen(4) As Integer '五行得分，次序同上
    ''' <summary>
    ''' False only when all five copied scores are zero; a negative score also counts as something
    ''' to show.
    ''' </summary>
    Private bYouDefen As Boolean '是否有得分可以显示

    Private ReadOnly strWuxing() As String = {"木", "火", "土", "金", "水"}
    Private ReadOnly strZhuming() As String = {"年柱", "月柱", "日柱", "时柱"}

    Private Sub frmPaint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        ' The title uses frmMain's name box as it is when this window opens, so later edits there
        ' leave this title alone; an empty or all-space name gives the bare title.
        Dim strName As String = Trim(frmMain.txtName.Text)

        If strName = "" Then
            Me.Text = "八字五行十神图解"
        Else
            Me.Text = "八字五行十神图解 - " & strName
        End If

        '复制四柱：BaZi 的奇数下标是天干，偶数下标是地支。
        For i = 0 To 3
            ' With this mapping the day pillar (i = 2) reads BaZi(5) and BaZi(6), and BaZi(0) is
            ' never read.
            strGan(i) = BaZi(2 * i + 1)
            strZhi(i) = BaZi(2 * i + 2)
        Next

        '十神：日干本身标为‘日主’。
        For i = 0 To 3
            ' This loop needs the first loop finished, since every non-day stem is compared with
            ' strGan(2).
            If i = 2 Then
                strShishen(i) = "日主"
            Else
                strShishen(i) = ShishenQuanming(Shishen(strGan(i), strGan(2)))
            End If
        Next

        '五行个数：Ganzhiwuxing 数出的 gintBaZiWuhang，次序为 金、木、水、火、土。
        intWuxingShu(0) = gintBaZiWuhang(1) '木
        intWuxingShu(1) = gintBaZiWuhang(3) '火
        intWuxingShu(2) = gintBaZiWuhang(4) '土
        intWuxingShu(3) = gintBaZiWuhang(0) '金
        intWuxingShu(4) = gintBaZiWuhang(2) '水

        '五行得分：gBaziWuxingDefen 的 1 到 5 依次是 金、木、水、火、土。
        intWuxingDefen(0) = gBaziWuxingDefen(2) '木
        intWuxingDefen(1) = gBaziWuxingDefen(4) '火
        intWuxingDefen(2) = gBaziWuxingDefen(5) '土
        intWuxingDefen(3) = gBaziWuxingDefen(1) '金
        intWuxingDefen(4) = gBaziWuxingDefen(3) '水
        bYouDefen = False
        For i = 0 To 4
            If intWuxingDefen(i) <> 0 Then bYouDefen = True
        Next
    End Sub


    '五行对应的颜色。
    Private Function funcYanse(ByVal strWx As String) As System.Drawing.Color
        ' Under Option Compare Text the five cases match those single characters; anything else,
        ' including an empty string, falls through to black.
        Select Case strWx
            Case "木" : Return Color.ForestGreen
            Case "火" : Return Color.Red
            Case "土" : Return Color.FromArgb(160, 110, 40)
            Case "金" : Return Color.DarkGoldenrod
            Case "水" : Return Color.RoyalBlue
            Case Else : Return Color.Black
        End Select
    End Function

    ''' <summary>
    ''' Everything is redrawn from the fields on each repaint. Positions are fixed pixels, and only
    ''' the two horizontal lines stretch with ClientSize.Width.
    ''' </summary>
    Private Sub frmPaint_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim g As Graphics = e.Graphics
        Dim i As Integer
        Dim sngX As Single
        Dim strWx As String
        Dim intMax As Integer
        Dim sngDanwei, sngGao As Single
        Const JIANGE As Single = 100 '柱与柱的间距
        Const ZUOBIAN As Single = 130 '年柱中心的横坐标
        Const JIXIAN As Single = 440 '柱状图的底线

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        ' The fonts, brushes, pen and StringFormat live only for this Paint call. The per-element
        ' brushes are created and disposed inside the loops because their colour changes with each
        ' stem, branch or bar.
        Using fntBiaoti As New Font("微软雅黑", 11.0!, FontStyle.Bold), _
              fntXiao As New Font("微软雅黑", 9.0!), _
              fntShishen As New Font("微软雅黑", 11.0!), _
              fntDa As New Font("宋体", 32.0!, FontStyle.Bold), _
              sfZhong As New StringFormat(), _
              brHui As New SolidBrush(Color.DimGray), _
              brHei As New SolidBrush(Color.Black), _
              brRizhu As New SolidBrush(Color.Firebrick), _
              penXian As New Pen(Color.Silver)

            ' Centring both ways puts each string in the middle of its RectangleF. This lines up
            ' the row labels at 48, 72 and 152 with the 十神, 天干 and 地支 rows, which are drawn in the
            ' same bands.
            sfZhong.Alignment = StringAlignment.Center
            sfZhong.LineAlignment = StringAlignment.Center

            '左边的行名
            g.DrawString("十神", fntXiao, brHui, New RectangleF(10, 48, 60, 22), sfZhong)
            g.DrawString("天干", fntXiao, brHui, New RectangleF(10, 72, 60, 56), sfZhong)
            g.DrawString("地支", fntXiao, brHui, New RectangleF(10, 152, 60, 56), sfZhong)

            For i = 0 To 3
                ' Column centres are 130, 230, 330 and 430, and every text box in a column is 90
                ' wide, starting at sngX - 45.
                sngX = ZUOBIAN + i * JIANGE
                '柱名
                g.DrawString(strZhuming(i), fntBiaoti, brHei, New RectangleF(sngX - 45, 18, 90, 24), sfZhong)
                '十神
                If i = 2 Then
                    g.DrawString(strShishen(i), fntShishen, brRizhu, New RectangleF(sngX - 45, 48, 90, 22), sfZhong)
                Else
                    g.DrawString(strShishen(i), fntShishen, brHui, New RectangleF(sngX - 45, 48, 90, 22), sfZhong)
                End If
                '天干
                strWx = StrTianganWuXing(strGan(i))
                Using br As New SolidBrush(funcYanse(strWx))
                    g.DrawString(strGan(i), fntDa, br, New RectangleF(sngX - 45, 72, 90, 56), sfZhong)
                    g.DrawString(Tiangan_yinyang(strGan(i)) & strWx, fntXiao, br, New RectangleF(sngX - 45, 128, 90, 18), sfZhong)
                End Using
                '地支
                strWx = StrDizhiWuXing(strZhi(i))
                Using br As New SolidBrush(funcYanse(strWx))
                    g.DrawString(strZhi(i), fntDa, br, New RectangleF(sngX - 45, 152, 90, 56), sfZhong)
                    g.DrawString(Dizhi_yinyang(strZhi(i)) & strWx, fntXiao, br, New RectangleF(sngX - 45, 208, 90, 18), sfZhong)
                End Using
            Next

            '分隔线
            g.DrawLine(penXian, 20, 240, Me.ClientSize.Width - 20, 240)

            '柱状图：五行个数
            If bYouDefen Then
                g.DrawString("五行个数（下方为得分）", fntBiaoti, brHei, 20, 250)
            Else
                g.DrawString("五行个数", fntBiaoti, brHei, 20, 250)
            End If
            ' Starting intMax at 4 avoids division by zero and caps the scale. Counts of at most 4
            ' give 140 / 4 = 35 px per unit, and a largest count of 7 gives 20 px. So the tallest
            ' bar is never over 140 px, and its number at 440 - 140 - 24 = 276 stays below the
            ' heading at 250.
            intMax = 4
            For i = 0 To 4
                If intWuxingShu(i) > intMax Then intMax = intWuxingShu(i)
            Next
            sngDanwei = 140 / intMax '每个数的高度
            g.DrawLine(penXian, 40, JIXIAN, Me.ClientSize.Width - 40, JIXIAN)
            For i = 0 To 4
                ' Bar centres are 80, 170, 260, 350 and 440, and each bar is 44 px wide.
                sngX = 80 + i * 90
                sngGao = intWuxingShu(i) * sngDanwei
                Using br As New SolidBrush(funcYanse(strWuxing(i)))
                    ' A zero count draws no rectangle but still prints 0 just above the baseline,
                    ' because sngGao is 0.
                    If sngGao > 0 Then g.FillRectangle(br, sngX - 22, JIXIAN - sngGao, 44, sngGao)
                    g.DrawString(CStr(intWuxingShu(i)), fntShishen, brHei, New RectangleF(sngX - 30, JIXIAN - sngGao - 24, 60, 22), sfZhong)
                    g.DrawString(strWuxing(i), fntBiaoti, br, New RectangleF(sngX - 30, JIXIAN + 4, 60, 22), sfZhong)
                End Using
                If bYouDefen Then
                    g.DrawString("得分 " & CStr(intWuxingDefen(i)), fntXiao, brHui, New RectangleF(sngX - 40, JIXIAN + 26, 80, 18), sfZhong)
                End If
            Next
        End Using
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
