<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSetPass
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lblTell = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'PasswordLabel
        '
        Me.PasswordLabel.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.PasswordLabel.Location = New System.Drawing.Point(28, 100)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(78, 20)
        Me.PasswordLabel.TabIndex = 2
        Me.PasswordLabel.Text = "输入密码:"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPassword
        '
        Me.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassword.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.txtPassword.Location = New System.Drawing.Point(106, 101)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(166, 23)
        Me.txtPassword.TabIndex = 3
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.cmdOK.Location = New System.Drawing.Point(71, 134)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(79, 26)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "确定(&O)"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'lblTell
        '
        Me.lblTell.BackColor = System.Drawing.SystemColors.Control
        Me.lblTell.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTell.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.lblTell.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTell.Location = New System.Drawing.Point(6, 8)
        Me.lblTell.Name = "lblTell"
        Me.lblTell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTell.Size = New System.Drawing.Size(283, 87)
        Me.lblTell.TabIndex = 5
        Me.lblTell.Text = "设置此密码后，今后每次启动排八字程序，都会有一个密码登录框，只有当输入正确密码后才能继续运行程序，否则会关闭程序。密码可由数字和字母组成，长度不限。请记下所设密码，如果忘" & _
    "记，您只能与张工联系了(13800000000)。"
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.cmdCancel.Location = New System.Drawing.Point(169, 134)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(79, 26)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "取消"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'frmSetPass
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(296, 172)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lblTell)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.PasswordLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetPass"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "设置启动密码"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents lblTell As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
