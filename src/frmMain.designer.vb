Partial Class frmMain
	Inherits System.Windows.Forms.Form

	'<Required by the Windows Form Designer>
	Private components As System.ComponentModel.Container
	Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Public WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents FontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents docContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Public WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Public WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Public WithEvents ChangeRenameFileContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Public WithEvents RenameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents AddGenjiedianAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TongjiJToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents NToolStripMenuItemOpenfile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_File As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Open As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_SaveAs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents PagesetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents PreviewToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Print As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Menu_Send As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_InputBirthday As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Menu_Exit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Edit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Undo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Cut As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Copy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Paste As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_All As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Bar2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Menu_Search As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Font As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ChangeBckcolorBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_bazimingli As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_maozedong As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_dengxiaoping As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_puyi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_linbiao As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_zhuboshi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_ruanlingyu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_liguangyao As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_denglijun As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Bar3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Menu_yanxishan As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_shaolizi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_hudie As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_zhangxueliang As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_hushi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_sunchuanfang As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_jiangkun As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_fanzhiyi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Bar4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Menu_bill As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_nieer As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_wangjingwei As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_zhouenlai As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_caie As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Jiangjieshi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Zhuziqing As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_MoreMingLi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Diana As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_PanhanNian As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_ChenGuoFu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_GuoMoRuo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_HeLong As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_ChenYi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_ChenBoDa As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_ZhuDe As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_LiLianJie As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_LiAo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_LiDengHui As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_LianZhan As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_LiJiaCheng As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_RiKen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_KenNiDi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_BuShi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_LittleBuShi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Hittle As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_MaoDun As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_QuQiuBai As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_QiaoDan As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_ShiTaiLong As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_MarryLian As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_YiLiShaBai As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_bazirumen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_yinyangwuxing As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_wuxingshengke As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_wuxingzhixing As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_tiangandizhi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_jiazinayin As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_sizhupaifa As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_painianzhu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_paiyuezhu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_pairizhu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_paishizhu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_sizhusanyuan As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_tianyuan As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_diyuan As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_renyuan As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_riganwangshuai As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_yongshenxiji As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_minggtaiyuan As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_minggong As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_taiyuan As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_paidayun As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_sizhushensha As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_tianyiguiren As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_taijiguiren As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_tianyuede As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_sanqi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_wenchang As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_kuigang As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_guoyin As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_xuetangciguan As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_yima As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_huagai As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_jiangxing As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_jinyu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_jinshen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_tianyi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_lushen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_gonglu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_tianshe As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_tianluodiwang As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_yangren As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_wangshen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_jiesha As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_zaisha As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_goujiaosha As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_guchenguaxiu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_yuanchen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_kongwang As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_shierdabai As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_xianchi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_guluansha As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_yinyangchacuo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_sifei As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_pima As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_hongluan As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents XiaoerguanshaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents WuxingyshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Zaomingpian As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Liaofan As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi6ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi7ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi9ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi12ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi13ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi14ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi15ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi16ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi17ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi18ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi19ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi20ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi21ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi22ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi23ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi24ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi25ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Wangfengyi26ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Sanshiyinguo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Xinming As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Dizigui As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_TaishangGYP As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Ershisixiao As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Xiaojing As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Xiaoti As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_xiaoshun As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Qinen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_XiaodaoLx As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Guixun As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Bar12 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Menu_Yingmou As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Zhuzizhj As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Bairenge As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Kongzixiaoer As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Tool As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_ToolOpen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Liushijiazi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu_Riganzhi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents bazitodateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Bar7 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnu_Set As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu_SetPass As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Bar8 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnu_Client As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu_Info As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_bangzhu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_ruanjianjieshao As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_zhuce As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_myweb As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Bar5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Menu_softprotect As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Menu_Bar9 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Menu_about As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents TreeView1 As System.Windows.Forms.TreeView
    Public WithEvents RtbPrintCtrl1 As RTBPrintCtrl.RTBPrintCtrl.RTBPrintCtrl
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents rdbNv As System.Windows.Forms.RadioButton
    Public WithEvents rdbNan As System.Windows.Forms.RadioButton
    Public WithEvents chkNongliRunyue As System.Windows.Forms.CheckBox
    Public WithEvents rdbYangli As System.Windows.Forms.RadioButton
    Public WithEvents rdbYinli As System.Windows.Forms.RadioButton
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents ComboBoxCou As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxPro As System.Windows.Forms.ComboBox
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents Combo2 As System.Windows.Forms.ComboBox
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents Combo4 As System.Windows.Forms.ComboBox
    Public WithEvents Combo5 As System.Windows.Forms.ComboBox
    Public WithEvents GroupBoxChshd As GroupBox
    Public WithEvents Panel2 As Panel
    Public WithEvents Panel3 As Panel

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("亲人")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("同学")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("同事")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("朋友")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("客户")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("其它")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.docContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.ChangeRenameFileContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NToolStripMenuItemOpenfile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddGenjiedianAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TongjiJToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_SaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PagesetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Send = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_InputBirthday = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Undo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Bar2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Search = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Font = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeBckcolorBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_bazimingli = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_maozedong = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_dengxiaoping = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_puyi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_linbiao = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_zhuboshi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ruanlingyu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_liguangyao = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_denglijun = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Bar3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_yanxishan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_shaolizi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_hudie = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_zhangxueliang = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_hushi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_sunchuanfang = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_jiangkun = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_fanzhiyi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Bar4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_bill = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_nieer = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_wangjingwei = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_zhouenlai = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_caie = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Jiangjieshi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Zhuziqing = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_MoreMingLi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Diana = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_PanhanNian = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ChenGuoFu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_GuoMoRuo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_HeLong = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ChenYi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ChenBoDa = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ZhuDe = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_LiLianJie = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_LiAo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_LiDengHui = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_LianZhan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_LiJiaCheng = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_RiKen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_KenNiDi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_BuShi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_LittleBuShi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Hittle = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_MaoDun = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_QuQiuBai = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_QiaoDan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShiTaiLong = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_MarryLian = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_YiLiShaBai = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_bazirumen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_yinyangwuxing = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_wuxingshengke = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_wuxingzhixing = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_tiangandizhi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_jiazinayin = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_sizhupaifa = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_painianzhu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_paiyuezhu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_pairizhu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_paishizhu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_sizhusanyuan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_tianyuan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_diyuan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_renyuan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_riganwangshuai = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_yongshenxiji = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_minggtaiyuan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_minggong = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_taiyuan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_paidayun = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_sizhushensha = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_tianyiguiren = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_taijiguiren = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_tianyuede = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_sanqi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_wenchang = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_kuigang = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_guoyin = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_xuetangciguan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_yima = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_huagai = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_jiangxing = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_jinyu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_jinshen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_tianyi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_lushen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_gonglu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_tianshe = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_tianluodiwang = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_yangren = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_wangshen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_jiesha = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_zaisha = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_goujiaosha = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_guchenguaxiu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_yuanchen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_kongwang = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_shierdabai = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_xianchi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_guluansha = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_yinyangchacuo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_sifei = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_pima = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_hongluan = New System.Windows.Forms.ToolStripMenuItem()
        Me.XiaoerguanshaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WuxingyshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Zaomingpian = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Liaofan = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi9ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi12ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi13ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi14ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi15ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi16ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi17ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi18ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi19ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi20ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi21ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi22ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi23ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi24ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi25ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Wangfengyi26ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Sanshiyinguo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Xinming = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Dizigui = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_TaishangGYP = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Ershisixiao = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Xiaojing = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Xiaoti = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_xiaoshun = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Qinen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_XiaodaoLx = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Guixun = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Bar12 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Yingmou = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Zhuzizhj = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Bairenge = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Kongzixiaoer = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Tool = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ToolOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Liushijiazi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Riganzhi = New System.Windows.Forms.ToolStripMenuItem()
        Me.bazitodateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Bar7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_Set = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_SetPass = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Bar8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_Client = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Info = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_bangzhu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ruanjianjieshao = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_zhuce = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_myweb = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Bar5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_softprotect = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Bar9 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_about = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.RtbPrintCtrl1 = New RTBPrintCtrl.RTBPrintCtrl.RTBPrintCtrl()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rdbNv = New System.Windows.Forms.RadioButton()
        Me.rdbNan = New System.Windows.Forms.RadioButton()
        Me.chkNongliRunyue = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rdbYangli = New System.Windows.Forms.RadioButton()
        Me.rdbYinli = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBoxChshd = New System.Windows.Forms.GroupBox()
        Me.ComboBoxCou = New System.Windows.Forms.ComboBox()
        Me.ComboBoxPro = New System.Windows.Forms.ComboBox()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.Combo4 = New System.Windows.Forms.ComboBox()
        Me.Combo5 = New System.Windows.Forms.ComboBox()
        Me.docContextMenuStrip.SuspendLayout()
        Me.ChangeRenameFileContextMenuStrip1.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBoxChshd.SuspendLayout()
        Me.SuspendLayout()
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'docContextMenuStrip
        '
        Me.docContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.SelectAllToolStripMenuItem, Me.ToolStripSeparator1, Me.SearchToolStripMenuItem, Me.FontToolStripMenuItem})
        Me.docContextMenuStrip.Name = "docContextMenuStrip"
        Me.docContextMenuStrip.Size = New System.Drawing.Size(118, 164)
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.UndoToolStripMenuItem.Text = "撤消(&U)"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.CutToolStripMenuItem.Text = "剪切(&T)"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.CopyToolStripMenuItem.Text = "复制(&C)"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.PasteToolStripMenuItem.Text = "粘贴(&P)"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.SelectAllToolStripMenuItem.Text = "全选(&A)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(114, 6)
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.SearchToolStripMenuItem.Text = "查找(&S)"
        '
        'FontToolStripMenuItem
        '
        Me.FontToolStripMenuItem.Name = "FontToolStripMenuItem"
        Me.FontToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.FontToolStripMenuItem.Text = "字体(&F)"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Bazihelp.chm"
        '
        'ChangeRenameFileContextMenuStrip1
        '
        Me.ChangeRenameFileContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem16, Me.NToolStripMenuItemOpenfile, Me.ToolStripMenuItem17, Me.RenameToolStripMenuItem, Me.AddGenjiedianAToolStripMenuItem, Me.TongjiJToolStripMenuItem})
        Me.ChangeRenameFileContextMenuStrip1.Name = "docContextMenuStrip"
        Me.ChangeRenameFileContextMenuStrip1.Size = New System.Drawing.Size(143, 136)
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripMenuItem16.Text = "保存记录(&S)"
        '
        'NToolStripMenuItemOpenfile
        '
        Me.NToolStripMenuItemOpenfile.Name = "NToolStripMenuItemOpenfile"
        Me.NToolStripMenuItemOpenfile.Size = New System.Drawing.Size(142, 22)
        Me.NToolStripMenuItemOpenfile.Text = "打开记录(&O)"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripMenuItem17.Text = "删除记录(&D)"
        '
        'RenameToolStripMenuItem
        '
        Me.RenameToolStripMenuItem.Name = "RenameToolStripMenuItem"
        Me.RenameToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.RenameToolStripMenuItem.Text = "重  命 名(&R)"
        '
        'AddGenjiedianAToolStripMenuItem
        '
        Me.AddGenjiedianAToolStripMenuItem.Name = "AddGenjiedianAToolStripMenuItem"
        Me.AddGenjiedianAToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.AddGenjiedianAToolStripMenuItem.Text = "添加目录(&A)"
        '
        'TongjiJToolStripMenuItem
        '
        Me.TongjiJToolStripMenuItem.Name = "TongjiJToolStripMenuItem"
        Me.TongjiJToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.TongjiJToolStripMenuItem.Text = "统计记录(&C)"
        '
        'Menu_File
        '
        Me.Menu_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Open, Me.Menu_SaveAs, Me.ToolStripSeparator2, Me.PagesetupToolStripMenuItem, Me.PreviewToolStripMenuItem1, Me.Menu_Print, Me.ToolStripSeparator3, Me.Menu_Send, Me.Menu_InputBirthday, Me.ToolStripMenuItem3, Me.Menu_Exit})
        Me.Menu_File.Name = "Menu_File"
        Me.Menu_File.Size = New System.Drawing.Size(58, 21)
        Me.Menu_File.Text = "文件(&F)"
        '
        'Menu_Open
        '
        Me.Menu_Open.AutoSize = False
        Me.Menu_Open.Name = "Menu_Open"
        Me.Menu_Open.Size = New System.Drawing.Size(153, 20)
        Me.Menu_Open.Text = "打开(&O)..."
        '
        'Menu_SaveAs
        '
        Me.Menu_SaveAs.AutoSize = False
        Me.Menu_SaveAs.Name = "Menu_SaveAs"
        Me.Menu_SaveAs.Size = New System.Drawing.Size(153, 20)
        Me.Menu_SaveAs.Text = "另存为(&A)..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(154, 6)
        '
        'PagesetupToolStripMenuItem
        '
        Me.PagesetupToolStripMenuItem.AutoSize = False
        Me.PagesetupToolStripMenuItem.Name = "PagesetupToolStripMenuItem"
        Me.PagesetupToolStripMenuItem.Size = New System.Drawing.Size(153, 20)
        Me.PagesetupToolStripMenuItem.Text = "页面设置(&U)"
        '
        'PreviewToolStripMenuItem1
        '
        Me.PreviewToolStripMenuItem1.AutoSize = False
        Me.PreviewToolStripMenuItem1.Name = "PreviewToolStripMenuItem1"
        Me.PreviewToolStripMenuItem1.Size = New System.Drawing.Size(153, 20)
        Me.PreviewToolStripMenuItem1.Text = "打印预览(&V)"
        '
        'Menu_Print
        '
        Me.Menu_Print.AutoSize = False
        Me.Menu_Print.Name = "Menu_Print"
        Me.Menu_Print.Size = New System.Drawing.Size(153, 20)
        Me.Menu_Print.Text = "打印(&P)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(154, 6)
        '
        'Menu_Send
        '
        Me.Menu_Send.AutoSize = False
        Me.Menu_Send.Name = "Menu_Send"
        Me.Menu_Send.Size = New System.Drawing.Size(153, 20)
        Me.Menu_Send.Text = "发送(&S)"
        '
        'Menu_InputBirthday
        '
        Me.Menu_InputBirthday.AutoSize = False
        Me.Menu_InputBirthday.Name = "Menu_InputBirthday"
        Me.Menu_InputBirthday.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.Menu_InputBirthday.Size = New System.Drawing.Size(153, 20)
        Me.Menu_InputBirthday.Text = "输入生日(&I)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(154, 6)
        '
        'Menu_Exit
        '
        Me.Menu_Exit.AutoSize = False
        Me.Menu_Exit.Name = "Menu_Exit"
        Me.Menu_Exit.Size = New System.Drawing.Size(153, 20)
        Me.Menu_Exit.Text = "退出(&E)"
        '
        'Menu_Edit
        '
        Me.Menu_Edit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Undo, Me.Menu_Cut, Me.Menu_Copy, Me.Menu_Paste, Me.Menu_All, Me.Menu_Bar2, Me.Menu_Search, Me.Menu_Font, Me.ChangeBckcolorBToolStripMenuItem})
        Me.Menu_Edit.Name = "Menu_Edit"
        Me.Menu_Edit.Size = New System.Drawing.Size(59, 21)
        Me.Menu_Edit.Text = "编辑(&E)"
        '
        'Menu_Undo
        '
        Me.Menu_Undo.AutoSize = False
        Me.Menu_Undo.Name = "Menu_Undo"
        Me.Menu_Undo.Size = New System.Drawing.Size(196, 20)
        Me.Menu_Undo.Text = "撤消(&U)  Ctrl+Z"
        '
        'Menu_Cut
        '
        Me.Menu_Cut.AutoSize = False
        Me.Menu_Cut.Name = "Menu_Cut"
        Me.Menu_Cut.Size = New System.Drawing.Size(196, 20)
        Me.Menu_Cut.Text = "剪切(&T)  Ctrl+X"
        '
        'Menu_Copy
        '
        Me.Menu_Copy.AutoSize = False
        Me.Menu_Copy.Name = "Menu_Copy"
        Me.Menu_Copy.Size = New System.Drawing.Size(196, 20)
        Me.Menu_Copy.Text = "复制(&C)  Ctrl+C"
        '
        'Menu_Paste
        '
        Me.Menu_Paste.AutoSize = False
        Me.Menu_Paste.Name = "Menu_Paste"
        Me.Menu_Paste.Size = New System.Drawing.Size(196, 20)
        Me.Menu_Paste.Text = "粘贴(&P)  Ctrl+V"
        '
        'Menu_All
        '
        Me.Menu_All.AutoSize = False
        Me.Menu_All.Name = "Menu_All"
        Me.Menu_All.Size = New System.Drawing.Size(196, 20)
        Me.Menu_All.Text = "全选(&A)  Ctrl+A"
        '
        'Menu_Bar2
        '
        Me.Menu_Bar2.Name = "Menu_Bar2"
        Me.Menu_Bar2.Size = New System.Drawing.Size(197, 6)
        '
        'Menu_Search
        '
        Me.Menu_Search.AutoSize = False
        Me.Menu_Search.Name = "Menu_Search"
        Me.Menu_Search.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.Menu_Search.Size = New System.Drawing.Size(196, 20)
        Me.Menu_Search.Text = "查找(&F)"
        '
        'Menu_Font
        '
        Me.Menu_Font.AutoSize = False
        Me.Menu_Font.Name = "Menu_Font"
        Me.Menu_Font.Size = New System.Drawing.Size(196, 20)
        Me.Menu_Font.Text = "字体(&F)"
        '
        'ChangeBckcolorBToolStripMenuItem
        '
        Me.ChangeBckcolorBToolStripMenuItem.AutoSize = False
        Me.ChangeBckcolorBToolStripMenuItem.Name = "ChangeBckcolorBToolStripMenuItem"
        Me.ChangeBckcolorBToolStripMenuItem.Size = New System.Drawing.Size(196, 20)
        Me.ChangeBckcolorBToolStripMenuItem.Text = "更改文本框背景颜色(&B)"
        '
        'Menu_bazimingli
        '
        Me.Menu_bazimingli.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_maozedong, Me.Menu_dengxiaoping, Me.Menu_puyi, Me.Menu_linbiao, Me.Menu_zhuboshi, Me.Menu_ruanlingyu, Me.Menu_liguangyao, Me.Menu_denglijun, Me.Menu_Bar3, Me.Menu_yanxishan, Me.Menu_shaolizi, Me.Menu_hudie, Me.Menu_zhangxueliang, Me.Menu_hushi, Me.Menu_sunchuanfang, Me.Menu_jiangkun, Me.Menu_fanzhiyi, Me.Menu_Bar4, Me.Menu_bill, Me.Menu_nieer, Me.Menu_wangjingwei, Me.Menu_zhouenlai, Me.Menu_caie, Me.Menu_Jiangjieshi, Me.Menu_Zhuziqing, Me.Menu_MoreMingLi})
        Me.Menu_bazimingli.Name = "Menu_bazimingli"
        Me.Menu_bazimingli.Size = New System.Drawing.Size(84, 21)
        Me.Menu_bazimingli.Text = "八字命例(&B)"
        '
        'Menu_maozedong
        '
        Me.Menu_maozedong.AutoSize = False
        Me.Menu_maozedong.Name = "Menu_maozedong"
        Me.Menu_maozedong.Size = New System.Drawing.Size(152, 20)
        Me.Menu_maozedong.Text = "毛泽东(&M)"
        '
        'Menu_dengxiaoping
        '
        Me.Menu_dengxiaoping.AutoSize = False
        Me.Menu_dengxiaoping.Name = "Menu_dengxiaoping"
        Me.Menu_dengxiaoping.Size = New System.Drawing.Size(152, 20)
        Me.Menu_dengxiaoping.Text = "邓小平(&D)"
        '
        'Menu_puyi
        '
        Me.Menu_puyi.AutoSize = False
        Me.Menu_puyi.Name = "Menu_puyi"
        Me.Menu_puyi.Size = New System.Drawing.Size(152, 20)
        Me.Menu_puyi.Text = "溥  仪(&P)"
        '
        'Menu_linbiao
        '
        Me.Menu_linbiao.AutoSize = False
        Me.Menu_linbiao.Name = "Menu_linbiao"
        Me.Menu_linbiao.Size = New System.Drawing.Size(152, 20)
        Me.Menu_linbiao.Text = "林  彪(&L)"
        '
        'Menu_zhuboshi
        '
        Me.Menu_zhuboshi.AutoSize = False
        Me.Menu_zhuboshi.Name = "Menu_zhuboshi"
        Me.Menu_zhuboshi.Size = New System.Drawing.Size(152, 20)
        Me.Menu_zhuboshi.Text = "朱博士(&Z)"
        '
        'Menu_ruanlingyu
        '
        Me.Menu_ruanlingyu.AutoSize = False
        Me.Menu_ruanlingyu.Name = "Menu_ruanlingyu"
        Me.Menu_ruanlingyu.Size = New System.Drawing.Size(152, 20)
        Me.Menu_ruanlingyu.Text = "阮玲玉(&R)"
        '
        'Menu_liguangyao
        '
        Me.Menu_liguangyao.AutoSize = False
        Me.Menu_liguangyao.Name = "Menu_liguangyao"
        Me.Menu_liguangyao.Size = New System.Drawing.Size(152, 20)
        Me.Menu_liguangyao.Text = "李光耀(&G)"
        '
        'Menu_denglijun
        '
        Me.Menu_denglijun.AutoSize = False
        Me.Menu_denglijun.Name = "Menu_denglijun"
        Me.Menu_denglijun.Size = New System.Drawing.Size(152, 20)
        Me.Menu_denglijun.Text = "邓丽君(&J)"
        '
        'Menu_Bar3
        '
        Me.Menu_Bar3.Name = "Menu_Bar3"
        Me.Menu_Bar3.Size = New System.Drawing.Size(141, 6)
        '
        'Menu_yanxishan
        '
        Me.Menu_yanxishan.AutoSize = False
        Me.Menu_yanxishan.Name = "Menu_yanxishan"
        Me.Menu_yanxishan.Size = New System.Drawing.Size(152, 20)
        Me.Menu_yanxishan.Text = "阎锡山(&Y)"
        '
        'Menu_shaolizi
        '
        Me.Menu_shaolizi.AutoSize = False
        Me.Menu_shaolizi.Name = "Menu_shaolizi"
        Me.Menu_shaolizi.Size = New System.Drawing.Size(152, 20)
        Me.Menu_shaolizi.Text = "邵力子(&S)"
        '
        'Menu_hudie
        '
        Me.Menu_hudie.AutoSize = False
        Me.Menu_hudie.Name = "Menu_hudie"
        Me.Menu_hudie.Size = New System.Drawing.Size(152, 20)
        Me.Menu_hudie.Text = "胡  蝶(&H)"
        '
        'Menu_zhangxueliang
        '
        Me.Menu_zhangxueliang.AutoSize = False
        Me.Menu_zhangxueliang.Name = "Menu_zhangxueliang"
        Me.Menu_zhangxueliang.Size = New System.Drawing.Size(152, 20)
        Me.Menu_zhangxueliang.Text = "张学良(&X)"
        '
        'Menu_hushi
        '
        Me.Menu_hushi.AutoSize = False
        Me.Menu_hushi.Name = "Menu_hushi"
        Me.Menu_hushi.Size = New System.Drawing.Size(152, 20)
        Me.Menu_hushi.Text = "胡  适(&U)"
        '
        'Menu_sunchuanfang
        '
        Me.Menu_sunchuanfang.AutoSize = False
        Me.Menu_sunchuanfang.Name = "Menu_sunchuanfang"
        Me.Menu_sunchuanfang.Size = New System.Drawing.Size(152, 20)
        Me.Menu_sunchuanfang.Text = "孙传芳(&C)"
        '
        'Menu_jiangkun
        '
        Me.Menu_jiangkun.AutoSize = False
        Me.Menu_jiangkun.Name = "Menu_jiangkun"
        Me.Menu_jiangkun.Size = New System.Drawing.Size(152, 20)
        Me.Menu_jiangkun.Text = "姜  昆(&K)"
        '
        'Menu_fanzhiyi
        '
        Me.Menu_fanzhiyi.AutoSize = False
        Me.Menu_fanzhiyi.Name = "Menu_fanzhiyi"
        Me.Menu_fanzhiyi.Size = New System.Drawing.Size(152, 20)
        Me.Menu_fanzhiyi.Text = "范志毅(&F)"
        '
        'Menu_Bar4
        '
        Me.Menu_Bar4.Name = "Menu_Bar4"
        Me.Menu_Bar4.Size = New System.Drawing.Size(141, 6)
        '
        'Menu_bill
        '
        Me.Menu_bill.AutoSize = False
        Me.Menu_bill.Name = "Menu_bill"
        Me.Menu_bill.Size = New System.Drawing.Size(152, 20)
        Me.Menu_bill.Text = "比尔盖茨(&B)"
        '
        'Menu_nieer
        '
        Me.Menu_nieer.AutoSize = False
        Me.Menu_nieer.Name = "Menu_nieer"
        Me.Menu_nieer.Size = New System.Drawing.Size(152, 20)
        Me.Menu_nieer.Text = "聂  耳(&N)"
        '
        'Menu_wangjingwei
        '
        Me.Menu_wangjingwei.AutoSize = False
        Me.Menu_wangjingwei.Name = "Menu_wangjingwei"
        Me.Menu_wangjingwei.Size = New System.Drawing.Size(152, 20)
        Me.Menu_wangjingwei.Text = "汪精卫(&W)"
        '
        'Menu_zhouenlai
        '
        Me.Menu_zhouenlai.AutoSize = False
        Me.Menu_zhouenlai.Name = "Menu_zhouenlai"
        Me.Menu_zhouenlai.Size = New System.Drawing.Size(152, 20)
        Me.Menu_zhouenlai.Text = "周恩来(&E)"
        '
        'Menu_caie
        '
        Me.Menu_caie.AutoSize = False
        Me.Menu_caie.Name = "Menu_caie"
        Me.Menu_caie.Size = New System.Drawing.Size(152, 20)
        Me.Menu_caie.Text = "蔡  锷(&A)"
        '
        'Menu_Jiangjieshi
        '
        Me.Menu_Jiangjieshi.AutoSize = False
        Me.Menu_Jiangjieshi.Name = "Menu_Jiangjieshi"
        Me.Menu_Jiangjieshi.Size = New System.Drawing.Size(152, 22)
        Me.Menu_Jiangjieshi.Text = "蒋介石(&J)"
        '
        'Menu_Zhuziqing
        '
        Me.Menu_Zhuziqing.AutoSize = False
        Me.Menu_Zhuziqing.Name = "Menu_Zhuziqing"
        Me.Menu_Zhuziqing.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Zhuziqing.Text = "朱自清(&Q)"
        '
        'Menu_MoreMingLi
        '
        Me.Menu_MoreMingLi.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Diana, Me.Menu_PanhanNian, Me.Menu_ChenGuoFu, Me.Menu_GuoMoRuo, Me.Menu_HeLong, Me.Menu_ChenYi, Me.Menu_ChenBoDa, Me.Menu_ZhuDe, Me.Menu_LiLianJie, Me.Menu_LiAo, Me.Menu_LiDengHui, Me.Menu_LianZhan, Me.Menu_LiJiaCheng, Me.Menu_RiKen, Me.Menu_KenNiDi, Me.Menu_BuShi, Me.Menu_LittleBuShi, Me.Menu_Hittle, Me.Menu_MaoDun, Me.Menu_QuQiuBai, Me.Menu_QiaoDan, Me.Menu_ShiTaiLong, Me.Menu_MarryLian, Me.Menu_YiLiShaBai})
        Me.Menu_MoreMingLi.Name = "Menu_MoreMingLi"
        Me.Menu_MoreMingLi.Size = New System.Drawing.Size(144, 22)
        Me.Menu_MoreMingLi.Text = "更多命例(&M)"
        '
        'Menu_Diana
        '
        Me.Menu_Diana.AutoSize = False
        Me.Menu_Diana.Name = "Menu_Diana"
        Me.Menu_Diana.Size = New System.Drawing.Size(184, 20)
        Me.Menu_Diana.Text = "戴安娜(&D)"
        Me.Menu_Diana.Visible = False
        '
        'Menu_PanhanNian
        '
        Me.Menu_PanhanNian.AutoSize = False
        Me.Menu_PanhanNian.Name = "Menu_PanhanNian"
        Me.Menu_PanhanNian.Size = New System.Drawing.Size(184, 20)
        Me.Menu_PanhanNian.Text = "潘汉年(&P)"
        '
        'Menu_ChenGuoFu
        '
        Me.Menu_ChenGuoFu.AutoSize = False
        Me.Menu_ChenGuoFu.Name = "Menu_ChenGuoFu"
        Me.Menu_ChenGuoFu.Size = New System.Drawing.Size(184, 20)
        Me.Menu_ChenGuoFu.Text = "陈果夫(&C)"
        '
        'Menu_GuoMoRuo
        '
        Me.Menu_GuoMoRuo.AutoSize = False
        Me.Menu_GuoMoRuo.Name = "Menu_GuoMoRuo"
        Me.Menu_GuoMoRuo.Size = New System.Drawing.Size(184, 20)
        Me.Menu_GuoMoRuo.Text = "郭沫若(&G)"
        '
        'Menu_HeLong
        '
        Me.Menu_HeLong.AutoSize = False
        Me.Menu_HeLong.Name = "Menu_HeLong"
        Me.Menu_HeLong.Size = New System.Drawing.Size(184, 20)
        Me.Menu_HeLong.Text = "贺龙(&H)"
        '
        'Menu_ChenYi
        '
        Me.Menu_ChenYi.AutoSize = False
        Me.Menu_ChenYi.Name = "Menu_ChenYi"
        Me.Menu_ChenYi.Size = New System.Drawing.Size(184, 20)
        Me.Menu_ChenYi.Text = "陈毅(&Y)"
        '
        'Menu_ChenBoDa
        '
        Me.Menu_ChenBoDa.AutoSize = False
        Me.Menu_ChenBoDa.Name = "Menu_ChenBoDa"
        Me.Menu_ChenBoDa.Size = New System.Drawing.Size(184, 20)
        Me.Menu_ChenBoDa.Text = "陈伯达(&B)"
        '
        'Menu_ZhuDe
        '
        Me.Menu_ZhuDe.AutoSize = False
        Me.Menu_ZhuDe.Name = "Menu_ZhuDe"
        Me.Menu_ZhuDe.Size = New System.Drawing.Size(184, 20)
        Me.Menu_ZhuDe.Text = "朱德(&Z)"
        '
        'Menu_LiLianJie
        '
        Me.Menu_LiLianJie.AutoSize = False
        Me.Menu_LiLianJie.Name = "Menu_LiLianJie"
        Me.Menu_LiLianJie.Size = New System.Drawing.Size(184, 20)
        Me.Menu_LiLianJie.Text = "李连杰(&L)"
        '
        'Menu_LiAo
        '
        Me.Menu_LiAo.AutoSize = False
        Me.Menu_LiAo.Name = "Menu_LiAo"
        Me.Menu_LiAo.Size = New System.Drawing.Size(184, 20)
        Me.Menu_LiAo.Text = "李敖(&A)"
        '
        'Menu_LiDengHui
        '
        Me.Menu_LiDengHui.AutoSize = False
        Me.Menu_LiDengHui.Name = "Menu_LiDengHui"
        Me.Menu_LiDengHui.Size = New System.Drawing.Size(184, 20)
        Me.Menu_LiDengHui.Text = "李登辉(&V)"
        '
        'Menu_LianZhan
        '
        Me.Menu_LianZhan.AutoSize = False
        Me.Menu_LianZhan.Name = "Menu_LianZhan"
        Me.Menu_LianZhan.Size = New System.Drawing.Size(184, 20)
        Me.Menu_LianZhan.Text = "连战(&R)"
        '
        'Menu_LiJiaCheng
        '
        Me.Menu_LiJiaCheng.AutoSize = False
        Me.Menu_LiJiaCheng.Name = "Menu_LiJiaCheng"
        Me.Menu_LiJiaCheng.Size = New System.Drawing.Size(184, 20)
        Me.Menu_LiJiaCheng.Text = "李嘉诚(&J)"
        '
        'Menu_RiKen
        '
        Me.Menu_RiKen.AutoSize = False
        Me.Menu_RiKen.Name = "Menu_RiKen"
        Me.Menu_RiKen.Size = New System.Drawing.Size(184, 20)
        Me.Menu_RiKen.Text = "里根(&I)"
        '
        'Menu_KenNiDi
        '
        Me.Menu_KenNiDi.AutoSize = False
        Me.Menu_KenNiDi.Name = "Menu_KenNiDi"
        Me.Menu_KenNiDi.Size = New System.Drawing.Size(184, 20)
        Me.Menu_KenNiDi.Text = "肯尼迪(&K)"
        '
        'Menu_BuShi
        '
        Me.Menu_BuShi.AutoSize = False
        Me.Menu_BuShi.Name = "Menu_BuShi"
        Me.Menu_BuShi.Size = New System.Drawing.Size(184, 20)
        Me.Menu_BuShi.Text = "布什(&B)"
        '
        'Menu_LittleBuShi
        '
        Me.Menu_LittleBuShi.AutoSize = False
        Me.Menu_LittleBuShi.Name = "Menu_LittleBuShi"
        Me.Menu_LittleBuShi.Size = New System.Drawing.Size(184, 20)
        Me.Menu_LittleBuShi.Text = "小布什(&X)"
        '
        'Menu_Hittle
        '
        Me.Menu_Hittle.AutoSize = False
        Me.Menu_Hittle.Name = "Menu_Hittle"
        Me.Menu_Hittle.Size = New System.Drawing.Size(184, 20)
        Me.Menu_Hittle.Text = "希特勒(&T)"
        '
        'Menu_MaoDun
        '
        Me.Menu_MaoDun.AutoSize = False
        Me.Menu_MaoDun.Name = "Menu_MaoDun"
        Me.Menu_MaoDun.Size = New System.Drawing.Size(184, 20)
        Me.Menu_MaoDun.Text = "茅盾(&O)"
        '
        'Menu_QuQiuBai
        '
        Me.Menu_QuQiuBai.AutoSize = False
        Me.Menu_QuQiuBai.Name = "Menu_QuQiuBai"
        Me.Menu_QuQiuBai.Size = New System.Drawing.Size(184, 20)
        Me.Menu_QuQiuBai.Text = "瞿秋白(&F)"
        '
        'Menu_QiaoDan
        '
        Me.Menu_QiaoDan.AutoSize = False
        Me.Menu_QiaoDan.Name = "Menu_QiaoDan"
        Me.Menu_QiaoDan.Size = New System.Drawing.Size(184, 20)
        Me.Menu_QiaoDan.Text = "乔丹(&Q)"
        '
        'Menu_ShiTaiLong
        '
        Me.Menu_ShiTaiLong.AutoSize = False
        Me.Menu_ShiTaiLong.Name = "Menu_ShiTaiLong"
        Me.Menu_ShiTaiLong.Size = New System.Drawing.Size(184, 20)
        Me.Menu_ShiTaiLong.Text = "史泰龙(&S)"
        '
        'Menu_MarryLian
        '
        Me.Menu_MarryLian.AutoSize = False
        Me.Menu_MarryLian.Name = "Menu_MarryLian"
        Me.Menu_MarryLian.Size = New System.Drawing.Size(184, 20)
        Me.Menu_MarryLian.Text = "玛丽莲·梦露(&U)"
        '
        'Menu_YiLiShaBai
        '
        Me.Menu_YiLiShaBai.AutoSize = False
        Me.Menu_YiLiShaBai.Name = "Menu_YiLiShaBai"
        Me.Menu_YiLiShaBai.Size = New System.Drawing.Size(184, 20)
        Me.Menu_YiLiShaBai.Text = "伊利沙白女王二世(&E)"
        '
        'Menu_bazirumen
        '
        Me.Menu_bazirumen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_yinyangwuxing, Me.Menu_tiangandizhi, Me.Menu_jiazinayin, Me.Menu_sizhupaifa, Me.Menu_sizhusanyuan, Me.Menu_riganwangshuai, Me.Menu_yongshenxiji, Me.Menu_minggtaiyuan, Me.Menu_paidayun, Me.Menu_sizhushensha, Me.XiaoerguanshaToolStripMenuItem, Me.WuxingyshToolStripMenuItem})
        Me.Menu_bazirumen.Name = "Menu_bazirumen"
        Me.Menu_bazirumen.Size = New System.Drawing.Size(83, 21)
        Me.Menu_bazirumen.Text = "八字知识(&Z)"
        '
        'Menu_yinyangwuxing
        '
        Me.Menu_yinyangwuxing.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_wuxingshengke, Me.Menu_wuxingzhixing})
        Me.Menu_yinyangwuxing.Name = "Menu_yinyangwuxing"
        Me.Menu_yinyangwuxing.Size = New System.Drawing.Size(148, 22)
        Me.Menu_yinyangwuxing.Text = "阴阳五行(&Y)"
        '
        'Menu_wuxingshengke
        '
        Me.Menu_wuxingshengke.AutoSize = False
        Me.Menu_wuxingshengke.Name = "Menu_wuxingshengke"
        Me.Menu_wuxingshengke.Size = New System.Drawing.Size(152, 20)
        Me.Menu_wuxingshengke.Text = "五行生克(&S)"
        '
        'Menu_wuxingzhixing
        '
        Me.Menu_wuxingzhixing.Name = "Menu_wuxingzhixing"
        Me.Menu_wuxingzhixing.Size = New System.Drawing.Size(140, 22)
        Me.Menu_wuxingzhixing.Text = "五行之性(&X)"
        '
        'Menu_tiangandizhi
        '
        Me.Menu_tiangandizhi.AutoSize = False
        Me.Menu_tiangandizhi.Name = "Menu_tiangandizhi"
        Me.Menu_tiangandizhi.Size = New System.Drawing.Size(152, 20)
        Me.Menu_tiangandizhi.Text = "天干地支(&T)"
        '
        'Menu_jiazinayin
        '
        Me.Menu_jiazinayin.AutoSize = False
        Me.Menu_jiazinayin.Name = "Menu_jiazinayin"
        Me.Menu_jiazinayin.Size = New System.Drawing.Size(152, 20)
        Me.Menu_jiazinayin.Text = "甲子纳音(&J)"
        '
        'Menu_sizhupaifa
        '
        Me.Menu_sizhupaifa.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_painianzhu, Me.Menu_paiyuezhu, Me.Menu_pairizhu, Me.Menu_paishizhu})
        Me.Menu_sizhupaifa.Name = "Menu_sizhupaifa"
        Me.Menu_sizhupaifa.Size = New System.Drawing.Size(148, 22)
        Me.Menu_sizhupaifa.Text = "四柱排法(&P)"
        '
        'Menu_painianzhu
        '
        Me.Menu_painianzhu.AutoSize = False
        Me.Menu_painianzhu.Name = "Menu_painianzhu"
        Me.Menu_painianzhu.Size = New System.Drawing.Size(152, 20)
        Me.Menu_painianzhu.Text = "排年柱(&Y)"
        '
        'Menu_paiyuezhu
        '
        Me.Menu_paiyuezhu.AutoSize = False
        Me.Menu_paiyuezhu.Name = "Menu_paiyuezhu"
        Me.Menu_paiyuezhu.Size = New System.Drawing.Size(152, 20)
        Me.Menu_paiyuezhu.Text = "排月柱(&M)"
        '
        'Menu_pairizhu
        '
        Me.Menu_pairizhu.AutoSize = False
        Me.Menu_pairizhu.Name = "Menu_pairizhu"
        Me.Menu_pairizhu.Size = New System.Drawing.Size(152, 20)
        Me.Menu_pairizhu.Text = "排日柱(&D)"
        '
        'Menu_paishizhu
        '
        Me.Menu_paishizhu.AutoSize = False
        Me.Menu_paishizhu.Name = "Menu_paishizhu"
        Me.Menu_paishizhu.Size = New System.Drawing.Size(152, 20)
        Me.Menu_paishizhu.Text = "排时柱(&H)"
        '
        'Menu_sizhusanyuan
        '
        Me.Menu_sizhusanyuan.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_tianyuan, Me.Menu_diyuan, Me.Menu_renyuan})
        Me.Menu_sizhusanyuan.Name = "Menu_sizhusanyuan"
        Me.Menu_sizhusanyuan.Size = New System.Drawing.Size(148, 22)
        Me.Menu_sizhusanyuan.Text = "四柱三元(&S)"
        Me.Menu_sizhusanyuan.Visible = False
        '
        'Menu_tianyuan
        '
        Me.Menu_tianyuan.AutoSize = False
        Me.Menu_tianyuan.Name = "Menu_tianyuan"
        Me.Menu_tianyuan.Size = New System.Drawing.Size(152, 20)
        Me.Menu_tianyuan.Text = "天元(&T)"
        '
        'Menu_diyuan
        '
        Me.Menu_diyuan.AutoSize = False
        Me.Menu_diyuan.Name = "Menu_diyuan"
        Me.Menu_diyuan.Size = New System.Drawing.Size(152, 20)
        Me.Menu_diyuan.Text = "地元(&D)"
        '
        'Menu_renyuan
        '
        Me.Menu_renyuan.AutoSize = False
        Me.Menu_renyuan.Name = "Menu_renyuan"
        Me.Menu_renyuan.Size = New System.Drawing.Size(152, 20)
        Me.Menu_renyuan.Text = "人元(&R)"
        '
        'Menu_riganwangshuai
        '
        Me.Menu_riganwangshuai.AutoSize = False
        Me.Menu_riganwangshuai.Name = "Menu_riganwangshuai"
        Me.Menu_riganwangshuai.Size = New System.Drawing.Size(152, 20)
        Me.Menu_riganwangshuai.Text = "日干旺衰(&W)"
        '
        'Menu_yongshenxiji
        '
        Me.Menu_yongshenxiji.AutoSize = False
        Me.Menu_yongshenxiji.Name = "Menu_yongshenxiji"
        Me.Menu_yongshenxiji.Size = New System.Drawing.Size(152, 20)
        Me.Menu_yongshenxiji.Text = "用神喜忌(&O)"
        '
        'Menu_minggtaiyuan
        '
        Me.Menu_minggtaiyuan.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_minggong, Me.Menu_taiyuan})
        Me.Menu_minggtaiyuan.Name = "Menu_minggtaiyuan"
        Me.Menu_minggtaiyuan.Size = New System.Drawing.Size(148, 22)
        Me.Menu_minggtaiyuan.Text = "胎元命宫(&A)"
        '
        'Menu_minggong
        '
        Me.Menu_minggong.AutoSize = False
        Me.Menu_minggong.Name = "Menu_minggong"
        Me.Menu_minggong.Size = New System.Drawing.Size(152, 20)
        Me.Menu_minggong.Text = "命宫(&M)"
        '
        'Menu_taiyuan
        '
        Me.Menu_taiyuan.AutoSize = False
        Me.Menu_taiyuan.Name = "Menu_taiyuan"
        Me.Menu_taiyuan.Size = New System.Drawing.Size(152, 20)
        Me.Menu_taiyuan.Text = "胎元(&T)"
        '
        'Menu_paidayun
        '
        Me.Menu_paidayun.AutoSize = False
        Me.Menu_paidayun.Name = "Menu_paidayun"
        Me.Menu_paidayun.Size = New System.Drawing.Size(152, 20)
        Me.Menu_paidayun.Text = "排大运(&D)"
        '
        'Menu_sizhushensha
        '
        Me.Menu_sizhushensha.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_tianyiguiren, Me.Menu_taijiguiren, Me.Menu_tianyuede, Me.Menu_sanqi, Me.Menu_wenchang, Me.Menu_kuigang, Me.Menu_guoyin, Me.Menu_xuetangciguan, Me.Menu_yima, Me.Menu_huagai, Me.Menu_jiangxing, Me.Menu_jinyu, Me.Menu_jinshen, Me.Menu_tianyi, Me.Menu_lushen, Me.Menu_gonglu, Me.Menu_tianshe, Me.Menu_tianluodiwang, Me.Menu_yangren, Me.Menu_wangshen, Me.Menu_jiesha, Me.Menu_zaisha, Me.Menu_goujiaosha, Me.Menu_guchenguaxiu, Me.Menu_yuanchen, Me.Menu_kongwang, Me.Menu_shierdabai, Me.Menu_xianchi, Me.Menu_guluansha, Me.Menu_yinyangchacuo, Me.Menu_sifei, Me.Menu_pima, Me.Menu_hongluan})
        Me.Menu_sizhushensha.Name = "Menu_sizhushensha"
        Me.Menu_sizhushensha.Size = New System.Drawing.Size(148, 22)
        Me.Menu_sizhushensha.Text = "四柱神煞(&Z)"
        '
        'Menu_tianyiguiren
        '
        Me.Menu_tianyiguiren.AutoSize = False
        Me.Menu_tianyiguiren.Name = "Menu_tianyiguiren"
        Me.Menu_tianyiguiren.Size = New System.Drawing.Size(184, 18)
        Me.Menu_tianyiguiren.Text = "天乙贵人(&T)"
        '
        'Menu_taijiguiren
        '
        Me.Menu_taijiguiren.AutoSize = False
        Me.Menu_taijiguiren.Name = "Menu_taijiguiren"
        Me.Menu_taijiguiren.Size = New System.Drawing.Size(184, 18)
        Me.Menu_taijiguiren.Text = "太极贵人(&J)"
        '
        'Menu_tianyuede
        '
        Me.Menu_tianyuede.AutoSize = False
        Me.Menu_tianyuede.Name = "Menu_tianyuede"
        Me.Menu_tianyuede.Size = New System.Drawing.Size(184, 18)
        Me.Menu_tianyuede.Text = "天德月德贵人(&D)"
        '
        'Menu_sanqi
        '
        Me.Menu_sanqi.AutoSize = False
        Me.Menu_sanqi.Name = "Menu_sanqi"
        Me.Menu_sanqi.Size = New System.Drawing.Size(184, 18)
        Me.Menu_sanqi.Text = "三奇贵人(&S)"
        '
        'Menu_wenchang
        '
        Me.Menu_wenchang.AutoSize = False
        Me.Menu_wenchang.Name = "Menu_wenchang"
        Me.Menu_wenchang.Size = New System.Drawing.Size(184, 18)
        Me.Menu_wenchang.Text = "文昌贵人(&W)"
        '
        'Menu_kuigang
        '
        Me.Menu_kuigang.AutoSize = False
        Me.Menu_kuigang.Name = "Menu_kuigang"
        Me.Menu_kuigang.Size = New System.Drawing.Size(184, 18)
        Me.Menu_kuigang.Text = "魁罡贵人(&K)"
        '
        'Menu_guoyin
        '
        Me.Menu_guoyin.AutoSize = False
        Me.Menu_guoyin.Name = "Menu_guoyin"
        Me.Menu_guoyin.Size = New System.Drawing.Size(184, 18)
        Me.Menu_guoyin.Text = "国印贵人(&G)"
        '
        'Menu_xuetangciguan
        '
        Me.Menu_xuetangciguan.AutoSize = False
        Me.Menu_xuetangciguan.Name = "Menu_xuetangciguan"
        Me.Menu_xuetangciguan.Size = New System.Drawing.Size(184, 18)
        Me.Menu_xuetangciguan.Text = "学堂词馆(&X)"
        '
        'Menu_yima
        '
        Me.Menu_yima.AutoSize = False
        Me.Menu_yima.Name = "Menu_yima"
        Me.Menu_yima.Size = New System.Drawing.Size(184, 18)
        Me.Menu_yima.Text = "驿马(&Y)"
        '
        'Menu_huagai
        '
        Me.Menu_huagai.AutoSize = False
        Me.Menu_huagai.Name = "Menu_huagai"
        Me.Menu_huagai.Size = New System.Drawing.Size(184, 18)
        Me.Menu_huagai.Text = "华盖(&H)"
        '
        'Menu_jiangxing
        '
        Me.Menu_jiangxing.AutoSize = False
        Me.Menu_jiangxing.Name = "Menu_jiangxing"
        Me.Menu_jiangxing.Size = New System.Drawing.Size(184, 18)
        Me.Menu_jiangxing.Text = "将星(&I)"
        '
        'Menu_jinyu
        '
        Me.Menu_jinyu.AutoSize = False
        Me.Menu_jinyu.Name = "Menu_jinyu"
        Me.Menu_jinyu.Size = New System.Drawing.Size(184, 18)
        Me.Menu_jinyu.Text = "金舆(&N)"
        '
        'Menu_jinshen
        '
        Me.Menu_jinshen.AutoSize = False
        Me.Menu_jinshen.Name = "Menu_jinshen"
        Me.Menu_jinshen.Size = New System.Drawing.Size(184, 18)
        Me.Menu_jinshen.Text = "金神(&E)"
        '
        'Menu_tianyi
        '
        Me.Menu_tianyi.AutoSize = False
        Me.Menu_tianyi.Name = "Menu_tianyi"
        Me.Menu_tianyi.Size = New System.Drawing.Size(184, 18)
        Me.Menu_tianyi.Text = "天医(&A)"
        '
        'Menu_lushen
        '
        Me.Menu_lushen.AutoSize = False
        Me.Menu_lushen.Name = "Menu_lushen"
        Me.Menu_lushen.Size = New System.Drawing.Size(184, 18)
        Me.Menu_lushen.Text = "禄神(&L)"
        '
        'Menu_gonglu
        '
        Me.Menu_gonglu.AutoSize = False
        Me.Menu_gonglu.Name = "Menu_gonglu"
        Me.Menu_gonglu.Size = New System.Drawing.Size(184, 18)
        Me.Menu_gonglu.Text = "拱禄(&O)"
        '
        'Menu_tianshe
        '
        Me.Menu_tianshe.AutoSize = False
        Me.Menu_tianshe.Name = "Menu_tianshe"
        Me.Menu_tianshe.Size = New System.Drawing.Size(184, 18)
        Me.Menu_tianshe.Text = "天赦(&H)"
        '
        'Menu_tianluodiwang
        '
        Me.Menu_tianluodiwang.AutoSize = False
        Me.Menu_tianluodiwang.Name = "Menu_tianluodiwang"
        Me.Menu_tianluodiwang.Size = New System.Drawing.Size(184, 18)
        Me.Menu_tianluodiwang.Text = "天罗地网(&C)"
        '
        'Menu_yangren
        '
        Me.Menu_yangren.AutoSize = False
        Me.Menu_yangren.Name = "Menu_yangren"
        Me.Menu_yangren.Size = New System.Drawing.Size(184, 18)
        Me.Menu_yangren.Text = "羊刃(&F)"
        '
        'Menu_wangshen
        '
        Me.Menu_wangshen.AutoSize = False
        Me.Menu_wangshen.Name = "Menu_wangshen"
        Me.Menu_wangshen.Size = New System.Drawing.Size(184, 18)
        Me.Menu_wangshen.Text = "亡神(&M)"
        '
        'Menu_jiesha
        '
        Me.Menu_jiesha.AutoSize = False
        Me.Menu_jiesha.Name = "Menu_jiesha"
        Me.Menu_jiesha.Size = New System.Drawing.Size(184, 18)
        Me.Menu_jiesha.Text = "劫煞(&N)"
        '
        'Menu_zaisha
        '
        Me.Menu_zaisha.AutoSize = False
        Me.Menu_zaisha.Name = "Menu_zaisha"
        Me.Menu_zaisha.Size = New System.Drawing.Size(184, 18)
        Me.Menu_zaisha.Text = "灾煞(&P)"
        '
        'Menu_goujiaosha
        '
        Me.Menu_goujiaosha.AutoSize = False
        Me.Menu_goujiaosha.Name = "Menu_goujiaosha"
        Me.Menu_goujiaosha.Size = New System.Drawing.Size(184, 18)
        Me.Menu_goujiaosha.Text = "勾绞煞(&Q)"
        '
        'Menu_guchenguaxiu
        '
        Me.Menu_guchenguaxiu.AutoSize = False
        Me.Menu_guchenguaxiu.Name = "Menu_guchenguaxiu"
        Me.Menu_guchenguaxiu.Size = New System.Drawing.Size(184, 18)
        Me.Menu_guchenguaxiu.Text = "孤辰寡宿(&U)"
        '
        'Menu_yuanchen
        '
        Me.Menu_yuanchen.AutoSize = False
        Me.Menu_yuanchen.Name = "Menu_yuanchen"
        Me.Menu_yuanchen.Size = New System.Drawing.Size(184, 18)
        Me.Menu_yuanchen.Text = "元辰(&V)"
        '
        'Menu_kongwang
        '
        Me.Menu_kongwang.AutoSize = False
        Me.Menu_kongwang.Name = "Menu_kongwang"
        Me.Menu_kongwang.Size = New System.Drawing.Size(184, 18)
        Me.Menu_kongwang.Text = "空亡(&Z)"
        '
        'Menu_shierdabai
        '
        Me.Menu_shierdabai.AutoSize = False
        Me.Menu_shierdabai.Name = "Menu_shierdabai"
        Me.Menu_shierdabai.Size = New System.Drawing.Size(184, 18)
        Me.Menu_shierdabai.Text = "十恶大败(&E)"
        '
        'Menu_xianchi
        '
        Me.Menu_xianchi.AutoSize = False
        Me.Menu_xianchi.Name = "Menu_xianchi"
        Me.Menu_xianchi.Size = New System.Drawing.Size(184, 18)
        Me.Menu_xianchi.Text = "咸池(&X)"
        '
        'Menu_guluansha
        '
        Me.Menu_guluansha.AutoSize = False
        Me.Menu_guluansha.Name = "Menu_guluansha"
        Me.Menu_guluansha.Size = New System.Drawing.Size(184, 18)
        Me.Menu_guluansha.Text = "孤鸾煞(&G)"
        '
        'Menu_yinyangchacuo
        '
        Me.Menu_yinyangchacuo.AutoSize = False
        Me.Menu_yinyangchacuo.Name = "Menu_yinyangchacuo"
        Me.Menu_yinyangchacuo.Size = New System.Drawing.Size(184, 18)
        Me.Menu_yinyangchacuo.Text = "阴阳差错(&Y)"
        '
        'Menu_sifei
        '
        Me.Menu_sifei.AutoSize = False
        Me.Menu_sifei.Name = "Menu_sifei"
        Me.Menu_sifei.Size = New System.Drawing.Size(184, 18)
        Me.Menu_sifei.Text = "四废(&S)"
        '
        'Menu_pima
        '
        Me.Menu_pima.AutoSize = False
        Me.Menu_pima.Name = "Menu_pima"
        Me.Menu_pima.Size = New System.Drawing.Size(184, 18)
        Me.Menu_pima.Text = "披麻、吊客、丧门(&P)"
        '
        'Menu_hongluan
        '
        Me.Menu_hongluan.AutoSize = False
        Me.Menu_hongluan.Name = "Menu_hongluan"
        Me.Menu_hongluan.Size = New System.Drawing.Size(184, 18)
        Me.Menu_hongluan.Text = "红鸾、天喜(&H)"
        '
        'XiaoerguanshaToolStripMenuItem
        '
        Me.XiaoerguanshaToolStripMenuItem.Name = "XiaoerguanshaToolStripMenuItem"
        Me.XiaoerguanshaToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.XiaoerguanshaToolStripMenuItem.Text = "小儿关煞解释"
        '
        'WuxingyshToolStripMenuItem
        '
        Me.WuxingyshToolStripMenuItem.Name = "WuxingyshToolStripMenuItem"
        Me.WuxingyshToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.WuxingyshToolStripMenuItem.Text = "五行用事"
        '
        'Menu_Zaomingpian
        '
        Me.Menu_Zaomingpian.AutoSize = False
        Me.Menu_Zaomingpian.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Liaofan, Me.ToolStripMenuItem13, Me.Menu_Sanshiyinguo, Me.Menu_Xinming, Me.Menu_Dizigui, Me.Menu_TaishangGYP, Me.Menu_Ershisixiao, Me.Menu_Xiaojing, Me.Menu_Xiaoti, Me.Menu_xiaoshun, Me.Menu_Qinen, Me.Menu_XiaodaoLx, Me.Menu_Guixun, Me.Menu_Bar12, Me.Menu_Yingmou, Me.Menu_Zhuzizhj, Me.Menu_Bairenge, Me.Menu_Kongzixiaoer})
        Me.Menu_Zaomingpian.Name = "Menu_Zaomingpian"
        Me.Menu_Zaomingpian.Size = New System.Drawing.Size(71, 20)
        Me.Menu_Zaomingpian.Text = "造命篇(&X)"
        '
        'Menu_Liaofan
        '
        Me.Menu_Liaofan.AutoSize = False
        Me.Menu_Liaofan.Name = "Menu_Liaofan"
        Me.Menu_Liaofan.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Liaofan.Text = "了凡四训(&L)"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Wangfengyi1ToolStripMenuItem, Me.Wangfengyi2ToolStripMenuItem, Me.Wangfengyi3ToolStripMenuItem, Me.Wangfengyi4ToolStripMenuItem, Me.Wangfengyi5ToolStripMenuItem, Me.Wangfengyi6ToolStripMenuItem, Me.Wangfengyi7ToolStripMenuItem, Me.Wangfengyi8ToolStripMenuItem, Me.Wangfengyi9ToolStripMenuItem, Me.Wangfengyi10ToolStripMenuItem, Me.Wangfengyi11ToolStripMenuItem, Me.Wangfengyi12ToolStripMenuItem, Me.Wangfengyi13ToolStripMenuItem, Me.Wangfengyi14ToolStripMenuItem, Me.Wangfengyi15ToolStripMenuItem, Me.Wangfengyi16ToolStripMenuItem, Me.Wangfengyi17ToolStripMenuItem, Me.Wangfengyi18ToolStripMenuItem, Me.Wangfengyi19ToolStripMenuItem, Me.Wangfengyi20ToolStripMenuItem, Me.Wangfengyi21ToolStripMenuItem, Me.Wangfengyi22ToolStripMenuItem, Me.Wangfengyi23ToolStripMenuItem, Me.Wangfengyi24ToolStripMenuItem, Me.Wangfengyi25ToolStripMenuItem, Me.Wangfengyi26ToolStripMenuItem})
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(151, 22)
        Me.ToolStripMenuItem13.Text = "王凤仪言行录"
        '
        'Wangfengyi1ToolStripMenuItem
        '
        Me.Wangfengyi1ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi1ToolStripMenuItem.Name = "Wangfengyi1ToolStripMenuItem"
        Me.Wangfengyi1ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi1ToolStripMenuItem.Text = "王凤仪言行录（序）"
        '
        'Wangfengyi2ToolStripMenuItem
        '
        Me.Wangfengyi2ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi2ToolStripMenuItem.Name = "Wangfengyi2ToolStripMenuItem"
        Me.Wangfengyi2ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi2ToolStripMenuItem.Text = "第一章 童年"
        '
        'Wangfengyi3ToolStripMenuItem
        '
        Me.Wangfengyi3ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi3ToolStripMenuItem.Name = "Wangfengyi3ToolStripMenuItem"
        Me.Wangfengyi3ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi3ToolStripMenuItem.Text = "第二章 佣工"
        '
        'Wangfengyi4ToolStripMenuItem
        '
        Me.Wangfengyi4ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi4ToolStripMenuItem.Name = "Wangfengyi4ToolStripMenuItem"
        Me.Wangfengyi4ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi4ToolStripMenuItem.Text = "第三章 实行"
        '
        'Wangfengyi5ToolStripMenuItem
        '
        Me.Wangfengyi5ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi5ToolStripMenuItem.Name = "Wangfengyi5ToolStripMenuItem"
        Me.Wangfengyi5ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi5ToolStripMenuItem.Text = "第四章 明道"
        '
        'Wangfengyi6ToolStripMenuItem
        '
        Me.Wangfengyi6ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi6ToolStripMenuItem.Name = "Wangfengyi6ToolStripMenuItem"
        Me.Wangfengyi6ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi6ToolStripMenuItem.Text = "第五章 讲病齐家"
        '
        'Wangfengyi7ToolStripMenuItem
        '
        Me.Wangfengyi7ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi7ToolStripMenuItem.Name = "Wangfengyi7ToolStripMenuItem"
        Me.Wangfengyi7ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi7ToolStripMenuItem.Text = "第六章 守墓"
        '
        'Wangfengyi8ToolStripMenuItem
        '
        Me.Wangfengyi8ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi8ToolStripMenuItem.Name = "Wangfengyi8ToolStripMenuItem"
        Me.Wangfengyi8ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi8ToolStripMenuItem.Text = "第七章 度世化人"
        '
        'Wangfengyi9ToolStripMenuItem
        '
        Me.Wangfengyi9ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi9ToolStripMenuItem.Name = "Wangfengyi9ToolStripMenuItem"
        Me.Wangfengyi9ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi9ToolStripMenuItem.Text = "第八章 倡办女学"
        '
        'Wangfengyi10ToolStripMenuItem
        '
        Me.Wangfengyi10ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi10ToolStripMenuItem.Name = "Wangfengyi10ToolStripMenuItem"
        Me.Wangfengyi10ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi10ToolStripMenuItem.Text = "第九章 兴学受挫"
        '
        'Wangfengyi11ToolStripMenuItem
        '
        Me.Wangfengyi11ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi11ToolStripMenuItem.Name = "Wangfengyi11ToolStripMenuItem"
        Me.Wangfengyi11ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi11ToolStripMenuItem.Text = "第十章 讲病兴学"
        '
        'Wangfengyi12ToolStripMenuItem
        '
        Me.Wangfengyi12ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi12ToolStripMenuItem.Name = "Wangfengyi12ToolStripMenuItem"
        Me.Wangfengyi12ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi12ToolStripMenuItem.Text = "第十一章 吉林省兴学"
        '
        'Wangfengyi13ToolStripMenuItem
        '
        Me.Wangfengyi13ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi13ToolStripMenuItem.Name = "Wangfengyi13ToolStripMenuItem"
        Me.Wangfengyi13ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi13ToolStripMenuItem.Text = "第十二章 黑龙江省兴学"
        '
        'Wangfengyi14ToolStripMenuItem
        '
        Me.Wangfengyi14ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi14ToolStripMenuItem.Name = "Wangfengyi14ToolStripMenuItem"
        Me.Wangfengyi14ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi14ToolStripMenuItem.Text = "第十三章 兴学大会"
        '
        'Wangfengyi15ToolStripMenuItem
        '
        Me.Wangfengyi15ToolStripMenuItem.Name = "Wangfengyi15ToolStripMenuItem"
        Me.Wangfengyi15ToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.Wangfengyi15ToolStripMenuItem.Text = "第十四章 游行讲演团"
        '
        'Wangfengyi16ToolStripMenuItem
        '
        Me.Wangfengyi16ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi16ToolStripMenuItem.Name = "Wangfengyi16ToolStripMenuItem"
        Me.Wangfengyi16ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi16ToolStripMenuItem.Text = "第十五章 贮金立业"
        '
        'Wangfengyi17ToolStripMenuItem
        '
        Me.Wangfengyi17ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi17ToolStripMenuItem.Name = "Wangfengyi17ToolStripMenuItem"
        Me.Wangfengyi17ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi17ToolStripMenuItem.Text = "第十六章 家庭教育研究大会"
        '
        'Wangfengyi18ToolStripMenuItem
        '
        Me.Wangfengyi18ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi18ToolStripMenuItem.Name = "Wangfengyi18ToolStripMenuItem"
        Me.Wangfengyi18ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi18ToolStripMenuItem.Text = "第十七章 崇俭结婚"
        '
        'Wangfengyi19ToolStripMenuItem
        '
        Me.Wangfengyi19ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi19ToolStripMenuItem.Name = "Wangfengyi19ToolStripMenuItem"
        Me.Wangfengyi19ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi19ToolStripMenuItem.Text = "第十八章 北平万国道德总会"
        '
        'Wangfengyi20ToolStripMenuItem
        '
        Me.Wangfengyi20ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi20ToolStripMenuItem.Name = "Wangfengyi20ToolStripMenuItem"
        Me.Wangfengyi20ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi20ToolStripMenuItem.Text = "第十九章 教人行道"
        '
        'Wangfengyi21ToolStripMenuItem
        '
        Me.Wangfengyi21ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi21ToolStripMenuItem.Name = "Wangfengyi21ToolStripMenuItem"
        Me.Wangfengyi21ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi21ToolStripMenuItem.Text = "第二十章 东北立会"
        '
        'Wangfengyi22ToolStripMenuItem
        '
        Me.Wangfengyi22ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi22ToolStripMenuItem.Name = "Wangfengyi22ToolStripMenuItem"
        Me.Wangfengyi22ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi22ToolStripMenuItem.Text = "第二十一章 游行讲道"
        '
        'Wangfengyi23ToolStripMenuItem
        '
        Me.Wangfengyi23ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi23ToolStripMenuItem.Name = "Wangfengyi23ToolStripMenuItem"
        Me.Wangfengyi23ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi23ToolStripMenuItem.Text = "第二十二章 高级班"
        '
        'Wangfengyi24ToolStripMenuItem
        '
        Me.Wangfengyi24ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi24ToolStripMenuItem.Name = "Wangfengyi24ToolStripMenuItem"
        Me.Wangfengyi24ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi24ToolStripMenuItem.Text = "第二十三章 圣者仪范"
        '
        'Wangfengyi25ToolStripMenuItem
        '
        Me.Wangfengyi25ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi25ToolStripMenuItem.Name = "Wangfengyi25ToolStripMenuItem"
        Me.Wangfengyi25ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi25ToolStripMenuItem.Text = "王凤仪嘉言录1"
        '
        'Wangfengyi26ToolStripMenuItem
        '
        Me.Wangfengyi26ToolStripMenuItem.AutoSize = False
        Me.Wangfengyi26ToolStripMenuItem.Name = "Wangfengyi26ToolStripMenuItem"
        Me.Wangfengyi26ToolStripMenuItem.Size = New System.Drawing.Size(220, 20)
        Me.Wangfengyi26ToolStripMenuItem.Text = "王凤仪嘉言录2"
        '
        'Menu_Sanshiyinguo
        '
        Me.Menu_Sanshiyinguo.AutoSize = False
        Me.Menu_Sanshiyinguo.Name = "Menu_Sanshiyinguo"
        Me.Menu_Sanshiyinguo.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Sanshiyinguo.Text = "三世因果经(&S)"
        '
        'Menu_Xinming
        '
        Me.Menu_Xinming.AutoSize = False
        Me.Menu_Xinming.Name = "Menu_Xinming"
        Me.Menu_Xinming.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Xinming.Text = "心命歌(&M)"
        '
        'Menu_Dizigui
        '
        Me.Menu_Dizigui.AutoSize = False
        Me.Menu_Dizigui.Name = "Menu_Dizigui"
        Me.Menu_Dizigui.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Dizigui.Text = "弟子规"
        '
        'Menu_TaishangGYP
        '
        Me.Menu_TaishangGYP.AutoSize = False
        Me.Menu_TaishangGYP.Name = "Menu_TaishangGYP"
        Me.Menu_TaishangGYP.Size = New System.Drawing.Size(152, 20)
        Me.Menu_TaishangGYP.Text = "太上感应篇"
        '
        'Menu_Ershisixiao
        '
        Me.Menu_Ershisixiao.AutoSize = False
        Me.Menu_Ershisixiao.Name = "Menu_Ershisixiao"
        Me.Menu_Ershisixiao.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Ershisixiao.Text = "二十四孝图"
        '
        'Menu_Xiaojing
        '
        Me.Menu_Xiaojing.AutoSize = False
        Me.Menu_Xiaojing.Name = "Menu_Xiaojing"
        Me.Menu_Xiaojing.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Xiaojing.Text = "孝经"
        '
        'Menu_Xiaoti
        '
        Me.Menu_Xiaoti.AutoSize = False
        Me.Menu_Xiaoti.Name = "Menu_Xiaoti"
        Me.Menu_Xiaoti.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Xiaoti.Text = "孝悌歌"
        '
        'Menu_xiaoshun
        '
        Me.Menu_xiaoshun.AutoSize = False
        Me.Menu_xiaoshun.Name = "Menu_xiaoshun"
        Me.Menu_xiaoshun.Size = New System.Drawing.Size(152, 20)
        Me.Menu_xiaoshun.Text = "孝顺歌"
        '
        'Menu_Qinen
        '
        Me.Menu_Qinen.AutoSize = False
        Me.Menu_Qinen.Name = "Menu_Qinen"
        Me.Menu_Qinen.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Qinen.Text = "亲恩歌"
        '
        'Menu_XiaodaoLx
        '
        Me.Menu_XiaodaoLx.AutoSize = False
        Me.Menu_XiaodaoLx.Name = "Menu_XiaodaoLx"
        Me.Menu_XiaodaoLx.Size = New System.Drawing.Size(152, 20)
        Me.Menu_XiaodaoLx.Text = "孝道良心歌"
        '
        'Menu_Guixun
        '
        Me.Menu_Guixun.AutoSize = False
        Me.Menu_Guixun.Name = "Menu_Guixun"
        Me.Menu_Guixun.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Guixun.Text = "闺训千字文"
        '
        'Menu_Bar12
        '
        Me.Menu_Bar12.Name = "Menu_Bar12"
        Me.Menu_Bar12.Size = New System.Drawing.Size(148, 6)
        '
        'Menu_Yingmou
        '
        Me.Menu_Yingmou.AutoSize = False
        Me.Menu_Yingmou.Name = "Menu_Yingmou"
        Me.Menu_Yingmou.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Yingmou.Text = "营谋小集"
        '
        'Menu_Zhuzizhj
        '
        Me.Menu_Zhuzizhj.AutoSize = False
        Me.Menu_Zhuzizhj.Name = "Menu_Zhuzizhj"
        Me.Menu_Zhuzizhj.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Zhuzizhj.Text = "朱子治家格言"
        '
        'Menu_Bairenge
        '
        Me.Menu_Bairenge.AutoSize = False
        Me.Menu_Bairenge.Name = "Menu_Bairenge"
        Me.Menu_Bairenge.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Bairenge.Text = "百忍歌"
        '
        'Menu_Kongzixiaoer
        '
        Me.Menu_Kongzixiaoer.AutoSize = False
        Me.Menu_Kongzixiaoer.Name = "Menu_Kongzixiaoer"
        Me.Menu_Kongzixiaoer.Size = New System.Drawing.Size(152, 20)
        Me.Menu_Kongzixiaoer.Text = "孔子与小儿论"
        '
        'Menu_Tool
        '
        Me.Menu_Tool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_ToolOpen, Me.Menu_Liushijiazi, Me.mnu_Riganzhi, Me.bazitodateToolStripMenuItem, Me.Menu_Bar7, Me.mnu_Set, Me.mnu_SetPass, Me.Menu_Bar8, Me.mnu_Client, Me.mnu_Info})
        Me.Menu_Tool.Name = "Menu_Tool"
        Me.Menu_Tool.Size = New System.Drawing.Size(59, 21)
        Me.Menu_Tool.Text = "工具(&T)"
        '
        'Menu_ToolOpen
        '
        Me.Menu_ToolOpen.AutoSize = False
        Me.Menu_ToolOpen.Name = "Menu_ToolOpen"
        Me.Menu_ToolOpen.Size = New System.Drawing.Size(172, 20)
        Me.Menu_ToolOpen.Text = "打开新窗口(&O)"
        '
        'Menu_Liushijiazi
        '
        Me.Menu_Liushijiazi.AutoSize = False
        Me.Menu_Liushijiazi.Name = "Menu_Liushijiazi"
        Me.Menu_Liushijiazi.Size = New System.Drawing.Size(172, 20)
        Me.Menu_Liushijiazi.Text = "六十甲子数(&L)"
        '
        'mnu_Riganzhi
        '
        Me.mnu_Riganzhi.AutoSize = False
        Me.mnu_Riganzhi.Name = "mnu_Riganzhi"
        Me.mnu_Riganzhi.Size = New System.Drawing.Size(172, 20)
        Me.mnu_Riganzhi.Text = "日干支(&G)"
        '
        'bazitodateToolStripMenuItem
        '
        Me.bazitodateToolStripMenuItem.Name = "bazitodateToolStripMenuItem"
        Me.bazitodateToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.bazitodateToolStripMenuItem.Text = "由八字求出生日期(&R)"
        '
        'Menu_Bar7
        '
        Me.Menu_Bar7.Name = "Menu_Bar7"
        Me.Menu_Bar7.Size = New System.Drawing.Size(185, 6)
        '
        'mnu_Set
        '
        Me.mnu_Set.AutoSize = False
        Me.mnu_Set.Name = "mnu_Set"
        Me.mnu_Set.Size = New System.Drawing.Size(172, 20)
        Me.mnu_Set.Text = "排八字设置(&E)"
        '
        'mnu_SetPass
        '
        Me.mnu_SetPass.AutoSize = False
        Me.mnu_SetPass.Name = "mnu_SetPass"
        Me.mnu_SetPass.Size = New System.Drawing.Size(172, 20)
        Me.mnu_SetPass.Text = "设置启动密码(&D)"
        '
        'Menu_Bar8
        '
        Me.Menu_Bar8.Name = "Menu_Bar8"
        Me.Menu_Bar8.Size = New System.Drawing.Size(185, 6)
        '
        'mnu_Client
        '
        Me.mnu_Client.AutoSize = False
        Me.mnu_Client.Name = "mnu_Client"
        Me.mnu_Client.Size = New System.Drawing.Size(172, 20)
        Me.mnu_Client.Text = "客户资料(&C)"
        '
        'mnu_Info
        '
        Me.mnu_Info.AutoSize = False
        Me.mnu_Info.Name = "mnu_Info"
        Me.mnu_Info.Size = New System.Drawing.Size(172, 20)
        Me.mnu_Info.Text = "抬头及结尾信息(&I)"
        '
        'Menu_bangzhu
        '
        Me.Menu_bangzhu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_ruanjianjieshao, Me.Menu_zhuce, Me.Menu_myweb, Me.Menu_Bar5, Me.Menu_softprotect, Me.Menu_Bar9, Me.Menu_about})
        Me.Menu_bangzhu.Name = "Menu_bangzhu"
        Me.Menu_bangzhu.Size = New System.Drawing.Size(61, 21)
        Me.Menu_bangzhu.Text = "帮助(&H)"
        '
        'Menu_ruanjianjieshao
        '
        Me.Menu_ruanjianjieshao.AutoSize = False
        Me.Menu_ruanjianjieshao.Name = "Menu_ruanjianjieshao"
        Me.Menu_ruanjianjieshao.Size = New System.Drawing.Size(196, 20)
        Me.Menu_ruanjianjieshao.Text = "帮助主题(&H)"
        '
        'Menu_zhuce
        '
        Me.Menu_zhuce.AutoSize = False
        Me.Menu_zhuce.Name = "Menu_zhuce"
        Me.Menu_zhuce.Size = New System.Drawing.Size(196, 20)
        Me.Menu_zhuce.Text = "注　　册(&R)"
        '
        'Menu_myweb
        '
        Me.Menu_myweb.AutoSize = False
        Me.Menu_myweb.Name = "Menu_myweb"
        Me.Menu_myweb.Size = New System.Drawing.Size(196, 20)
        Me.Menu_myweb.Text = "进入主页(&I)"
        '
        'Menu_Bar5
        '
        Me.Menu_Bar5.Name = "Menu_Bar5"
        Me.Menu_Bar5.Size = New System.Drawing.Size(197, 6)
        '
        'Menu_softprotect
        '
        Me.Menu_softprotect.AutoSize = False
        Me.Menu_softprotect.Name = "Menu_softprotect"
        Me.Menu_softprotect.Size = New System.Drawing.Size(196, 20)
        Me.Menu_softprotect.Text = "计算机软件保护条例(&C)"
        '
        'Menu_Bar9
        '
        Me.Menu_Bar9.Name = "Menu_Bar9"
        Me.Menu_Bar9.Size = New System.Drawing.Size(197, 6)
        '
        'Menu_about
        '
        Me.Menu_about.AutoSize = False
        Me.Menu_about.Name = "Menu_about"
        Me.Menu_about.Size = New System.Drawing.Size(196, 20)
        Me.Menu_about.Text = "关于排八字(&A)"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_File, Me.Menu_Edit, Me.Menu_bazimingli, Me.Menu_bazirumen, Me.Menu_Zaomingpian, Me.Menu_Tool, Me.Menu_bangzhu})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(984, 25)
        Me.MainMenu1.TabIndex = 70
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.BackColor = System.Drawing.SystemColors.Control
        Me.TreeView1.ContextMenuStrip = Me.ChangeRenameFileContextMenuStrip1
        Me.TreeView1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.TreeView1.Location = New System.Drawing.Point(4, 28)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.Name = "Jiedian_Gongzuo"
        TreeNode1.Text = "亲人"
        TreeNode2.Name = "Jiedian_jingying"
        TreeNode2.Text = "同学"
        TreeNode3.Name = "Jiedian_hunyin"
        TreeNode3.Text = "同事"
        TreeNode4.Name = "Jiedian_shengyu"
        TreeNode4.Text = "朋友"
        TreeNode5.Name = "Jiedian_chuxing"
        TreeNode5.Text = "客户"
        TreeNode6.Name = "Jiedian_qita"
        TreeNode6.Text = "其它"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6})
        Me.TreeView1.Size = New System.Drawing.Size(137, 762)
        Me.TreeView1.TabIndex = 72
        '
        'RtbPrintCtrl1
        '
        Me.RtbPrintCtrl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RtbPrintCtrl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RtbPrintCtrl1.ContextMenuStrip = Me.docContextMenuStrip
        Me.RtbPrintCtrl1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RtbPrintCtrl1.ImeMode = System.Windows.Forms.ImeMode.On
        Me.RtbPrintCtrl1.Location = New System.Drawing.Point(143, 28)
        Me.RtbPrintCtrl1.Name = "RtbPrintCtrl1"
        Me.RtbPrintCtrl1.Size = New System.Drawing.Size(684, 651)
        Me.RtbPrintCtrl1.TabIndex = 74
        Me.RtbPrintCtrl1.Text = ""
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoSize = True
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.chkNongliRunyue)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.GroupBoxChshd)
        Me.Panel1.Controls.Add(Me.Combo1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmdExit)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cmdPrint)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cmdOk)
        Me.Panel1.Controls.Add(Me.Combo2)
        Me.Panel1.Controls.Add(Me.lblName)
        Me.Panel1.Controls.Add(Me.txtName)
        Me.Panel1.Controls.Add(Me.Combo3)
        Me.Panel1.Controls.Add(Me.Combo4)
        Me.Panel1.Controls.Add(Me.Combo5)
        Me.Panel1.Location = New System.Drawing.Point(829, 29)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(153, 546)
        Me.Panel1.TabIndex = 73
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.rdbNv)
        Me.Panel3.Controls.Add(Me.rdbNan)
        Me.Panel3.Location = New System.Drawing.Point(12, 177)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(127, 27)
        Me.Panel3.TabIndex = 64
        '
        'rdbNv
        '
        Me.rdbNv.AutoSize = True
        Me.rdbNv.Location = New System.Drawing.Point(72, 4)
        Me.rdbNv.Name = "rdbNv"
        Me.rdbNv.Size = New System.Drawing.Size(35, 16)
        Me.rdbNv.TabIndex = 1
        Me.rdbNv.Text = "女"
        Me.rdbNv.UseVisualStyleBackColor = True
        '
        'rdbNan
        '
        Me.rdbNan.AutoSize = True
        Me.rdbNan.Checked = True
        Me.rdbNan.Location = New System.Drawing.Point(6, 4)
        Me.rdbNan.Name = "rdbNan"
        Me.rdbNan.Size = New System.Drawing.Size(35, 16)
        Me.rdbNan.TabIndex = 0
        Me.rdbNan.TabStop = True
        Me.rdbNan.Text = "男"
        Me.rdbNan.UseVisualStyleBackColor = True
        '
        'chkNongliRunyue
        '
        Me.chkNongliRunyue.AutoSize = True
        Me.chkNongliRunyue.Location = New System.Drawing.Point(16, 211)
        Me.chkNongliRunyue.Name = "chkNongliRunyue"
        Me.chkNongliRunyue.Size = New System.Drawing.Size(72, 16)
        Me.chkNongliRunyue.TabIndex = 63
        Me.chkNongliRunyue.Text = "农历闰月"
        Me.chkNongliRunyue.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rdbYangli)
        Me.Panel2.Controls.Add(Me.rdbYinli)
        Me.Panel2.Location = New System.Drawing.Point(12, 145)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(127, 27)
        Me.Panel2.TabIndex = 62
        '
        'rdbYangli
        '
        Me.rdbYangli.AutoSize = True
        Me.rdbYangli.Checked = True
        Me.rdbYangli.Location = New System.Drawing.Point(6, 4)
        Me.rdbYangli.Name = "rdbYangli"
        Me.rdbYangli.Size = New System.Drawing.Size(47, 16)
        Me.rdbYangli.TabIndex = 28
        Me.rdbYangli.TabStop = True
        Me.rdbYangli.Text = "阳历"
        Me.rdbYangli.UseVisualStyleBackColor = True
        '
        'rdbYinli
        '
        Me.rdbYinli.AutoSize = True
        Me.rdbYinli.Location = New System.Drawing.Point(72, 4)
        Me.rdbYinli.Name = "rdbYinli"
        Me.rdbYinli.Size = New System.Drawing.Size(47, 16)
        Me.rdbYinli.TabIndex = 29
        Me.rdbYinli.Text = "阴历"
        Me.rdbYinli.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Button1.Location = New System.Drawing.Point(14, 354)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(128, 28)
        Me.Button1.TabIndex = 58
        Me.Button1.Text = "八字五行十神图解"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'GroupBoxChshd
        '
        Me.GroupBoxChshd.Controls.Add(Me.ComboBoxCou)
        Me.GroupBoxChshd.Controls.Add(Me.ComboBoxPro)
        Me.GroupBoxChshd.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.GroupBoxChshd.Location = New System.Drawing.Point(1, 266)
        Me.GroupBoxChshd.Name = "GroupBoxChshd"
        Me.GroupBoxChshd.Size = New System.Drawing.Size(148, 83)
        Me.GroupBoxChshd.TabIndex = 57
        Me.GroupBoxChshd.TabStop = False
        Me.GroupBoxChshd.Text = "出生地"
        '
        'ComboBoxCou
        '
        Me.ComboBoxCou.FormattingEnabled = True
        Me.ComboBoxCou.Location = New System.Drawing.Point(5, 53)
        Me.ComboBoxCou.Name = "ComboBoxCou"
        Me.ComboBoxCou.Size = New System.Drawing.Size(140, 25)
        Me.ComboBoxCou.TabIndex = 1
        Me.ComboBoxCou.Text = "未知知地东乌地东乌珠穆沁旗"
        '
        'ComboBoxPro
        '
        Me.ComboBoxPro.FormattingEnabled = True
        Me.ComboBoxPro.Location = New System.Drawing.Point(5, 20)
        Me.ComboBoxPro.Name = "ComboBoxPro"
        Me.ComboBoxPro.Size = New System.Drawing.Size(140, 25)
        Me.ComboBoxPro.TabIndex = 0
        Me.ComboBoxPro.Text = "未知地"
        '
        'Combo1
        '
        Me.Combo1.BackColor = System.Drawing.SystemColors.Window
        Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.Location = New System.Drawing.Point(56, 4)
        Me.Combo1.MaxDropDownItems = 31
        Me.Combo1.Name = "Combo1"
        Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo1.Size = New System.Drawing.Size(81, 25)
        Me.Combo1.TabIndex = 33
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(13, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(20, 17)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "年"
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(14, 468)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(128, 28)
        Me.cmdExit.TabIndex = 51
        Me.cmdExit.Text = "退  出"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(13, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(20, 17)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "月"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(13, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(20, 17)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "日"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(13, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(20, 17)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "时"
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(14, 429)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(128, 28)
        Me.cmdPrint.TabIndex = 48
        Me.cmdPrint.Text = "打  印"
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(13, 111)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(20, 17)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "分"
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(14, 392)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(128, 28)
        Me.cmdOk.TabIndex = 47
        Me.cmdOk.Text = "执  行"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'Combo2
        '
        Me.Combo2.BackColor = System.Drawing.SystemColors.Window
        Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo2.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo2.Location = New System.Drawing.Point(56, 30)
        Me.Combo2.MaxDropDownItems = 12
        Me.Combo2.Name = "Combo2"
        Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo2.Size = New System.Drawing.Size(81, 25)
        Me.Combo2.TabIndex = 34
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.BackColor = System.Drawing.SystemColors.Control
        Me.lblName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblName.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblName.Location = New System.Drawing.Point(11, 235)
        Me.lblName.Name = "lblName"
        Me.lblName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblName.Size = New System.Drawing.Size(32, 17)
        Me.lblName.TabIndex = 42
        Me.lblName.Text = "姓名"
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName.ImeMode = System.Windows.Forms.ImeMode.On
        Me.txtName.Location = New System.Drawing.Point(51, 233)
        Me.txtName.MaxLength = 0
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.Size = New System.Drawing.Size(92, 23)
        Me.txtName.TabIndex = 46
        '
        'Combo3
        '
        Me.Combo3.BackColor = System.Drawing.SystemColors.Window
        Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo3.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo3.Location = New System.Drawing.Point(56, 56)
        Me.Combo3.MaxDropDownItems = 31
        Me.Combo3.Name = "Combo3"
        Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo3.Size = New System.Drawing.Size(81, 25)
        Me.Combo3.TabIndex = 35
        '
        'Combo4
        '
        Me.Combo4.BackColor = System.Drawing.SystemColors.Window
        Me.Combo4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo4.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Combo4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo4.Location = New System.Drawing.Point(56, 82)
        Me.Combo4.MaxDropDownItems = 24
        Me.Combo4.Name = "Combo4"
        Me.Combo4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo4.Size = New System.Drawing.Size(81, 25)
        Me.Combo4.TabIndex = 36
        '
        'Combo5
        '
        Me.Combo5.BackColor = System.Drawing.SystemColors.Window
        Me.Combo5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo5.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Combo5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo5.Location = New System.Drawing.Point(56, 108)
        Me.Combo5.MaxDropDownItems = 31
        Me.Combo5.Name = "Combo5"
        Me.Combo5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo5.Size = New System.Drawing.Size(81, 25)
        Me.Combo5.TabIndex = 37
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 682)
        Me.Controls.Add(Me.RtbPrintCtrl1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.docContextMenuStrip.ResumeLayout(False)
        Me.ChangeRenameFileContextMenuStrip1.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBoxChshd.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
