<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPersonalInfo
#Region "Windows 窗体设计器生成的代码 "
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose([Disposing] As Boolean)
        If [Disposing] Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose([Disposing])
    End Sub
    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents EndInfoRichtxt As System.Windows.Forms.RichTextBox
    Public WithEvents BeginInfoRichtxt As System.Windows.Forms.RichTextBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents EndInfolbl As System.Windows.Forms.Label
    Public WithEvents BeginInfolbl As System.Windows.Forms.Label
    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以用 Windows 窗体设计器修改它。
    '不要用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPersonalInfo))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.EndInfoRichtxt = New System.Windows.Forms.RichTextBox()
        Me.BeginInfoRichtxt = New System.Windows.Forms.RichTextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.EndInfolbl = New System.Windows.Forms.Label()
        Me.BeginInfolbl = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(10, 325)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(79, 26)
        Me.cmdHelp.TabIndex = 6
        Me.cmdHelp.Text = "帮助"
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'EndInfoRichtxt
        '
        Me.EndInfoRichtxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EndInfoRichtxt.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.EndInfoRichtxt.ImeMode = System.Windows.Forms.ImeMode.On
        Me.EndInfoRichtxt.Location = New System.Drawing.Point(0, 176)
        Me.EndInfoRichtxt.Name = "EndInfoRichtxt"
        Me.EndInfoRichtxt.Size = New System.Drawing.Size(447, 145)
        Me.EndInfoRichtxt.TabIndex = 3
        Me.EndInfoRichtxt.Text = ""
        '
        'BeginInfoRichtxt
        '
        Me.BeginInfoRichtxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BeginInfoRichtxt.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.BeginInfoRichtxt.ImeMode = System.Windows.Forms.ImeMode.On
        Me.BeginInfoRichtxt.Location = New System.Drawing.Point(0, 23)
        Me.BeginInfoRichtxt.Name = "BeginInfoRichtxt"
        Me.BeginInfoRichtxt.Size = New System.Drawing.Size(447, 127)
        Me.BeginInfoRichtxt.TabIndex = 2
        Me.BeginInfoRichtxt.Text = ""
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(364, 325)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(79, 26)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "退出"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(276, 325)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(79, 26)
        Me.cmdOk.TabIndex = 0
        Me.cmdOk.Text = "确定"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'EndInfolbl
        '
        Me.EndInfolbl.AutoSize = True
        Me.EndInfolbl.BackColor = System.Drawing.SystemColors.Control
        Me.EndInfolbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.EndInfolbl.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.EndInfolbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EndInfolbl.Location = New System.Drawing.Point(2, 155)
        Me.EndInfolbl.Name = "EndInfolbl"
        Me.EndInfolbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EndInfolbl.Size = New System.Drawing.Size(68, 17)
        Me.EndInfolbl.TabIndex = 5
        Me.EndInfolbl.Text = "结尾信息："
        '
        'BeginInfolbl
        '
        Me.BeginInfolbl.AutoSize = True
        Me.BeginInfolbl.BackColor = System.Drawing.SystemColors.Control
        Me.BeginInfolbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.BeginInfolbl.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.BeginInfolbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BeginInfolbl.Location = New System.Drawing.Point(2, 2)
        Me.BeginInfolbl.Name = "BeginInfolbl"
        Me.BeginInfolbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BeginInfolbl.Size = New System.Drawing.Size(68, 17)
        Me.BeginInfolbl.TabIndex = 4
        Me.BeginInfolbl.Text = "抬头信息："
        '
        'frmPersonalInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(449, 355)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.EndInfoRichtxt)
        Me.Controls.Add(Me.BeginInfoRichtxt)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.EndInfolbl)
        Me.Controls.Add(Me.BeginInfolbl)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPersonalInfo"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "输入抬头及结尾信息"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
