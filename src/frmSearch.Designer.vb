<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSearch
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents txtReplaceText As System.Windows.Forms.TextBox
	Public WithEvents txtSearchText As System.Windows.Forms.TextBox
	Public WithEvents cmdReplace As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdSearch As System.Windows.Forms.Button
	Public WithEvents lblReplaceText As System.Windows.Forms.Label
	Public WithEvents lblSearchText As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.txtReplaceText = New System.Windows.Forms.TextBox
		Me.txtSearchText = New System.Windows.Forms.TextBox
		Me.cmdReplace = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdSearch = New System.Windows.Forms.Button
		Me.lblReplaceText = New System.Windows.Forms.Label
		Me.lblSearchText = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.txtReplaceText.AcceptsReturn = True
		Me.txtReplaceText.BackColor = System.Drawing.SystemColors.Window
		Me.txtReplaceText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtReplaceText.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtReplaceText.Font = New System.Drawing.Font("微软雅黑", 9.0!)
		Me.txtReplaceText.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtReplaceText.ImeMode = System.Windows.Forms.ImeMode.[On]
		Me.txtReplaceText.Location = New System.Drawing.Point(80, 38)
		Me.txtReplaceText.MaxLength = 0
		Me.txtReplaceText.Name = "txtReplaceText"
		Me.txtReplaceText.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtReplaceText.Size = New System.Drawing.Size(187, 23)
		Me.txtReplaceText.TabIndex = 1
		Me.txtSearchText.AcceptsReturn = True
		Me.txtSearchText.BackColor = System.Drawing.SystemColors.Window
		Me.txtSearchText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtSearchText.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSearchText.Font = New System.Drawing.Font("微软雅黑", 9.0!)
		Me.txtSearchText.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSearchText.ImeMode = System.Windows.Forms.ImeMode.[On]
		Me.txtSearchText.Location = New System.Drawing.Point(80, 12)
		Me.txtSearchText.MaxLength = 0
		Me.txtSearchText.Name = "txtSearchText"
		Me.txtSearchText.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSearchText.Size = New System.Drawing.Size(187, 23)
		Me.txtSearchText.TabIndex = 0
		Me.cmdReplace.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReplace.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReplace.Font = New System.Drawing.Font("微软雅黑", 9.0!)
		Me.cmdReplace.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReplace.Location = New System.Drawing.Point(278, 60)
		Me.cmdReplace.Name = "cmdReplace"
		Me.cmdReplace.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReplace.Size = New System.Drawing.Size(100, 26)
		Me.cmdReplace.TabIndex = 4
		Me.cmdReplace.Text = "替换(&R)..."
		Me.cmdReplace.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.Font = New System.Drawing.Font("微软雅黑", 9.0!)
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(278, 34)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(100, 26)
		Me.cmdCancel.TabIndex = 3
		Me.cmdCancel.Text = "取消"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSearch.Font = New System.Drawing.Font("微软雅黑", 9.0!)
		Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSearch.Location = New System.Drawing.Point(278, 8)
		Me.cmdSearch.Name = "cmdSearch"
		Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSearch.Size = New System.Drawing.Size(100, 26)
		Me.cmdSearch.TabIndex = 2
		Me.cmdSearch.Text = "查找下一个(&N)"
		Me.cmdSearch.UseVisualStyleBackColor = False
		Me.lblReplaceText.AutoSize = True
		Me.lblReplaceText.BackColor = System.Drawing.SystemColors.Control
		Me.lblReplaceText.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblReplaceText.Font = New System.Drawing.Font("微软雅黑", 9.0!)
		Me.lblReplaceText.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblReplaceText.Location = New System.Drawing.Point(6, 40)
		Me.lblReplaceText.Name = "lblReplaceText"
		Me.lblReplaceText.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblReplaceText.Size = New System.Drawing.Size(68, 17)
		Me.lblReplaceText.TabIndex = 5
		Me.lblReplaceText.Text = "替换内容："
		Me.lblSearchText.AutoSize = True
		Me.lblSearchText.BackColor = System.Drawing.SystemColors.Control
		Me.lblSearchText.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSearchText.Font = New System.Drawing.Font("微软雅黑", 9.0!)
		Me.lblSearchText.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSearchText.Location = New System.Drawing.Point(6, 16)
		Me.lblSearchText.Name = "lblSearchText"
		Me.lblSearchText.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSearchText.Size = New System.Drawing.Size(68, 17)
		Me.lblSearchText.TabIndex = 6
		Me.lblSearchText.Text = "查找内容："
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(391, 89)
		Me.Controls.Add(Me.txtReplaceText)
		Me.Controls.Add(Me.txtSearchText)
		Me.Controls.Add(Me.cmdReplace)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdSearch)
		Me.Controls.Add(Me.lblReplaceText)
		Me.Controls.Add(Me.lblSearchText)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(184, 250)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSearch"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "查找&替换"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
