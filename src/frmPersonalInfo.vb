' Lets the user edit header and footer text. Loading fills both rich text boxes from gstrBeginInfo
' and gstrEndInfo after SomeInfo runs. OK saves both to Info.txt beside the program, then copies
' them into those globals; Cancel closes without saving.
Option Compare Text
Option Strict Off
Option Explicit On
Friend Class frmPersonalInfo
    Inherits System.Windows.Forms.Form

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()

    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        MsgBox("抬头信息和结尾信息为一些专业用户提供方便。比如有人想在每一次排出八字后都在开始显示欢迎词、日期等，而在结尾显示预测公司名称、公司简介、预测师等。输入完成后，点击'确定'即可，此信息被保存在程序安装路径下的Info.txt文件里。本信息也可修改和取消。", MsgBoxStyle.Exclamation)
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click

        Dim strBeginInfo As String
        Dim strEndInfo As String

        If IsDBNull(BeginInfoRichtxt.Text) Then
            strBeginInfo = ""
        Else
            strBeginInfo = BeginInfoRichtxt.Text
        End If

        If IsDBNull(EndInfoRichtxt.Text) Then
            strEndInfo = ""
        Else
            strEndInfo = EndInfoRichtxt.Text
        End If

        On Error Resume Next
        Err.Clear()
        ' When DirectoryPath already ends in a backslash, such as C:\, the name is appended
        ' directly, giving C:\Info.txt rather than C:\\Info.txt.
        If Microsoft.VisualBasic.Strings.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            FileOpen(1, My.Application.Info.DirectoryPath + "Info.txt", OpenMode.Output)
        Else
            FileOpen(1, My.Application.Info.DirectoryPath + "\" + "Info.txt", OpenMode.Output)
        End If
        ' A nonzero error means the open failed, so the form stays open and the globals keep their
        ' old values.
        If Err.Number Then
            MsgBox("请关闭文件Info.txt。")
        Else
            ' Turns error trapping back on, so a failed write raises an error instead of being
            ' skipped.
            On Error GoTo 0
            PrintLine(1, "抬头信息：" + strBeginInfo + "结尾信息：" + strEndInfo)
            FileClose(1)
            gstrBeginInfo = strBeginInfo
            gstrEndInfo = strEndInfo
            Me.Close()
        End If
    End Sub

    Private Sub frmPersonalInfo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        SomeInfo()

        BeginInfoRichtxt.Text = gstrBeginInfo
        EndInfoRichtxt.Text = gstrEndInfo
    End Sub

End Class
