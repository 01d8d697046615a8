Option Compare Text
Option Strict Off
Option Explicit On
Friend Class frmLiushijiazishu
	Inherits System.Windows.Forms.Form

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Chooses the lookup direction from the combo text, and any other text does nothing. shu only
    ''' carries the mode label, which the called routine overwrites with the trimmed input.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Dim shu As String

        If cmbSelect.Text = "由干支查数" Then
            shu = cmbSelect.Text
            Call ganzhichashu(shu)
        ElseIf cmbSelect.Text = "由数查干支" Then
            shu = cmbSelect.Text
            Call shuchaganzhi(shu)
        Else

        End If

    End Sub

    Private Sub ganzhichashu(ByRef gzh As String)
        gzh = Trim(txtInput.Text)

        ' The empty check uses the untrimmed text, so input of only spaces gets past it and is
        ' left to the 1 to 60 range test on IntHjzshu's result.
        If txtInput.Text = "" Then
            MsgBox("您还没有输入干支。", MsgBoxStyle.Exclamation, "没有输入干支")
        ElseIf IntHjzshu(gzh) < 1 Or IntHjzshu(gzh) > 60 Then
            MsgBox("输入的干支不对，请重新输入", MsgBoxStyle.Exclamation, "干支不对")
        Else
            txtJieguo.Text = CStr(IntHjzshu(gzh))

        End If

    End Sub

    Private Sub shuchaganzhi(ByRef shu As String)
        Dim mshu As Short

        If txtInput.Text = "" Then
            MsgBox("您还没有输入干支数。", MsgBoxStyle.Exclamation, "没有输入干支数")
            Exit Sub
        End If
        shu = Trim(txtInput.Text)
        ' Resume Next turns a failed CShort, such as letters or 40000 (beyond the Short range),
        ' into a nonzero Err.Number instead of an exception. On Error GoTo 0 below restores normal
        ' handling once the conversion has succeeded.
        On Error Resume Next
        Err.Clear()
        mshu = CShort(shu)
        If Err.Number Then
            MsgBox("输入的数据不对，或者不是数字，或者数字太大。", MsgBoxStyle.Exclamation, "数据不对")
            Exit Sub
        End If
        On Error GoTo 0
        If mshu < 1 Or mshu > 60 Then
            MsgBox("输入的数字没有在1-60范围内，请重新输入。", MsgBoxStyle.Exclamation, "数字不对")
            Exit Sub
        End If
        ' mshu is known to be 1 to 60 here and is used directly as the index into ArrLiuShiJiaZi.
        txtJieguo.Text = ArrLiuShiJiaZi(CInt(mshu))

    End Sub

    Private Sub txtInput_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtInput.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Enter runs the same lookup as the OK button. The key still passes through, because
        ' KeyChar is written back unchanged and only a code of 0 is suppressed.
        If KeyAscii = 13 Then
            cmdOk.PerformClick()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
End Class
