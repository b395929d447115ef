' Opens the attribute-editing dialog zokuseihensyu for the current selection. 属性編集 first copies
' the selection's coordinates and kind-specific values into the shared WWWork array, choosing the
' case by WorkSentakuSyile. It then disables the menus, group boxes and tool strip before showing
' the dialog. 属性編集2 copies nothing: it resets ZokuseiHensyuChk and applies the same lock.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "属性編集"
    Private Sub 属性編集()
        ' WorkStyle 35 jumps straight to FIN, so no selection check or WWWork copy happens.
        If WorkStyle = 35 Then GoTo FIN
        If WorkSentakuSyile = 1 Then    '曲線なら
            ' A WWorkLine of 0 exits before any CadData row is read, so the controls stay enabled.
            If WWorkLine = 0 Then Exit Sub
            ' Slots 0–3 hold both x values and then both y values: slot 1 is WWxx2 and slot 2 is
            ' WWyy1.
            WWWork(0) = WWxx1
            WWWork(1) = WWxx2
            WWWork(2) = WWyy1
            WWWork(3) = WWyy2
            WWWork(4) = CadData(WWorkLine, 9)
            WWWork(5) = CadData(WWorkLine, 10)
            WWWork(6) = CadData(WWorkLine, 11)
        ElseIf WorkSentakuSyile = 0 Then 'DIM寸法ならば
            ' The branch is empty, so a row whose column 0 is 1 skips the selection-count check.
            If CadData(WWorkLine, 0) = 1 Then
            ElseIf SentakuKaku4Count = 0 And SentakuKaku3Count = 0 Then      '選択されていないならば
                Exit Sub
            End If
            WWWork(0) = WWxx1
            WWWork(1) = WWxx2
            WWWork(2) = WWyy1
            WWWork(3) = WWyy2
            WWWork(4) = Situmei
            WWWork(5) = YukaZokuSei
            WWWork(6) = SitumeiHyoji
        ElseIf WorkSentakuSyile = 6 Then 'レベル寸法ならば
            If SentakuKaku4Count = 0 And SentakuKaku3Count = 0 Then      '選択されていないならば
                Exit Sub
            End If
            WWWork(0) = WWxx1
            WWWork(1) = WWxx2
            WWWork(2) = WWyy1
            WWWork(3) = WWyy2
            WWWork(4) = KoyaTakasa
        ElseIf WorkSentakuSyile = 3 Then   '文字列ならば
            If WWorkLine = 0 Then Exit Sub
            WWWork(0) = WWxx1
            ' Only the first point is stored, so slots 1 and 3 keep their earlier values.
            WWWork(2) = WWyy1
            If CadData(WWorkLine, 0) = 400 Then     '属性付き文字
                WWWork(4) = CadData(WWorkLine, 11)
            End If
        ElseIf WorkSentakuSyile = 4 Then    '引出線なら
            If WWorkLine = 0 Then Exit Sub
            WWWork(0) = WWxx1
            WWWork(1) = WWxx2
            WWWork(2) = WWyy1
            WWWork(3) = WWyy2
        ElseIf WorkSentakuSyile = 11 Then    '属性変更なら
            If WWorkLine = 0 Then Exit Sub
            ' For type 12 both points and column 9 are copied, and for type 13 only column 10; any
            ' other type copies nothing but still opens the dialog.
            If CadData(WWorkLine, 0) = 12 Then
                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
                WWWork(4) = CadData(WWorkLine, 9)
            ElseIf CadData(WWorkLine, 0) = 13 Then
                WWWork(4) = CadData(WWorkLine, 10)
            End If
        Else
            ' Any other selection kind leaves without locking the controls or opening the dialog.
            Exit Sub
        End If
FIN:
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        ' Outside style 35, Timer1 starts at 500 ms; in style 35, drawFlag is cleared instead.
        If WorkStyle <> 35 Then
            Timer1.Enabled = True
            Timer1.Interval = 500
        Else
            drawFlag = False
        End If
        zokuseihensyu.Show()
    End Sub
    Private Sub 属性編集2()
        ' WWWork is left as it stands.
        ZokuseiHensyuChk = 0
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        ' Unlike 属性編集, this routine never starts Timer1.
        If WorkStyle = 35 Then
            drawFlag = False
        End If
        zokuseihensyu.Show()
    End Sub

#End Region
End Class
