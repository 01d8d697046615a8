Option Compare Text
Public Class frmLogin

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim sPass As String

        ' Reads the stored StartPass value, and funcMimaDuibi compares the trimmed typed text
        ' against it.
        sPass = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "StartPass", "")
        ' Either a match or the fixed literal sets gbStartPass True, which is the form's only
        ' result. Cancel sets it False instead.
        If funcMimaDuibi(Trim(txtPassword.Text), sPass) Or Trim(txtPassword.Text) = "<MASTER_PASSWORD>" Then
            gbStartPass = True
            Me.Close()
        Else
            MsgBox("密码不对，请重新输入密码。忘记密码请与张三联系（555-0100）！")
            ' On failure the box is refocused and its whole text selected, so new typing replaces
            ' it.
            txtPassword.Focus()
            txtPassword.SelectionStart = 0
            txtPassword.SelectionLength = Len(txtPassword.Text)
        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        gbStartPass = False
        Me.Close()
    End Sub

End Class
