<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAboutBox
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LabelPCnum = New System.Windows.Forms.Label()
        Me.LabelUser = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LabelHttp = New System.Windows.Forms.Label()
        Me.LabelAuthor = New System.Windows.Forms.Label()
        Me.LabelCompanyName = New System.Windows.Forms.Label()
        Me.LabelCopyright = New System.Windows.Forms.Label()
        Me.LabelVersion = New System.Windows.Forms.Label()
        Me.LabelProductName = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.LabelPCnum)
        Me.Panel1.Controls.Add(Me.LabelUser)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.LabelHttp)
        Me.Panel1.Controls.Add(Me.LabelAuthor)
        Me.Panel1.Controls.Add(Me.LabelCompanyName)
        Me.Panel1.Controls.Add(Me.LabelCopyright)
        Me.Panel1.Controls.Add(Me.LabelVersion)
        Me.Panel1.Controls.Add(Me.LabelProductName)
        Me.Panel1.Location = New System.Drawing.Point(3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(407, 246)
        Me.Panel1.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Hehua
        Me.PictureBox1.Location = New System.Drawing.Point(2, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(120, 220)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Button1.Location = New System.Drawing.Point(317, 216)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 26)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "确定"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'LabelPCnum
        '
        Me.LabelPCnum.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.LabelPCnum.ForeColor = System.Drawing.Color.Black
        Me.LabelPCnum.Location = New System.Drawing.Point(133, 194)
        Me.LabelPCnum.Name = "LabelPCnum"
        Me.LabelPCnum.Size = New System.Drawing.Size(266, 18)
        Me.LabelPCnum.TabIndex = 9
        Me.LabelPCnum.Text = "机器码："
        '
        'LabelUser
        '
        Me.LabelUser.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.LabelUser.ForeColor = System.Drawing.Color.Black
        Me.LabelUser.Location = New System.Drawing.Point(133, 172)
        Me.LabelUser.Name = "LabelUser"
        Me.LabelUser.Size = New System.Drawing.Size(266, 18)
        Me.LabelUser.TabIndex = 8
        Me.LabelUser.Text = "本软件使用权属于："
        '
        'Label7
        '
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label7.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(133, 150)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(266, 18)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "author@software-vendor.example"
        '
        'LabelHttp
        '
        Me.LabelHttp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelHttp.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.LabelHttp.ForeColor = System.Drawing.Color.Blue
        Me.LabelHttp.Location = New System.Drawing.Point(133, 128)
        Me.LabelHttp.Name = "LabelHttp"
        Me.LabelHttp.Size = New System.Drawing.Size(266, 18)
        Me.LabelHttp.TabIndex = 6
        Me.LabelHttp.Text = "http://www.software-vendor.example"
        '
        'LabelAuthor
        '
        Me.LabelAuthor.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.LabelAuthor.ForeColor = System.Drawing.Color.Black
        Me.LabelAuthor.Location = New System.Drawing.Point(133, 106)
        Me.LabelAuthor.Name = "LabelAuthor"
        Me.LabelAuthor.Size = New System.Drawing.Size(266, 18)
        Me.LabelAuthor.TabIndex = 5
        Me.LabelAuthor.Text = "软件作者：张三      手机：00000000000"
        '
        'LabelCompanyName
        '
        Me.LabelCompanyName.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.LabelCompanyName.ForeColor = System.Drawing.Color.Navy
        Me.LabelCompanyName.Location = New System.Drawing.Point(133, 84)
        Me.LabelCompanyName.Name = "LabelCompanyName"
        Me.LabelCompanyName.Size = New System.Drawing.Size(266, 18)
        Me.LabelCompanyName.TabIndex = 4
        Me.LabelCompanyName.Text = "公司名称"
        '
        'LabelCopyright
        '
        Me.LabelCopyright.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.LabelCopyright.ForeColor = System.Drawing.Color.Black
        Me.LabelCopyright.Location = New System.Drawing.Point(133, 62)
        Me.LabelCopyright.Name = "LabelCopyright"
        Me.LabelCopyright.Size = New System.Drawing.Size(266, 18)
        Me.LabelCopyright.TabIndex = 3
        Me.LabelCopyright.Text = "版权"
        '
        'LabelVersion
        '
        Me.LabelVersion.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.LabelVersion.ForeColor = System.Drawing.Color.Black
        Me.LabelVersion.Location = New System.Drawing.Point(133, 40)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(266, 18)
        Me.LabelVersion.TabIndex = 2
        Me.LabelVersion.Text = "版本"
        '
        'LabelProductName
        '
        Me.LabelProductName.Font = New System.Drawing.Font("微软雅黑", 14.0!)
        Me.LabelProductName.ForeColor = System.Drawing.Color.Red
        Me.LabelProductName.Location = New System.Drawing.Point(133, 8)
        Me.LabelProductName.Name = "LabelProductName"
        Me.LabelProductName.Size = New System.Drawing.Size(266, 24)
        Me.LabelProductName.TabIndex = 1
        Me.LabelProductName.Text = "产品名称"
        '
        'frmAboutBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(414, 255)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAboutBox"
        Me.Padding = New System.Windows.Forms.Padding(9, 8, 9, 8)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmAboutBox"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelUser As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LabelHttp As System.Windows.Forms.Label
    Friend WithEvents LabelAuthor As System.Windows.Forms.Label
    Friend WithEvents LabelCompanyName As System.Windows.Forms.Label
    Friend WithEvents LabelCopyright As System.Windows.Forms.Label
    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents LabelProductName As System.Windows.Forms.Label
    Friend WithEvents LabelPCnum As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
