''' <summary>
''' Shows fixed help text for the client list. On load it builds one string and places it in
''' RichTextBox1, and the exit button closes the form. The text gives the record format: a name, a
''' colon, then space-separated numbers. These are a calendar flag (1 solar, 0 lunar), year, month,
''' day, hour and minute. Next come sex (1 male, 0 female) and, for lunar entries only, a leap-month
''' flag.
''' </summary>
Friend Class frmClientHelp
	Inherits System.Windows.Forms.Form


    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub frmClientHelp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim helpinfo As String
        helpinfo = "请认真阅读以下帮助文件：" & vbCrLf & vbCrLf _
        & "此客户资料您可添加和删除。建立好资料后，如果要排出某客户的八字，请把光标移至此客户所在行，然后点击'确定'按钮。" & vbCrLf & vbCrLf _
        & "部分按钮说明:" & vbCrLf _
        & "如果要删除某行记录，请点击待删除行，然后点击'删除'按钮。" & vbCrLf _
        & "添加或删除数据后，点击'更新'按钮予以更新。" & vbCrLf _
        & "点击'帮助'按钮查看帮助信息。" & vbCrLf _
        & "点击'关闭'按钮关闭数据窗口。" & vbCrLf & vbCrLf _
        & "数据包括客户姓名和出生年月日时分等，姓名后请务必输入冒号。数字之间的空格不要用中文全角空格。" & vbCrLf _
        & "输入范例：如阳历1978年4月5日4点20分生女   1 1978 4 5 4 20 0" & vbCrLf _
        & "          如阳历1978年4月5日4点20分生男   1 1978 4 5 4 20 1" & vbCrLf _
        & "          如阴历1978年4月5日4点20分生女   0 1978 4 5 4 20 0 0" & vbCrLf _
        & "          如阴历1978年4月5日4点20分生男   0 1978 4 5 4 20 1 0" & vbCrLf & vbCrLf _
        & "第一位：1表示阳历，0表示农历" & vbCrLf _
        & "第二位：年" & vbCrLf _
        & "第三位：月" & vbCrLf _
        & "第四位：日" & vbCrLf _
        & "第五位：时" & vbCrLf _
        & "第六位：分（如果没有准确出生分钟数，在此输入一假定数字，必须输入）" & vbCrLf _
        & "第七位：1表示男，0表示女" & vbCrLf _
        & "第八位：1表示农历闰月，0表示农历非闰月（如果按农历输入，此处必须输入；如按公历输入，则不必输入第八位数据）" & vbCrLf

        Me.RichTextBox1.Text = helpinfo
    End Sub
End Class
