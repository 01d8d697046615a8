<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLiushijiazishu
#Region "Windows 窗体设计器生成的代码 "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'该调用是 Windows 窗体设计器所必需的。
		InitializeComponent()
	End Sub
	'窗体重写 dispose，以清理组件列表。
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
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents txtJieguo As System.Windows.Forms.TextBox
	Public WithEvents txtInput As System.Windows.Forms.TextBox
	Public WithEvents cmbSelect As System.Windows.Forms.ComboBox
	Public WithEvents lblJieguo As System.Windows.Forms.Label
	Public WithEvents lblInput As System.Windows.Forms.Label
	'注意: 以下过程是 Windows 窗体设计器所必需的
	'可以使用 Windows 窗体设计器修改它。
	'不要使用代码编辑器修改它。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLiushijiazishu))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtJieguo = New System.Windows.Forms.TextBox()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmbSelect = New System.Windows.Forms.ComboBox()
        Me.lblJieguo = New System.Windows.Forms.Label()
        Me.lblInput = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtJieguo
        '
        Me.txtJieguo.AcceptsReturn = True
        Me.txtJieguo.BackColor = System.Drawing.SystemColors.Window
        Me.txtJieguo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtJieguo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtJieguo.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.txtJieguo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtJieguo.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtJieguo.Location = New System.Drawing.Point(146, 90)
        Me.txtJieguo.MaxLength = 0
        Me.txtJieguo.Name = "txtJieguo"
        Me.txtJieguo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtJieguo.Size = New System.Drawing.Size(77, 23)
        Me.txtJieguo.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtJieguo, "显示结果")
        '
        'txtInput
        '
        Me.txtInput.AcceptsReturn = True
        Me.txtInput.BackColor = System.Drawing.SystemColors.Window
        Me.txtInput.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInput.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInput.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.txtInput.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInput.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtInput.Location = New System.Drawing.Point(146, 56)
        Me.txtInput.MaxLength = 0
        Me.txtInput.Name = "txtInput"
        Me.txtInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInput.Size = New System.Drawing.Size(77, 23)
        Me.txtInput.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtInput, "在此输入干支或干支数，然后按回车或点击")
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(156, 142)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(87, 26)
        Me.cmdExit.TabIndex = 6
        Me.cmdExit.Text = "退出"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(56, 142)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(87, 26)
        Me.cmdOk.TabIndex = 5
        Me.cmdOk.Text = "确定"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'cmbSelect
        '
        Me.cmbSelect.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSelect.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.cmbSelect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSelect.Items.AddRange(New Object() {"由干支查数", "由数查干支"})
        Me.cmbSelect.Location = New System.Drawing.Point(100, 12)
        Me.cmbSelect.Name = "cmbSelect"
        Me.cmbSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSelect.Size = New System.Drawing.Size(99, 25)
        Me.cmbSelect.TabIndex = 0
        Me.cmbSelect.Text = "由干支查数"
        '
        'lblJieguo
        '
        Me.lblJieguo.AutoSize = True
        Me.lblJieguo.BackColor = System.Drawing.SystemColors.Control
        Me.lblJieguo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblJieguo.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.lblJieguo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJieguo.Location = New System.Drawing.Point(76, 96)
        Me.lblJieguo.Name = "lblJieguo"
        Me.lblJieguo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblJieguo.Size = New System.Drawing.Size(44, 17)
        Me.lblJieguo.TabIndex = 3
        Me.lblJieguo.Text = "结果："
        '
        'lblInput
        '
        Me.lblInput.AutoSize = True
        Me.lblInput.BackColor = System.Drawing.SystemColors.Control
        Me.lblInput.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInput.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.lblInput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInput.Location = New System.Drawing.Point(76, 60)
        Me.lblInput.Name = "lblInput"
        Me.lblInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInput.Size = New System.Drawing.Size(56, 17)
        Me.lblInput.TabIndex = 1
        Me.lblInput.Text = "请输入："
        '
        'frmLiushijiazishu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(296, 194)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.txtJieguo)
        Me.Controls.Add(Me.txtInput)
        Me.Controls.Add(Me.cmbSelect)
        Me.Controls.Add(Me.lblJieguo)
        Me.Controls.Add(Me.lblInput)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.Name = "frmLiushijiazishu"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "六十甲子数互查"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
