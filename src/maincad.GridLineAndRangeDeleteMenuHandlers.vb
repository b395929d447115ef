' Carries out three menu commands that remove data from the drawing held in maincad's shared
' arrays: deleting grid lines by direction, deleting CAD lines that lie outside the display range,
' and deleting the display range boundary itself. Each command asks for confirmation, edits the
' arrays in place, sets HozonCHK to True to mark unsaved changes, and calls GamenSaihyoji to
' redraw. Grid lines live in SinData, with their kind (1 or 2) in column 0 and a serial number
' within that kind in column 9. The range deletion reads a four-segment boundary from KyokaiData,
' where row 1 column 0 equal to 1000 means a boundary exists, and otherwise uses the HyojiZahyo
' distance. The first two commands disable both undo controls when they get past their early
' exits.
Partial Public Class maincad
    'クリックにより通り芯全削除
    Private Sub 通り芯全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Ｘ方向Ｙ軸通り芯全削除ToolStripMenuItem.Click, Ｙ方向Ｘ軸通り芯全削除ToolStripMenuItem.Click, 両方向通り芯全削除ToolStripMenuItem.Click

        Dim ix As Integer
        Dim ix2 As Integer
        Dim ix3 As Integer
        ' ZD is a scratch buffer that receives the surviving rows packed from index 1, so SinData
        ' can be cleared and refilled without gaps.
        Dim ZD(1000, 29) As Object
        ' The three menu items share this handler and are told apart by their Tag: 1 removes grid
        ' lines of kind 2, 2 removes kind 1, and 3 removes every grid line.
        Select Case sender.tag
            Case 1
                'Ｘ方向Ｙ軸
                If MessageBox.Show("Ｘ方向Ｙ軸の通り芯を、全て削除します。" & vbCr & _
                                   vbCr & _
                                   "よろしいですか？", "確認", _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    Exit Sub
                End If
                ' If there are no lines of this kind, the handler returns after the question
                ' without marking changes or touching the undo controls.
                If YSinCount = 0 Then
                    Exit Sub
                End If
                YSinCount = 0
                'ＤＡＴＡ整理-Ｙ軸
                For ix = 1 To SinCount
                    ' The first pass blanks columns 0 to 18 of each kind-2 row. The zero left in
                    ' column 0 marks the row as empty, and the next pass squeezes these holes out.
                    If SinData(ix, 0) = 2 Then
                        For ix2 = 0 To 18
                            SinData(ix, ix2) = 0
                        Next
                    End If
                Next

                For ix = 1 To SinCount
                    ' Compaction copies each row with a nonzero kind into ZD in order, so ix3,
                    ' which starts at 0, ends as the number of surviving lines. Example: rows 1 to
                    ' 4 with kinds 1,2,1,2 leave rows 1 and 3, which become ZD rows 1 and 2, and
                    ' ix3 = 2.
                    If SinData(ix, 0) = 0 Then
                        'ここでは、処理しない
                    Else
                        ix3 = ix3 + 1
                        For ix2 = 0 To 18
                            ZD(ix3, ix2) = SinData(ix, ix2)
                        Next
                    End If
                Next

                ' Rows 0 to 100 are cleared before the refill so that no stale row remains past
                ' the new count.
                For ix = 0 To 100
                    For ix2 = 0 To 18
                        SinData(ix, ix2) = 0
                    Next
                Next

                ' When nothing survives, there is nothing to copy back and SinCount simply becomes
                ' 0 below.
                If ix3 = 0 Then
                Else
                    XSinCount = 0
                    YSinCount = 0

                    ' The packed rows go back from index 1, and column 9 is renumbered separately
                    ' for each kind while both counters are rebuilt from the rows themselves. In
                    ' the example above, the two kind-1 rows get serials 1 and 2 and XSinCount
                    ' ends at 2.
                    For ix = 1 To ix3
                        For ix2 = 0 To 18
                            SinData(ix, ix2) = ZD(ix, ix2)
                        Next

                        If SinData(ix, 0) = 1 Then
                            XSinCount = XSinCount + 1
                            SinData(ix, 9) = XSinCount
                        ElseIf SinData(ix, 0) = 2 Then
                            YSinCount = YSinCount + 1
                            SinData(ix, 9) = YSinCount
                        End If
                    Next
                End If
                ' SinCount becomes the packed count, and DFSinCount is kept equal to it.
                SinCount = ix3
                DFSinCount = SinCount

                'ここで進行状況
                HozonCHK = True

                GamenSaihyoji()
            Case 2
                'Ｙ方向Ｘ軸
                If MessageBox.Show("Ｙ方向Ｘ軸の通り芯を、全て削除します。" & vbCr & _
                                   vbCr & _
                                   "よろしいですか？", "確認", _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    Exit Sub
                End If
                ' This follows the same steps as Tag 1 with the kinds swapped: it checks XSinCount
                ' and blanks rows whose column 0 is 1.
                If XSinCount = 0 Then
                    Exit Sub
                End If
                XSinCount = 0
                'ＤＡＴＡ整理-Ｘ軸
                For ix = 1 To SinCount
                    If SinData(ix, 0) = 1 Then
                        For ix2 = 0 To 18
                            SinData(ix, ix2) = 0
                        Next
                    End If
                Next

                For ix = 1 To SinCount
                    If SinData(ix, 0) = 0 Then
                        'ここでは、処理しない
                    Else
                        ix3 = ix3 + 1
                        For ix2 = 0 To 18
                            ZD(ix3, ix2) = SinData(ix, ix2)
                        Next
                    End If
                Next

                For ix = 0 To 100
                    For ix2 = 0 To 18
                        SinData(ix, ix2) = 0
                    Next
                Next

                If ix3 = 0 Then
                Else
                    XSinCount = 0
                    YSinCount = 0

                    For ix = 1 To ix3
                        For ix2 = 0 To 18
                            SinData(ix, ix2) = ZD(ix, ix2)
                        Next

                        If SinData(ix, 0) = 1 Then
                            XSinCount = XSinCount + 1
                            SinData(ix, 9) = XSinCount
                        ElseIf SinData(ix, 0) = 2 Then
                            YSinCount = YSinCount + 1
                            SinData(ix, 9) = YSinCount
                        End If
                    Next
                End If
                SinCount = ix3
                DFSinCount = SinCount

                'ここで進行状況
                HozonCHK = True

                GamenSaihyoji()
            Case 3
                '両方向
                If MessageBox.Show("両方向の通り芯を、全て削除します。" & vbCr & _
                                   vbCr & _
                                   "よろしいですか？", "確認", _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    Exit Sub
                End If
                ' The handler returns only when neither kind has any lines.
                If YSinCount = 0 And XSinCount = 0 Then
                    Exit Sub
                End If

                ' Because everything is removed, no compaction is needed: the counters reset to 0
                ' and rows 1 to 100 are cleared directly.
                YSinCount = 0
                XSinCount = 0
                SinCount = 0
                DFSinCount = 0
                For ix = 1 To 100
                    For ix2 = 0 To 18
                        SinData(ix, ix2) = 0
                    Next
                Next
                HozonCHK = True

                GamenSaihyoji()

            Case Else
                'ここは通らない

        End Select
        戻るToolStripMenuItem.Enabled = False
        ' Together with the menu item on the previous line, this disables the undo toolbar button
        ' after any change. It also runs for an unmatched Tag, but not after the early exits
        ' above.
        ToolStrip戻る.Enabled = False
    End Sub

    '表示範囲外ＤＡＴＡを削除
    Private Sub 範囲外削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles 表示座標範囲外削除ToolStripMenuItem.Click

        Dim KH As Integer
        Dim ix As Integer
        Dim ix2 As Integer
        Dim DelCount As Integer = 0
        Dim DelCount2 As Integer
        Dim DelCount3 As Integer = 0
        Dim DelCount4 As Integer = 0
        Dim DelCount5 As Integer = 0
        Dim XtoKaisuu As Single = 0
        Dim XtoKaisuu2 As Single = 0
        Dim YtoKaisuu As Single = 0
        Dim YtoKaisuu2 As Single = 0

        ' These snapshots of the square and triangle floor counts are taken before any deletion.
        ' After DataSeiri and the redraw, a difference from the current Kaku4Count or Kaku3Count
        ' is reported as the number removed.
        DelCount3 = Kaku4Count
        DelCount4 = Kaku3Count

        ' With no lines there is nothing to test, so the handler returns before any question.
        If LineCount = 0 Then
            Exit Sub
        End If

        ' HozonCHK True means there are unsaved changes, because every edit in this class sets it.
        ' In that case the user is asked whether to continue with the bulk deletion, and Yes is
        ' the default button.
        If HozonCHK = False Then
        Else
            KH = MessageBox.Show("現在の入力内容が保存されていません。" & vbCr & _
                                 "安全のため、保存してされた方が良いでしょう。" & vbCr & _
                                 vbCr & _
                                 "このまま操作を、継続しますか？", "確認", _
                                 MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                 MessageBoxDefaultButton.Button1)
            If KH = vbYes Then
            Else
                Exit Sub
            End If
        End If

        ' Only Tag 1 does any work; Tag 2 and any other value fall straight through to the undo
        ' reset.
        Select Case sender.tag
            Case 1
                ' If the boundary is hidden, it is switched on and the screen is redrawn so the
                ' user can see the frame before agreeing to use it.
                If 表示座標範囲線表示ToolStripMenuItem.Checked = False Then
                    表示座標範囲線表示ToolStripMenuItem.Checked = True
                    'ここで再表示処理
                    GamenSaihyoji()
                    KH = MessageBox.Show("表示した枠線で、作業します。" & vbCr & _
                                         vbCr & _
                                         "よろしいですか？", "確認", _
                                         MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                         MessageBoxDefaultButton.Button1)
                    If KH = vbYes Then
                    Else
                        Exit Sub
                    End If
                End If

                KH = MessageBox.Show("全階、表示座標範囲外の全てのＤＡＴＡを削除します。" & vbCr & _
                                     vbCr & _
                                     "よろしいですか？", "確認", _
                                     MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                     MessageBoxDefaultButton.Button2)
                If KH = vbYes Then
                Else
                    Exit Sub
                End If


                '範囲線があるかないか
                If KyokaiData(1, 0) = 1000 Then
                    ' This builds the bounding box of the four boundary rows, each holding a
                    ' segment with x1,y1 in columns 1,2 and x2,y2 in columns 3,4. Row 1 seeds the
                    ' maxima (XtoKaisuu, YtoKaisuu) and minima (XtoKaisuu2, YtoKaisuu2), and rows
                    ' 2 to 4 widen them. Example: segments (0,0)-(6000,0), (6000,0)-(6000,4000),
                    ' (6000,4000)-(0,4000) and (0,4000)-(0,0) give X 0 to 6000 and Y 0 to 4000.
                    For ix = 1 To 4
                        If ix = 1 Then
                            XtoKaisuu = Val(KyokaiData(1, 1))
                            XtoKaisuu2 = Val(KyokaiData(1, 1))
                            YtoKaisuu = Val(KyokaiData(1, 2))
                            YtoKaisuu2 = Val(KyokaiData(1, 2))

                            If XtoKaisuu < Val(KyokaiData(1, 3)) Then
                                XtoKaisuu = Val(KyokaiData(1, 3))
                            End If
                            If XtoKaisuu2 > Val(KyokaiData(1, 3)) Then
                                XtoKaisuu2 = Val(KyokaiData(1, 3))
                            End If

                            If YtoKaisuu < Val(KyokaiData(1, 4)) Then
                                YtoKaisuu = Val(KyokaiData(1, 4))
                            End If
                            If YtoKaisuu2 > Val(KyokaiData(1, 4)) Then
                                YtoKaisuu2 = Val(KyokaiData(1, 4))
                            End If
                        Else
                            If XtoKaisuu < Val(KyokaiData(ix, 1)) Then
                                XtoKaisuu = Val(KyokaiData(ix, 1))
                            End If
                            If XtoKaisuu2 > Val(KyokaiData(ix, 1)) Then
                                XtoKaisuu2 = Val(KyokaiData(ix, 1))
                            End If

                            If XtoKaisuu < Val(KyokaiData(ix, 3)) Then
                                XtoKaisuu = Val(KyokaiData(ix, 3))
                            End If
                            If XtoKaisuu2 > Val(KyokaiData(ix, 3)) Then
                                XtoKaisuu2 = Val(KyokaiData(ix, 3))
                            End If

                            If YtoKaisuu < Val(KyokaiData(ix, 2)) Then
                                YtoKaisuu = Val(KyokaiData(ix, 2))
                            End If
                            If YtoKaisuu2 > Val(KyokaiData(ix, 2)) Then
                                YtoKaisuu2 = Val(KyokaiData(ix, 2))
                            End If

                            If YtoKaisuu < Val(KyokaiData(ix, 4)) Then
                                YtoKaisuu = Val(KyokaiData(ix, 4))
                            End If
                            If YtoKaisuu2 > Val(KyokaiData(ix, 4)) Then
                                YtoKaisuu2 = Val(KyokaiData(ix, 4))
                            End If
                        End If
                    Next

                    ' A line survives only if both endpoints lie inside the box, limits included;
                    ' any coordinate outside jumps to 次へ. With the box above, a line from
                    ' (100,100) to (6500,100) fails on its x2 and is deleted, while
                    ' (0,0)-(6000,4000) is kept.
                    DelCount = 0
                    DelCount2 = 0
                    For ix = 1 To LineCount
                        If Val(CadData(ix, 1)) > XtoKaisuu Or _
                           Val(CadData(ix, 1)) < XtoKaisuu2 Then
                            GoTo 次へ
                        End If
                        If Val(CadData(ix, 3)) > XtoKaisuu Or _
                           Val(CadData(ix, 3)) < XtoKaisuu2 Then
                            GoTo 次へ
                        End If

                        If Val(CadData(ix, 2)) > YtoKaisuu Or _
                           Val(CadData(ix, 2)) < YtoKaisuu2 Then
                            GoTo 次へ
                        End If
                        If Val(CadData(ix, 4)) > YtoKaisuu Or _
                           Val(CadData(ix, 4)) < YtoKaisuu2 Then
                            GoTo 次へ
                        End If
                        GoTo 次の数値へ
                        '範囲外処理
次へ:
                        ' DelCount counts every deleted line. Kinds 2, 10, 21, 5 and 51 are left
                        ' out of DelCount2, which the result message reports as wall and other
                        ' data. Clearing columns 0 to 15 empties the row, leaving the gap for
                        ' DataSeiri to handle.
                        DelCount = DelCount + 1
                        If CadData(ix, 0) = 2 Or _
                           CadData(ix, 0) = 10 Or _
                           CadData(ix, 0) = 21 Or _
                           CadData(ix, 0) = 5 Or _
                           CadData(ix, 0) = 51 Then
                        Else
                            DelCount2 = DelCount2 + 1
                        End If
                        For ix2 = 0 To 15
                            CadData(ix, ix2) = 0
                        Next
次の数値へ:
                    Next
                Else
                    '「表示座標範囲線の設定」を、参考にし削除
                    DelCount = 0
                    ' Without a boundary, a line is deleted when the absolute value of any of its
                    ' four coordinates exceeds HyojiZahyo. The kept region is therefore the square
                    ' from -HyojiZahyo to +HyojiZahyo on both axes. With HyojiZahyo = 50000, an x
                    ' of -50001 causes deletion but 50000 does not.
                    DelCount2 = 0
                    For ix = 0 To LineCount
                        If Math.Abs(CadData(ix, 1)) > HyojiZahyo Or _
                           Math.Abs(CadData(ix, 2)) > HyojiZahyo Or _
                           Math.Abs(CadData(ix, 3)) > HyojiZahyo Or _
                           Math.Abs(CadData(ix, 4)) > HyojiZahyo Then

                            DelCount = DelCount + 1
                            If CadData(ix, 0) = 2 Or _
                               CadData(ix, 0) = 10 Or _
                               CadData(ix, 0) = 21 Or _
                               CadData(ix, 0) = 5 Or _
                               CadData(ix, 0) = 51 Then
                            Else
                                DelCount2 = DelCount2 + 1
                            End If
                            For ix2 = 0 To 15
                                CadData(ix, ix2) = 0
                            Next
                        End If
                    Next
                End If
                'データ再配置とエラーチェックをするため
                HozonCHK = True
                'データ再配置とエラーチェックを、行う
                DataSeiri()
                ' The redraw runs after DataSeiri, so the screen shows the rearranged data before
                ' the result dialogs appear.
                GamenSaihyoji()

                ' A DelCount of 0 means no line of any kind was outside. Otherwise, the
                ' wall/other, square floor and triangle floor results are shown as three separate
                ' dialogs.
                If DelCount = 0 Then
                    MessageBox.Show("該当する床・壁・その他ＤＡＴＡはありません。", "情報", _
                                         MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    '床・壁結果
                    If DelCount2 = 0 Then
                        MessageBox.Show("該当する壁・その他ＤＡＴＡはありません。", "情報", _
                                         MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("該当する壁・その他ＤＡＴＡが存在しましたので、" & vbCr & _
                                          vbCr & _
                                          DelCount2 & " 箇所、削除しました。", "情報", _
                                          MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    '四角床結果
                    If DelCount3 = Kaku4Count Then
                        MessageBox.Show("該当する四角床関連ＤＡＴＡはありません。", "情報", _
                                             MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        ' The number removed is the earlier count minus the current one: for
                        ' example, 12 square floor items before and 9 after give 3.
                        DelCount5 = DelCount3 - Kaku4Count
                        MessageBox.Show("該当する四角床関連ＤＡＴＡが存在しましたので、" & vbCr & _
                                          vbCr & _
                                          DelCount5 & " 箇所、削除しました。", "情報", _
                                          MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                    '三角床結果
                    If DelCount4 = Kaku3Count Then
                        MessageBox.Show("該当する三角床関連ＤＡＴＡはありません。", "情報", _
                                             MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        ' The triangle floor count is compared the same way, using the snapshot
                        ' taken from Kaku3Count.
                        DelCount5 = DelCount4 - Kaku3Count
                        MessageBox.Show("該当する三角床関連ＤＡＴＡが存在しましたので、" & vbCr & _
                                          vbCr & _
                                          DelCount5 & " 箇所、削除しました。", "情報", _
                                          MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                End If


            ' Tag 2 performs no action here.
            Case 2
            Case Else

        End Select
        '「戻る」
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False


    End Sub

    '表示座標範囲線削除
    Private Sub 表示座標範囲線削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles 表示座標範囲線削除ToolStripMenuItem.Click
        Dim ix As Integer
        Dim ix2 As Integer
        Dim KH As Integer

        ' Row 1 column 0 equal to 1000 is the marker that a boundary was entered; without it there
        ' is nothing to delete.
        If KyokaiData(1, 0) <> 1000 Then
            MessageBox.Show("入力された表示座標範囲線は、有りません。", "情報", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information, _
                                MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' The boundary is shown and redrawn first, so the user sees which line is about to be
        ' removed.
        If 表示座標範囲線表示ToolStripMenuItem.Checked = False Then
            表示座標範囲線表示ToolStripMenuItem.Checked = True
            'ここで再表示処理
            GamenSaihyoji()
        End If

        KH = MessageBox.Show("入力した表示座標範囲線を、削除します。" & vbCr & _
                             vbCr & _
                             "今後は、「環境設定」「DATA・Printer」の" & vbCr & _
                             "「表示座標範囲の設定」に登録された距離で、" & vbCr & _
                             "判断します。" & vbCr & _
                             vbCr & _
                             "よろしいですか？", "確認", _
                             MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                             MessageBoxDefaultButton.Button1)
        If KH = vbYes Then
            ' Clearing the whole 5 by 5 block also resets the 1000 marker, so later out-of-range
            ' deletion uses HyojiZahyo, as the message says. Afterwards the display item stays
            ' checked and enabled, and this delete item is disabled until a boundary exists again.
            For ix = 0 To 4
                For ix2 = 0 To 4
                    KyokaiData(ix, ix2) = 0
                Next
            Next
            '表示座標範囲線表示はチェックあり
            表示座標範囲線表示ToolStripMenuItem.Checked = True
            'メニューの入力制限をなしにする
            表示座標範囲線表示ToolStripMenuItem.Enabled = True
            表示座標範囲線削除ToolStripMenuItem.Enabled = False
            ' This marks the change as unsaved and redraws the screen without the boundary.
            HozonCHK = True
            GamenSaihyoji()
        Else
            Exit Sub
        End If

    End Sub

End Class
