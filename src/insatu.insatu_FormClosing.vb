' Runs when the print form closes and hands control back to the main window. It re-enables the
' main window's menus, panels and toolbar, enabling the history menu only when KOJIFOLDACount is
' above zero. It restores JikuHyoji from JikuHyojiP, clears InsatuFormChk, and saves the printer,
' paper feed and display choices into KankyoSettei slot 60 and several slots from 400 to 414.
' Checkboxes are stored as 1 or 0.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These five values are copied unchanged into KankyoSettei(402) and (404) to (407) on close;
    ''' nothing here assigns them.
    ''' </summary>
    Dim SumikadoChk, TyokkaChk, SmollPrint, Sujikai3kaku, KitenHyoji As Object

    Private Sub insatu_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Pblank As String = ""

        maincad.ファイルToolStripMenuItem.Enabled = True
        If KOJIFOLDACount > 0 Then
            maincad.読込履歴ToolStripMenuItem.Enabled = True
        End If
        maincad.印刷ToolStripMenuItem.Enabled = True
        maincad.環境設定ToolStripMenuItem.Enabled = True
        maincad.ヘルプToolStripMenuItem.Enabled = True
        Application.DoEvents()
        maincad.Panel入力状態.Enabled = True
        maincad.GroupBox1.Enabled = True
        maincad.GroupBox2.Enabled = True
        maincad.ToolStrip1.Enabled = True
        maincad.main_bord.Enabled = True
        JikuHyoji = JikuHyojiP
        InsatuFormChk = False
        KankyoSettei(60) = Trim(Comboプリンター.Text)
        ' Pinsatu ends up holding the same trimmed printer name stored in slot 60.
        Pinsatu = KankyoSettei(60)
        If Check給紙方法.Checked = False Then
            KankyoSettei(400) = 0
        Else
            KankyoSettei(400) = 1
        End If
        KankyoSettei(401) = Combo給紙.Text
        KankyoSettei(402) = SmollPrint
        KankyoSettei(404) = Sujikai3kaku
        KankyoSettei(405) = SumikadoChk
        KankyoSettei(406) = TyokkaChk
        KankyoSettei(407) = KitenHyoji
        If Check金物数量.Checked Then
            KankyoSettei(409) = 1
        Else
            KankyoSettei(409) = 0
        End If
        If Check壁倍率表示.Checked Then
            KankyoSettei(410) = 1
        Else
            KankyoSettei(410) = 0
        End If
        If CheckＮ値表示.Checked Then
            KankyoSettei(411) = 1
        Else
            KankyoSettei(411) = 0
        End If
        If Check室名表示.Checked Then
            KankyoSettei(412) = 1
        Else
            KankyoSettei(412) = 0
        End If
        If Check頁印刷中央下.Checked Then
            KankyoSettei(413) = 1
        Else
            KankyoSettei(413) = 0
        End If
        If Checkズレ修正.Checked Then
            KankyoSettei(414) = 1
        Else
            KankyoSettei(414) = 0
        End If
        ' Timer2 on the main window is switched to match JidoHozonChk, after all settings are
        ' written.
        If JidoHozonChk Then
            maincad.Timer2.Enabled = True
        Else
            maincad.Timer2.Enabled = False
        End If
        maincad.Activate()

    End Sub


End Class
