' A secondary rich-text editing window opened from frmMain, whose menu items hand undo, cut, copy,
' paste and select-all straight to RichTextBox1. Menu enablement is refreshed on load and each
' time the context menu opens: Cut and Copy require a selection, and Paste requires clipboard
' text.
Option Compare Text
Friend Class frmNewWindow
    Inherits System.Windows.Forms.Form


    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmNewWindow_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Opens 90 pixels below and right of frmMain's current position.
        Me.Top = frmMain.Top + 90
        Me.Left = frmMain.Left + 90

        ' Paste stays enabled if either format has content; for example, plain text "abc" with no
        ' RTF gives Rtf "" but Text non-empty, so Paste is enabled.
        If My.Computer.Clipboard.GetText(TextDataFormat.Rtf) = "" And My.Computer.Clipboard.GetText(TextDataFormat.Text) = "" Then
            PasteToolStripMenuItem.Enabled = False
        Else
            PasteToolStripMenuItem.Enabled = True
            PasteToolStripMenuItem.Enabled = True
        End If
    End Sub


    Private Sub UndoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UndoToolStripMenuItem.Click
        RichTextBox1.Undo()
    End Sub

    Private Sub CutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CutToolStripMenuItem.Click
        RichTextBox1.Cut()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click
        RichTextBox1.Copy()
    End Sub

    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteToolStripMenuItem.Click
        RichTextBox1.Paste()
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectAllToolStripMenuItem.Click
        RichTextBox1.SelectAll()
    End Sub

    Private Sub FontToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FontToolStripMenuItem.Click
        Dim dialog1 As Windows.Forms.FontDialog
        dialog1 = New FontDialog
        ' ShowColor makes the dialog also return a color, applied with the font; Cancel leaves the
        ' selection untouched.
        dialog1.ShowColor = True
        If dialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' With nothing selected, the font and color apply at the caret to text typed next.
            RichTextBox1.SelectionFont = dialog1.Font
            RichTextBox1.SelectionColor = dialog1.Color
        End If
    End Sub

    Private Sub docContextMenuStrip_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles docContextMenuStrip.Opening
        ' Checked on every opening, so the menu reflects the current selection and clipboard
        ' rather than the state at load.
        If RichTextBox1.SelectedText = "" Then
            CutToolStripMenuItem.Enabled = False
            CopyToolStripMenuItem.Enabled = False
        Else
            CutToolStripMenuItem.Enabled = True
            CopyToolStripMenuItem.Enabled = True
        End If

        If My.Computer.Clipboard.GetText(TextDataFormat.Rtf) = "" And My.Computer.Clipboard.GetText(TextDataFormat.Text) = "" Then
            PasteToolStripMenuItem.Enabled = False
        Else
            PasteToolStripMenuItem.Enabled = True
        End If
    End Sub
End Class
