<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRgzh
#Region "Windows 窗体设计器生成的代码 "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'该调用是 Windows 窗体设计器所必需的。
		InitializeComponent()
	End Sub
	'Form 重写 Dispose，以清理组件列表。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose ( _
	ByVal Disposing As Boolean)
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
  Public WithEvents TxtYue As System.Windows.Forms.TextBox
  Public WithEvents TxtNian As System.Windows.Forms.TextBox
  Public WithEvents cmdHelp As System.Windows.Forms.Button
  Public WithEvents cmdOk As System.Windows.Forms.Button
  Public WithEvents cmdExit As System.Windows.Forms.Button
  Public WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
  Public WithEvents Label6 As System.Windows.Forms.Label
  Public WithEvents Label5 As System.Windows.Forms.Label
  Public WithEvents Label4 As System.Windows.Forms.Label
  Public WithEvents Label3 As System.Windows.Forms.Label
  Public WithEvents Label2 As System.Windows.Forms.Label
  Public WithEvents Label1 As System.Windows.Forms.Label
  '注意: 以下过程是 Windows 窗体设计器所必需的
  '可以使用 Windows 窗体设计器修改它。  不要使用代码编辑器修改它。
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
      Me.components = New System.ComponentModel.Container()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRgzh))
      Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
      Me.Label6 = New System.Windows.Forms.Label()
      Me.Label5 = New System.Windows.Forms.Label()
      Me.Label4 = New System.Windows.Forms.Label()
      Me.Label3 = New System.Windows.Forms.Label()
      Me.TxtYue = New System.Windows.Forms.TextBox()
      Me.TxtNian = New System.Windows.Forms.TextBox()
      Me.cmdHelp = New System.Windows.Forms.Button()
      Me.cmdOk = New System.Windows.Forms.Button()
      Me.cmdExit = New System.Windows.Forms.Button()
      Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
      Me.Label2 = New System.Windows.Forms.Label()
      Me.Label1 = New System.Windows.Forms.Label()
      Me.SuspendLayout()
      '
      'Label6
      '
      Me.Label6.AutoSize = True
      Me.Label6.BackColor = System.Drawing.SystemColors.Control
      Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
      Me.Label6.Font = New System.Drawing.Font("微软雅黑", 10.5!)
      Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label6.Location = New System.Drawing.Point(143, 228)
      Me.Label6.Name = "Label6"
      Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Label6.Size = New System.Drawing.Size(19, 20)
      Me.Label6.TabIndex = 11
      Me.Label6.Text = ">"
      Me.ToolTip1.SetToolTip(Me.Label6, "增加月份")
      '
      'Label5
      '
      Me.Label5.AutoSize = True
      Me.Label5.BackColor = System.Drawing.SystemColors.Control
      Me.Label5.Cursor = System.Windows.Forms.Cursors.Hand
      Me.Label5.Font = New System.Drawing.Font("微软雅黑", 10.5!)
      Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label5.Location = New System.Drawing.Point(129, 228)
      Me.Label5.Name = "Label5"
      Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Label5.Size = New System.Drawing.Size(19, 20)
      Me.Label5.TabIndex = 10
      Me.Label5.Text = "<"
      Me.ToolTip1.SetToolTip(Me.Label5, "减少月份")
      '
      'Label4
      '
      Me.Label4.AutoSize = True
      Me.Label4.BackColor = System.Drawing.SystemColors.Control
      Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
      Me.Label4.Font = New System.Drawing.Font("微软雅黑", 10.5!)
      Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label4.Location = New System.Drawing.Point(143, 206)
      Me.Label4.Name = "Label4"
      Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Label4.Size = New System.Drawing.Size(19, 20)
      Me.Label4.TabIndex = 9
      Me.Label4.Text = ">"
      Me.ToolTip1.SetToolTip(Me.Label4, "增加年份")
      '
      'Label3
      '
      Me.Label3.AutoSize = True
      Me.Label3.BackColor = System.Drawing.SystemColors.Control
      Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
      Me.Label3.Font = New System.Drawing.Font("微软雅黑", 10.5!)
      Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label3.Location = New System.Drawing.Point(129, 206)
      Me.Label3.Name = "Label3"
      Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Label3.Size = New System.Drawing.Size(19, 20)
      Me.Label3.TabIndex = 8
      Me.Label3.Text = "<"
      Me.ToolTip1.SetToolTip(Me.Label3, "减少年份")
      '
      'TxtYue
      '
      Me.TxtYue.AcceptsReturn = True
      Me.TxtYue.BackColor = System.Drawing.SystemColors.Window
      Me.TxtYue.Cursor = System.Windows.Forms.Cursors.IBeam
      Me.TxtYue.Font = New System.Drawing.Font("微软雅黑", 9.0!)
      Me.TxtYue.ForeColor = System.Drawing.SystemColors.WindowText
      Me.TxtYue.Location = New System.Drawing.Point(72, 229)
      Me.TxtYue.MaxLength = 0
      Me.TxtYue.Name = "TxtYue"
      Me.TxtYue.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.TxtYue.Size = New System.Drawing.Size(50, 23)
      Me.TxtYue.TabIndex = 1
      '
      'TxtNian
      '
      Me.TxtNian.AcceptsReturn = True
      Me.TxtNian.BackColor = System.Drawing.SystemColors.Window
      Me.TxtNian.Cursor = System.Windows.Forms.Cursors.IBeam
      Me.TxtNian.Font = New System.Drawing.Font("微软雅黑", 9.0!)
      Me.TxtNian.ForeColor = System.Drawing.SystemColors.WindowText
      Me.TxtNian.Location = New System.Drawing.Point(72, 203)
      Me.TxtNian.MaxLength = 0
      Me.TxtNian.Name = "TxtNian"
      Me.TxtNian.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.TxtNian.Size = New System.Drawing.Size(50, 23)
      Me.TxtNian.TabIndex = 0
      '
      'cmdHelp
      '
      Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
      Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
      Me.cmdHelp.Font = New System.Drawing.Font("微软雅黑", 9.0!)
      Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
      Me.cmdHelp.Location = New System.Drawing.Point(290, 203)
      Me.cmdHelp.Name = "cmdHelp"
      Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.cmdHelp.Size = New System.Drawing.Size(67, 26)
      Me.cmdHelp.TabIndex = 2
      Me.cmdHelp.Text = "帮助"
      Me.cmdHelp.UseVisualStyleBackColor = False
      '
      'cmdOk
      '
      Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
      Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
      Me.cmdOk.Font = New System.Drawing.Font("微软雅黑", 9.0!)
      Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
      Me.cmdOk.Location = New System.Drawing.Point(216, 203)
      Me.cmdOk.Name = "cmdOk"
      Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.cmdOk.Size = New System.Drawing.Size(67, 26)
      Me.cmdOk.TabIndex = 3
      Me.cmdOk.Text = "确定"
      Me.cmdOk.UseVisualStyleBackColor = False
      '
      'cmdExit
      '
      Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
      Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
      Me.cmdExit.Font = New System.Drawing.Font("微软雅黑", 9.0!)
      Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
      Me.cmdExit.Location = New System.Drawing.Point(252, 231)
      Me.cmdExit.Name = "cmdExit"
      Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.cmdExit.Size = New System.Drawing.Size(67, 26)
      Me.cmdExit.TabIndex = 4
      Me.cmdExit.Text = "退出"
      Me.cmdExit.UseVisualStyleBackColor = False
      '
      'RichTextBox1
      '
      Me.RichTextBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
      Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.RichTextBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
      Me.RichTextBox1.ImeMode = System.Windows.Forms.ImeMode.[On]
      Me.RichTextBox1.Location = New System.Drawing.Point(2, 2)
      Me.RichTextBox1.Name = "RichTextBox1"
      Me.RichTextBox1.ReadOnly = True
      Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
      Me.RichTextBox1.Size = New System.Drawing.Size(403, 195)
      Me.RichTextBox1.TabIndex = 5
      Me.RichTextBox1.TabStop = False
      Me.RichTextBox1.Text = ""
      '
      'Label2
      '
      Me.Label2.AutoSize = True
      Me.Label2.BackColor = System.Drawing.SystemColors.Control
      Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
      Me.Label2.Font = New System.Drawing.Font("微软雅黑", 9.0!)
      Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label2.Location = New System.Drawing.Point(38, 231)
      Me.Label2.Name = "Label2"
      Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Label2.Size = New System.Drawing.Size(32, 17)
      Me.Label2.TabIndex = 7
      Me.Label2.Text = "月："
      '
      'Label1
      '
      Me.Label1.AutoSize = True
      Me.Label1.BackColor = System.Drawing.SystemColors.Control
      Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
      Me.Label1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
      Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label1.Location = New System.Drawing.Point(38, 205)
      Me.Label1.Name = "Label1"
      Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Label1.Size = New System.Drawing.Size(32, 17)
      Me.Label1.TabIndex = 6
      Me.Label1.Text = "年："
      '
      'frmRgzh
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackColor = System.Drawing.SystemColors.Control
      Me.ClientSize = New System.Drawing.Size(407, 259)
      Me.Controls.Add(Me.TxtYue)
      Me.Controls.Add(Me.TxtNian)
      Me.Controls.Add(Me.cmdHelp)
      Me.Controls.Add(Me.cmdOk)
      Me.Controls.Add(Me.cmdExit)
      Me.Controls.Add(Me.RichTextBox1)
      Me.Controls.Add(Me.Label6)
      Me.Controls.Add(Me.Label5)
      Me.Controls.Add(Me.Label4)
      Me.Controls.Add(Me.Label3)
      Me.Controls.Add(Me.Label2)
      Me.Controls.Add(Me.Label1)
      Me.Cursor = System.Windows.Forms.Cursors.Default
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.Location = New System.Drawing.Point(4, 23)
      Me.MaximizeBox = False
      Me.Name = "frmRgzh"
      Me.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
      Me.Text = "计算公元1-5000年日干支"
      Me.ResumeLayout(False)
      Me.PerformLayout()

  End Sub
#End Region 
End Class
