Option Compare Text
Option Strict Off
Option Explicit On
''' <summary>
''' Find-and-replace dialog that works on the text of frmMain.RtbPrintCtrl1. Search puts the search
''' box text into gFindString and calls FindIt, which searches case-insensitively from the caret,
''' selects the match and records its start in FoundPos. Replace overwrites the current selection
''' only when it already equals the search text, then searches again. Pressing Enter in either box
''' triggers the matching button, and the TextChanged handlers enable each button only when its
''' boxes are non-empty.
''' </summary>
Friend Class frmSearch
	Inherits System.Windows.Forms.Form
	Dim FoundPos As Integer
	Dim gFirstTime As Integer
	Dim gFindString As String
	Dim findNumber As Short
	Private Sub txtSearchText_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSearchText.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Key code 13 is Enter, which acts as a click on Search.
		If KeyAscii = 13 Then
			cmdSearch_Click(cmdSearch, New System.EventArgs())
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub txtReplaceText_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtReplaceText.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Enter only triggers Replace while the Replace button is enabled, so an empty box never
		' causes a replacement.
		If KeyAscii = 13 And cmdReplace.Enabled Then
			cmdReplace_Click(cmdReplace, New System.EventArgs())
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub cmdReplace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReplace.Click
		' Under Option Compare Text this equality ignores case, so a selected "ABC" is replaced
		' when the search text is "abc".
		If frmMain.RtbPrintCtrl1.SelectedText <> "" And frmMain.RtbPrintCtrl1.SelectedText = txtSearchText.Text Then
			frmMain.RtbPrintCtrl1.SelectedText = txtReplaceText.Text
		End If
		cmdSearch_Click(cmdSearch, New System.EventArgs())
	End Sub
	
	Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click
		gFindString = txtSearchText.Text
		FindIt()
	End Sub
	
	Private Sub frmSearch_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		txtSearchText.Text = ""
		txtReplaceText.Text = ""

        ' Reset the search state so the first search can match text starting right at the caret.
        FoundPos = 0
        gFirstTime = 1
        findNumber = 0
        txtSearchText.TabIndex = 0
		cmdSearch.Enabled = False
		cmdReplace.Enabled = False
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub txtReplaceText_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtReplaceText.TextChanged
		If Me.txtSearchText.Text <> "" Then cmdReplace.Enabled = True
		' Replace needs both boxes filled, so clearing either box disables it.
		If Me.txtReplaceText.Text = "" Or Me.txtSearchText.Text = "" Then cmdReplace.Enabled = False
	End Sub
	
	Private Sub txtSearchText_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSearchText.TextChanged
		cmdSearch.Enabled = True
		If Me.txtSearchText.Text = "" Then
			cmdSearch.Enabled = False
			cmdReplace.Enabled = False
		End If
		If Me.txtSearchText.Text <> "" And Me.txtReplaceText.Text <> "" Then cmdReplace.Enabled = True
	End Sub
	
	Sub FindIt()
        Dim Pos As Integer
		Dim Increment As Short
		Dim TempString, SourceString As String
		Dim Msg As Short
		' Increment skips past a match that is still selected. Example: a match at 0-based index 4
		' gives FoundPos 4, so Pos becomes 5 and InStr starts at character 6, not at the same
		' match again.
		If FoundPos = frmMain.RtbPrintCtrl1.SelectionStart Then
			Increment = 1
		Else
			Increment = 0
		End If
		' The first search after load has no previous match, so it starts exactly at the caret.
		If gFirstTime Then Increment = 0
		Pos = frmMain.RtbPrintCtrl1.SelectionStart + Increment
		TempString = gFindString
		SourceString = frmMain.RtbPrintCtrl1.Text
		' InStr counts from 1 while SelectionStart counts from 0, hence the +1 here and the -1
		' below. A result of 0 means no match.
		Pos = InStr(Pos + 1, SourceString, TempString, CompareMethod.Text)
		If Pos Then
			frmMain.RtbPrintCtrl1.SelectionStart = Pos - 1
			frmMain.RtbPrintCtrl1.SelectionLength = Len(TempString)
			frmMain.RtbPrintCtrl1.HideSelection = False
			Me.Activate()
		Else
			Msg = MsgBox("未找到搜索文本", MsgBoxStyle.Exclamation)
        End If
        ' On a failed search this stores the unchanged caret, so the next search also starts one
        ' character later.
        FoundPos = frmMain.RtbPrintCtrl1.SelectionStart
        gFirstTime = 0
    End Sub
End Class
