Option Strict Off
Option Explicit On
Public Class frmSetPass
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' The value is written before the empty check, so an empty entry also overwrites
        ' StartPass, with the result of funcMimaSanlie on an empty string.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "StartPass", funcMimaSanlie(Trim(txtPassword.Text)))
        ' An empty trimmed entry sets the menu caption back to the set-password text. Otherwise
        ' the caption offers to cancel or change the password.
        If Len(Trim(txtPassword.Text)) = 0 Then
            frmMain.mnu_SetPass.Text = "设置启动密码(&D)"
            Me.Close()
            Exit Sub
        End If
        frmMain.mnu_SetPass.Text = "取消或修改启动密码(&D)"
        Me.Close()

    End Sub


    Private Sub frmSetPass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
