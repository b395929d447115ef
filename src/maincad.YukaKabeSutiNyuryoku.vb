' Turns one confirmed drawing input into rows of the shared CadData table: either the edges of a
' floor or attic-floor outline, or a single wall line with its wall attributes. Floor outlines
' come from four stored corner points or from a box given by two opposite corners. Each outline is
' written as three edges (a triangle that drops one corner) or four edges, and every row carries
' the current floor Kaisu and a running group counter so the whole shape can be found again.
' LineCount is the shared fill level and is capped at 1000; when the cap is hit, or an optional
' overlap check reports a clash the user chooses to reject, every row of the current group is
' zeroed and DataSeiri is called. After each input the screen is redrawn and floor area or wall
' quantities are recomputed through the form's other routines.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "床作図"
    ''' <summary>
    ''' Runs once per completed input. drawFlag is a re-entry guard: it is cleared on entry and set
    ''' again only at the very end, so a call that arrives while this one is still running (for
    ''' example while one of its message boxes is open) does nothing. WorkSentakuSyile chooses the
    ''' work: 0 and 6 build a floor outline (6 being the attic floor per the inline comment) and 1
    ''' builds a wall line. Any other value only calls PointStyleSelect.
    ''' </summary>
    Private Sub YukaKabeSutiNyuryoku()
        Dim I, J, K As Integer
        ' Becomes True once the stored-corner four-edge floor has run its overlap check, so the
        ' shared check after the Saihyoji label is not run a second time for the same input.
        Dim YukaSakuzuChk As Boolean = False

        If drawFlag = True Then
            drawFlag = False
            ' Called before any branch, so it runs even when the selected work is neither floor,
            ' attic nor wall.
            Call PointStyleSelect()
            ' Both floor kinds share the outline code below; only the row type and a few columns
            ' differ for 6, and the triangle path is offered for 0 only.
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then

                '四角
                If SutiNyurokuData(17) <> 0 Then
                    '反転
                    If WorkSentakuSyile = 0 And SutiNyurokuData(16) > 0 Then
                        ' Triangles have their own counter, stored in column 9 so their three
                        ' edges can be found together later. The counter is raised before any row
                        ' is written, so a rolled-back triangle still uses up a number.
                        Kaku3Count = Kaku3Count + 1
                        For I = 1 To 3
                            ' SutiNyurokuData(16) names which of the four stored corners to leave
                            ' out: 1 drops corner 2, 2 drops corner 1, 3 drops corner 3 and 4
                            ' drops corner 0; the remaining three are joined in a closed loop.
                            ' Corner k is SutiNyurokuZahyo(k, 0) for x and SutiNyurokuZahyo(k, 1)
                            ' for y, shifted by the origin WX, WY.
                            Select Case SutiNyurokuData(16)
                                Case 1
                                    Select Case I
                                        Case 1
                                            wxx1 = WX + SutiNyurokuZahyo(0, 0)
                                            wxx2 = WX + SutiNyurokuZahyo(1, 0)
                                            wyy1 = WY + SutiNyurokuZahyo(0, 1)
                                            wyy2 = WY + SutiNyurokuZahyo(1, 1)
                                        Case 2
                                            wxx1 = WX + SutiNyurokuZahyo(1, 0)
                                            wxx2 = WX + SutiNyurokuZahyo(3, 0)
                                            wyy1 = WY + SutiNyurokuZahyo(1, 1)
                                            wyy2 = WY + SutiNyurokuZahyo(3, 1)
                                        Case 3
                                            wxx1 = WX + SutiNyurokuZahyo(3, 0)
                                            wxx2 = WX + SutiNyurokuZahyo(0, 0)
                                            wyy1 = WY + SutiNyurokuZahyo(3, 1)
                                            wyy2 = WY + SutiNyurokuZahyo(0, 1)
                                    End Select
                                Case 2
                                    Select Case I
                                        Case 1
                                            wxx1 = WX + SutiNyurokuZahyo(0, 0)
                                            wxx2 = WX + SutiNyurokuZahyo(2, 0)
                                            wyy1 = WY + SutiNyurokuZahyo(0, 1)
                                            wyy2 = WY + SutiNyurokuZahyo(2, 1)
                                        Case 2
                                            wxx1 = WX + SutiNyurokuZahyo(2, 0)
                                            wxx2 = WX + SutiNyurokuZahyo(3, 0)
                                            wyy1 = WY + SutiNyurokuZahyo(2, 1)
                                            wyy2 = WY + SutiNyurokuZahyo(3, 1)
                                        Case 3
                                            wxx1 = WX + SutiNyurokuZahyo(3, 0)
                                            wxx2 = WX + SutiNyurokuZahyo(0, 0)
                                            wyy1 = WY + SutiNyurokuZahyo(3, 1)
                                            wyy2 = WY + SutiNyurokuZahyo(0, 1)
                                    End Select
                                Case 3
                                    Select Case I
                                        Case 1
                                            wxx1 = WX + SutiNyurokuZahyo(0, 0)
                                            wxx2 = WX + SutiNyurokuZahyo(1, 0)
                                            wyy1 = WY + SutiNyurokuZahyo(0, 1)
                                            wyy2 = WY + SutiNyurokuZahyo(1, 1)
                                        Case 2
                                            wxx1 = WX + SutiNyurokuZahyo(1, 0)
                                            wxx2 = WX + SutiNyurokuZahyo(2, 0)
                                            wyy1 = WY + SutiNyurokuZahyo(1, 1)
                                            wyy2 = WY + SutiNyurokuZahyo(2, 1)
                                        Case 3
                                            wxx1 = WX + SutiNyurokuZahyo(2, 0)
                                            wxx2 = WX + SutiNyurokuZahyo(0, 0)
                                            wyy1 = WY + SutiNyurokuZahyo(2, 1)
                                            wyy2 = WY + SutiNyurokuZahyo(0, 1)
                                    End Select
                                Case 4
                                    Select Case I
                                        Case 1
                                            wxx1 = WX + SutiNyurokuZahyo(1, 0)
                                            wxx2 = WX + SutiNyurokuZahyo(2, 0)
                                            wyy1 = WY + SutiNyurokuZahyo(1, 1)
                                            wyy2 = WY + SutiNyurokuZahyo(2, 1)
                                        Case 2
                                            wxx1 = WX + SutiNyurokuZahyo(2, 0)
                                            wxx2 = WX + SutiNyurokuZahyo(3, 0)
                                            wyy1 = WY + SutiNyurokuZahyo(2, 1)
                                            wyy2 = WY + SutiNyurokuZahyo(3, 1)
                                        Case 3
                                            wxx1 = WX + SutiNyurokuZahyo(3, 0)
                                            wxx2 = WX + SutiNyurokuZahyo(1, 0)
                                            wyy1 = WY + SutiNyurokuZahyo(3, 1)
                                            wyy2 = WY + SutiNyurokuZahyo(1, 1)
                                    End Select
                            End Select

                            ' Cleared before each row so that only the capacity test below, or the
                            ' later overlap check, can turn it on; the same flag then means
                            ' "discard this input" at the rollback label.
                            YukaJuhukuUMU = False
                            ' The table holds at most 1000 rows. Reaching the cap in the middle of
                            ' a shape abandons the shape and jumps to the rollback, which removes
                            ' the edges already written for this group.
                            If LineCount = 1000 Then
                                MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                YukaJuhukuUMU = True
                                GoTo NyuryokuMukou1
                            Else
                                LineCount = LineCount + 1
                            End If

                            ' Row type 5 marks a triangle floor edge; the rollback below searches
                            ' for this type.
                            CadData(LineCount, 0) = 5
                            ' Coordinates are cut to one decimal, with a small bias so values just
                            ' under a tenth are not lost: 12.349 gives Int(123.49 + 0.1) = 123,
                            ' stored as 12.3, while 12.395 gives Int(124.05) = 124, stored as
                            ' 12.4. Int floors, so negative values move toward the lower tenth.
                            CadData(LineCount, 1) = Int((wxx1 * 10) + 0.1) / 10
                            CadData(LineCount, 2) = Int((wyy1 * 10) + 0.1) / 10
                            CadData(LineCount, 3) = Int((wxx2 * 10) + 0.1) / 10
                            CadData(LineCount, 4) = Int((wyy2 * 10) + 0.1) / 10
                            CadData(LineCount, 5) = Situmei
                            CadData(LineCount, 6) = 1
                            CadData(LineCount, 7) = 7
                            ' Column 8 (floor Kaisu) and column 9 (group counter) together
                            ' identify the shape; the rollback matches on both plus the row type.
                            CadData(LineCount, 8) = Kaisu
                            CadData(LineCount, 9) = Kaku3Count
                            CadData(LineCount, 10) = 8
                            ' Columns 11 to 13 are copied from the input only in the stored-corner
                            ' mode; the box mode leaves them unwritten.
                            CadData(LineCount, 11) = SutiNyurokuData(17)
                            CadData(LineCount, 12) = SutiNyurokuData(18)
                            CadData(LineCount, 13) = SutiNyurokuData(19)
                            CadData(LineCount, 14) = SitumeiHyoji1
                            CadData(LineCount, 15) = YukaZokuSei

                        Next I
                        HozonCHK = True
                        '2010/06/15
                        If JuhukuUMUChk = True Then
                            ' The overlap check runs only when JuhukuUMUChk is on. YukaJuhukuUMU
                            ' is read right after the call to decide whether to ask the user.
                            Call YukaJuhukuCHK()
                        End If

                        YukaSakuzuChk = True

                        If YukaJuhukuUMU = True Then
                            ' Yes, the default button, keeps YukaJuhukuUMU True so the rows are
                            ' discarded below; No clears it and the new shape stays.
                            If MessageBox.Show("床が重複しています。" & vbCr & vbCr _
                                             & "今の入力を無効にしますか？", _
                                               "床重複チェック", _
                                               MessageBoxButtons.YesNo, _
                                               MessageBoxIcon.Question, _
                                               MessageBoxDefaultButton.Button1) = DialogResult.No Then
                                YukaJuhukuUMU = False
                            End If
                        End If

' Reached either by falling through or from the capacity jump. With the flag on, every type 5 row
' with this triangle counter on this floor is zeroed across columns 0 to 38, the flag is cleared
' and DataSeiri is then called on the table.
NyuryokuMukou1:
                        If YukaJuhukuUMU = True Then
                            '一旦入力を無効にする
                            For J = 1 To LineCount
                                If CadData(J, 0) = 5 And _
                                   CadData(J, 9) = Kaku3Count And _
                                   CadData(J, 8) = Kaisu Then
                                    For K = 0 To 38
                                        CadData(J, K) = 0
                                    Next
                                End If
                            Next
                            YukaJuhukuUMU = False
                            Call DataSeiri()
                        End If

                        ' Triangles skip the shared overlap handling after Saihyoji and go
                        ' straight to redraw and the area update.
                        GoTo Saihyoji2
                    End If

                    ' Four-edge outlines use a separate counter, shared by floor rows (type 2) and
                    ' attic rows (type 10).
                    Kaku4Count = Kaku4Count + 1

                    For I = 1 To 4
                        ' Edges follow the stored corners in the order 0, 1, 2, 3 and back to 0,
                        ' so the rows form a closed quadrilateral chain.
                        Select Case I
                            Case 1
                                wxx1 = WX + SutiNyurokuZahyo(0, 0)
                                wxx2 = WX + SutiNyurokuZahyo(1, 0)
                                wyy1 = WY + SutiNyurokuZahyo(0, 1)
                                wyy2 = WY + SutiNyurokuZahyo(1, 1)
                            Case 2
                                wxx1 = WX + SutiNyurokuZahyo(1, 0)
                                wxx2 = WX + SutiNyurokuZahyo(2, 0)
                                wyy1 = WY + SutiNyurokuZahyo(1, 1)
                                wyy2 = WY + SutiNyurokuZahyo(2, 1)
                            Case 3
                                wxx1 = WX + SutiNyurokuZahyo(2, 0)
                                wxx2 = WX + SutiNyurokuZahyo(3, 0)
                                wyy1 = WY + SutiNyurokuZahyo(2, 1)
                                wyy2 = WY + SutiNyurokuZahyo(3, 1)
                            Case 4
                                wxx1 = WX + SutiNyurokuZahyo(3, 0)
                                wxx2 = WX + SutiNyurokuZahyo(0, 0)
                                wyy1 = WY + SutiNyurokuZahyo(3, 1)
                                wyy2 = WY + SutiNyurokuZahyo(0, 1)
                        End Select

                        YukaJuhukuUMU = False
                        ' Same 1000-row cap; a full table jumps to the rollback for this four-edge
                        ' group instead of writing a partial outline.
                        If LineCount = 1000 Then
                            MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            YukaJuhukuUMU = True
                            GoTo NyuryokuMukou2
                        Else
                            LineCount = LineCount + 1
                        End If

                        ' Floor edge: row type 2 with the room data in columns 5, 14 and 15,
                        ' matching the triangle rows except for the type.
                        If WorkSentakuSyile = 0 Then
                            CadData(LineCount, 0) = 2
                            CadData(LineCount, 1) = Int((wxx1 * 10) + 0.1) / 10
                            CadData(LineCount, 2) = Int((wyy1 * 10) + 0.1) / 10
                            CadData(LineCount, 3) = Int((wxx2 * 10) + 0.1) / 10
                            CadData(LineCount, 4) = Int((wyy2 * 10) + 0.1) / 10
                            CadData(LineCount, 5) = Situmei
                            CadData(LineCount, 6) = 1
                            CadData(LineCount, 7) = 7
                            CadData(LineCount, 8) = Kaisu
                            CadData(LineCount, 9) = Kaku4Count
                            CadData(LineCount, 10) = 8
                            CadData(LineCount, 11) = SutiNyurokuData(17)
                            CadData(LineCount, 12) = SutiNyurokuData(18)
                            CadData(LineCount, 13) = SutiNyurokuData(19)
                            CadData(LineCount, 14) = SitumeiHyoji1
                            CadData(LineCount, 15) = YukaZokuSei
                        ElseIf WorkSentakuSyile = 6 Then
                            '小屋床の場合
                            CadData(LineCount, 0) = 10
                            CadData(LineCount, 1) = Int((wxx1 * 10) + 0.1) / 10
                            CadData(LineCount, 2) = Int((wyy1 * 10) + 0.1) / 10
                            CadData(LineCount, 3) = Int((wxx2 * 10) + 0.1) / 10
                            CadData(LineCount, 4) = Int((wyy2 * 10) + 0.1) / 10
                            ' Attic edges carry KoyaTakasa in column 5 instead of Situmei and 2 in
                            ' column 7 instead of 7, and leave columns 14 and 15 unwritten.
                            CadData(LineCount, 5) = KoyaTakasa
                            CadData(LineCount, 6) = 1
                            CadData(LineCount, 7) = 2
                            CadData(LineCount, 8) = Kaisu
                            CadData(LineCount, 9) = Kaku4Count
                            CadData(LineCount, 10) = 8
                            CadData(LineCount, 11) = SutiNyurokuData(17)
                            CadData(LineCount, 12) = SutiNyurokuData(18)
                            CadData(LineCount, 13) = SutiNyurokuData(19)
                        End If
                    Next I
                    ' Attic outlines bypass the overlap check entirely; the jump to Saihyoji sends
                    ' them straight on to the redraw.
                    If WorkSentakuSyile = 6 Then
                        GoTo Saihyoji
                    End If
                    '2010/06/15
                    If JuhukuUMUChk = True Then
                        Call YukaJuhukuCHK()
                    End If

                    ' Marks the check as done, so the check after Saihyoji, which this path still
                    ' falls through to, is skipped.
                    YukaSakuzuChk = True

                    If YukaJuhukuUMU = True Then
                        If MessageBox.Show("床が重複しています。" & vbCr & vbCr _
                                         & "今の入力を無効にしますか？", _
                                           "床重複チェック", _
                                           MessageBoxButtons.YesNo, _
                                           MessageBoxIcon.Question, _
                                           MessageBoxDefaultButton.Button1) = DialogResult.No Then
                            YukaJuhukuUMU = False
                        End If
                    End If

' This rollback matches type 2 or type 10 rows, since the capacity jump can come from either floor
' or attic input.
NyuryokuMukou2:
                    If YukaJuhukuUMU = True Then
                        '一旦入力を無効にする
                        For J = 1 To LineCount
                            If (CadData(J, 0) = 2 Or CadData(J, 0) = 10) And _
                               CadData(J, 9) = Kaku4Count And _
                               CadData(J, 8) = Kaisu Then
                                For K = 0 To 38
                                    CadData(J, K) = 0
                                Next
                            End If
                        Next
                        YukaJuhukuUMU = False
                        Call DataSeiri()

                    End If
                Else

                    '反転
                    If WorkSentakuSyile = 0 And SutiNyurokuData(16) > 0 Then
                        ' Box mode: the outline comes from the two opposite corners (WWxx1, WWyy1)
                        ' and (WWxx2, WWyy2) rather than from stored points.
                        Kaku3Count = Kaku3Count + 1
                        For I = 1 To 3
                            ' SutiNyurokuData(16) picks which box corner is left out: 1 drops (x2,
                            ' y1), 2 drops (x2, y2), 3 drops (x1, y1) and 4 drops (x1, y2). For
                            ' example, with x1 = 0, y1 = 0, x2 = 4, y2 = 3 and value 1, the edges
                            ' are (0,3)-(4,3), (4,3)-(0,0) and (0,0)-(0,3).
                            Select Case SutiNyurokuData(16)
                                Case 1
                                    Select Case I
                                        Case 1
                                            wxx1 = WX + WWxx1
                                            wxx2 = WX + WWxx2
                                            wyy1 = WY + WWyy2
                                            wyy2 = WY + WWyy2
                                        Case 2
                                            wxx1 = WX + WWxx2
                                            wxx2 = WX + WWxx1
                                            wyy1 = WY + WWyy2
                                            wyy2 = WY + WWyy1
                                        Case 3
                                            wxx1 = WX + WWxx1
                                            wxx2 = WX + WWxx1
                                            wyy1 = WY + WWyy1
                                            wyy2 = WY + WWyy2
                                    End Select
                                Case 2
                                    Select Case I
                                        Case 1
                                            wxx1 = WX + WWxx1
                                            wxx2 = WX + WWxx2
                                            wyy1 = WY + WWyy1
                                            wyy2 = WY + WWyy1
                                        Case 2
                                            wxx1 = WX + WWxx2
                                            wxx2 = WX + WWxx1
                                            wyy1 = WY + WWyy1
                                            wyy2 = WY + WWyy2
                                        Case 3
                                            wxx1 = WX + WWxx1
                                            wxx2 = WX + WWxx1
                                            wyy1 = WY + WWyy2
                                            wyy2 = WY + WWyy1
                                    End Select
                                Case 3
                                    Select Case I
                                        Case 1
                                            wxx1 = WX + WWxx1
                                            wxx2 = WX + WWxx2
                                            wyy1 = WY + WWyy2
                                            wyy2 = WY + WWyy2
                                        Case 2
                                            wxx1 = WX + WWxx2
                                            wxx2 = WX + WWxx2
                                            wyy1 = WY + WWyy2
                                            wyy2 = WY + WWyy1
                                        Case 3
                                            wxx1 = WX + WWxx2
                                            wxx2 = WX + WWxx1
                                            wyy1 = WY + WWyy1
                                            wyy2 = WY + WWyy2
                                    End Select
                                Case 4
                                    Select Case I
                                        Case 1
                                            wxx1 = WX + WWxx1
                                            wxx2 = WX + WWxx2
                                            wyy1 = WY + WWyy1
                                            wyy2 = WY + WWyy1
                                        Case 2
                                            wxx1 = WX + WWxx2
                                            wxx2 = WX + WWxx2
                                            wyy1 = WY + WWyy1
                                            wyy2 = WY + WWyy2
                                        Case 3
                                            wxx1 = WX + WWxx2
                                            wxx2 = WX + WWxx1
                                            wyy1 = WY + WWyy2
                                            wyy2 = WY + WWyy1
                                    End Select
                            End Select

                            YukaJuhukuUMU = False
                            ' Same cap and rollback jump as in the stored-corner triangle.
                            If LineCount = 1000 Then
                                MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                YukaJuhukuUMU = True
                                GoTo NyuryokuMukou3
                            Else
                                LineCount = LineCount + 1
                            End If

                            CadData(LineCount, 0) = 5
                            CadData(LineCount, 1) = Int((wxx1 * 10) + 0.1) / 10
                            CadData(LineCount, 2) = Int((wyy1 * 10) + 0.1) / 10
                            CadData(LineCount, 3) = Int((wxx2 * 10) + 0.1) / 10
                            CadData(LineCount, 4) = Int((wyy2 * 10) + 0.1) / 10
                            CadData(LineCount, 5) = Situmei
                            CadData(LineCount, 6) = 1
                            CadData(LineCount, 7) = 7
                            CadData(LineCount, 8) = Kaisu
                            CadData(LineCount, 9) = Kaku3Count
                            CadData(LineCount, 10) = 8
                            ' Unlike the stored-corner path, columns 11 to 13 are not written
                            ' here.
                            CadData(LineCount, 14) = SitumeiHyoji1
                            CadData(LineCount, 15) = YukaZokuSei

                        Next I
                        HozonCHK = True
                        '2010/06/15
                        If JuhukuUMUChk = True And YukaSakuzuChk = False Then
                            ' YukaSakuzuChk is still False on this path, so the condition above
                            ' depends only on JuhukuUMUChk.
                            Call YukaJuhukuCHK()
                        End If

                        If YukaJuhukuUMU = True Then
                            If MessageBox.Show("床が重複しています。" & vbCr & vbCr _
                                             & "今の入力を無効にしますか？", _
                                               "床重複チェック", _
                                               MessageBoxButtons.YesNo, _
                                               MessageBoxIcon.Question, _
                                               MessageBoxDefaultButton.Button1) = DialogResult.No Then
                                '床重複のメッセージでNo指定時はデータを無効にしない。
                                YukaJuhukuUMU = False
                            End If
                        End If

' Same rollback as the stored-corner triangle: type 5 rows with this Kaku3Count on this floor are
' zeroed, then DataSeiri is called.
NyuryokuMukou3:
                        If YukaJuhukuUMU = True Then
                            '一旦入力を無効にする
                            For J = 1 To LineCount
                                If CadData(J, 0) = 5 And _
                                   CadData(J, 9) = Kaku3Count And _
                                   CadData(J, 8) = Kaisu Then
                                    For K = 0 To 38
                                        CadData(J, K) = 0
                                    Next
                                End If
                            Next
                            YukaJuhukuUMU = False
                            Call DataSeiri()
                        End If
                        ' As with the other triangle path, the shared check after Saihyoji is
                        ' skipped.
                        GoTo Saihyoji2
                    End If

                    ' Box outline: four axis-aligned edges, written as the side at x1, the side at
                    ' x2, the side at y1 and the side at y2 rather than as a connected chain.
                    Kaku4Count = Kaku4Count + 1

                    For I = 1 To 4
                        Select Case I
                            Case 1
                                wxx1 = WX + WWxx1
                                wxx2 = WX + WWxx1
                                wyy1 = WY + WWyy1
                                wyy2 = WY + WWyy2
                            Case 2
                                wxx1 = WX + WWxx2
                                wxx2 = WX + WWxx2
                                wyy1 = WY + WWyy1
                                wyy2 = WY + WWyy2
                            Case 3
                                wxx1 = WX + WWxx1
                                wxx2 = WX + WWxx2
                                wyy1 = WY + WWyy1
                                wyy2 = WY + WWyy1
                            Case 4
                                wxx1 = WX + WWxx1
                                wxx2 = WX + WWxx2
                                wyy1 = WY + WWyy2
                                wyy2 = WY + WWyy2
                        End Select

                        YukaJuhukuUMU = False
                        ' A full table jumps past the overlap check straight to the rollback at
                        ' NyuryokuMukou4.
                        If LineCount = 1000 Then
                            MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            YukaJuhukuUMU = True
                            GoTo NyuryokuMukou4
                        Else
                            LineCount = LineCount + 1
                        End If

                        ' Only floor and attic rows are written; the slot was already counted in
                        ' LineCount before this choice.
                        If WorkSentakuSyile = 0 Then
                            CadData(LineCount, 0) = 2
                            CadData(LineCount, 1) = Int((wxx1 * 10) + 0.1) / 10
                            CadData(LineCount, 2) = Int((wyy1 * 10) + 0.1) / 10
                            CadData(LineCount, 3) = Int((wxx2 * 10) + 0.1) / 10
                            CadData(LineCount, 4) = Int((wyy2 * 10) + 0.1) / 10
                            CadData(LineCount, 5) = Situmei
                            CadData(LineCount, 6) = 1
                            CadData(LineCount, 7) = 7
                            CadData(LineCount, 8) = Kaisu
                            CadData(LineCount, 9) = Kaku4Count
                            CadData(LineCount, 10) = 8
                            CadData(LineCount, 14) = SitumeiHyoji1
                            CadData(LineCount, 15) = YukaZokuSei
                        ElseIf WorkSentakuSyile = 6 Then
                            '小屋床の場合
                            CadData(LineCount, 0) = 10
                            CadData(LineCount, 1) = Int((wxx1 * 10) + 0.1) / 10
                            CadData(LineCount, 2) = Int((wyy1 * 10) + 0.1) / 10
                            CadData(LineCount, 3) = Int((wxx2 * 10) + 0.1) / 10
                            CadData(LineCount, 4) = Int((wyy2 * 10) + 0.1) / 10
                            ' Attic rows in box mode mirror the stored-corner attic rows but, like
                            ' the other box rows, leave columns 11 to 13 unwritten.
                            CadData(LineCount, 5) = KoyaTakasa
                            CadData(LineCount, 6) = 1
                            CadData(LineCount, 7) = 2
                            CadData(LineCount, 8) = Kaisu
                            CadData(LineCount, 9) = Kaku4Count
                            CadData(LineCount, 10) = 8
                        End If
                    Next I

                End If

' Reached by the box-mode four-edge outline, by falling out of the stored-corner four-edge path,
' and by the attic jump; attic input goes straight on to the redraw.
Saihyoji:
                If WorkSentakuSyile = 6 Then
                    GoTo Saihyoji2
                End If

                '2010/06/15
                If JuhukuUMUChk = True And YukaSakuzuChk = False Then
                    ' Skipped when the stored-corner path has already checked, so one input is
                    ' checked at most once.
                    Call YukaJuhukuCHK()
                End If

                ' On the stored-corner path YukaJuhukuUMU is already False here, either from a No
                ' answer or from its own rollback, so no second prompt appears.
                If YukaJuhukuUMU = True Then
                    If MessageBox.Show("床が重複しています。" & vbCr & vbCr _
                                     & "今の入力を無効にしますか？", _
                                       "床重複チェック", _
                                       MessageBoxButtons.YesNo, _
                                       MessageBoxIcon.Question, _
                                       MessageBoxDefaultButton.Button1) = DialogResult.No Then
                        YukaJuhukuUMU = False
                    End If
                End If

' Besides types 2 and 10, this match also accepts type 21 rows with the current Kaku4Count on the
' current floor.
NyuryokuMukou4:
                If YukaJuhukuUMU = True Then
                    '一旦入力を無効にする
                    For J = 1 To LineCount
                        If (CadData(J, 0) = 2 Or CadData(J, 0) = 21 Or CadData(J, 0) = 10) And _
                           CadData(J, 9) = Kaku4Count And _
                           CadData(J, 8) = Kaisu Then
                            For K = 0 To 38
                                CadData(J, K) = 0
                            Next
                        End If
                    Next
                    YukaJuhukuUMU = False
                    Call DataSeiri()

                End If

' Every floor and attic path ends here: redraw, mark HozonCHK, then recompute the areas.
Saihyoji2:
                Call GamenSaihyoji()
                HozonCHK = True
                Call YukaMensekiSantei()
                ' The label shows the area of the current floor Kaisu with two decimals, for
                ' example 24.8436 becomes 24.84; attic input shows KoyauraMenseki instead of
                ' SumYukaMenseki.
                If WorkSentakuSyile = 0 Then
                    '床面積表示
                    Label壁量Ｘ.Text = Format(SumYukaMenseki(Kaisu), "0.00")
                ElseIf WorkSentakuSyile = 6 Then
                    Label壁量Ｘ.Text = Format(KoyauraMenseki(Kaisu), "0.00")
                End If
            ElseIf WorkSentakuSyile = 1 Then
                ' Wall input: the box corners are used as the two ends of one line, (PX1, PY1) to
                ' (PX3, PY3).
                PX1 = WX + WWxx1
                PY1 = WY + WWyy1
                PX3 = WX + WWxx2
                PY3 = WY + WWyy2

                ' A full table only warns; no row is added, but the wall tidy-up, wall calculation
                ' and redraw below still run.
                If LineCount = 1000 Then
                    MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    LineCount = LineCount + 1
                    ' Row type 4 marks a wall line; LineNyuryoku is called only after the new slot
                    ' exists and has its type.
                    CadData(LineCount, 0) = 4

                    Call LineNyuryoku()

                    ' Column 12 records direction: 1 when the two y values match after cutting to
                    ' one decimal, 2 when the x values match, otherwise 3 if the horizontal run is
                    ' at least the vertical run and 4 if not. For example (0, 0) to (3.6, 0.04)
                    ' gives 0 for both cut y values, so 1; (0, 0) to (2, 1.5) gives 3. No 0.1 bias
                    ' is added here, unlike the floor rows.
                    If Int(PY1 * 10) / 10 = Int(PY3 * 10) / 10 Then
                        CadData(LineCount, 12) = 1
                    ElseIf Int(PX1 * 10) / 10 = Int(PX3 * 10) / 10 Then
                        CadData(LineCount, 12) = 2
                    ElseIf Math.Abs(PX1 - PX3) >= Math.Abs(PY1 - PY3) Then
                        CadData(LineCount, 12) = 3
                    Else
                        CadData(LineCount, 12) = 4
                    End If

                    CadData(LineCount, 5) = 0
                    CadData(LineCount, 6) = 2
                    ' Column 7 is set again below, so this value is kept only when KabeColor is
                    ' under 20.
                    CadData(LineCount, 7) = KabeColor
                    CadData(LineCount, 8) = Kaisu
                    '壁量とか
                    If KabeColor < 20 Then
                        ' KabeColor selects a row of KabeYoso: values under 20 use row KabeColor -
                        ' 10, others use row KabeColor - 40 and store a fixed 20 in column 7.
                        ' Column 9 is that row index plus one, so KabeColor 12 gives row 2 and 3,
                        ' and KabeColor 45 gives row 5 and 6.
                        CadData(LineCount, 7) = KabeColor
                        CadData(LineCount, 9) = KabeColor - 9
                        ' Val turns the stored text into a number, giving 0 when the text does not
                        ' start with one. KabeYoso columns 6, 11, 16 and 17 go to CadData columns
                        ' 14, 15, 10 and 13.
                        CadData(LineCount, 14) = Val(KabeYoso(KabeColor - 10, 6))
                        CadData(LineCount, 15) = Val(KabeYoso(KabeColor - 10, 11))
                        CadData(LineCount, 10) = Val(KabeYoso(KabeColor - 10, 16))
                        CadData(LineCount, 13) = Val(KabeYoso(KabeColor - 10, 17))
                    Else
                        CadData(LineCount, 7) = 20
                        CadData(LineCount, 9) = KabeColor - 39
                        CadData(LineCount, 14) = Val(KabeYoso(KabeColor - 40, 6))
                        CadData(LineCount, 15) = Val(KabeYoso(KabeColor - 40, 11))
                        CadData(LineCount, 10) = Val(KabeYoso(KabeColor - 40, 16))
                        CadData(LineCount, 13) = Val(KabeYoso(KabeColor - 40, 17))
                    End If

                    If TaiShindan = 1 Then          '保有耐力による診断
                        ' Diagnosis type 1 takes the joint number for the current floor from
                        ' WWSetugoNo(Kaisu); any other value uses the single W2SetugoNo.
                        CadData(LineCount, 16) = WWSetugoNo(Kaisu)
                    Else
                        CadData(LineCount, 16) = W2SetugoNo
                    End If
                    CadData(LineCount, 18) = W2RekaNo
                    CadData(LineCount, 20) = W2KaikoHaba           '開口幅
                    CadData(LineCount, 21) = W2KaikoBetu           '開口向き
                    CadData(LineCount, 23) = W2KisoBunRui         'ラインタイプ
                    ' The SutiNyurokuData entries pass through Val, so missing or non-numeric text
                    ' is stored as 0.
                    CadData(LineCount, 24) = Val(SutiNyurokuData(25))     '耐震構造接合部種類
                    CadData(LineCount, 25) = Val(SutiNyurokuData(23))     'Ｖ下地材種類  '12
                    CadData(LineCount, 26) = Val(SutiNyurokuData(24))     '柱をｖ下地に用いるときの釘  '12

                    CadData(LineCount, 32) = Val(SutiNyurokuData(26))     '直接、あるいは構造用合板等を介してふれている仕口の種類
                    CadData(LineCount, 35) = Val(SutiNyurokuData(27))     '直接、あるいは構造用合板等を介してふれている柱の幅   '12
                    CadData(LineCount, 36) = Val(SutiNyurokuData(28))     '構造用合板等を介してふれている柱に用いる釘の品質    '12
                End If

                ' Runs whether or not a row was added, so the wall tidy-up, the wall calculation
                ' and the redraw follow every wall input.
                Call KabeSeiri()
                '壁量計算
                Call KabeRyoSantei()
                HozonCHK = True
                '画面表示
                Call GamenSaihyoji()
            End If
            ' Re-armed on every path through the branches, since each GoTo target lies inside this
            ' block.
            drawFlag = True
        End If
    End Sub
#End Region

End Class
