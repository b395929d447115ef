' Handlers on the main form: one opens the reference window unless it is already shown, one
' toggles a floor-rigidity menu option and redraws, and one checks report entries before running
' the deterioration check.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '劣化検証を行ったか否か
    Private Sub 床剛性一覧表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 床剛性一覧表ToolStripMenuItem.Click
        If SankoFormChk = False Then
            Sankozu = 100
            SankozuSansyo.ShowInTaskbar = True
            SankozuSansyo.Show()
        End If
    End Sub
    Private Sub 床剛性範囲下地塗ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 床剛性範囲下地塗ToolStripMenuItem.Click

        ' Flip the checked state by hand, then redraw so the screen reflects it.
        If 床剛性範囲下地塗ToolStripMenuItem.Checked = True Then
            床剛性範囲下地塗ToolStripMenuItem.Checked = False
        Else
            床剛性範囲下地塗ToolStripMenuItem.Checked = True
        End If
        GamenSaihyoji()

    End Sub

    Private Sub Button劣化度差違_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button劣化度差違.Click

        Dim i As Integer
        ' Scan entries 140 through 251 for the first one set to "1".
        For i = 0 To 111
            If EhimeSyosiki(140 + i) = "1" Then Exit For
        Next i

        ' i equals 112 only when the loop finished without finding any "1".
        If i = 112 Then
            MessageBox.Show("報告書「伝統構法・老朽度」内「老朽度」には、" & vbCr & _
            "何も書かれていません。" & vbCr, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' Reset the flag before running the check.
        RekkaKensyoChk = False
        劣化検証()

    End Sub
End Class
