Option Compare Text
Option Strict Off
Option Explicit On
Public Class frmTianjiagenjd
    '******************************************************************
    '添加一个根节点（目录）。调用者（frmMain.14.vb）在本窗体关闭后读取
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
        Dim strCuowu As String = funcMingchengCuowu(strName)
        If strCuowu <> "" Then '名称不合格，提示后留在本窗体。
            MsgBox(strCuowu, MsgBoxStyle.Exclamation, "添加目录")
            txtName.Focus()
            txtName.SelectAll()
            Exit Sub
        End If
        gstrGenjdName = strName
        gintCancelGenjd = 1
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close() 'gintCancelGenjd 保持 0。
    End Sub

    '******************************************************************
    '检查目录名称，合格返回 ""，否则返回提示文字。
    '‘.’是 TreeView 的路径分隔符，也是‘目录.客户.rtf’文件名里的分隔符；
    '‘1’在 Jiedian.dat 里是一个目录的结束标记，都不能用作名称。
    '******************************************************************
    Private Function funcMingchengCuowu(ByVal strName As String) As String
        Dim strFeifa As String = "\/:*?""<>|" '文件名里不能有的字符。
        Dim i As Integer
        If strName = "" Then
            Return "目录名称不能为空，请输入名称。"
        End If
        If InStr(strName, ".") > 0 Then
            Return "目录名称里不能有‘.’，请重新输入。"
        End If
        For i = 1 To Len(strFeifa)
            If InStr(strName, Mid(strFeifa, i, 1)) > 0 Then
                Return "目录名称里不能有 \ / : * ? "" < > | 这些字符，请重新输入。"
            End If
        Next
        If strName = "1" Then
            Return "不能用‘1’作目录名称，请重新输入。"
        End If
        Return ""
    End Function
End Class
