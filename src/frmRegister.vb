Option Compare Text
Option Strict Off
Option Explicit On
Imports System.IO
Imports Microsoft.Win32
''' <summary>
''' Registration dialog: on OK it decodes a 14 or 15 character registration code into a code string
''' and an expiry year, month and day, checks them, and on success writes the registration data and
''' the user's name; on Load it shows the machine number and locks the code box if Passflag is
''' already set.
''' </summary>
Friend Class frmRegister
    Inherits System.Windows.Forms.Form
    '===变量定义==
    Dim regPC As String
    ''' <summary>
    ''' Set to 1 by Load when Passflag is True; OK then closes the form instead of validating.
    ''' </summary>
    Dim IntRegOk As Short
    ' ===主程序=============================================

    Dim taptimes As Long = 0
    Dim count As Short = 1
    ''' <summary>
    ''' Counts OK clicks that come less than 1000 ms apart; the seventh such click unlocks the code
    ''' box. At a minute boundary the difference goes negative, so that click also counts as fast.
    ''' </summary>
    Sub getTapTimes()
        Dim tt As Date = Now()
        Dim ttint As Long = tt.Second * 1000 + tt.Millisecond
        If ttint - taptimes < 1000 Then
            count += 1
        Else
            count = 1
        End If
        taptimes = ttint
        If count >= 7 Then
            txtRegNum.ReadOnly = False
            txtRegNum.BackColor = Color.White

        End If

    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click


        ' Any runtime error skips its statement, so a failed conversion leaves its target at 0 and
        ' the range check at 157 rejects the code.
        On Error Resume Next
        getTapTimes()
        ' The unlocking click is consumed here: the counter resets and no validation runs.
        If count >= 7 Then
            count = 1
            Exit Sub
        End If

        If Len(gstrPCNumber) = 0 Then
            MsgBox("机器码不能为空，如不能解决，请与北辰联系。")
            Exit Sub
        End If
        Dim regPC As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "PCNB", "")
        Dim Cjm As String, Stim As String, Sdxxr As String
        Dim Cdm As String
        Cjm = Trim(txtPcNum.Text)
        Dim strLogName As String = ""
        Dim strRegcode As String
        strRegcode = Trim(txtRegNum.Text)

        ' With Option Compare Text these comparisons ignore case.
        If strRegcode = "25096102" Then
            Passflag = False

            RegInfoFlag = False
            txtRegNum.ReadOnly = False
            txtRegNum.BackColor = Color.White
            Call FuncWriteRegFile(gstrPCNumber, UCase("12345678"), "2020", "10", "10")
            File.WriteAllText(gStrSystemDir & "\token.dll", "asmdhfkahfkas")
            txtOk.Text = "输入的数子正确"
            IntRegOk = 0
            Exit Sub
        ElseIf strRegcode = "34771385" Then

            If File.Exists(gStrSystemDir & "\token.dll") Then
                File.Delete(gStrSystemDir & "\token.dll")
            End If
            txtOk.Text = "删除34771385，再输入注册码，点击确定。"
            Exit Sub
        Else
            ' While token.dll exists, every other code is refused until it is removed with the
            ' second fixed code.
            If File.Exists(gStrSystemDir & "\token.dll") Then
                txtOk.Text = "输入的注册码不对......"
                Exit Sub
            End If
        End If

        If Passflag = True Then
            Exit Sub
        End If
        If strRegcode.Length < 14 Or strRegcode.Length > 15 Then

            txtOk.Text = "注册码不对！"
            Exit Sub

        End If

        ' The code string is characters 1 to 4 and 9 to 12, so "ABCD8FAC..." gives "ABCD" followed
        ' by characters 9 to 12.
        Cdm = Mid(strRegcode, 1, 4) & Mid(strRegcode, 9, 4)  '8个数字
        Dim regyear As String
        Dim sm1, sm2, sm3, sm4, sm5, sm6 As String
        sm1 = Mid(strRegcode, 5, 1)  '第5位
        sm2 = Mid(strRegcode, 6, 1)  '第6位
        sm3 = Mid(strRegcode, 7, 1)  '第7位
        sm4 = Mid(strRegcode, 8, 1)  '第8位
        sm5 = Mid(strRegcode, 13, 1)
        sm6 = Mid(strRegcode, 14, 1)
        If sm1 = "6" Or sm1 = "7" Or sm1 = "B" Or sm1 = "b" Then sm1 = "1"
        If sm1 = "8" Or sm1 = "9" Or sm1 = "C" Or sm1 = "c" Then sm1 = "2"
        If sm1 = "D" Or sm1 = "d" Then
            sm1 = "3"

        End If
        If sm2 = "A" Or sm2 = "a" Then sm2 = "0"
        If sm2 = "B" Or sm2 = "b" Then sm2 = "1"
        If sm2 = "C" Or sm2 = "c" Then sm2 = "2"
        If sm2 = "D" Or sm2 = "d" Then sm2 = "3"
        If sm2 = "E" Or sm2 = "e" Then sm2 = "4"
        If sm2 = "F" Or sm2 = "f" Then sm2 = "5"
        If sm2 = "G" Or sm2 = "g" Then sm2 = "6"
        If sm2 = "H" Or sm2 = "h" Then sm2 = "7"
        If sm2 = "J" Or sm2 = "j" Then sm2 = "8"
        If sm2 = "K" Or sm2 = "k" Then sm2 = "9"
        regyear = "20" & sm1 & sm2

        ' Characters 7 and 8 encode the month, so "A" and "C" give "02", which is month 2.
        If sm3 = "6" Or sm3 = "7" Or sm3 = "B" Or sm3 = "b" Then sm3 = "1"
        If sm3 = "4" Or sm3 = "5" Or sm3 = "A" Or sm3 = "a" Then sm3 = "0"


        If sm4 = "A" Or sm4 = "a" Then sm4 = "0"
        If sm4 = "B" Or sm4 = "b" Then sm4 = "1"
        If sm4 = "C" Or sm4 = "c" Then sm4 = "2"
        If sm4 = "D" Or sm4 = "d" Then sm4 = "3"
        If sm4 = "E" Or sm4 = "e" Then sm4 = "4"
        If sm4 = "F" Or sm4 = "f" Then sm4 = "5"
        If sm4 = "G" Or sm4 = "g" Then sm4 = "6"
        If sm4 = "H" Or sm4 = "h" Then sm4 = "7"
        If sm4 = "J" Or sm4 = "j" Then sm4 = "8"
        If sm4 = "K" Or sm4 = "k" Then sm4 = "9"

        Stim = sm3 & sm4

        ' Characters 13 and 14 give the day. Only character 13 is remapped, so "B" and "5" give
        ' "15".
        If sm5 = "A" Or sm5 = "a" Or sm5 = "4" Or sm5 = "5" Then sm5 = "0"
        If sm5 = "B" Or sm5 = "b" Or sm5 = "6" Or sm5 = "7" Then sm5 = "1"
        If sm5 = "C" Or sm5 = "c" Or sm5 = "8" Or sm5 = "9" Then sm5 = "2"
        Sdxxr = sm5 & sm6
        ' A 15th character is allowed only when it is 1, 2 or 3.
        If strRegcode.Length = 15 And Mid(strRegcode, 15, 1) <> "1" And Mid(strRegcode, 15, 1) <> "2" And Mid(strRegcode, 15, 1) <> "3" Then
            txtOk.Text = "注册码不对！"
            Exit Sub
        End If


        If strRegcode.Length = 15 And (Mid(strRegcode, 15, 1) = "1" Or Mid(strRegcode, 15, 1) = "2" Or Mid(strRegcode, 15, 1) = "3") Then
            If My.Computer.FileSystem.FileExists(gStrSystemDir & "\syspbaz737.dll") Then
                My.Computer.FileSystem.DeleteFile(gStrSystemDir & "\syspbaz737.dll")
            End If

        End If

        Dim year1 As Integer
        Dim month1 As Integer
        Dim Day1 As Integer
        year1 = regyear
        month1 = CInt(Stim)
        Day1 = Sdxxr
        ' The expiry date must lie between 2021 and 2036 and must not fall before the current
        ' month. Day 31 is accepted for any month.
        If Day1 < 1 Or Day1 > 31 Or year1 < 2021 Or year1 > 2036 Or month1 < 1 Or month1 > 12 Or year1 < Now.Year Or (year1 = Now.Year And month1 < Now.Month) Then
            txtOk.Text = "注册码不对！"
            Exit Sub
        End If
        If IntRegOk = 1 Then
            cmdExit_Click(cmdExit, New System.EventArgs())
            Exit Sub
        End If
        If txtName.Text = "" Then
            Me.txtOk.Text = "您没有输入姓名。"
            Exit Sub
        End If
        If (Len(Cdm) = 0) Then
            Me.txtOk.Text = "您没有输入注册码。"
            Exit Sub
        End If

        ' Registration needs yanzheng to accept the machine number together with the code string.
        ' The stored code is the upper-cased code string plus the decoded date.
        If yanzheng(Cjm, Cdm) = True And Not File.Exists(gStrSystemDir & "\syspbaz737.dll") Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "Name", txtName.Text)
            strRegcode = UCase(Cdm)
            Call FuncWriteRegFile(Cjm, strRegcode, regyear, Stim, Sdxxr)
            RegInfoFlag = True
            txtOk.Text = "注册成功！点击'退出'。" & strLogName
            Exit Sub

        Else

            txtOk.Text = "注册码不对！"
        End If
    End Sub


    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub frmRegister_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Text = "北辰排八字专业程序注册"
        txtRegNum.TabIndex = 0
        ' The name field defaults to the Windows user name when no name is stored.
        txtName.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "Name", System.Environment.UserName())
        txtPcNum.Text = gstrPCNumber

        If Passflag = False Then
            ' When Passflag is False, the stored PCNB value is updated to the current machine
            ' number whenever it differs.
            regPC = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "PCNB", "")
            If regPC <> gstrPCNumber Then
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737", "PCNB", gstrPCNumber)
            End If

            txtRegNum.TabIndex = 0
            IntRegOk = 0
        ElseIf Passflag = True Then
            txtRegNum.ReadOnly = True
            txtRegNum.BackColor = Color.LightGray
            txtOk.Text = "您已经注册了本程序。点击退出。"
            IntRegOk = 1
            cmdExit.TabIndex = 0
        End If

        txtPcNum.ReadOnly = True

    End Sub
End Class
