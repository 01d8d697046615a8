<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmErshisx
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
    Friend WithEvents lstBiaoti As System.Windows.Forms.ListBox
    Friend WithEvents lblBiaoti As System.Windows.Forms.Label
    Friend WithEvents picTu As System.Windows.Forms.PictureBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstBiaoti = New System.Windows.Forms.ListBox()
        Me.lblBiaoti = New System.Windows.Forms.Label()
        Me.picTu = New System.Windows.Forms.PictureBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        CType(Me.picTu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstBiaoti
        '
        Me.lstBiaoti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstBiaoti.Font = New System.Drawing.Font("微软雅黑", 10.5!)
        Me.lstBiaoti.IntegralHeight = False
        Me.lstBiaoti.Location = New System.Drawing.Point(12, 12)
        Me.lstBiaoti.Name = "lstBiaoti"
        Me.lstBiaoti.Size = New System.Drawing.Size(130, 470)
        Me.lstBiaoti.TabIndex = 0
        '
        'lblBiaoti
        '
        Me.lblBiaoti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBiaoti.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblBiaoti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblBiaoti.Location = New System.Drawing.Point(154, 12)
        Me.lblBiaoti.Name = "lblBiaoti"
        Me.lblBiaoti.Size = New System.Drawing.Size(474, 30)
        Me.lblBiaoti.TabIndex = 1
        Me.lblBiaoti.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picTu
        '
        Me.picTu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picTu.BackColor = System.Drawing.Color.White
        Me.picTu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTu.Location = New System.Drawing.Point(154, 48)
        Me.picTu.Name = "picTu"
        Me.picTu.Size = New System.Drawing.Size(474, 434)
        Me.picTu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTu.TabIndex = 2
        Me.picTu.TabStop = False
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.cmdClose.Location = New System.Drawing.Point(548, 492)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(80, 26)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "关闭"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'frmErshisx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(640, 530)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.picTu)
        Me.Controls.Add(Me.lblBiaoti)
        Me.Controls.Add(Me.lstBiaoti)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(480, 400)
        Me.Name = "frmErshisx"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "二十四孝图"
        CType(Me.picTu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
