Option Compare Text

Public NotInheritable Class frmAboutBox

    Private Sub frmAboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 使用程序集上的信息初始化对话框。
        ' 其他信息应通过差使用下列命令更改: 
        '     在“项目”菜单中打开“属性”对话框，然后单击     “应用程序”选项卡，选择“程序集信息”。
        '     在 Visual Studio IDE 中打开这些信息。

        Dim ApplicationTitle As String
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = "关于排八字专业程序"
        LabelProductName.Text = My.Application.Info.ProductName
        LabelVersion.Text = String.Format("版本 {0}", Myversion)
        LabelCopyright.Text = My.Application.Info.Copyright
        LabelCompanyName.Text = My.Application.Info.CompanyName
        ' With the registration flag set, the registry's "Name" value is shown; if that value is
        ' missing, GetValue falls back to the Windows user name.
        If RegInfoFlag Then
            LabelUser.Text = "本软件使用权属于：" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "Name", Environment.UserName)
        Else
            LabelUser.Text = "本软件尚未注册！"
        End If
        ' The machine code is shown whether or not the program is registered, and reads "0" when
        ' no such value is stored.
        LabelPCnum.Text = "机器码： " & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "PCNB", "0")
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub LabelHttp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelHttp.Click
        ' The final argument 1 asks Windows to show the launched program's window normally, and
        ' the "open" verb lets the default browser take the address.
        ShellExecute(Me.Handle.ToInt32(), "open", "http://www.software-vendor.example", Nothing, Nothing, 1)
    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click
        ' The application folder is passed as the working directory for the default mail client.
        ShellExecute(Me.Handle.ToInt32(), "Open", "mailto:author@software-vendor.example", "", My.Application.Info.DirectoryPath, 1)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
