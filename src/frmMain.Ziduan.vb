' Holds frmMain's form-level fields and opens links clicked in RtbPrintCtrl1 in a browser. The
' link handler saves the started process in the public proc field, replacing the Process created
' when the field was initialised; the arrays and strings here are only declared and set in this
' part.
Partial Friend Class frmMain
    Inherits Form

    Private tstrJied As String = ""
    ''' <summary>
    ''' VB array bounds are inclusive upper indices, so this holds 201 × 2001 strings and
    ''' arrayDanlei adds a third index 0..2.
    ''' </summary>
    Private arraylei(200, 2000) As String
    Private arrayDanlei(200, 2000, 2) As String
    Private intXiaoleiShu(200) As Integer

    Public proc As New Process
    ''' <summary>
    ''' Read once, when the form object is constructed.
    ''' </summary>
    Private CurProName As String = System.Diagnostics.Process.GetCurrentProcess.ProcessName
    Private CurProOpen As Integer = 0
    Private unRegister As String = vbCrLf & "您还没有注册本软件。" & vbCrLf & vbCrLf &
                                          "用鼠标点击““帮助””菜单里的““帮助主题””查看如何注册。" & vbCrLf &
                                          "点击““帮助””菜单里的““注册””获取机器码和注册本软件。" & vbCrLf & vbCrLf &
                                          "联系人：王明" & vbCrLf &
                                          "手机：13800000000" & vbCrLf &
                                          "网址：http://www.shop.example" & vbCrLf &
                                          "邮箱：support@mail.example" & vbCrLf &
                                          "QQ号：10000001" & vbCrLf & vbCrLf


    Private shengjitishi As String = vbCrLf & "尊敬的用户：" & vbCrLf & vbCrLf &
        "本程序已有升级版，请通过以下方式与客服联系获取升级文件。" & vbCrLf & vbCrLf &
        "1、邮箱：support@mail.example" & vbCrLf &
        "2、QQ号：10000001" & vbCrLf &
        "联系人：王明" & vbCrLf &
        "手机：13800000000" & vbCrLf &
        "网址：http://www.shop.example" & vbCrLf & vbCrLf &
        "如果您是正版用户，请尽快与客服联系升级您的程序。" & vbCrLf &
        "如果您不是正版用户，请点击程序菜单““帮助/帮助主题””，查看里面的““如何注册软件””。" & vbCrLf

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub RtbPrintCtrl1_LinkClicked(sender As Object, e As LinkClickedEventArgs) Handles RtbPrintCtrl1.LinkClicked
        Me.Cursor = Cursors.WaitCursor
        ' Tries four browser executables in fixed order, moving on only when Process.Start throws;
        ' a later one is used only if every earlier one fails.
        Try
            proc = Process.Start("iexplore.exe", e.LinkText)
        Catch ex As Exception
            Try
                proc = Process.Start("360SE.exe", e.LinkText)
            Catch exa As Exception
                Try
                    proc = Process.Start("QQBrowser.exe", e.LinkText)
                Catch exb As Exception
                    Try
                        proc = Process.Start("chrome.exe", e.LinkText)
                    Catch exc As Exception

                    End Try
                End Try
            End Try
        End Try
        ' Reached even if every launch fails, since each exception is caught.
        Me.Cursor = Cursors.Default
    End Sub
End Class
