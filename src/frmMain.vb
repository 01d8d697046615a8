' Declares the designer-generated partial Windows Forms class, with private per-instance String,
' Short, Integer and Boolean fields that start as Nothing, zero or False until assigned.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
    Dim checkPrint As Integer
    Dim pcn As String
    Dim StrBazi As String
    Dim TmpPassflag As String
    Dim IntKeepFlag As Short
    Dim fHeight As Short
    Dim frmflag As Short
    Dim lstrWangShuai As Integer
    Dim strshuoming As String
    Dim strBaziDayun As String
    Dim paibaziOk As Boolean

   'Required by the Windows Form Designer

End Class
