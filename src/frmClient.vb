' Keeps a list of client birth records in one text file, where each record is a name, a full-width
' colon and space-separated numbers, and records are joined by "|". Load reads the file into
' ListView1. Add and Delete change only the list until Update rewrites the whole file from it. OK
' splits the selected record and passes the birth part to getstrClient through shared globals. It
' then copies the resulting globals into frmMain's controls and clicks its cmdOk.
Option Compare Text
Option Strict Off
Option Explicit On

Public Class frmClient
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handles Me.Click, so a click on the form's own surface closes it.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Click
        Me.Close()
    End Sub

    Private Sub frmClient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        ' A one-record default that stays in use when the file cannot be read, so the list still
        ' gets a row to select.
        Dim strClients As String = "张三：0 2008 10 8 12 20 1 0"
        Dim arrClients() As String
        Try
            strClients = My.Computer.FileSystem.ReadAllText(clientfilepath, System.Text.Encoding.Default)
        Catch ex As Exception
            MsgBox("找不到客户资料数据文件，您可通过[添加]和[更新]功能创建数据文件。")
        End Try
        ' Each "|"-separated record becomes one list row, shown exactly as stored.
        arrClients = Split(strClients, "|")

        For i = 0 To arrClients.Length - 1
            Me.ListView1.Items.Add(arrClients(i))
        Next i
        Me.ListView1.Focus()
        ' Preselects the first row so OK works without a click.
        Me.ListView1.Items(0).Selected = True
    End Sub
    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        Dim listitem As String = ""
        Dim xm As String = ""
        Dim i As Short = 0
        Dim j As Short = 0
        Try
            ' 直接用 Text（Mono 的 ToString 不带花括号，getListitem 取不出）；没有焦点项时出错，由 Catch 提示没有选择。
            listitem = Me.ListView1.FocusedItem.Text
            ' InStr is 1-based. For "Li：1 1978 4 5 4 20 0", j is 3, so the name is "Li" and the
            ' birth string is " 1 1978 4 5 4 20 0", keeping its leading space.
            j = InStr(listitem, "：", CompareMethod.Text)
            ' A name is taken only when the colon isn't first. With no colon, the name stays empty
            ' and the whole text is used as the birth string.
            If j > 1 Then
                xm = Microsoft.VisualBasic.Left(listitem, j - 1)
            End If
            If j <> 0 Then
                listitem = Mid(listitem, j + 1)
            End If
            gstrXingming = xm
            gstrShengri = listitem
            getstrClient(gstrShengri)
            ' A parse error flag is cleared here so the next attempt starts fresh. The handler
            ' then leaves without touching frmMain.
            If errShengri Then
                errShengri = False : Exit Sub
            End If

            frmMain.txtName.Text = gstrXingming

            ' Only the value 1 picks solar, male or leap month; any other value picks the other
            ' option.
            If gintYangyinli = 1 Then
                frmMain.rdbYangli.Checked = True
            Else
                frmMain.rdbYinli.Checked = True
            End If
            If gintXingbie = 1 Then
                frmMain.rdbNan.Checked = True
            Else
                frmMain.rdbNv.Checked = True
            End If
            If gintRunyue = 1 Then
                frmMain.chkNongliRunyue.Checked = True
            Else
                frmMain.chkNongliRunyue.Checked = False
            End If

            frmMain.Combo1.Text = Yearstr
            frmMain.Combo2.Text = Monthstr
            frmMain.Combo3.Text = Daystr
            frmMain.Combo4.Text = GHour
            frmMain.Combo5.Text = GMinute
            frmMain.Activate()
            frmMain.cmdOk.Focus()
            frmMain.Refresh()
            ' 按“执行”排盘（Mono 下 SendKeys 发的 Enter 到不了 frmMain 的 cmdOk）
            frmMain.cmdOk.PerformClick()
        Catch ex As Exception
            MsgBox("您还没有选择一条数据。")
        End Try

    End Sub

    Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click
        Dim newClient As String
        newClient = Me.TextBox1.Text
        If newClient.Length = 0 Then
            MsgBox("您还没有输入添加资料。")
            Exit Sub
        Else
            ' Any entry of 1 to 15 characters is rejected. The help examples are longer than that
            ' even before a name is added.
            If newClient.Length > 0 And newClient.Length < 16 Then
                MsgBox("请检查输入添加资料是否正确？可点击帮助查看输入规则。")
                Exit Sub
            Else
                ' Adds only to the list; nothing is saved until Update.
                Me.ListView1.Items.Add(newClient)
            End If
        End If
    End Sub
    Private Sub ButtonDelete_Click(sender As Object, e As EventArgs) Handles ButtonDelete.Click
        If Me.ListView1.Items.Count > 0 Then
            Me.ListView1.Items.Remove(ListView1.FocusedItem)
        Else
            MsgBox("您已经删除所有数据了。")
            Exit Sub
        End If
    End Sub
    Private Sub ButtonUpdate_Click(sender As Object, e As EventArgs) Handles ButtonUpdate.Click
        Dim i As Short
        Dim delta As Short = 0
        Dim strClients As String = ""
        delta = Me.ListView1.Items.Count
        If delta > 0 Then
            For i = 0 To delta - 1
                ' Every row gets a trailing "|", and the last one is cut off below.
                strClients = strClients & Me.ListView1.Items(i).Text & "|"
            Next
            strClients = Microsoft.VisualBasic.Left(strClients, strClients.Length - 1)
        Else
            ' An empty list is saved as the default record, so the next Load still shows one row.
            strClients = "张三：0 2008 10 8 12 20 1 0"
        End If
        If My.Computer.FileSystem.FileExists(clientfilepath) Then
            ' Deleting first makes the appending write below replace the file instead of adding to
            ' it.
            My.Computer.FileSystem.DeleteFile(clientfilepath)
        End If
        My.Computer.FileSystem.WriteAllText(clientfilepath, strClients, True)
    End Sub

    Public Function getListitem(ByVal listi As String) As String
        Dim i As Short = 0
        Dim xm As String = ""
        If listi.Length > 0 Then
            ' Returns the text between the first "{" and the next "}". For "ListViewItem: {abc}"
            ' this gives "abc", and an empty input returns "".
            i = InStr(listi, "{", CompareMethod.Text)
            xm = Mid(listi, i + 1)
            i = InStr(xm, "}", CompareMethod.Text)
            xm = Microsoft.VisualBasic.Left(xm, i - 1)
        End If
        Return xm
    End Function

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ' Opens the help as a modal dialog through its default instance.
        frmClientHelp.ShowDialog()
    End Sub
End Class
