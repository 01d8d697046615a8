Option Compare Text
Option Strict Off
Option Explicit On
Public Class frmTianjiagenjd
    '******************************************************************
    '添加一个根节点（目录）。调用者（frmMain.Jilu.vb）在本窗体关闭后读取
    'gstrGenjdName 和 gintCancelGenjd（1 = 确定）。
    '******************************************************************

    Private Sub frmTianjiagenjd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '全局变量会保留上一次的值，每次打开都要清零，否则取消也会被当成确定。
        gstrGenjdName = ""
        gintCancelGenjd = 0
        txtName.Text = ""
        txtName.Focus()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim strName As String = Trim(txtName.Text)
        ' Unlike the rename dialog, there is no unchanged-name shortcut here. The trimmed text,
        ' even if empty, goes straight to funcMingchengCuowu, and a non-empty message keeps the
        ' dialog open with the text selected.
        Dim strCuowu As String = funcMingchengCuowu(strName)
        If strCuowu <> "" Then '名称不合格，提示后留在本窗体。
            MsgBox(strCuowu, MsgBoxStyle.Exclamation, "添加目录")
            txtName.Focus()
            txtName.SelectAll()
            Exit Sub
        End If
        gstrGenjdName = strName
        ' Only this path sets the flag to 1. Cancel or the title-bar close leave the name empty
        ' and the flag at the 0 set in Load.
        gintCancelGenjd = 1
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close() 'gintCancelGenjd 保持 0。
    End Sub

End Class
