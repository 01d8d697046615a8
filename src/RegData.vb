' Collects machine details (drive letters, memory size, a volume serial, the user name, BIOS and
' processor identifiers) into module-level fields, stores them under a per-user registry key, and
' decides whether the program counts as registered. GetHardData fills the hardware fields;
' WriteHardData and FirstWriteHardData save them, with three numeric values XORed by a fixed
' constant; GetRegData reads the stored values back. Registration data lives in a two-line
' encrypted file that FuncWriteRegFile writes and FuncReadRegFile checks, and CheckIfReg combines
' that check with the stored PC number and the absence of a second file to set RegInfoFlag.
' funcGetSystemDir must run before any file routine, because every file path is gStrSystemDir
' followed by a file name. Option Compare Text makes every string equality test here
' case-insensitive.
Option Compare Text
Option Explicit On
Imports Microsoft.VisualBasic.FileIO

Module RegData

#Region "全局变量的定义"
    '***************************************************************************
    '**********************************************************
    '
    '       以下为系统信息采集模块
    '
    '**********************************************************
    Public gStrSystemDir As String
    Public Const MAX_PATH As Short = 260
    ''' <summary>
    ''' This is a subkey path relative to a hive, while the next constant is the full path that
    ''' every My.Computer.Registry call in this module uses.
    ''' </summary>
    Public Const KEY_SUBKEY_PAIBAZI As String = "Software\CyroNex .Net\PaiBazi737"
    Public Const KEY_SUBKEY_CURRENT_USER_PAIBAZI As String = "HKEY_CURRENT_USER\Software\CyroNex .net\PaiBazi737"
    Public Const FILE_NAME_R As String = "\mspaibzd737.dll"
    Public Const FILE_OVERTIME As String = "\syspbaz737.dll"
    Public Const DATE_OVERTIME As String = "2030-12-01"
    ''' <summary>
    ''' These are defaults only; FuncReadRegFile overwrites them with the year, month and day fields
    ''' of the registration record when the record has at least that many fields.
    ''' </summary>
    Public gtyear As String = "2030"
    Public gtmonth As String = "12"
    Public gtday As String = "28"
    '
    Public Reginfo As String
    ''' <summary>
    ''' CheckIfReg sets this flag; nothing else in this module reads or writes it.
    ''' </summary>
    Public RegInfoFlag As Boolean
    '系统配色
    Public BackColor_R, BackColor_G, BackColor_B As Byte
    '
    Public pcnumber As String

    Public UserRegName As String
    Public Reginfo04 As Integer
    Public Reginfo05 As String
    Public Reginfo06 As String
    Public Reginfo07 As Integer
    Public Reginfo08 As Date
    Public Reginfo09 As String
    Public Reginfo10 As String
    Public Reginfo11 As Integer

    '硬件信息
    Public CSerialNumber As String
    Public YourName As String
    Public DiskDrivers As String
    Public TotalPhysicalMemory As String
    Public BIOSDate As String
    Public CentralProcessor As String
    Public ProcessorVendor As String
    Public ProcessorID As String


    '备用的未公开字段
    Public str01 As String
    Public str03 As String
    Public str04 As String
    Public str05 As String
    Public str06 As String
    Public str07 As String
    Public str08 As String
    Public str09 As String
    Public str10 As String
    Public str11 As String
    Public Const STR_DLLDLL As String = ""

#End Region


#Region "API类型的定义"
    '********************************************************************
    '         API函数调用单元
    '
    '
    Public Structure MEMORYSTATUS
        Dim dwLength As Integer
        Dim dwMemoryLoad As Integer
        Dim dwTotalPhys As Integer
        Dim dwAvailPhys As Integer
        Dim dwTotalPaegFile As Integer
        Dim dwAvailPageFile As Integer
        Dim dwTotalVirtual As Integer
        Dim dwAvailVirtual As Integer
    End Structure  '包含内存信息的结构
    '********************************************************************
    '
    '
    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" _
        (ByVal hwnd As Integer, ByVal lpOperation As String, _
        ByVal lpFile As String, ByVal lpParameters As String, _
        ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    Public Declare Function GetVolumeInformation Lib "kernel32.dll" Alias "GetVolumeInformationA" _
        (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, _
        ByVal nVolumeNameSize As Short, ByRef lpVolumeSerialNumber As Integer, _
        ByRef lpMaximumComponentLength As Integer, _
        ByRef lpFileSystemFlags As Integer, _
        ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer

    '获取动态变量的地址
    Public Structure SYSTEM_INFO
        Dim dwOemID As Integer 'This is not a valid propertit
        Dim dwPageSize As Integer
        Dim lpMinimumApplicationAddress As Integer
        Dim lpMaximumApplicationAddress As Integer
        Dim dwActiveProcessorMask As Integer
        Dim dwNumberOrfProcessors As Integer
        Dim dwProcessorType As Integer
        Dim dwAllocationGranularity As Integer
        Dim dwReserved As Integer
    End Structure

    Public Declare Sub GetSystemInfo Lib "kernel32" Alias "GetSystemInfo" _
        (ByRef lpSystemInfo As SYSTEM_INFO)

#End Region


#Region "系统硬件采集模块"
    Public Sub GetBiosCPURegValue()
        '使用以下函数，可以从注册表中取得系统硬件信息，
        BIOSDate = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Hardware\Description\System\BIOS", "BIOSReleaseDate", "2018/4/21"))
        CentralProcessor = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Hardware\Description\System\CentralProcessor\0", "Identifier", "Not Find"))
        ProcessorVendor = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Hardware\Description\System\CentralProcessor\0", "VendorIdentifier", "Not Find"))

    End Sub


    '检查当前机器硬件连接中基本IDE的序列号
    Public Sub GetSerialNumber(ByRef strDrive As String)
        Dim m As Integer
        On Error GoTo L0
        Dim n As Integer
        Dim str1, str2 As String
        str1 = New String(CChar(vbNullChar), 255)
        str2 = New String(CChar(vbNullChar), 255) '把字符串用ASCII00 填满，以便接收
        ' The volume serial comes back through the ByRef argument m, and the string buffers are
        ' pre-filled to their full length so the API has room to write the volume and file system
        ' names.
        n = GetVolumeInformation(strDrive, str1, CShort(Len(str1)), m, 0, 0, str2, _
            Len(str2))
        ' Only the first nine characters of the decimal text are kept; for example, m =
        ' -1234567890 becomes "-12345678". On any error the fixed fallback below is used instead.
        CSerialNumber = Mid(CStr(m), 1, 9)
        Exit Sub
L0:
        CSerialNumber = "34534532"
    End Sub


    Public Sub UserName()
        YourName = System.Environment.UserName

    End Sub

    Public Sub SystemInformition()
        TotalPhysicalMemory = CStr(My.Computer.Info.TotalPhysicalMemory)
    End Sub

    Public Sub ShowDriveList()
        On Error GoTo L0
        Dim strDrives As String
        Dim strShareName As Object
        Dim fso As Object
        Dim drvs As Object
        Dim item As Object

        strDrives = ""
        ' This uses late binding to the Scripting runtime, so a missing component lands in the
        ' error handler and leaves DiskDrivers empty.
        fso = CreateObject("Scripting.FileSystemObject")
        drvs = fso.Drives
        For Each item In drvs
            strDrives = strDrives & item.DriveLetter
            strShareName = item.ShareName  ' = "" if drv is not a share
            ' Each drive adds its letter followed by its share name. For example, local drives C
            ' and D with no shares give "CD".
            strDrives = strDrives & strShareName

        Next

        DiskDrivers = strDrives
        Exit Sub
L0:
        DiskDrivers = ""
    End Sub


    Public Sub cmdSysInfo()
        Dim sysinfo As SYSTEM_INFO
        On Error GoTo L0

        GetSystemInfo(sysinfo)
        ' This stores the dwReserved member of the filled structure as text, and any failure
        ' stores an empty string.
        ProcessorID = CStr(sysinfo.dwReserved)
        Exit Sub
L0:
        ProcessorID = ""
    End Sub

#End Region


#Region "读取注册表中的注册信息"

    Public Sub GetRegData()
        '使用以下函数，可以从注册表中取得程序的设置参数，
        On Error Resume Next

        pcnumber = CStr(My.Computer.Registry.GetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "PCNB", "6688768"))
        UserRegName = CStr(My.Computer.Registry.GetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "Name", ""))
        Reginfo04 = CInt(My.Computer.Registry.GetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "info04", "0"))
        Reginfo05 = CStr(My.Computer.Registry.GetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "info05", ""))
        Reginfo06 = CStr(My.Computer.Registry.GetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "info06", ""))
        Reginfo07 = CInt(My.Computer.Registry.GetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "info07", "0"))
        Reginfo08 = CDate(My.Computer.Registry.GetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "info08", Today))
        Reginfo09 = CStr(My.Computer.Registry.GetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "info09", ""))
        Reginfo10 = CStr(My.Computer.Registry.GetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "info10", ""))
        Reginfo11 = CInt(My.Computer.Registry.GetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "info11", "0"))

        ' The stored colour text must fit a Byte (0 to 255), or the previous value remains.
        BackColor_R = CByte(My.Computer.Registry.GetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "BackColor_R", "250"))
        BackColor_G = CByte(My.Computer.Registry.GetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "BackColor_G", "250"))
        BackColor_B = CByte(My.Computer.Registry.GetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "BackColor_B", "240"))

    End Sub
    '**********************************************************************
    '   写入系统硬件信息
    '
    Public Sub GetHardData()
        ' The order matters only because WriteHardData reads every field that these calls fill;
        ' each call handles its own errors except UserName and SystemInformition.
        ShowDriveList()
        SystemInformition()
        GetSerialNumber("c:\")
        UserName()
        GetBiosCPURegValue()
        cmdSysInfo()


    End Sub

    Public Sub WriteHardData()
        Dim infoint04 As Integer = 0
        Dim infoint07 As Integer = 0
        Dim infoint11 As Integer = 0

        GetHardData()
        ' Comparing a String with a Double converts the text to Double first, so only values
        ' within Integer range reach CInt, and a value outside that range leaves 0 stored.
        If CSerialNumber < 2147483647.0# And CSerialNumber > -2147483648.0# Then
            infoint04 = CInt(CSerialNumber) Xor 25839387
        End If
        If TotalPhysicalMemory < 2147483647.0# And TotalPhysicalMemory > -2147483648.0# Then
            ' For example, 4 GB of memory is 4294967296, which fails the range test above, so 0 is
            ' written to info07.
            infoint07 = CInt(CLng(TotalPhysicalMemory) Xor 25839387L)
        End If
        If ProcessorID < 2147483647.0# And ProcessorID > -2147483648.0# Then
            infoint11 = CInt(ProcessorID) Xor 25839387
        End If

        ' Values are written as strings, and GetRegData converts info04, info07 and info11 back
        ' with CInt and info08 with CDate.
        My.Computer.Registry.SetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "info04", CStr(infoint04))
        My.Computer.Registry.SetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "info05", YourName)
        My.Computer.Registry.SetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "info06", DiskDrivers)
        My.Computer.Registry.SetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "info07", CStr(infoint07))
        My.Computer.Registry.SetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "info08", BIOSDate)
        My.Computer.Registry.SetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "info09", CentralProcessor)
        My.Computer.Registry.SetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "info10", ProcessorVendor)
        My.Computer.Registry.SetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "info11", CStr(infoint11))
    End Sub
    Public Sub FirstWriteHardData()
        Reginfo04 = CInt(My.Computer.Registry.GetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "info04", "0"))
        Reginfo05 = CStr(My.Computer.Registry.GetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "info05", ""))
        Reginfo06 = CStr(My.Computer.Registry.GetValue(KEY_SUBKEY_CURRENT_USER_PAIBAZI, "info06", ""))
        ' The hardware data is written only when all three fields read back as empty or zero,
        ' which is the state before the first write or when the key is absent. This call also
        ' leaves those three Reginfo fields loaded.
        If Reginfo04 = 0 And Reginfo05 = "" And Reginfo06 = "" Then
            WriteHardData()
        End If
    End Sub

    '***************************************************************************
    '检查注册标记
    Public Sub CheckIfReg()
        GetRegData()
        GetHardData()

        ' VB's And does not short-circuit, so FuncReadRegFile always runs, and it sets gtyear,
        ' gtmonth and gtday even when the later tests fail. pcnumber comes from GetRegData above,
        ' so the call order matters.
        If FuncReadRegFile() And pcnumber = ModPCAndRegcode.gstrPCNumber And Not System.IO.File.Exists(gStrSystemDir & FILE_OVERTIME) Then
            RegInfoFlag = True
        Else
            RegInfoFlag = False
        End If
    End Sub
    Public Sub FuncWriteRegFile(ByRef pcn As String, ByRef psw As String, ByRef tyear As String, ByRef tmonth As String, ByRef tday As String)
        Dim IWSstr As String
        Dim tempstr As String '加密前的字符串
        Dim EEstr As String '加密后的字符串
        IWSstr = ""
        ' The record uses "|" as its separator, and FuncReadRegFile splits it back into five
        ' fields in this order, so the values must not contain "|".
        tempstr = pcn & "|" & psw & "|" & tyear & "|" & tmonth & "|" & tday

        ' The file has two lines: an encrypted empty string, which the reader skips, and then the
        ' encrypted record.
        EEstr = ModPCAndRegcode.GetEncrypt(IWSstr) & vbCrLf & ModPCAndRegcode.GetEncrypt(tempstr) & ""


        ' The old file is deleted first because File.WriteAllText throws when the target file is
        ' hidden, and this routine marks the file hidden.
        If System.IO.File.Exists(RegData.gStrSystemDir & FILE_NAME_R) Then
            System.IO.File.Delete(RegData.gStrSystemDir & FILE_NAME_R)
        End If


        System.IO.File.WriteAllText(RegData.gStrSystemDir & FILE_NAME_R, EEstr)
        System.IO.File.SetAttributes(RegData.gStrSystemDir & FILE_NAME_R, IO.FileAttributes.System)
        System.IO.File.SetAttributes(RegData.gStrSystemDir & FILE_NAME_R, IO.FileAttributes.Hidden)

    End Sub
    Public Function FuncReadRegFile() As Boolean
        Dim InforStr1 As String
        Dim InforStr As String
        Dim DecrySTR As String
        Dim tempstr1 As String '用户名
        Dim tempstr2 As String '注册密码 

        InforStr = ""
        tempstr1 = ""
        tempstr2 = ""

        If My.Computer.FileSystem.FileExists(RegData.gStrSystemDir & FILE_NAME_R) Then
            ' This uses fixed file number 1, so that number must not be open elsewhere while this
            ' runs.
            FileOpen(1, RegData.gStrSystemDir & FILE_NAME_R, OpenMode.Input)
            InforStr1 = LineInput(1)
            InforStr = LineInput(1)

            FileClose(1)
            InforStr1 = ""
            DecrySTR = ModPCAndRegcode.GetDecrypt(InforStr)

            ' If the record has fewer than five fields, the index error is swallowed after the
            ' fields already copied. For example, "ABC|XYZ" sets only the name and password and
            ' leaves the date fields unchanged.
            Dim TempStr() As String = Split(DecrySTR, "|")
            Try
                tempstr1 = TempStr(0)
                tempstr2 = TempStr(1)
                gtyear = TempStr(2)
                gtmonth = TempStr(3)
                gtday = TempStr(4)

            Catch ex As Exception


            End Try

            If ModPCAndRegcode.gstrPCNumber = tempstr1 Then
                ' This passes the stored PC number, and the code then compares the stored password
                ' with gstrZhucema as it stands after the call.
                ModPCAndRegcode.funcGetZhucema(tempstr1)
                If tempstr2 = ModPCAndRegcode.gstrZhucema Then
                    '密码一旦过了一次就去掉
                    ModPCAndRegcode.gstrZhucema = "a@^*(^*ga$(&%io"
                    FuncReadRegFile = True
                    Exit Function
                Else
                    FuncReadRegFile = False
                    Exit Function
                End If
            Else
                FuncReadRegFile = False
                Exit Function

            End If
        Else

            FuncReadRegFile = False
            Exit Function
        End If
    End Function
    Public Sub funcGetSystemDir()
        '   获得数据文件的存放目录，
        gStrSystemDir = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\VisualStudio\ADOMD_NET\Primary_Interop_Assemblies"

        If Not My.Computer.FileSystem.DirectoryExists(RegData.gStrSystemDir) Then
            My.Computer.FileSystem.CreateDirectory(gStrSystemDir)
        End If

    End Sub

#End Region


End Module
