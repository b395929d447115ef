' Each click flips the テキスト全選択 menu item's check mark and copies the new state into TextSentakuChk
' and, as text, into KankyoSettei(98).
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' テキストを全選択する
    ''' </summary>
    Private Sub テキスト全選択ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles テキスト全選択ToolStripMenuItem.Click
        ' Both branches set the check mark, flag and setting slot together, so the three stay in
        ' step.
        If テキスト全選択ToolStripMenuItem.Checked = False Then
            テキスト全選択ToolStripMenuItem.Checked = True
            TextSentakuChk = True
            KankyoSettei(98) = "True"
        Else
            テキスト全選択ToolStripMenuItem.Checked = False
            TextSentakuChk = False
            KankyoSettei(98) = "False"
        End If
    End Sub
End Class
