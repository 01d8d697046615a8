Option Compare Text
Option Strict Off
Option Explicit On
Public Class frmRenameJiedian
    '******************************************************************
    '给目录或客户节点重命名。调用者（frmMain.14.vb）打开前设置 gstrOldRename，
    '关闭后读取 gstrRename 和 gintCancelRename（1 = 确定）。
    '******************************************************************

    Private Sub frmRenameJiedian_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '全局变量会保留上一次的值，每次打开都要清零，否则取消也会被当成确定。
        gstrRename = ""
        gintCancelRename = 0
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
        strCuowu = funcMingchengCuowu(strName)
        If strCuowu <> "" Then '名称不合格，提示后留在本窗体。
            MsgBox(strCuowu, MsgBoxStyle.Exclamation, "重命名")
            txtName.Focus()
            txtName.SelectAll()
            Exit Sub
        End If
        gstrRename = strName
        gintCancelRename = 1
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close() 'gintCancelRename 保持 0。
    End Sub

    '******************************************************************
    '检查新名称，合格返回 ""，否则返回提示文字（规则和 frmTianjiagenjd 相同）。
    '‘.’是 TreeView 的路径分隔符，也是‘目录.客户.rtf’文件名里的分隔符；
    '‘1’在 Jiedian.dat 里是一个目录的结束标记，都不能用作名称。
    '******************************************************************
    Private Function funcMingchengCuowu(ByVal strName As String) As String
        Dim strFeifa As String = "\/:*?""<>|" '文件名里不能有的字符。
        Dim i As Integer
        If strName = "" Then
            Return "名称不能为空，请输入名称。"
        End If
        If InStr(strName, ".") > 0 Then
            Return "名称里不能有‘.’，请重新输入。"
        End If
        For i = 1 To Len(strFeifa)
            If InStr(strName, Mid(strFeifa, i, 1)) > 0 Then
                Return "名称里不能有 \ / : * ? "" < > | 这些字符，请重新输入。"
            End If
        Next
        If strName = "1" Then
            Return "不能用‘1’作名称，请重新输入。"
        End If
        Return ""
    End Function
End Class
