' When this form closes, it re-enables the main window's menus, panels and toolbar, lets the edit,
' view and input controls back only when JikuHyoji is 0 and print only when it is 4, clears
' KankyoFormChk, sets KaberyoSaiKeisanChk, and turns Timer2 on or off to match JidoHozonChk.
Partial Public Class kankyo
    Inherits System.Windows.Forms.Form

    Private Sub kankyo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim AA1 As String = ""
        ' ### 2012.02.14 ###
        maincad.ファイルToolStripMenuItem.Enabled = True

        ' The history menu stays disabled unless KOJIFOLDACount is positive.
        If KOJIFOLDACount > 0 Then
            maincad.読込履歴ToolStripMenuItem.Enabled = True
        End If

        If JikuHyoji = 0 Then
            maincad.編集ToolStripMenuItem.Enabled = True
            maincad.表示ToolStripMenuItem.Enabled = True
        End If

        If JikuHyoji = 4 Then
            maincad.印刷ToolStripMenuItem.Enabled = True
        End If
        maincad.環境設定ToolStripMenuItem.Enabled = True
        maincad.ヘルプToolStripMenuItem.Enabled = True
        ' Pending window messages are processed here, before the remaining panels and toolbar are
        ' enabled.
        System.Windows.Forms.Application.DoEvents()
        If JikuHyoji = 0 Then maincad.Panel入力状態.Enabled = True
        maincad.GroupBox1.Enabled = True
        maincad.GroupBox2.Enabled = True
        maincad.Panel座標面積.Enabled = True
        maincad.main_bord.Enabled = True
        maincad.ToolStrip1.Enabled = True

        ' ### 2010.03.10 タブコントロール用 ###
        maincad.TabControl1.Enabled = True

        KankyoFormChk = False

        KaberyoSaiKeisanChk = True
        ' ### 2010.02.12 自動保存 ###
        If JidoHozonChk = True Then
            ' Timer2 is set from JidoHozonChk on every close, so it ends disabled whenever that
            ' flag is False.
            maincad.Timer2.Enabled = True
        Else
            maincad.Timer2.Enabled = False
        End If

    End Sub

End Class
