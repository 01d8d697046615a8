Option Compare Text
Option Strict Off
Option Explicit On
Public Class frmRenameJiedian
    '******************************************************************
    '给目录或客户节点重命名。调用者（frmMain.Jilu.vb）打开前设置 gstrOldRename，
    '关闭后读取 gstrRename 和 gintCancelRename（1 = 确定）。
    '******************************************************************

    Private Sub frmRenameJiedian_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '全局变量会保留上一次的值，每次打开都要清零，否则取消也会被当成确定。
        gstrRename = ""
        gintCancelRename = 0
        ' The box starts with the old name fully selected, so typing replaces it while an arrow
        ' key keeps it for editing.
        lblName.Text = "把‘" & gstrOldRename & "’改名为："
        txtName.Text = gstrOldRename
        txtName.Focus()
        txtName.SelectAll()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim strName As String = Trim(txtName.Text)
        Dim strCuowu As String
        '名称没有改（本文件按 Option Compare Text 比较，和调用者查重名的方式一样，
        '只改大小写也算没改），按取消处理，否则调用者会把它当作重名。
        If strName = gstrOldRename Then
            Me.Close()
            Exit Sub
        End If
        ' funcMingchengCuowu returns an empty string for an acceptable name and the message text
        ' otherwise.
        strCuowu = funcMingchengCuowu(strName)
        If strCuowu <> "" Then '名称不合格，提示后留在本窗体。
            MsgBox(strCuowu, MsgBoxStyle.Exclamation, "重命名")
            txtName.Focus()
            txtName.SelectAll()
            Exit Sub
        End If
        gstrRename = strName
        ' Only this path sets the flag to 1; closing with the title-bar button also counts as
        ' cancel.
        gintCancelRename = 1
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close() 'gintCancelRename 保持 0。
    End Sub

End Class
