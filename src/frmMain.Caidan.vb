' Drives the main form's menus, its exit path and the editing commands for the rich-text box, and
' loads display settings from the per-user registry key into shared flags. GetFujiaxinxi fills
' those flags and runs again after the settings dialog closes, so later output uses the new
' choices. Closing goes through KeepSize_FrmMain_Click and closewind, either from the exit command
' or from FormClosed. The open and save commands share one registry value, SavePath, and each sets
' it to the folder of the last chosen file. Most of the other handlers open a dialog or pass a
' title and a key to funcShowAllBook. Option Compare Text makes string comparisons here ignore
' case, including the process-name match in closewind.
Option Compare Text

Imports System.IO

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	'----------------------------模块：读取辅家信息----------------------------------
	Private Sub GetFujiaxinxi()
		' Copies each display option from the registry into a shared flag. GetValue returns the
		' third argument only when the key exists but the value is missing, and CBool turns "1"
		' into True and "0" into False. A stored "true" or "false" string or a DWORD also
		' converts. If the key itself is missing, GetValue returns Nothing. CBool(Nothing) gives
		' False, so in that case every flag starts off, whatever default is written here.
		FujiaXiaoyun = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkXiaoyun", "1"))
		Fujialiunianliuyue = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkliunianliuyue", "1"))
		Fujialiunianshensha = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkliunianshensha", "1"))
		Fujiachonghe = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkchonghe", "1"))
		Fujiawangshuai = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkwangshuai", "1"))
		Fujiaxingge = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkxingge", "1"))
		Fujiazhongdaguankou = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkzhongdaguankou", "1"))
		FujiaLNWuxingfen = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkLNWuxingfen", "1"))
		chkMinggong = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkMinggong", "1"))
		chkChenggu = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkChenggu", "1"))
		chkRiShilunduan = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkRiShilunduan", "1"))
		chkQiongTongBaoJian = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkQiongTongBaoJian", "1"))
		chkLiuNianJiRi = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "chkLiuNianJiRi", "1"))
		' The registry value name drops the chk prefix of the field it fills, and the same happens
		' for gbZhqiminggong below. Anything that writes these settings must use the value names
		' shown here.
		chkFujiaZhongshenGua = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaZhongshenGua", "1"))
		FujiaLiuNianBianhua = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaLiuNianBianhua", "1"))
		' These three options default to "0", so they stay off until a value is stored. The
		' options above default to on.
		Fujiafanfuyin = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "Fujiafanfuyin", "0"))
		FujiaJiarukhzl = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaJiarukhzl", "0"))
		FujiaYezishi = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaYezishi", "0"))
		FujiaRiganLunm = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaRiganLunm", "1"))
		FujiaShuzimy = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaShuzimy", "1"))
		gbZhqiminggong = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaZhqiminggong", "1"))
		' The three layout flags are read separately, with defaults of true, false and false.
		' Nothing here makes sure that exactly one of them ends up True if the stored values
		' disagree.
		gbRdbBaZiDayunShuZY = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "rdbBaZiDayunShuZY", "true"))
		gbRdbBaZiDayunShuYZ = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "rdbBaZiDayunShuYZ", "false"))
		gbRdbBaZiDayunHengPai = CBool(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "rdbBaZiDayunHengPai", "false"))
		' CSng converts the stored text. With the default "12", fontSize is 12.0. If the key is
		' missing, CSng(Nothing) gives 0.
		fontSize = CSng(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "FujiaFontSize", "12"))
	End Sub

	''' <summary>
	''' Runs however the form ends, whether from the exit command or from closing the window. It
	''' saves the window geometry, then calls savejiedian, then closewind. savejiedian is called
	''' only on this path.
	''' </summary>
	Private Sub frmMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		Call KeepSize_FrmMain_Click() '记住窗体大小和位置
		savejiedian()
		closewind()
	End Sub

	''' <summary>
	''' Me.Close raises FormClosed, and that handler calls KeepSize_FrmMain_Click and closewind
	''' again. On this path both therefore run twice, and CurProOpen is incremented in both passes.
	''' </summary>
	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		KeepSize_FrmMain_Click()
		closewind()
		Me.Close()
	End Sub

	''' <summary>
	''' Passes the exit button as the sender, so the menu item and the button take the same path.
	''' </summary>
	Public Sub Menu_Exit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Exit.Click
		Call cmdExit_Click(cmdExit, New System.EventArgs())
	End Sub

	''' <summary>
	''' Counts running processes whose name matches CurProName and adds one to CurProOpen for each
	''' match. The count builds on whatever value CurProOpen already holds and is never reset here.
	''' Because of Option Compare Text, a match such as "PaiBazi" against "paibazi" counts.
	''' </summary>
	Private Sub closewind()
		Dim procList As Process()
		procList = Process.GetProcesses
		For Each proc In procList
			If CurProName = proc.ProcessName Then
				CurProOpen += 1
			End If
		Next
	End Sub

	''' <summary>
	''' Only disables items and never re-enables them. If RegData.RegInfoFlag or Passflag becomes
	''' True later, a second call leaves the items disabled.
	''' </summary>
	Private Sub MenuOK_NO()
		If RegData.RegInfoFlag = False Then
			Me.Menu_shaolizi.Enabled = False
			Me.Menu_puyi.Enabled = False
			Me.Menu_fanzhiyi.Enabled = False
			Me.Menu_jiangkun.Enabled = False
			Me.Menu_linbiao.Enabled = False
			Me.Menu_zhuboshi.Enabled = False
			Me.Menu_ruanlingyu.Enabled = False
			Me.Menu_liguangyao.Enabled = False
			Me.Menu_denglijun.Enabled = False
			Me.Menu_yanxishan.Enabled = False
			Me.Menu_hudie.Enabled = False
			Me.Menu_zhangxueliang.Enabled = False
			Me.Menu_hushi.Enabled = False
			Me.Menu_sunchuanfang.Enabled = False
			Me.Menu_bill.Enabled = False
			Me.Menu_wangjingwei.Enabled = False
			Me.Menu_zhouenlai.Enabled = False
			Me.Menu_caie.Enabled = False
			Me.Menu_nieer.Enabled = False
			Me.Menu_Zhuziqing.Enabled = False
			Me.Menu_MoreMingLi.Enabled = False
			Me.Menu_Jiangjieshi.Enabled = False
		End If
		' Checked separately from the registration flag, so mnu_Client can be disabled even when
		' the other items stay enabled.
		If Passflag = False Then
			Me.mnu_Client.Enabled = False
		End If
	End Sub

	Private Sub Menu_Edit_Change()
		Call Menu_Edit_Click(Menu_Edit, New System.EventArgs())
	End Sub

	''' <summary>
	''' Refreshes Cut and Copy each time the Edit menu is opened, so they match the current
	''' selection. An empty selection disables both.
	''' </summary>
	Public Sub Menu_Edit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Edit.Click
		If RtbPrintCtrl1.SelectedText = "" Then
			Menu_Cut.Enabled = False '剪切
			Menu_Copy.Enabled = False '复制
		Else
			Menu_Cut.Enabled = True
			Menu_Copy.Enabled = True
		End If
	End Sub

	''' <summary>
	''' Besides the Cut/Copy check, the first change to the text enables the save, print, font,
	''' select-all and search commands. Nothing in this file disables them again.
	''' </summary>
	Private Sub RtbPrintCtrl1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RtbPrintCtrl1.TextChanged
		If RtbPrintCtrl1.SelectedText = "" Then
			Menu_Cut.Enabled = False '剪切
			Menu_Copy.Enabled = False '复制
		Else
			Menu_Cut.Enabled = True
			Menu_Copy.Enabled = True
		End If
		Menu_SaveAs.Enabled = True '另存为
		Menu_Print.Enabled = True '打印
		Menu_Font.Enabled = True '字体
		Menu_All.Enabled = True '全部选取
		Menu_Search.Enabled = True '查找
	End Sub

	''' <summary>
	''' A click can change the selection without changing the text, so the click reruns the
	''' TextChanged logic to keep Cut and Copy in step.
	''' </summary>
	Private Sub RtbPrintCtrl1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RtbPrintCtrl1.Click
		Call RtbPrintCtrl1_TextChanged(RtbPrintCtrl1, New System.EventArgs())
	End Sub

	''' <summary>
	''' Loads a .rtf or .txt file into the output box and remembers the folder it came from for the
	''' next open or save.
	''' </summary>
	Public Sub Menu_Open_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Open.Click
		Dim FileTitle As String
		Dim dlgOpen As OpenFileDialog = New OpenFileDialog

		With dlgOpen
			.Filter = "RichText Files(*.rtf)|*.rtf|Text files (*.txt)|*.txt"
			.FilterIndex = 1
			' Starts in the last remembered folder, or in the process's current directory when
			' SavePath has not been stored.
			.InitialDirectory = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "SavePath", Directory.GetCurrentDirectory))
			.Title = "打开文件"
			.ReadOnlyChecked = False
			.ShowReadOnly = True
		End With

		If dlgOpen.ShowDialog = DialogResult.OK Then
			FileTitle = dlgOpen.FileName
			Dim j As Integer = 0
			Dim s As String = ""
			Dim temp As String() = Split(Replace(FileTitle, "/", "\"), "\") 'Mono 下路径用“/”分隔，先统一成“\”
			' Rebuilds the folder from every path segment except the last, each followed by "\".
			' For "D:\docs\a.rtf", temp is {"D:","docs","a.rtf"} and s becomes "D:\docs\". A name
			' with no separator gives one segment and is kept whole.
			If temp.Length > 1 Then
				While j < temp.Length - 1
					s = s & temp(j) & "\"
					j += 1
				End While
			Else
				s = FileTitle
			End If
			' SavePath is written before loading, so it changes even when the load then fails.
			My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "SavePath", s)
			Try
				' The stream type comes from the filter the user left selected, not from the
				' file's extension. A .txt file opened under the first filter is read as rich
				' text. A load error, such as content that does not fit the chosen type, is shown
				' in a message box.
				If dlgOpen.FilterIndex = 1 Then
					RtbPrintCtrl1.LoadFile(FileTitle, RichTextBoxStreamType.RichText)
				Else
					RtbPrintCtrl1.LoadFile(FileTitle, RichTextBoxStreamType.PlainText)
				End If
			Catch ex As Exception
				MessageBox.Show(ex.Message)
			End Try
		End If
	End Sub

	''' <summary>
	''' Saves the box's contents as rich text or plain text and updates SavePath the same way the
	''' open command does.
	''' </summary>
	Public Sub Menu_SaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_SaveAs.Click
		Dim FileTitle As String = ""
		Dim dlgSave As SaveFileDialog = New SaveFileDialog
		With dlgSave
			' With DefaultExt set, a name typed without an extension gets ".rtf". FileName starts
			' empty, so the dialog does not suggest a name.
			.DefaultExt = "rtf"
			.FileName = FileTitle
			.Filter = "RichText Files(*.rtf)|*.rtf|Text files (*.txt)|*.txt"
			.FilterIndex = 1
			.InitialDirectory = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "SavePath", Directory.GetCurrentDirectory))
			.OverwritePrompt = True
			.Title = "保存文件"
		End With

		If dlgSave.ShowDialog = DialogResult.OK Then
			FileTitle = dlgSave.FileName
			Dim j As Integer = 0
			Dim s As String = ""
			Dim temp As String() = Split(Replace(FileTitle, "/", "\"), "\") 'Mono 下路径用“/”分隔，先统一成“\”
			' Derives the folder exactly as Menu_Open_Click does, so both commands keep SavePath
			' in the same format.
			If temp.Length > 1 Then
				While j < temp.Length - 1
					s = s & temp(j) & "\"
					j += 1
				End While
			Else
				s = FileTitle
			End If
			My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "SavePath", s)
			Try
				' As in the open command, the format follows the filter index. Choosing the text
				' filter writes plain text and drops all formatting.
				If dlgSave.FilterIndex = 1 Then
					RtbPrintCtrl1.SaveFile(FileTitle, RichTextBoxStreamType.RichText)
				Else
					RtbPrintCtrl1.SaveFile(FileTitle, RichTextBoxStreamType.PlainText)
				End If

			Catch ex As Exception
				MessageBox.Show(ex.Message)
			End Try
		End If
	End Sub

	''' <summary>
	''' Printing is handled by the print button's handler, and the menu item only forwards to it.
	''' </summary>
	Public Sub Menu_Print_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Print.Click
		Call cmdPrint_Click(cmdPrint, New System.EventArgs())
	End Sub

	Public Sub Menu_Undo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Undo.Click
		RtbPrintCtrl1.Undo()
	End Sub

	''' <summary>
	''' After a cut the clipboard holds the text, so Paste is enabled. Paste is never disabled in
	''' this file.
	''' </summary>
	Public Sub Menu_Cut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Cut.Click
		RtbPrintCtrl1.Cut()
		Menu_Paste.Enabled = True '粘贴
	End Sub

	''' <summary>
	''' Copy enables Paste for the same reason Cut does.
	''' </summary>
	Public Sub Menu_Copy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Copy.Click
		RtbPrintCtrl1.Copy()
		Menu_Paste.Enabled = True '粘贴
	End Sub

	Public Sub Menu_Paste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Paste.Click
		RtbPrintCtrl1.Paste()
	End Sub

	Public Sub Menu_All_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_All.Click
		RtbPrintCtrl1.SelectAll()
	End Sub

	''' <summary>
	''' Changes only the font and color of the current selection. If nothing is selected, the change
	''' applies to text typed next at the caret.
	''' </summary>
	Public Sub Menu_Font_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Font.Click
		Dim fd As New FontDialog()
		fd.ShowColor = True
		' The dialog opens showing the control's base Font, not the font of the current selection.
		fd.Font = RtbPrintCtrl1.Font
		If fd.ShowDialog() = DialogResult.OK Then
			RtbPrintCtrl1.SelectionFont = fd.Font
			RtbPrintCtrl1.SelectionColor = fd.Color
		End If
	End Sub

	''' <summary>
	''' Builds the help file path from strCurrentDirectory. If that value already ends with a
	''' separator, the path will contain a doubled "\".
	''' </summary>
	Public Sub Menu_ruanjianjieshao_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_ruanjianjieshao.Click
		Dim sHelpPath As String
		sHelpPath = strCurrentDirectory & "\bazihelp.chm"
		Help.ShowHelp(Me, sHelpPath)
	End Sub

	Public Sub Menu_about_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_about.Click
		frmAboutBox.ShowDialog()
	End Sub

	''' <summary>
	''' Loads the stored user name into RegisterName. If no Name value is stored, the Windows login
	''' name is used.
	''' </summary>
	Private Sub RegName()
		RegisterName = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "Name", Environment.UserName))
	End Sub

	Public Sub Menu_zhuce_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_zhuce.Click
		frmRegister.ShowDialog()
	End Sub

	''' <summary>
	''' Turns off the four display flags at once. Any code that depends on them must run after
	''' whoever sets them back to True.
	''' </summary>
	Private Sub Somefalse()
		gShowSanshyinguojing = False
		gShowXinmingge = False
		gShowLiaofansixun = False
		gSoftProtect = False
	End Sub

	Public Sub Menu_Liushijiazi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Liushijiazi.Click
		frmLiushijiazishu.ShowDialog()
	End Sub

	Public Sub mnu_Set_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_Set.Click
		' ShowDialog is modal, so the settings are read again only after the dialog closes.
		frmFujiaxinxi.ShowDialog()
		Call GetFujiaxinxi() '对话框写入注册表的新设置，下一次排盘就用
	End Sub

	''' <summary>
	''' Creates a new, non-modal window each time, so several can be open at once. It is titled
	''' "新窗口" only when the form's Text was left empty.
	''' </summary>
	Public Sub Menu_ToolOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_ToolOpen.Click
		Dim FrmNew As New frmNewWindow
		If FrmNew.Text = "" Then FrmNew.Text = "新窗口"
		FrmNew.Show()
	End Sub

	''' <summary>
	''' Each reading-menu handler from here down passes funcShowAllBook two strings: the Chinese
	''' title and a key string. The key is written out by hand and is not derived from the title, so
	''' adding an entry means choosing both strings.
	''' </summary>
	Public Sub Menu_Xinming_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Xinming.Click
		Dim sTitle, sXuhao As String
		sTitle = "心命歌"
		sXuhao = "xinmingge"
		funcShowAllBook(sTitle, sXuhao)
	End Sub

	Public Sub Menu_Liaofan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Liaofan.Click
		Dim sTitle, sXuhao As String
		sTitle = "了凡四训"
		sXuhao = "liaofansixun"
		funcShowAllBook(sTitle, sXuhao)
	End Sub

	Public Sub Menu_Sanshiyinguo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Sanshiyinguo.Click
		Dim sTitle, sXuhao As String
		sTitle = "三世因果经"
		sXuhao = "sanshiyinguojing"
		funcShowAllBook(sTitle, sXuhao)
	End Sub

	Public Sub Menu_Bairenge_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Bairenge.Click
		Dim sTitle, sXuhao As String
		sTitle = "百忍歌"
		sXuhao = "Bairenge"
		funcShowAllBook(sTitle, sXuhao)
	End Sub

	Public Sub Menu_Kongzixiaoer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Kongzixiaoer.Click
		Dim sTitle, sXuhao As String
		sTitle = "孔子与小儿论"
		sXuhao = "Kongzixiaoer"
		funcShowAllBook(sTitle, sXuhao)
	End Sub

	Public Sub Menu_Zhuzizhj_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Zhuzizhj.Click
		Dim sTitle, sXuhao As String
		sTitle = "朱子治家格言"
		sXuhao = "Zhuzizhj"
		funcShowAllBook(sTitle, sXuhao)
	End Sub

	Public Sub Menu_XiaodaoLx_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_XiaodaoLx.Click
		Dim sTitle, sXuhao As String
		sTitle = "孝道良心歌"
		sXuhao = "XiaodaoLx"
		funcShowAllBook(sTitle, sXuhao)
	End Sub

	Public Sub Menu_Xiaojing_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Xiaojing.Click
		Dim sTitle, sXuhao As String
		sTitle = "孝经"
		sXuhao = "Xiaojing"
		funcShowAllBook(sTitle, sXuhao)
	End Sub

	Public Sub Menu_Xiaoti_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Xiaoti.Click
		Dim sTitle, sXuhao As String
		sTitle = "孝悌歌"
		sXuhao = "Xiaoti"
		funcShowAllBook(sTitle, sXuhao)
	End Sub

	Public Sub Menu_xiaoshun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_xiaoshun.Click
		Dim sTitle, sXuhao As String
		sTitle = "孝顺歌"
		sXuhao = "Xiaoshun"
		funcShowAllBook(sTitle, sXuhao)
	End Sub

	Public Sub Menu_Qinen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Qinen.Click
		Dim sTitle, sXuhao As String
		sTitle = "亲恩歌"
		sXuhao = "QinEn"
		funcShowAllBook(sTitle, sXuhao)
	End Sub

	Public Sub Menu_Guixun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Guixun.Click
		Dim sTitle, sXuhao As String
		sTitle = "闺训千字文"
		sXuhao = "Guixun"
		funcShowAllBook(sTitle, sXuhao)
	End Sub

	Public Sub Menu_Dizigui_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Dizigui.Click
		Dim sTitle, sXuhao As String
		sTitle = "弟子规"
		sXuhao = "Dizigui"
		funcShowAllBook(sTitle, sXuhao)
	End Sub

	Public Sub Menu_Taishanggyp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_TaishangGYP.Click
		Dim sTitle, sXuhao As String
		sTitle = "太上感应篇"
		sXuhao = "Taishanggyp"
		funcShowAllBook(sTitle, sXuhao)
	End Sub

	''' <summary>
	''' Unlike its neighbours, this item opens its own modal form and does not call funcShowAllBook.
	''' </summary>
	Public Sub Menu_Ershisixiao_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Ershisixiao.Click
		frmErshisx.ShowDialog()
	End Sub

	Public Sub Menu_Yingmou_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Yingmou.Click
		Dim sTitle, sXuhao As String
		sTitle = "营谋小集"
		sXuhao = "Yingmou"
		funcShowAllBook(sTitle, sXuhao)
	End Sub

	''' <summary>
	''' Uses the same title-and-key path as the classic texts, even though this text is a
	''' regulation.
	''' </summary>
	Public Sub Menu_softprotect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_softprotect.Click
		Dim sTitle, sXuhao As String
		sTitle = "计算机软件保护条例"
		sXuhao = "softprotect"
		funcShowAllBook(sTitle, sXuhao)
	End Sub

	''' <summary>
	''' From here the handlers switch from classic texts to topic entries. They use the same
	''' two-string call, with keys that are often shortened forms of the topic's pinyin.
	''' </summary>
	Public Sub Menu_wuxingshengke_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_wuxingshengke.Click
		Dim sTitle, sXuhao As String
		sTitle = "五行生克"
		sXuhao = "wuxingshk"
		funcShowAllBook(sTitle, sXuhao)
	End Sub

	Public Sub Menu_wuxingzhixing_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_wuxingzhixing.Click
        Dim sTitle, sXuhao As String
        sTitle = "五行之性"
        sXuhao = "wuxingzhix"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_tiangandizhi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_tiangandizhi.Click
        Dim sTitle, sXuhao As String
        sTitle = "天干地支"
        sXuhao = "tiangandizhi"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_jiazinayin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_jiazinayin.Click
        Dim sTitle, sXuhao As String
        sTitle = "甲子纳音"
        sXuhao = "jiazinayin"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_painianzhu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_painianzhu.Click
        Dim sTitle, sXuhao As String
        sTitle = "排年柱"
        sXuhao = "painianzhu"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_paiyuezhu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_paiyuezhu.Click
        Dim sTitle, sXuhao As String
        sTitle = "排月柱"
        sXuhao = "paiyuezhu"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_pairizhu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_pairizhu.Click
        Dim sTitle, sXuhao As String
        sTitle = "排日柱"
        sXuhao = "pairizhu"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_paishizhu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_paishizhu.Click
        Dim sTitle, sXuhao As String
        sTitle = "排时柱"
        sXuhao = "paishizhu"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_tianyuan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_tianyuan.Click
        Dim sTitle, sXuhao As String
        sTitle = "天元"
        sXuhao = "tianyuan"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_diyuan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_diyuan.Click
        Dim sTitle, sXuhao As String
        sTitle = "地元"
        sXuhao = "diyuan"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_renyuan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_renyuan.Click
        Dim sTitle, sXuhao As String
        sTitle = "人元"
        sXuhao = "renyuan"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    ''' <summary>
    ''' The key "riganwsh" is a shortened form, so searching for the full pinyin of the title will
    ''' not find it.
    ''' </summary>
    Public Sub Menu_riganwangshuai_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_riganwangshuai.Click
        Dim sTitle, sXuhao As String
        sTitle = "日干旺衰"
        sXuhao = "riganwsh"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_yongshenxiji_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_yongshenxiji.Click
        Dim sTitle, sXuhao As String
        sTitle = "用神喜忌"
        sXuhao = "yongshenxiji"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_taiyuan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_taiyuan.Click
        Dim sTitle, sXuhao As String
        sTitle = "胎元"
        sXuhao = "taiyuan"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_minggong_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_minggong.Click
        Dim sTitle, sXuhao As String
        sTitle = "命宫"
        sXuhao = "minggong"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    ''' <summary>
    ''' Topic entries continue in the same pattern, and only the title and key change from one
    ''' handler to the next.
    ''' </summary>
    Public Sub Menu_paidayun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_paidayun.Click
        Dim sTitle, sXuhao As String
        sTitle = "排大运"
        sXuhao = "paidayun"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    ''' <summary>
    ''' The entries from here to the end of the file follow the same pattern, and each key is given
    ''' exactly as funcShowAllBook receives it.
    ''' </summary>
    Public Sub Menu_tianyiguiren_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_tianyiguiren.Click
        Dim sTitle, sXuhao As String
        sTitle = "天乙贵人"
        sXuhao = "tianyig"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_taijiguiren_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_taijiguiren.Click
        Dim sTitle, sXuhao As String
        sTitle = "太极贵人"
        sXuhao = "taijig"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_tianyuede_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_tianyuede.Click
        Dim sTitle, sXuhao As String
        sTitle = "天德月德贵人"
        sXuhao = "tianyuedeg"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_sanqi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_sanqi.Click
        Dim sTitle, sXuhao As String
        sTitle = "三奇贵人"
        sXuhao = "sanqig"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_wenchang_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_wenchang.Click
        Dim sTitle, sXuhao As String
        sTitle = "文昌贵人"
        sXuhao = "wenchangg"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_kuigang_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_kuigang.Click
        Dim sTitle, sXuhao As String
        sTitle = "魁罡贵人"
        sXuhao = "kuigangg"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_guoyin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_guoyin.Click
        Dim sTitle, sXuhao As String
        sTitle = "国印贵人"
        sXuhao = "guoying"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_xuetangciguan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_xuetangciguan.Click
        Dim sTitle, sXuhao As String
        sTitle = "学堂词馆"
        sXuhao = "xuetangcg"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    ''' <summary>
    ''' The key here is "yinma", which is not spelled like the title's pinyin, so it must be copied
    ''' exactly when this entry is referenced.
    ''' </summary>
    Public Sub Menu_yima_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_yima.Click
        Dim sTitle, sXuhao As String
        sTitle = "驿马"
        sXuhao = "yinma"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_huagai_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_huagai.Click
        Dim sTitle, sXuhao As String
        sTitle = "华盖"
        sXuhao = "huagai"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_jiangxing_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_jiangxing.Click
        Dim sTitle, sXuhao As String
        sTitle = "将星"
        sXuhao = "jiangxing"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_jinyu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_jinyu.Click
        Dim sTitle, sXuhao As String
        sTitle = "金舆"
        sXuhao = "jinyu"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_jinshen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_jinshen.Click
        Dim sTitle, sXuhao As String
        sTitle = "金神"
        sXuhao = "jinshen"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_tianyi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_tianyi.Click
        Dim sTitle, sXuhao As String
        sTitle = "天医"
        sXuhao = "tianyi"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_lushen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_lushen.Click
        Dim sTitle, sXuhao As String
        sTitle = "禄神"
        sXuhao = "lushen"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_gonglu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_gonglu.Click
        Dim sTitle, sXuhao As String
        sTitle = "拱禄"
        sXuhao = "gonglu"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_tianshe_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_tianshe.Click
        Dim sTitle, sXuhao As String
        sTitle = "天赦"
        sXuhao = "tianshe"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    ''' <summary>
    ''' The key "tianluodw" shortens the last part of the four-character title.
    ''' </summary>
    Public Sub Menu_tianluodiwang_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_tianluodiwang.Click
        Dim sTitle, sXuhao As String
        sTitle = "天罗地网"
        sXuhao = "tianluodw"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_yangren_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_yangren.Click
        Dim sTitle, sXuhao As String
        sTitle = "羊刃"
        sXuhao = "yangren"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_wangshen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_wangshen.Click
        Dim sTitle, sXuhao As String
        sTitle = "亡神"
        sXuhao = "wangshen"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_jiesha_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_jiesha.Click
        Dim sTitle, sXuhao As String
        sTitle = "劫煞"
        sXuhao = "jiesha"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    Public Sub Menu_zaisha_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_zaisha.Click
        Dim sTitle, sXuhao As String
        sTitle = "灾煞"
        sXuhao = "zaisha"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

    ''' <summary>
    ''' This is the last reading entry. A new one needs its own handler, a menu item wired through
    ''' Handles, and a title and key in this same form.
    ''' </summary>
    Public Sub Menu_goujiaosha_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_goujiaosha.Click
        Dim sTitle, sXuhao As String
        sTitle = "勾绞煞"
        sXuhao = "goujiaosha"
        funcShowAllBook(sTitle, sXuhao)
    End Sub

End Class
