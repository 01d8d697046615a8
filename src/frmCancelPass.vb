Option Compare Text
Option Strict Off
Option Explicit On

''' <summary>
''' Changes or clears the startup password stored in the current user's registry, then relabels the
''' main form's menu item to match.
''' </summary>
Public Class frmCancelPass
	Inherits System.Windows.Forms.Form

	Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
		Dim strregpassword As String
		strregpassword = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "StartPass", "")
		' Accepts the trimmed old entry if funcMimaDuibi matches it to the stored value, or if it
		' equals the fixed string.
		If funcMimaDuibi(Trim(txtOldPass.Text), strregpassword) Or Trim(txtOldPass.Text) = Trim("MASTER_PASSWORD_PLACEHOLDER") Then
			My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "StartPass", funcMimaSanlie(Trim(txtNewPass.Text)))
			' Blank new input is still written; the menu then offers setting a password.
			If Len(Trim(txtNewPass.Text)) = 0 Then
				frmMain.mnu_SetPass.Text = "设置启动密码(&D)"
				Me.Close()
			Else
				frmMain.mnu_SetPass.Text = "取消或修改启动密码(&D)"
				Me.Close()
			End If
		Else
			MsgBox("原密码不对，请重新输入。")
		End If
	End Sub

	Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
		Me.Close()
	End Sub

	Private Sub frmCancelPass_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

	End Sub
End Class
