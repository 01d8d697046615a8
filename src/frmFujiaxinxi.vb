' Lets the user choose which extra information is produced alongside the Bazi chart, how the
' major-luck columns are arranged, and the font size, and keeps these choices in the current
' user's registry. Load fills each check box and radio button from a value under one registry key,
' falling back to a per-item default, and shows the shared fontSize number as a Chinese size name
' in the combo box. OK writes the controls back under the same key, turns the chosen size name
' into points in fontSize, saves that too and closes. Cancel closes without writing anything.
Option Compare Text
Option Strict Off
Option Explicit On

Imports Microsoft.Win32

''' <summary>
''' Settings are read on Load and written only on OK, so the registry and fontSize change only
''' through cmdOk_Click.
''' </summary>
Friend Class frmFujiaxinxi
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Each SetValue writes to the registry at once, so an exception partway through leaves the
	''' earlier values saved and the form still open, because Close is reached only after every
	''' write.
	''' </summary>
	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		' CStr on a CheckState gives its number as text, e.g. Checked becomes "1" and Unchecked
		' "0", which Load turns back into a CheckState through Short.
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkXiaoyun", CStr(chkXiaoyun.CheckState))
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkliunianliuyue", CStr(chkliunianliuyue.CheckState))
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkliunianshensha", CStr(chkliunianshensha.CheckState))
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkchonghe", CStr(chkchonghe.CheckState))
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkwangshuai", CStr(chkwangshuai.CheckState))
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkLiuNianBianhua", CStr(chkLiuNianBianhua.CheckState))
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkxingge", CStr(chkxingge.CheckState))
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkzhongdaguankou", CStr(chkzhongdaguankou.CheckState))
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkLNWuxingfen", CStr(chkLNWuxingfen.CheckState))
		
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkMinggong", CStr(chkMinggong.CheckState))
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkChenggu", CStr(chkChenggu.CheckState))
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkRiShilunduan", CStr(chkRiShilunduan.CheckState))
		
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkQiongTongBaoJian", CStr(chkQiongTongBaoJian.CheckState))
		
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkLiuNianJiRi", CStr(chkLiuNianJiRi.CheckState))
		
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaZhongshenGua", CStr(chkFujiaZhongshenGua.CheckState))
		' The same check box is written twice, under chkLiuNianBianhua and FujiaLiuNianBianhua;
		' Load reads only FujiaLiuNianBianhua back into it.
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaLiuNianBianhua", CStr(chkLiuNianBianhua.CheckState))
		
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "Fujiafanfuyin", CStr(chkFujiafanfuyin.CheckState))
		
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaJiarukhzl", CStr(chkJiarukhzl.CheckState))
		
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaYezishi", CStr(chkYezishi.CheckState))
		
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaRiganLunm", CStr(chkRiganLunm.CheckState))
		
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaShuzimy", CStr(chkShuzimy.CheckState))
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaZhqiminggong", CStr(chkZhqiminggong.CheckState))
		
		' 八字大运排列方式
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "rdbBaZiDayunShuZY", CStr(rdbBaZiDayunShuZY.Checked))
        ' Radio states are saved as the text CStr gives for a Boolean, "True" or "False", which
        ' CType to Boolean accepts again on Load.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "rdbBaZiDayunShuYZ", CStr(rdbBaZiDayunShuYZ.Checked))
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "rdbBaZiDayunHengPai", CStr(rdbBaZiDayunHengPai.Checked))

        ' The chosen name becomes a point size, e.g. picking 五号 sets fontSize to 10.5. If the text
        ' matches none of the seven names, for example when the combo is blank, fontSize keeps its
        ' current value and that value is saved.
        If CombFontSize.Text = "小二" Then
            fontSize = 18
        End If
        If CombFontSize.Text = "三号" Then
            fontSize = 16
        End If
        If CombFontSize.Text = "小三" Then
            fontSize = 15
        End If
        If CombFontSize.Text = "四号" Then
            fontSize = 14
        End If
        If CombFontSize.Text = "小四" Then
            fontSize = 12
        End If
        If CombFontSize.Text = "五号" Then
            fontSize = 10.5
        End If
        If CombFontSize.Text = "小五" Then
            fontSize = 9
        End If
        ' Load does not read FujiaFontSize back; it shows the in-memory fontSize instead.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaFontSize", fontSize)

        Close()
	End Sub

    ''' <summary>
    ''' Check boxes and radio buttons are filled from the registry, but the font combo is filled
    ''' from the current fontSize, not from the stored FujiaFontSize.
    ''' </summary>
    Private Sub frmFujiaxinxi_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        lblInfo.Text = "通过更改以下设置来定制您排八字的内容，选定的设置将被保存，以便今后使用。除了排八字、大运等基本信息外，您还希望排出以下哪些信息。"
        ' GetValue returns the given default, "1" (checked), when the value name is missing, but
        ' returns Nothing when the key itself is missing, and CType turns Nothing into 0. So on
        ' first use with no key, every box starts unchecked and every radio button False, whatever
        ' its default.
        chkXiaoyun.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkXiaoyun", "1"), Short)
        chkliunianliuyue.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkliunianliuyue", "1"), Short)
        chkliunianshensha.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkliunianshensha", "1"), Short)
        chkchonghe.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkchonghe", "1"), Short)
        chkwangshuai.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkwangshuai", "1"), Short)
        chkxingge.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkxingge", "1"), Short)
        chkzhongdaguankou.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkzhongdaguankou", "1"), Short)
        chkLNWuxingfen.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkLNWuxingfen", "1"), Short)
        chkMinggong.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkMinggong", "1"), Short)
        chkChenggu.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkChenggu", "1"), Short)
        chkRiShilunduan.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkRiShilunduan", "1"), Short)
        chkQiongTongBaoJian.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkQiongTongBaoJian", "1"), Short)
        chkLiuNianJiRi.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkLiuNianJiRi", "1"), Short)
        chkFujiaZhongshenGua.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaZhongshenGua", "1"), Short)
        chkLiuNianBianhua.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaLiuNianBianhua", "1"), Short)

        ' These defaults differ from the rest: fan/fuyin, adding to the client records and the
        ' ye/zi hour split start unchecked on first use. The zhongqi life-palace option starts
        ' checked, the same default that GetFujiaxinxi reads.
        chkFujiafanfuyin.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "Fujiafanfuyin", "0"), Short)
        chkJiarukhzl.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaJiarukhzl", "0"), Short)
        chkYezishi.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaYezishi", "0"), Short)
        chkRiganLunm.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaRiganLunm", "1"), Short)
        chkShuzimy.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaShuzimy", "1"), Short)
        chkZhqiminggong.CheckState = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaZhqiminggong", "1"), Short)

        ' 八字大运排列设置
        rdbBaZiDayunShuZY.Checked = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "rdbBaZiDayunShuZY", "true"), Boolean)
        rdbBaZiDayunShuYZ.Checked = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "rdbBaZiDayunShuYZ", "false"), Boolean)
        rdbBaZiDayunHengPai.Checked = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "rdbBaZiDayunHengPai", "false"), Boolean)

        ' 八字内容的字体大小
        CombFontSize.Items.Clear()
        CombFontSize.Items.Add("小二")
        CombFontSize.Items.Add("三号")

        CombFontSize.Items.Add("小三")
        CombFontSize.Items.Add("四号")
        CombFontSize.Items.Add("小四")
        CombFontSize.Items.Add("五号")
        CombFontSize.Items.Add("小五")

        Dim temp As String = ""
        ' This is the reverse of the mapping in cmdOk_Click, e.g. fontSize 12 shows 小四. Any other
        ' value leaves temp empty, so the combo is blank, and unless the user picks a size, OK
        ' saves fontSize unchanged.
        Select Case fontSize
            Case 18
                temp = "小二"
            Case 16
                temp = "三号"
            Case 15
                temp = "小三"
            Case 14
                temp = "四号"
            Case 12
                temp = "小四"
            Case 10.5
                temp = "五号"
            Case 9
                temp = "小五"
        End Select
        CombFontSize.Text = temp

    End Sub

    ''' <summary>
    ''' Nothing is written, so the registry and fontSize keep their previous values and the control
    ''' changes are discarded.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Close()
    End Sub

End Class
