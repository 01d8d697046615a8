Imports Microsoft.Win32
Imports System.Linq

''' <summary>
''' 像用户那样启动程序：清掉上次的设置，显示默认实例 frmMain，让 Load 跑完。
''' </summary>
Friend Module Chengxu
    ''' <summary>
    ''' Passing False makes the deletion do nothing when the key is absent. DoEvents lets Load and
    ''' queued window messages run before the form is handed to the test.
    ''' </summary>
    Public Function QidongChengxu() As frmMain
        Registry.CurrentUser.DeleteSubKeyTree("Software\CyroNex .net", False)
        Dim f As frmMain = Global.PaiBazi.My.MyProject.Forms.frmMain
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Public Sub GuanbiChengxu()
        ' Setting the default instance to Nothing makes the next QidongChengxu get a new frmMain
        ' from My.Forms, so no form state carries over between tests.
        If Global.PaiBazi.My.MyProject.Forms.frmMain IsNot Nothing Then Global.PaiBazi.My.MyProject.Forms.frmMain.Dispose()
        Global.PaiBazi.My.MyProject.Forms.frmMain = Nothing
        '字体等 GDI+ 对象在测试线程等待时就回收掉：Mono 的 libgdiplus 在终结器线程与界面线程同时动字体时会崩溃
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    '在输入面板上填好出生资料后按“执行”
    Public Sub Paipan(ByVal f As frmMain, ByVal strName As String, ByVal intNian As Integer, ByVal intYue As Integer, ByVal intRi As Integer,
                      ByVal intShi As Integer, ByVal intFen As Integer, ByVal bNan As Boolean, Optional ByVal bYinli As Boolean = False,
                      Optional ByVal strSheng As String = "未知地", Optional ByVal strXian As String = "未知地")
        f.txtName.Text = strName
        f.Combo1.Text = intNian : f.Combo2.Text = intYue : f.Combo3.Text = intRi : f.Combo4.Text = intShi : f.Combo5.Text = intFen
        If bNan Then f.rdbNan.Checked = True Else f.rdbNv.Checked = True
        If bYinli Then f.rdbYinli.Checked = True Else f.rdbYangli.Checked = True
        f.ComboBoxPro.Text = strSheng
        f.ComboBoxCou.Text = strXian
        ' DoEvents lets anything the chart run queued on the message loop finish before results
        ' are read.
        f.cmdOk.PerformClick()
        Application.DoEvents()
    End Sub

    Public Function Sizhu() As String
        ' Pairs BaZi(1..8) as stem plus branch, year to hour, for example "庚午 辛巳 乙酉 辛巳".
        Return Module1.BaZi(1) & Module1.BaZi(2) & " " & Module1.BaZi(3) & Module1.BaZi(4) & " " & Module1.BaZi(5) & Module1.BaZi(6) & " " & Module1.BaZi(7) & Module1.BaZi(8)
    End Function
End Module

''' <summary>
''' 各测试类的共同开头：每个测试都像新用户那样启动程序，测完关掉。
''' </summary>
Public MustInherit Class ChengxuCeshi
    Friend f As frmMain

    <SetUp> Public Overridable Sub Qidong()
        f = QidongChengxu()
    End Sub

    <TearDown> Public Overridable Sub Guanbi()
        GuanbiChengxu()
    End Sub
End Class

''' <summary>
''' 对话框与消息框会阻塞测试线程：用一个计时器在它们打开后替用户操作，并记下消息框的文字。
''' </summary>
Friend Class Duihua
    Implements IDisposable
    ''' <summary>
    ''' A WinForms Timer ticks on the UI thread, and only while messages are pumped. That happens
    ''' inside the modal loop of a dialog or message box, exactly while the test's PerformClick is
    ''' blocked.
    ''' </summary>
    Private WithEvents tmr As New Timer() With {.Interval = 100}
    Private ReadOnly actCaozuo As Func(Of Form, Boolean)
    Public ReadOnly Xiaoxi As New List(Of String)

    '对每个新打开的窗体调用 caozuo；它返回 True 表示已处理（关闭）了这个窗体
    Public Sub New(Optional ByVal caozuo As Func(Of Form, Boolean) = Nothing)
        actCaozuo = caozuo
        tmr.Start()
    End Sub

    Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        ' The snapshot list lets forms be closed during the loop without changing the collection
        ' being iterated.
        For Each frm As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            If Not frm.Visible Then Continue For
            ' Message boxes are recognised by the type name MessageBoxForm. Their text comes from
            ' the non-public msgbox_text field, or from the caption when that field does not
            ' exist.
            If frm.GetType().Name = "MessageBoxForm" Then
                Dim fld = frm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Xiaoxi.Add(If(fld Is Nothing, frm.Text, CStr(fld.GetValue(frm))))
                frm.Close()
            ElseIf actCaozuo IsNot Nothing AndAlso frm.Modal Then
                actCaozuo(frm)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Stop()
        tmr.Dispose()
    End Sub
End Class
