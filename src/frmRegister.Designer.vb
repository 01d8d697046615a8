<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegister
#Region "Windows 窗体设计器生成的代码 "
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
	Public WithEvents txtPcNum As System.Windows.Forms.TextBox
	Public WithEvents txtOk As System.Windows.Forms.TextBox
	Public WithEvents txtName As System.Windows.Forms.TextBox
	Public WithEvents txtRegNum As System.Windows.Forms.TextBox
	Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegister))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.txtPcNum = New System.Windows.Forms.TextBox()
        Me.txtOk = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtRegNum = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(180, 184)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(79, 25)
        Me.cmdExit.TabIndex = 3
        Me.cmdExit.Text = "退出"
        Me.ToolTip1.SetToolTip(Me.cmdExit, "退出此窗口")
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(73, 184)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(79, 25)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "确定"
        Me.ToolTip1.SetToolTip(Me.cmdOK, "执行注册")
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'txtPcNum
        '
        Me.txtPcNum.AcceptsReturn = True
        Me.txtPcNum.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPcNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPcNum.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcNum.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.txtPcNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcNum.Location = New System.Drawing.Point(106, 8)
        Me.txtPcNum.MaxLength = 0
        Me.txtPcNum.Name = "txtPcNum"
        Me.txtPcNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcNum.Size = New System.Drawing.Size(191, 23)
        Me.txtPcNum.TabIndex = 9
        '
        'txtOk
        '
        Me.txtOk.AcceptsReturn = True
        Me.txtOk.BackColor = System.Drawing.SystemColors.Window
        Me.txtOk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOk.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOk.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.txtOk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOk.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtOk.Location = New System.Drawing.Point(28, 117)
        Me.txtOk.MaxLength = 0
        Me.txtOk.Multiline = True
        Me.txtOk.Name = "txtOk"
        Me.txtOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOk.Size = New System.Drawing.Size(269, 47)
        Me.txtOk.TabIndex = 8
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtName.Location = New System.Drawing.Point(106, 80)
        Me.txtName.MaxLength = 0
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.Size = New System.Drawing.Size(191, 23)
        Me.txtName.TabIndex = 1
        '
        'txtRegNum
        '
        Me.txtRegNum.AcceptsReturn = True
        Me.txtRegNum.BackColor = System.Drawing.Color.White
        Me.txtRegNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRegNum.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRegNum.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.txtRegNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRegNum.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtRegNum.Location = New System.Drawing.Point(106, 44)
        Me.txtRegNum.MaxLength = 0
        Me.txtRegNum.Name = "txtRegNum"
        Me.txtRegNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRegNum.Size = New System.Drawing.Size(191, 23)
        Me.txtRegNum.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(28, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(80, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "注册人姓名："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(28, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(80, 17)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "输入注册码："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(28, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(80, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "您的机器码："
        '
        'frmRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(318, 233)
        Me.Controls.Add(Me.txtPcNum)
        Me.Controls.Add(Me.txtOk)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.txtRegNum)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(182, 185)
        Me.MaximizeBox = False
        Me.Name = "frmRegister"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "注册程序"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
