<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCancelPass
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents UsernameLabel As System.Windows.Forms.Label
	Friend WithEvents PasswordLabel As System.Windows.Forms.Label
	Friend WithEvents OK As System.Windows.Forms.Button
	Friend WithEvents Cancel As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.UsernameLabel = New System.Windows.Forms.Label
		Me.PasswordLabel = New System.Windows.Forms.Label
		Me.OK = New System.Windows.Forms.Button
		Me.Cancel = New System.Windows.Forms.Button
		Me.txtOldPass = New System.Windows.Forms.TextBox
		Me.txtNewPass = New System.Windows.Forms.TextBox
		Me.lblTell = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.UsernameLabel.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.UsernameLabel.Location = New System.Drawing.Point(33, 79)
		Me.UsernameLabel.Name = "UsernameLabel"
		Me.UsernameLabel.Size = New System.Drawing.Size(63, 18)
		Me.UsernameLabel.TabIndex = 0
		Me.UsernameLabel.Text = "原密码:"
		Me.UsernameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.PasswordLabel.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.PasswordLabel.Location = New System.Drawing.Point(33, 105)
		Me.PasswordLabel.Name = "PasswordLabel"
		Me.PasswordLabel.Size = New System.Drawing.Size(64, 21)
		Me.PasswordLabel.TabIndex = 2
		Me.PasswordLabel.Text = "新密码:"
		Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.OK.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.OK.Location = New System.Drawing.Point(40, 138)
		Me.OK.Name = "OK"
		Me.OK.Size = New System.Drawing.Size(94, 27)
		Me.OK.TabIndex = 4
		Me.OK.Text = "确定(&O)"
		Me.OK.UseVisualStyleBackColor = False
		Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Cancel.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.Cancel.Location = New System.Drawing.Point(145, 138)
		Me.Cancel.Name = "Cancel"
		Me.Cancel.Size = New System.Drawing.Size(94, 27)
		Me.Cancel.TabIndex = 5
		Me.Cancel.Text = "取消(&C)"
		Me.Cancel.UseVisualStyleBackColor = False
		Me.txtOldPass.AcceptsReturn = True
		Me.txtOldPass.BackColor = System.Drawing.SystemColors.Window
		Me.txtOldPass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtOldPass.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOldPass.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.txtOldPass.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOldPass.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtOldPass.Location = New System.Drawing.Point(108, 79)
		Me.txtOldPass.MaxLength = 0
		Me.txtOldPass.Name = "txtOldPass"
		Me.txtOldPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtOldPass.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOldPass.Size = New System.Drawing.Size(129, 23)
		Me.txtOldPass.TabIndex = 6
		Me.txtNewPass.AcceptsReturn = True
		Me.txtNewPass.BackColor = System.Drawing.SystemColors.Window
		Me.txtNewPass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtNewPass.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNewPass.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.txtNewPass.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNewPass.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtNewPass.Location = New System.Drawing.Point(108, 106)
		Me.txtNewPass.MaxLength = 0
		Me.txtNewPass.Name = "txtNewPass"
		Me.txtNewPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtNewPass.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNewPass.Size = New System.Drawing.Size(129, 23)
		Me.txtNewPass.TabIndex = 7
		Me.lblTell.BackColor = System.Drawing.SystemColors.Control
		Me.lblTell.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTell.Font = New System.Drawing.Font("微软雅黑", 9!)
		Me.lblTell.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTell.Location = New System.Drawing.Point(4, 4)
		Me.lblTell.Name = "lblTell"
		Me.lblTell.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTell.Size = New System.Drawing.Size(262, 69)
		Me.lblTell.TabIndex = 8
		Me.lblTell.Text = "更改启动密码，需要输入原密码和新密码。如果要取消原密码，则不必在新密码框内输入任何内容。点击'确定'使新设置生效，点击'取消'不会做任何更改。"
		Me.AcceptButton = Me.OK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.Cancel
		Me.ClientSize = New System.Drawing.Size(269, 177)
		Me.Controls.Add(Me.lblTell)
		Me.Controls.Add(Me.txtNewPass)
		Me.Controls.Add(Me.txtOldPass)
		Me.Controls.Add(Me.Cancel)
		Me.Controls.Add(Me.OK)
		Me.Controls.Add(Me.PasswordLabel)
		Me.Controls.Add(Me.UsernameLabel)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCancelPass"
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "取消或修改启动密码"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents txtOldPass As System.Windows.Forms.TextBox
	Public WithEvents txtNewPass As System.Windows.Forms.TextBox
	Public WithEvents lblTell As System.Windows.Forms.Label
#End Region 
End Class
