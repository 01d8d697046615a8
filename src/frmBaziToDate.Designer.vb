<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBaziToDate
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'该调用是 Windows 窗体设计器所必需的。
		InitializeComponent()
	End Sub
	'窗体重写 Dispose，以清理组件列表。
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
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	'注意: 以下过程是 Windows 窗体设计器所必需的
	'可以使用 Windows 窗体设计器修改它。
	'不要使用代码编辑器修改它。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBaziToDate))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbYearGan = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbYearZhi = New System.Windows.Forms.ComboBox()
        Me.CmbMonthGan = New System.Windows.Forms.ComboBox()
        Me.CmbMonthZhi = New System.Windows.Forms.ComboBox()
        Me.CmbDayGan = New System.Windows.Forms.ComboBox()
        Me.CmbDayZhi = New System.Windows.Forms.ComboBox()
        Me.CmbHourZhi = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.rdbMan = New System.Windows.Forms.RadioButton()
        Me.rdbWoman = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ButPaibazi = New System.Windows.Forms.Button()
        Me.rdbDate3 = New System.Windows.Forms.RadioButton()
        Me.rdbDate2 = New System.Windows.Forms.RadioButton()
        Me.rdbDate1 = New System.Windows.Forms.RadioButton()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!)
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(245, 14)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(85, 29)
        Me.cmdOk.TabIndex = 2
        Me.cmdOk.Text = "找时间"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(365, 59)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "在下面选择八字的年、月、日三柱及时辰、性别，点击""找时间""按钮，程序会在1882-2060年范围内找出符合的" &
    "时间。选择要排出八字的时间，点击""排八字""按钮。"
        '
        'CmbYearGan
        '
        Me.CmbYearGan.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmbYearGan.FormattingEnabled = True
        Me.CmbYearGan.Location = New System.Drawing.Point(55, 5)
        Me.CmbYearGan.Name = "CmbYearGan"
        Me.CmbYearGan.Size = New System.Drawing.Size(57, 25)
        Me.CmbYearGan.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!)
        Me.Label2.Location = New System.Drawing.Point(9, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 20)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "年柱"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!)
        Me.Label3.Location = New System.Drawing.Point(9, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "月柱"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!)
        Me.Label4.Location = New System.Drawing.Point(9, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "日柱"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!)
        Me.Label5.Location = New System.Drawing.Point(9, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 20)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "时辰"
        '
        'CmbYearZhi
        '
        Me.CmbYearZhi.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmbYearZhi.FormattingEnabled = True
        Me.CmbYearZhi.Location = New System.Drawing.Point(116, 5)
        Me.CmbYearZhi.Name = "CmbYearZhi"
        Me.CmbYearZhi.Size = New System.Drawing.Size(57, 25)
        Me.CmbYearZhi.TabIndex = 9
        '
        'CmbMonthGan
        '
        Me.CmbMonthGan.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmbMonthGan.FormattingEnabled = True
        Me.CmbMonthGan.Location = New System.Drawing.Point(55, 33)
        Me.CmbMonthGan.Name = "CmbMonthGan"
        Me.CmbMonthGan.Size = New System.Drawing.Size(57, 25)
        Me.CmbMonthGan.TabIndex = 10
        '
        'CmbMonthZhi
        '
        Me.CmbMonthZhi.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmbMonthZhi.FormattingEnabled = True
        Me.CmbMonthZhi.Location = New System.Drawing.Point(116, 33)
        Me.CmbMonthZhi.Name = "CmbMonthZhi"
        Me.CmbMonthZhi.Size = New System.Drawing.Size(57, 25)
        Me.CmbMonthZhi.TabIndex = 11
        '
        'CmbDayGan
        '
        Me.CmbDayGan.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmbDayGan.FormattingEnabled = True
        Me.CmbDayGan.Location = New System.Drawing.Point(55, 61)
        Me.CmbDayGan.Name = "CmbDayGan"
        Me.CmbDayGan.Size = New System.Drawing.Size(57, 25)
        Me.CmbDayGan.TabIndex = 12
        '
        'CmbDayZhi
        '
        Me.CmbDayZhi.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmbDayZhi.FormattingEnabled = True
        Me.CmbDayZhi.Location = New System.Drawing.Point(116, 61)
        Me.CmbDayZhi.Name = "CmbDayZhi"
        Me.CmbDayZhi.Size = New System.Drawing.Size(57, 25)
        Me.CmbDayZhi.TabIndex = 13
        '
        'CmbHourZhi
        '
        Me.CmbHourZhi.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmbHourZhi.FormattingEnabled = True
        Me.CmbHourZhi.Location = New System.Drawing.Point(116, 89)
        Me.CmbHourZhi.Name = "CmbHourZhi"
        Me.CmbHourZhi.Size = New System.Drawing.Size(57, 25)
        Me.CmbHourZhi.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!)
        Me.Label6.Location = New System.Drawing.Point(6, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 20)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "性别"
        '
        'rdbMan
        '
        Me.rdbMan.AutoSize = True
        Me.rdbMan.Checked = True
        Me.rdbMan.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!)
        Me.rdbMan.Location = New System.Drawing.Point(51, 4)
        Me.rdbMan.Name = "rdbMan"
        Me.rdbMan.Size = New System.Drawing.Size(41, 24)
        Me.rdbMan.TabIndex = 16
        Me.rdbMan.TabStop = True
        Me.rdbMan.Text = "男"
        Me.rdbMan.UseVisualStyleBackColor = True
        '
        'rdbWoman
        '
        Me.rdbWoman.AutoSize = True
        Me.rdbWoman.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!)
        Me.rdbWoman.Location = New System.Drawing.Point(100, 4)
        Me.rdbWoman.Name = "rdbWoman"
        Me.rdbWoman.Size = New System.Drawing.Size(41, 24)
        Me.rdbWoman.TabIndex = 17
        Me.rdbWoman.Text = "女"
        Me.rdbWoman.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.CmbYearGan)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.CmbHourZhi)
        Me.Panel1.Controls.Add(Me.cmdOk)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.CmbDayZhi)
        Me.Panel1.Controls.Add(Me.CmbYearZhi)
        Me.Panel1.Controls.Add(Me.CmbDayGan)
        Me.Panel1.Controls.Add(Me.CmbMonthGan)
        Me.Panel1.Controls.Add(Me.CmbMonthZhi)
        Me.Panel1.Location = New System.Drawing.Point(15, 78)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(354, 119)
        Me.Panel1.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(189, 91)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 17)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "此八字没有找出符合的日期"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.ButPaibazi)
        Me.Panel2.Controls.Add(Me.rdbDate3)
        Me.Panel2.Controls.Add(Me.rdbDate2)
        Me.Panel2.Controls.Add(Me.rdbDate1)
        Me.Panel2.Location = New System.Drawing.Point(15, 205)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(354, 95)
        Me.Panel2.TabIndex = 19
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.rdbMan)
        Me.Panel3.Controls.Add(Me.rdbWoman)
        Me.Panel3.Location = New System.Drawing.Point(195, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(149, 36)
        Me.Panel3.TabIndex = 19
        '
        'ButPaibazi
        '
        Me.ButPaibazi.BackColor = System.Drawing.SystemColors.Control
        Me.ButPaibazi.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButPaibazi.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!)
        Me.ButPaibazi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButPaibazi.Location = New System.Drawing.Point(245, 57)
        Me.ButPaibazi.Name = "ButPaibazi"
        Me.ButPaibazi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButPaibazi.Size = New System.Drawing.Size(85, 29)
        Me.ButPaibazi.TabIndex = 18
        Me.ButPaibazi.Text = "排八字"
        Me.ButPaibazi.UseVisualStyleBackColor = False
        '
        'rdbDate3
        '
        Me.rdbDate3.AutoSize = True
        Me.rdbDate3.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!)
        Me.rdbDate3.Location = New System.Drawing.Point(13, 61)
        Me.rdbDate3.Name = "rdbDate3"
        Me.rdbDate3.Size = New System.Drawing.Size(161, 24)
        Me.rdbDate3.TabIndex = 3
        Me.rdbDate3.Text = "1978年12月20日辰时"
        Me.rdbDate3.UseVisualStyleBackColor = True
        '
        'rdbDate2
        '
        Me.rdbDate2.AutoSize = True
        Me.rdbDate2.Checked = True
        Me.rdbDate2.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!)
        Me.rdbDate2.Location = New System.Drawing.Point(13, 32)
        Me.rdbDate2.Name = "rdbDate2"
        Me.rdbDate2.Size = New System.Drawing.Size(161, 24)
        Me.rdbDate2.TabIndex = 2
        Me.rdbDate2.TabStop = True
        Me.rdbDate2.Text = "1978年12月20日辰时"
        Me.rdbDate2.UseVisualStyleBackColor = True
        '
        'rdbDate1
        '
        Me.rdbDate1.AutoSize = True
        Me.rdbDate1.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!)
        Me.rdbDate1.Location = New System.Drawing.Point(13, 5)
        Me.rdbDate1.Name = "rdbDate1"
        Me.rdbDate1.Size = New System.Drawing.Size(161, 24)
        Me.rdbDate1.TabIndex = 1
        Me.rdbDate1.Text = "1978年12月20日辰时"
        Me.rdbDate1.UseVisualStyleBackColor = True
        '
        'frmBaziToDate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(383, 307)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.Name = "frmBaziToDate"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "由八字查出生日期"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents CmbYearGan As System.Windows.Forms.ComboBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents CmbYearZhi As System.Windows.Forms.ComboBox
	Friend WithEvents CmbMonthGan As System.Windows.Forms.ComboBox
	Friend WithEvents CmbMonthZhi As System.Windows.Forms.ComboBox
	Friend WithEvents CmbDayGan As System.Windows.Forms.ComboBox
    Friend WithEvents CmbDayZhi As System.Windows.Forms.ComboBox
    Friend WithEvents CmbHourZhi As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents rdbMan As System.Windows.Forms.RadioButton
    Friend WithEvents rdbWoman As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents ButPaibazi As System.Windows.Forms.Button
    Friend WithEvents rdbDate3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbDate2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbDate1 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As Panel
#End Region
End Class
