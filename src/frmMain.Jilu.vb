' Keeps a two-level tree of client categories (root nodes) and client records (child nodes), with
' each record stored as an RTF file named "Category.Name.rtf" in the folder KEHUJILUWENJIANJIA.
' The tree is mirrored in shared arrays: arraylei holds raw node-file lines, arrayDanlei holds
' category names at (k,0,0) and record names at (k,i,1), and intXiaoleiShu counts each category's
' entries including the category itself. Loading goes readjiedian, then getXiaoleimingcheng, then
' Creatjiedian, which builds the tree from the filled arrays. Saving goes savejiedian, then
' CallRecursive and PrintRecursive, which write every node's dotted path. Option Compare Text
' makes every name comparison here, including the duplicate checks, ignore letter case.
Option Compare Text
Imports System.IO

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Sub ToolStripMenuItem16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        Dim intMaodda As Integer

        ' Whether a category or one of its records is clicked, the work is done on the category;
        ' the selection moves to the parent so that SelectedNode.Text below is the category name.
        If TreeView1.SelectedNode.Level = 0 Then
            intMaodda = TreeView1.SelectedNode.Index
        Else
            intMaodda = TreeView1.SelectedNode.Parent.Index
            TreeView1.SelectedNode = TreeView1.SelectedNode.Parent
        End If
        If Trim(txtName.Text) = "" Then  '如果还没输入顾客姓名，就不能保存此文件。
            System.Windows.Forms.MessageBox.Show("您没有输入求测人姓名，不能保存文件。")
            Exit Sub
        End If
        Dim intkk As Integer
        ' KEHUJILUWENJIANJIA is joined directly, so it must end with a path separator; category
        ' "A" and name "Li" give "A.Li.rtf" in that folder.
        Dim NewFileName As String = KEHUJILUWENJIANJIA & TreeView1.SelectedNode.Text & "." & txtName.Text & ".rtf"
        Try
            ' A count above 1 means the category already has records, in slots 1 to count-1.
            If intXiaoleiShu(intMaodda) > 1 Then
                For intkk = 1 To intXiaoleiShu(intMaodda) - 1
                    If arrayDanlei(intMaodda, intkk, 1) = txtName.Text Then
                        System.Windows.Forms.MessageBox.Show("此目录里有相同的客户名了，请修改求占人姓名，然后再保存。")
                        Exit Sub
                    End If
                Next
                ' With a count of 3 (records in slots 1 and 2), the count becomes 4 and the new
                ' name goes to slot 3.
                intXiaoleiShu(intMaodda) += 1 '数组里增加记录。
                arrayDanlei(intMaodda, intXiaoleiShu(intMaodda) - 1, 1) = txtName.Text '数组里增加记录
                RtbPrintCtrl1.SaveFile(NewFileName, RichTextBoxStreamType.RichText)
                TreeView1.Nodes(intMaodda).Nodes.Add(New TreeNode(txtName.Text))
            Else
                ' A category with no records has a count of 1; it becomes 2 and the name takes
                ' slot 1.
                intXiaoleiShu(intMaodda) += 1 '数组里增加记录。
                arrayDanlei(intMaodda, 1, 1) = txtName.Text  '数组里增加记录
                RtbPrintCtrl1.SaveFile(NewFileName, RichTextBoxStreamType.RichText)
                TreeView1.Nodes(intMaodda).Nodes.Add(New TreeNode(txtName.Text))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    '******************************************************************
    '给节点重命名。
    '******************************************************************
    Private Sub RenameToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RenameToolStripMenuItem.Click
        Dim strold As String = TreeView1.SelectedNode.FullPath '选中节点的旧名字。
        ' The old name is put in the shared gstrOldRename before the rename dialog is shown.
        gstrOldRename = TreeView1.SelectedNode.Text
        Dim intMaodda, intj As Integer
        Dim stInfo As String = "您要重命名‘" & gstrOldRename & "’吗？"
        Dim stCaption As String = "确定重命名"
        Dim mbButtons As MessageBoxButtons = MessageBoxButtons.OKCancel
        Dim mbResult As DialogResult = MessageBox.Show(stInfo, stCaption, mbButtons)
        If mbResult = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        If TreeView1.SelectedNode.Level = 0 Then '判断你右键点击的节点分层。
            intMaodda = TreeView1.SelectedNode.Index '右键点击的节点参数。
        Else
            intMaodda = TreeView1.SelectedNode.Parent.Index '右键点击的节点参数。
        End If

        ' The dialog is expected to set gstrRename, and to set gintCancelRename to 1 when the user
        ' confirms.
        frmRenameJiedian.ShowDialog()

        If gstrRename <> "" And gintCancelRename = 1 Then
            If TreeView1.SelectedNode.Level <> 0 Then  '重新给小类节点命名。
                For intj = 1 To intXiaoleiShu(intMaodda) - 1 '确定没有重名的才继续下面的工作。
                    If arrayDanlei(intMaodda, intj, 1) = gstrRename Then
                        System.Windows.Forms.MessageBox.Show("此目录里有相同的客户名了，请重新命名。")
                        Exit Sub
                    End If
                Next
                TreeView1.SelectedNode.Text = gstrRename '更改所选节点的文字。
                ' Because Option Compare Text is on, a change only in letter case counts as no
                ' change, so neither the array nor the file is updated.
                If strold <> TreeView1.SelectedNode.FullPath Then  '如果新旧路径过程没有变，此下工作就不需要做了。
                    ' Records sit one slot after their node index, so node index 0 maps to array
                    ' slot 1.
                    arrayDanlei(TreeView1.SelectedNode.Parent.Index, TreeView1.SelectedNode.Index + 1, 1) = gstrRename '重命名下级目录，更改数组里相应的字符串。
                    Try
                        ' RenameFile takes only the new file name, and FullPath with the "."
                        ' separator gives "Category.NewName".
                        My.Computer.FileSystem.RenameFile(KEHUJILUWENJIANJIA & strold & ".rtf", TreeView1.SelectedNode.FullPath & ".rtf") '更改文件名称。
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            Else '更改父节点的名子。
                ' The check covers every category, including the one being renamed, so renaming it
                ' to its own name is refused.
                For intj = 0 To JIEDIANDALEI
                    If arraylei(intj, 0) = gstrRename Then
                        System.Windows.Forms.MessageBox.Show("您输入的根节点名称有重名，请重新命名。")
                        Exit Sub
                    End If
                Next

                TreeView1.SelectedNode.Text = gstrRename '更改所选节点的文字。
                arraylei(intMaodda, 0) = gstrRename '数组里的大类名也随之更改。
                ' The category name is updated in both arrays, because Creatjiedian builds root
                ' nodes from arrayDanlei.
                arrayDanlei(intMaodda, 0, 0) = gstrRename
                Dim intWenjianshu As Integer = My.Computer.FileSystem.GetFiles(KEHUJILUWENJIANJIA).Count '统计文件夹下面的文件个数。
                Dim intxx As Integer = 0
                Dim stroldfile(2000) As String '保存所有旧文件名。
                Dim strnewfile(2000) As String '保存所有新文件名。
                For intj = 0 To intWenjianshu - 1
                    Dim strlist() As String = Split(Replace(My.Computer.FileSystem.GetFiles(KEHUJILUWENJIANJIA)(intj), "/", "\"), "\") 'Mono 下列出的路径用“/”分隔，先统一成“\”
                    ' "Category.Name.rtf" splits into Category and Name; a dot in the name stays in Name.
                    Dim strlls() As String = Split(Path.GetFileNameWithoutExtension(strlist(strlist.Length - 1)), ".", 2)
                    ' A root node's FullPath is just its text, so this matches the category part
                    ' of each file name.
                    If strold = strlls(0) Then
                        stroldfile(intxx) = KEHUJILUWENJIANJIA & strold & "." & strlls(1) & ".rtf"
                        strnewfile(intxx) = gstrRename & "." & strlls(1) & ".rtf"
                        intxx += 1
                    End If

                Next
                ' Renames are collected first and applied afterwards, because the loop above
                ' re-lists the folder on every pass, and renaming during it would shift that
                ' listing.
                For intj = 0 To intxx - 1
                    My.Computer.FileSystem.RenameFile(stroldfile(intj), strnewfile(intj)) '更改文件名称。
                Next
            End If
        End If

    End Sub
    '******************************************************************
    '增加一个跟节点。
    '******************************************************************
    Private Sub AddGenjiedianToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddGenjiedianAToolStripMenuItem.Click
        Dim i As Integer
        ' The dialog is expected to set gstrGenjdName, and to set gintCancelGenjd to 1 on
        ' confirmation.
        frmTianjiagenjd.ShowDialog()
        If gstrGenjdName <> "" And gintCancelGenjd = 1 Then
            For i = 0 To JIEDIANDALEI
                If arraylei(i, 0) = gstrGenjdName Then
                    MsgBox("您添加的节点名称和原来的根节点有重名，请重新输入根节点名称。")
                    Exit Sub
                End If
            Next
        Else
            Exit Sub
        End If
        ' JIEDIANDALEI is the index of the last category, so after the increment it points at the
        ' new, empty slot.
        JIEDIANDALEI += 1 '数组节点大类数增加一个。
        ' A count of 1 means the category holds only its own entry and no records.
        intXiaoleiShu(JIEDIANDALEI) = 1 '节点目录文件记录数增加一个
        arraylei(JIEDIANDALEI, 0) = gstrGenjdName '数组里第二层增加第一个记录。
        ' The node is added directly, so the tree matches the arrays without a rebuild.
        TreeView1.Nodes.Add(New TreeNode(gstrGenjdName))

    End Sub
    Private Sub TongjiJToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TongjiJToolStripMenuItem.Click
        If TreeView1.SelectedNode.Level <> 0 Then '判断你右键点击的节点分层。
            TreeView1.SelectedNode = TreeView1.SelectedNode.Parent  '右键点击的节点选中为父节点
        End If
        ' Counting all descendants of a category node gives its record count, because records have
        ' no children.
        Dim intheshu As Integer = TreeView1.SelectedNode.GetNodeCount(True)
        System.Windows.Forms.MessageBox.Show("'" & TreeView1.SelectedNode.FullPath & "'里有 " & intheshu.ToString & " 个记录。")
    End Sub
    Private Sub TreeView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.DoubleClick
        Dim newfile As String = ""
        Try
            ' A record "Li" under category "A" gives KEHUJILUWENJIANJIA & "A.Li.rtf".
            newfile = KEHUJILUWENJIANJIA & TreeView1.SelectedNode.FullPath & ".rtf" '被双击的相应文件目录。
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        If TreeView1.SelectedNode.Level = 0 Then
            Exit Sub '如果双击到根节点就退出。
        End If
        Try
            RtbPrintCtrl1.LoadFile(newfile, RichTextBoxStreamType.RichText)
            ' Copying the node text into txtName means a later save uses this client's name.
            txtName.Text = TreeView1.SelectedNode.Text
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub NToolStripMenuItemOpenfile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NToolStripMenuItemOpenfile.Click
        Dim newfile As String = ""
        Try
            newfile = KEHUJILUWENJIANJIA & TreeView1.SelectedNode.FullPath & ".rtf"
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' Category nodes have no file of their own, so only record nodes can be opened.
        If TreeView1.SelectedNode.Level = 0 Then
            System.Windows.Forms.MessageBox.Show("您点击的是根分类目录，请选中里面的相应文件，再打开。")
            Exit Sub
        End If
        Try
            RtbPrintCtrl1.LoadFile(newfile, RichTextBoxStreamType.RichText)
            txtName.Text = TreeView1.SelectedNode.Text
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    '******************************************************************
    'Sub Save and load Jiedian
    '******************************************************************
    Private Sub savejiedian()
        ' CallRecursive appends the dotted text to tstrJied, and that text is then written as the
        ' whole node file.
        CallRecursive(TreeView1)
        If System.IO.File.Exists(JIEDIANFILE) Then
            System.IO.File.Delete(JIEDIANFILE)
        End If
        System.IO.File.WriteAllText(JIEDIANFILE, tstrJied)
    End Sub
    ''' <summary>
    ''' Each block of the node file is a category line, then its "Category.Name" lines, and ends
    ''' with a line holding "1".
    ''' </summary>
    Private Sub readjiedian(ByVal filen As String)
        Dim myStream As New IO.StreamReader(filen)
        Dim i, j As Integer
        i = 0
        j = 0
        Dim strt As String
        strt = ""

        Do
            strt = myStream.ReadLine()
            ' The count is stored before the current line is handled, so on the "1" line it holds
            ' the finished block's total; "A", "A.Li", "1" leaves intXiaoleiShu(0) = 2.
            intXiaoleiShu(i) = j
            If strt = "1" Then
                i = i + 1
                j = 0
            End If
            If strt <> "1" Then

                arraylei(i, j) = strt
                j = j + 1
            End If
        Loop Until myStream.EndOfStream = True
        myStream.Close()
        ' The file ends with a "1" line, which has already advanced i past the last category, so i
        ' - 1 is the last category's index.
        JIEDIANDALEI = i - 1

    End Sub
    '获得大类名称和小类名称。
    Private Sub getXiaoleimingcheng()
        Dim intkk As Integer = 0
        Dim intllc As Integer = 0
        readjiedian(JIEDIANFILE)
        For intkk = 0 To JIEDIANDALEI
            ' Every one of the 2000 slots is scanned, and empty ones are skipped.
            For intllc = 0 To 1999
                If arraylei(intkk, intllc) <> "" Then
                    ' A count of 1 means the only line is the category name itself.
                    If intXiaoleiShu(intkk) = 1 Then
                        arrayDanlei(intkk, intllc, 0) = arraylei(intkk, intllc)
                    Else
                        If InStr(arraylei(intkk, intllc), ".") = 0 Then  '没有小类
                            arrayDanlei(intkk, intllc, 0) = arraylei(intkk, intllc)
                        Else    '有小类的，就把小类的具体名称保存到数组里。
                            ' The text after the first dot is taken: in "A.Li", Len 4 minus InStr
                            ' 2 leaves the 2 characters "Li".
                            arrayDanlei(intkk, intllc, 1) = Microsoft.VisualBasic.Strings.Right(arraylei(intkk, intllc), Len(arraylei(intkk, intllc)) - InStr(arraylei(intkk, intllc), "."))
                        End If
                    End If
                End If
            Next
        Next
    End Sub
    Private Sub Creatjiedian()

        Dim intkk As Integer = 0
        Dim intllc As Integer = 0
        ' BeginUpdate stops the tree from redrawing while all of its nodes are cleared and
        ' re-added.
        TreeView1.BeginUpdate()
        TreeView1.Nodes.Clear()
        For intkk = 0 To JIEDIANDALEI
            TreeView1.Nodes.Add(New TreeNode(arrayDanlei(intkk, 0, 0)))
            If intXiaoleiShu(intkk) <> 1 Then
                ' Record slots run from 1 to count-1, and slot 0 holds the category name.
                For intllc = 1 To (intXiaoleiShu(intkk) - 1)
                    TreeView1.Nodes(intkk).Nodes.Add(New TreeNode(arrayDanlei(intkk, intllc, 1)))
                Next
            End If
        Next
        TreeView1.EndUpdate()
    End Sub
    Private Sub PrintRecursive(ByVal n As TreeNode)
        ' Setting the separator to "." makes FullPath produce "A.Li", which matches both the
        ' node-file lines and the record file names.
        n.TreeView.PathSeparator = "."
        tstrJied = tstrJied + n.FullPath + Chr(13) + Chr(10)

        Dim tn As TreeNode
        For Each tn In n.Nodes
            PrintRecursive(tn)
        Next
    End Sub
    Private Sub CallRecursive(ByVal aTreeView As TreeView)
        Dim n As TreeNode
        For Each n In aTreeView.Nodes
            PrintRecursive(n)
            ' The "1" line after each category's subtree is the block end that readjiedian looks
            ' for.
            tstrJied = tstrJied + "1" + Chr(13) + Chr(10)

        Next
    End Sub
    Private Sub bazitodateToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bazitodateToolStripMenuItem.Click
        frmBaziToDate.ShowDialog()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
