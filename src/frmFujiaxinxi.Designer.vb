<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFujiaxinxi
#Region "Windows 窗体设计器生成的代码 "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'该调用是 Windows 窗体设计器所必需的。
		InitializeComponent()
	End Sub
	'Form 重写 Dispose，以清理组件列表。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows 窗体设计器所必需的
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents chkZhqiminggong As System.Windows.Forms.CheckBox
	Public WithEvents chkShuzimy As System.Windows.Forms.CheckBox
	Public WithEvents chkRiganLunm As System.Windows.Forms.CheckBox
	Public WithEvents chkYezishi As System.Windows.Forms.CheckBox
	Public WithEvents chkJiarukhzl As System.Windows.Forms.CheckBox
	Public WithEvents chkFujiafanfuyin As System.Windows.Forms.CheckBox
	Public WithEvents chkFujiaZhongshenGua As System.Windows.Forms.CheckBox
	Public WithEvents chkLiuNianJiRi As System.Windows.Forms.CheckBox
	Public WithEvents chkQiongTongBaoJian As System.Windows.Forms.CheckBox
	Public WithEvents chkRiShilunduan As System.Windows.Forms.CheckBox
	Public WithEvents chkChenggu As System.Windows.Forms.CheckBox
	Public WithEvents chkMinggong As System.Windows.Forms.CheckBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents chkLNWuxingfen As System.Windows.Forms.CheckBox
	Public WithEvents chkzhongdaguankou As System.Windows.Forms.CheckBox
	Public WithEvents chkxingge As System.Windows.Forms.CheckBox
	Public WithEvents chkLiuNianBianhua As System.Windows.Forms.CheckBox
	Public WithEvents chkwangshuai As System.Windows.Forms.CheckBox
	Public WithEvents chkchonghe As System.Windows.Forms.CheckBox
	Public WithEvents chkliunianshensha As System.Windows.Forms.CheckBox
	Public WithEvents chkliunianliuyue As System.Windows.Forms.CheckBox
	Public WithEvents chkXiaoyun As System.Windows.Forms.CheckBox
	Public WithEvents Line2 As System.Windows.Forms.Label
	Public WithEvents Line1 As System.Windows.Forms.Label
	Public WithEvents lblInfo As System.Windows.Forms.Label
	'注意: 以下过程是 Windows 窗体设计器所必需的
	'可以使用 Windows 窗体设计器修改它。
	'不要使用代码编辑器修改它。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFujiaxinxi))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.chkJiarukhzl = New System.Windows.Forms.CheckBox
		Me.chkFujiafanfuyin = New System.Windows.Forms.CheckBox
		Me.chkFujiaZhongshenGua = New System.Windows.Forms.CheckBox
		Me.chkLiuNianJiRi = New System.Windows.Forms.CheckBox
		Me.chkQiongTongBaoJian = New System.Windows.Forms.CheckBox
		Me.chkRiShilunduan = New System.Windows.Forms.CheckBox
		Me.chkChenggu = New System.Windows.Forms.CheckBox
		Me.chkMinggong = New System.Windows.Forms.CheckBox
		Me.chkLNWuxingfen = New System.Windows.Forms.CheckBox
		Me.chkzhongdaguankou = New System.Windows.Forms.CheckBox
		Me.chkxingge = New System.Windows.Forms.CheckBox
		Me.chkLiuNianBianhua = New System.Windows.Forms.CheckBox
		Me.chkwangshuai = New System.Windows.Forms.CheckBox
		Me.chkchonghe = New System.Windows.Forms.CheckBox
		Me.chkliunianshensha = New System.Windows.Forms.CheckBox
		Me.chkliunianliuyue = New System.Windows.Forms.CheckBox
		Me.chkXiaoyun = New System.Windows.Forms.CheckBox
		Me.chkZhqiminggong = New System.Windows.Forms.CheckBox
		Me.chkShuzimy = New System.Windows.Forms.CheckBox
		Me.chkRiganLunm = New System.Windows.Forms.CheckBox
		Me.chkYezishi = New System.Windows.Forms.CheckBox
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOk = New System.Windows.Forms.Button
		Me.Line2 = New System.Windows.Forms.Label
		Me.Line1 = New System.Windows.Forms.Label
		Me.lblInfo = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.CombFontSize = New System.Windows.Forms.ComboBox
		Me.Panel3 = New System.Windows.Forms.Panel
		Me.rdbBaZiDayunHengPai = New System.Windows.Forms.RadioButton
		Me.rdbBaZiDayunShuYZ = New System.Windows.Forms.RadioButton
		Me.rdbBaZiDayunShuZY = New System.Windows.Forms.RadioButton
		Me.Panel1.SuspendLayout()
		Me.Panel3.SuspendLayout()
		Me.SuspendLayout()
		'
		'chkJiarukhzl
		'
		Me.chkJiarukhzl.AutoSize = True
		Me.chkJiarukhzl.BackColor = System.Drawing.SystemColors.Control
		Me.chkJiarukhzl.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkJiarukhzl.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkJiarukhzl.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkJiarukhzl.Location = New System.Drawing.Point(258, 249)
		Me.chkJiarukhzl.Name = "chkJiarukhzl"
		Me.chkJiarukhzl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkJiarukhzl.Size = New System.Drawing.Size(123, 21)
		Me.chkJiarukhzl.TabIndex = 23
		Me.chkJiarukhzl.Text = "自动加入客户资料"
		Me.ToolTip1.SetToolTip(Me.chkJiarukhzl, "每次排完八字后，是否将相关信息自动加入客户资料")
		Me.chkJiarukhzl.UseVisualStyleBackColor = False
		'
		'chkFujiafanfuyin
		'
		Me.chkFujiafanfuyin.AutoSize = True
		Me.chkFujiafanfuyin.BackColor = System.Drawing.SystemColors.Control
		Me.chkFujiafanfuyin.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkFujiafanfuyin.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkFujiafanfuyin.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkFujiafanfuyin.Location = New System.Drawing.Point(157, 192)
		Me.chkFujiafanfuyin.Name = "chkFujiafanfuyin"
		Me.chkFujiafanfuyin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkFujiafanfuyin.Size = New System.Drawing.Size(75, 21)
		Me.chkFujiafanfuyin.TabIndex = 22
		Me.chkFujiafanfuyin.Text = "反吟伏吟"
		Me.ToolTip1.SetToolTip(Me.chkFujiafanfuyin, "列出反吟伏吟")
		Me.chkFujiafanfuyin.UseVisualStyleBackColor = False
		'
		'chkFujiaZhongshenGua
		'
		Me.chkFujiaZhongshenGua.AutoSize = True
		Me.chkFujiaZhongshenGua.BackColor = System.Drawing.SystemColors.Control
		Me.chkFujiaZhongshenGua.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkFujiaZhongshenGua.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkFujiaZhongshenGua.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkFujiaZhongshenGua.Location = New System.Drawing.Point(157, 172)
		Me.chkFujiaZhongshenGua.Name = "chkFujiaZhongshenGua"
		Me.chkFujiaZhongshenGua.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkFujiaZhongshenGua.Size = New System.Drawing.Size(75, 21)
		Me.chkFujiaZhongshenGua.TabIndex = 21
		Me.chkFujiaZhongshenGua.Text = "起终身卦"
		Me.ToolTip1.SetToolTip(Me.chkFujiaZhongshenGua, "以出生时间起终身卦。有两种起法，一种以年支数起，一种以年干数起")
		Me.chkFujiaZhongshenGua.UseVisualStyleBackColor = False
		'
		'chkLiuNianJiRi
		'
		Me.chkLiuNianJiRi.AutoSize = True
		Me.chkLiuNianJiRi.BackColor = System.Drawing.SystemColors.Control
		Me.chkLiuNianJiRi.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkLiuNianJiRi.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkLiuNianJiRi.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkLiuNianJiRi.Location = New System.Drawing.Point(157, 152)
		Me.chkLiuNianJiRi.Name = "chkLiuNianJiRi"
		Me.chkLiuNianJiRi.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkLiuNianJiRi.Size = New System.Drawing.Size(75, 21)
		Me.chkLiuNianJiRi.TabIndex = 20
		Me.chkLiuNianJiRi.Text = "流年忌日"
		Me.ToolTip1.SetToolTip(Me.chkLiuNianJiRi, "流年不利的日子")
		Me.chkLiuNianJiRi.UseVisualStyleBackColor = False
		'
		'chkQiongTongBaoJian
		'
		Me.chkQiongTongBaoJian.AutoSize = True
		Me.chkQiongTongBaoJian.BackColor = System.Drawing.SystemColors.Control
		Me.chkQiongTongBaoJian.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQiongTongBaoJian.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkQiongTongBaoJian.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQiongTongBaoJian.Location = New System.Drawing.Point(157, 132)
		Me.chkQiongTongBaoJian.Name = "chkQiongTongBaoJian"
		Me.chkQiongTongBaoJian.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQiongTongBaoJian.Size = New System.Drawing.Size(75, 21)
		Me.chkQiongTongBaoJian.TabIndex = 19
		Me.chkQiongTongBaoJian.Text = "穷通宝鉴"
		Me.ToolTip1.SetToolTip(Me.chkQiongTongBaoJian, "穷通宝鉴取用神参考")
		Me.chkQiongTongBaoJian.UseVisualStyleBackColor = False
		'
		'chkRiShilunduan
		'
		Me.chkRiShilunduan.AutoSize = True
		Me.chkRiShilunduan.BackColor = System.Drawing.SystemColors.Control
		Me.chkRiShilunduan.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkRiShilunduan.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkRiShilunduan.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRiShilunduan.Location = New System.Drawing.Point(157, 112)
		Me.chkRiShilunduan.Name = "chkRiShilunduan"
		Me.chkRiShilunduan.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkRiShilunduan.Size = New System.Drawing.Size(75, 21)
		Me.chkRiShilunduan.TabIndex = 18
		Me.chkRiShilunduan.Text = "日时论断"
		Me.ToolTip1.SetToolTip(Me.chkRiShilunduan, "根据明朝万民英的《三命通会》，用日干配时法来简批八字。")
		Me.chkRiShilunduan.UseVisualStyleBackColor = False
		'
		'chkChenggu
		'
		Me.chkChenggu.AutoSize = True
		Me.chkChenggu.BackColor = System.Drawing.SystemColors.Control
		Me.chkChenggu.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkChenggu.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkChenggu.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkChenggu.Location = New System.Drawing.Point(157, 92)
		Me.chkChenggu.Name = "chkChenggu"
		Me.chkChenggu.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkChenggu.Size = New System.Drawing.Size(75, 21)
		Me.chkChenggu.TabIndex = 17
		Me.chkChenggu.Text = "称骨算命"
		Me.ToolTip1.SetToolTip(Me.chkChenggu, "称骨算命法是唐代著名星象预测家袁天罡称骨的预测方法，将人出生的年月日时所对应的重量加起来，按照总重量所对应的")
		Me.chkChenggu.UseVisualStyleBackColor = False
		'
		'chkMinggong
		'
		Me.chkMinggong.AutoSize = True
		Me.chkMinggong.BackColor = System.Drawing.SystemColors.Control
		Me.chkMinggong.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkMinggong.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkMinggong.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkMinggong.Location = New System.Drawing.Point(157, 72)
		Me.chkMinggong.Name = "chkMinggong"
		Me.chkMinggong.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkMinggong.Size = New System.Drawing.Size(75, 21)
		Me.chkMinggong.TabIndex = 16
		Me.chkMinggong.Text = "命宫趋向"
		Me.ToolTip1.SetToolTip(Me.chkMinggong, "根据持明居士遍著的《中国八字评注》，由命宫来简评一个人的运气、事业、身体状况等。")
		Me.chkMinggong.UseVisualStyleBackColor = False
		'
		'chkLNWuxingfen
		'
		Me.chkLNWuxingfen.AutoSize = True
		Me.chkLNWuxingfen.BackColor = System.Drawing.SystemColors.Control
		Me.chkLNWuxingfen.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkLNWuxingfen.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkLNWuxingfen.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkLNWuxingfen.Location = New System.Drawing.Point(21, 233)
		Me.chkLNWuxingfen.Name = "chkLNWuxingfen"
		Me.chkLNWuxingfen.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkLNWuxingfen.Size = New System.Drawing.Size(123, 21)
		Me.chkLNWuxingfen.TabIndex = 10
		Me.chkLNWuxingfen.Text = "流年五行综合得分"
		Me.ToolTip1.SetToolTip(Me.chkLNWuxingfen, "流年五行综合得分")
		Me.chkLNWuxingfen.UseVisualStyleBackColor = False
		'
		'chkzhongdaguankou
		'
		Me.chkzhongdaguankou.AutoSize = True
		Me.chkzhongdaguankou.BackColor = System.Drawing.SystemColors.Control
		Me.chkzhongdaguankou.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkzhongdaguankou.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkzhongdaguankou.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkzhongdaguankou.Location = New System.Drawing.Point(21, 213)
		Me.chkzhongdaguankou.Name = "chkzhongdaguankou"
		Me.chkzhongdaguankou.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkzhongdaguankou.Size = New System.Drawing.Size(75, 21)
		Me.chkzhongdaguankou.TabIndex = 9
		Me.chkzhongdaguankou.Text = "重大关口"
		Me.ToolTip1.SetToolTip(Me.chkzhongdaguankou, "一生中要注意的年份")
		Me.chkzhongdaguankou.UseVisualStyleBackColor = False
		'
		'chkxingge
		'
		Me.chkxingge.AutoSize = True
		Me.chkxingge.BackColor = System.Drawing.SystemColors.Control
		Me.chkxingge.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkxingge.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkxingge.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkxingge.Location = New System.Drawing.Point(21, 193)
		Me.chkxingge.Name = "chkxingge"
		Me.chkxingge.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkxingge.Size = New System.Drawing.Size(75, 21)
		Me.chkxingge.TabIndex = 8
		Me.chkxingge.Text = "性格简评"
		Me.ToolTip1.SetToolTip(Me.chkxingge, "命主性格参考")
		Me.chkxingge.UseVisualStyleBackColor = False
		'
		'chkLiuNianBianhua
		'
		Me.chkLiuNianBianhua.AutoSize = True
		Me.chkLiuNianBianhua.BackColor = System.Drawing.SystemColors.Control
		Me.chkLiuNianBianhua.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkLiuNianBianhua.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkLiuNianBianhua.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkLiuNianBianhua.Location = New System.Drawing.Point(21, 172)
		Me.chkLiuNianBianhua.Name = "chkLiuNianBianhua"
		Me.chkLiuNianBianhua.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkLiuNianBianhua.Size = New System.Drawing.Size(75, 21)
		Me.chkLiuNianBianhua.TabIndex = 7
		Me.chkLiuNianBianhua.Text = "流年变化"
		Me.ToolTip1.SetToolTip(Me.chkLiuNianBianhua, "列出流年与八字、大运的生克制化关系")
		Me.chkLiuNianBianhua.UseVisualStyleBackColor = False
		'
		'chkwangshuai
		'
		Me.chkwangshuai.AutoSize = True
		Me.chkwangshuai.BackColor = System.Drawing.SystemColors.Control
		Me.chkwangshuai.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkwangshuai.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkwangshuai.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkwangshuai.Location = New System.Drawing.Point(21, 152)
		Me.chkwangshuai.Name = "chkwangshuai"
		Me.chkwangshuai.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkwangshuai.Size = New System.Drawing.Size(75, 21)
		Me.chkwangshuai.TabIndex = 6
		Me.chkwangshuai.Text = "八字旺衰"
		Me.ToolTip1.SetToolTip(Me.chkwangshuai, "给出八字旺衰打分")
		Me.chkwangshuai.UseVisualStyleBackColor = False
		'
		'chkchonghe
		'
		Me.chkchonghe.AutoSize = True
		Me.chkchonghe.BackColor = System.Drawing.SystemColors.Control
		Me.chkchonghe.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkchonghe.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkchonghe.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkchonghe.Location = New System.Drawing.Point(21, 132)
		Me.chkchonghe.Name = "chkchonghe"
		Me.chkchonghe.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkchonghe.Size = New System.Drawing.Size(75, 21)
		Me.chkchonghe.TabIndex = 5
		Me.chkchonghe.Text = "岁运冲合"
		Me.ToolTip1.SetToolTip(Me.chkchonghe, "排出90年流年与大运、四柱天克地冲、天合地合。")
		Me.chkchonghe.UseVisualStyleBackColor = False
		'
		'chkliunianshensha
		'
		Me.chkliunianshensha.AutoSize = True
		Me.chkliunianshensha.BackColor = System.Drawing.SystemColors.Control
		Me.chkliunianshensha.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkliunianshensha.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkliunianshensha.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkliunianshensha.Location = New System.Drawing.Point(21, 112)
		Me.chkliunianshensha.Name = "chkliunianshensha"
		Me.chkliunianshensha.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkliunianshensha.Size = New System.Drawing.Size(75, 21)
		Me.chkliunianshensha.TabIndex = 4
		Me.chkliunianshensha.Text = "流年神煞"
		Me.ToolTip1.SetToolTip(Me.chkliunianshensha, "排出90年流年神煞。")
		Me.chkliunianshensha.UseVisualStyleBackColor = False
		'
		'chkliunianliuyue
		'
		Me.chkliunianliuyue.AutoSize = True
		Me.chkliunianliuyue.BackColor = System.Drawing.SystemColors.Control
		Me.chkliunianliuyue.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkliunianliuyue.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkliunianliuyue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkliunianliuyue.Location = New System.Drawing.Point(21, 92)
		Me.chkliunianliuyue.Name = "chkliunianliuyue"
		Me.chkliunianliuyue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkliunianliuyue.Size = New System.Drawing.Size(75, 21)
		Me.chkliunianliuyue.TabIndex = 3
		Me.chkliunianliuyue.Text = "流年流月"
		Me.ToolTip1.SetToolTip(Me.chkliunianliuyue, "排出84年流年、流月干支。")
		Me.chkliunianliuyue.UseVisualStyleBackColor = False
		'
		'chkXiaoyun
		'
		Me.chkXiaoyun.AutoSize = True
		Me.chkXiaoyun.BackColor = System.Drawing.SystemColors.Control
		Me.chkXiaoyun.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkXiaoyun.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkXiaoyun.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkXiaoyun.Location = New System.Drawing.Point(21, 72)
		Me.chkXiaoyun.Name = "chkXiaoyun"
		Me.chkXiaoyun.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkXiaoyun.Size = New System.Drawing.Size(51, 21)
		Me.chkXiaoyun.TabIndex = 2
		Me.chkXiaoyun.Text = "小运"
		Me.ToolTip1.SetToolTip(Me.chkXiaoyun, "排出80年小运。")
		Me.chkXiaoyun.UseVisualStyleBackColor = False
		'
		'chkZhqiminggong
		'
		Me.chkZhqiminggong.AutoSize = True
		Me.chkZhqiminggong.BackColor = System.Drawing.SystemColors.Control
		Me.chkZhqiminggong.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkZhqiminggong.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkZhqiminggong.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkZhqiminggong.Location = New System.Drawing.Point(258, 210)
		Me.chkZhqiminggong.Name = "chkZhqiminggong"
		Me.chkZhqiminggong.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkZhqiminggong.Size = New System.Drawing.Size(123, 21)
		Me.chkZhqiminggong.TabIndex = 27
		Me.chkZhqiminggong.Text = "是否由中气起命宫"
		Me.chkZhqiminggong.UseVisualStyleBackColor = False
		'
		'chkShuzimy
		'
		Me.chkShuzimy.AutoSize = True
		Me.chkShuzimy.BackColor = System.Drawing.SystemColors.Control
		Me.chkShuzimy.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkShuzimy.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkShuzimy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkShuzimy.Location = New System.Drawing.Point(157, 233)
		Me.chkShuzimy.Name = "chkShuzimy"
		Me.chkShuzimy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkShuzimy.Size = New System.Drawing.Size(75, 21)
		Me.chkShuzimy.TabIndex = 26
		Me.chkShuzimy.Text = "数字命运"
		Me.chkShuzimy.UseVisualStyleBackColor = False
		'
		'chkRiganLunm
		'
		Me.chkRiganLunm.AutoSize = True
		Me.chkRiganLunm.BackColor = System.Drawing.SystemColors.Control
		Me.chkRiganLunm.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkRiganLunm.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkRiganLunm.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRiganLunm.Location = New System.Drawing.Point(157, 212)
		Me.chkRiganLunm.Name = "chkRiganLunm"
		Me.chkRiganLunm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkRiganLunm.Size = New System.Drawing.Size(75, 21)
		Me.chkRiganLunm.TabIndex = 25
		Me.chkRiganLunm.Text = "日干论命"
		Me.chkRiganLunm.UseVisualStyleBackColor = False
		'
		'chkYezishi
		'
		Me.chkYezishi.AutoSize = True
		Me.chkYezishi.BackColor = System.Drawing.SystemColors.Control
		Me.chkYezishi.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkYezishi.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.chkYezishi.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkYezishi.Location = New System.Drawing.Point(258, 230)
		Me.chkYezishi.Name = "chkYezishi"
		Me.chkYezishi.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkYezishi.Size = New System.Drawing.Size(123, 21)
		Me.chkYezishi.TabIndex = 24
		Me.chkYezishi.Text = "分夜子时、早子时"
		Me.chkYezishi.UseVisualStyleBackColor = False
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(222, 281)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(94, 26)
		Me.cmdCancel.TabIndex = 1
		Me.cmdCancel.Text = "取消"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cmdOk
		'
		Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOk.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOk.Location = New System.Drawing.Point(97, 282)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOk.Size = New System.Drawing.Size(94, 26)
		Me.cmdOk.TabIndex = 0
		Me.cmdOk.Text = "确定"
		Me.cmdOk.UseVisualStyleBackColor = False
		'
		'Line2
		'
		Me.Line2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.Line2.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.Line2.Location = New System.Drawing.Point(246, 72)
		Me.Line2.Name = "Line2"
		Me.Line2.Size = New System.Drawing.Size(1, 193)
		Me.Line2.TabIndex = 28
		'
		'Line1
		'
		Me.Line1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.Line1.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.Line1.Location = New System.Drawing.Point(146, 72)
		Me.Line1.Name = "Line1"
		Me.Line1.Size = New System.Drawing.Size(1, 193)
		Me.Line1.TabIndex = 29
		'
		'lblInfo
		'
		Me.lblInfo.BackColor = System.Drawing.SystemColors.Control
		Me.lblInfo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfo.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.lblInfo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblInfo.Location = New System.Drawing.Point(16, 11)
		Me.lblInfo.Name = "lblInfo"
		Me.lblInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfo.Size = New System.Drawing.Size(341, 52)
		Me.lblInfo.TabIndex = 11
		Me.lblInfo.Text = "以下设置决定您排八字的内容，选定的设置将被保存，以便下一次使用。除了排八字、大" & _
		"运等基本信息外，您还希望排出以下哪些信息。"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(7, 7)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(56, 17)
		Me.Label1.TabIndex = 30
		Me.Label1.Text = "字体大小"
		'
		'Panel1
		'
		Me.Panel1.Controls.Add(Me.CombFontSize)
		Me.Panel1.Controls.Add(Me.Label1)
		Me.Panel1.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.Panel1.Location = New System.Drawing.Point(258, 67)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(90, 60)
		Me.Panel1.TabIndex = 34
		'
		'CombFontSize
		'
		Me.CombFontSize.FormattingEnabled = True
		Me.CombFontSize.Location = New System.Drawing.Point(8, 29)
		Me.CombFontSize.Name = "CombFontSize"
		Me.CombFontSize.Size = New System.Drawing.Size(74, 25)
		Me.CombFontSize.TabIndex = 32
		Me.CombFontSize.Text = "五号"
		'
		'Panel3
		'
		Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel3.Controls.Add(Me.rdbBaZiDayunHengPai)
		Me.Panel3.Controls.Add(Me.rdbBaZiDayunShuYZ)
		Me.Panel3.Controls.Add(Me.rdbBaZiDayunShuZY)
		Me.Panel3.Location = New System.Drawing.Point(253, 133)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Size = New System.Drawing.Size(151, 69)
		Me.Panel3.TabIndex = 37
		'
		'rdbBaZiDayunHengPai
		'
		Me.rdbBaZiDayunHengPai.AutoSize = True
		Me.rdbBaZiDayunHengPai.Location = New System.Drawing.Point(5, 46)
		Me.rdbBaZiDayunHengPai.Name = "rdbBaZiDayunHengPai"
		Me.rdbBaZiDayunHengPai.Size = New System.Drawing.Size(95, 16)
		Me.rdbBaZiDayunHengPai.TabIndex = 2
		Me.rdbBaZiDayunHengPai.Text = "八字大运横排"
		Me.rdbBaZiDayunHengPai.UseVisualStyleBackColor = True
		'
		'rdbBaZiDayunShuYZ
		'
		Me.rdbBaZiDayunShuYZ.AutoSize = True
		Me.rdbBaZiDayunShuYZ.Location = New System.Drawing.Point(5, 24)
		Me.rdbBaZiDayunShuYZ.Name = "rdbBaZiDayunShuYZ"
		Me.rdbBaZiDayunShuYZ.Size = New System.Drawing.Size(143, 16)
		Me.rdbBaZiDayunShuYZ.TabIndex = 1
		Me.rdbBaZiDayunShuYZ.Text = "八字大运竖排从右到左"
		Me.rdbBaZiDayunShuYZ.UseVisualStyleBackColor = True
		'
		'rdbBaZiDayunShuZY
		'
		Me.rdbBaZiDayunShuZY.AutoSize = True
		Me.rdbBaZiDayunShuZY.Checked = True
		Me.rdbBaZiDayunShuZY.Location = New System.Drawing.Point(5, 2)
		Me.rdbBaZiDayunShuZY.Name = "rdbBaZiDayunShuZY"
		Me.rdbBaZiDayunShuZY.Size = New System.Drawing.Size(143, 16)
		Me.rdbBaZiDayunShuZY.TabIndex = 0
		Me.rdbBaZiDayunShuZY.TabStop = True
		Me.rdbBaZiDayunShuZY.Text = "八字大运竖排从左到右"
		Me.rdbBaZiDayunShuZY.UseVisualStyleBackColor = True
		'
		'frmFujiaxinxi
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(409, 317)
		Me.Controls.Add(Me.Panel3)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.chkZhqiminggong)
		Me.Controls.Add(Me.chkShuzimy)
		Me.Controls.Add(Me.chkRiganLunm)
		Me.Controls.Add(Me.chkYezishi)
		Me.Controls.Add(Me.chkJiarukhzl)
		Me.Controls.Add(Me.chkFujiafanfuyin)
		Me.Controls.Add(Me.chkFujiaZhongshenGua)
		Me.Controls.Add(Me.chkLiuNianJiRi)
		Me.Controls.Add(Me.chkQiongTongBaoJian)
		Me.Controls.Add(Me.chkRiShilunduan)
		Me.Controls.Add(Me.chkChenggu)
		Me.Controls.Add(Me.chkMinggong)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOk)
		Me.Controls.Add(Me.chkLNWuxingfen)
		Me.Controls.Add(Me.chkzhongdaguankou)
		Me.Controls.Add(Me.chkxingge)
		Me.Controls.Add(Me.chkLiuNianBianhua)
		Me.Controls.Add(Me.chkwangshuai)
		Me.Controls.Add(Me.chkchonghe)
		Me.Controls.Add(Me.chkliunianshensha)
		Me.Controls.Add(Me.chkliunianliuyue)
		Me.Controls.Add(Me.chkXiaoyun)
		Me.Controls.Add(Me.Line2)
		Me.Controls.Add(Me.Line1)
		Me.Controls.Add(Me.lblInfo)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 23)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmFujiaxinxi"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "排八字附加信息设置"
		Me.Panel1.ResumeLayout(False)
		Me.Panel1.PerformLayout()
		Me.Panel3.ResumeLayout(False)
		Me.Panel3.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

#End Region 
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents CombFontSize As System.Windows.Forms.ComboBox
	Friend WithEvents Panel3 As System.Windows.Forms.Panel
	Friend WithEvents rdbBaZiDayunHengPai As System.Windows.Forms.RadioButton
	Friend WithEvents rdbBaZiDayunShuYZ As System.Windows.Forms.RadioButton
	Friend WithEvents rdbBaZiDayunShuZY As System.Windows.Forms.RadioButton
End Class
