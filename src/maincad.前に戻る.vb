' Undoes the latest edit on the form, mostly by clearing or restoring rows of the shared CadData
' table; in each row, column 0 holds a type code and columns 0 to 38 are always cleared together.
' The branch is chosen by HojoHensyu, then WorkStyle, then WorkSentakuSyile. Branches either
' reload the temporary copy with TempCad読込 and TempCad削除, zero the newest one to four rows, shift
' moved rows back, re-append saved rows, or pop polygon points or guide lines. After rows are
' cleared DataSeiri is called. Undo is allowed only for rows after WorkLineCount, so both undo
' controls are disabled once none remain. Paths that do not exit early redraw with GamenSaihyoji.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "前に戻る"
    Private Sub 前に戻る()
        Dim i As Integer
        Dim j As Integer
        Dim d As Integer
        Dim Gentx As Integer
        Dim Genty As Integer
        Dim CadTakaku(6) As Integer
        Dim myPen As Pen


        ' When HojoHensyu is positive, the saved temporary copy replaces the current state and
        ' undo is switched off. The jump to ENDTEXT skips both the final redraw and the
        ' ItijiDataCount reset.
        If HojoHensyu > 0 Then
            TempCad読込()
            TempCad削除()

            戻るToolStripMenuItem.Enabled = False
            ToolStrip戻る.Enabled = False
            GoTo ENDTEXT
        End If

        If WorkStyle = 0 Or WorkStyle = 3 Or WorkStyle = 5 Or WorkStyle = 6 Or WorkStyle = 7 Or WorkStyle = 35 Then
            ' With CopyMoveChk = 1, the row at WorkLine is restored from the backup kept in
            ' ItijiData row 1, and the flag is cleared so the restore happens only once.
            If CopyMoveChk = 1 Then
                For j = 0 To 38
                    CadData(WorkLine, j) = ItijiData(1, j)
                Next
                CopyMoveChk = 0
                戻るToolStripMenuItem.Enabled = False
                ToolStrip戻る.Enabled = False
            ElseIf CadData(LineCount, 0) = 1 Then
                For j = 0 To 38
                    CadData(LineCount, j) = 0
                Next
                ' Example: with WorkLineCount 10 and LineCount 11, clearing row 11 leaves nothing
                ' newer than row 10, so undo is disabled.
                If WorkLineCount >= LineCount - 1 Then
                    戻るToolStripMenuItem.Enabled = False
                    ToolStrip戻る.Enabled = False
                End If
                GoTo SEIRI
            ElseIf CadData(LineCount, 0) = 4 Or CadData(LineCount, 0) = 41 Then
                ' Only rows of type 4 or 41 inside the newest WorkKabeLineCount rows are cleared;
                ' other types in that window stay. Example: WorkKabeLineCount 3 and LineCount 20
                ' examine rows 20, 19 and 18, and undo stays enabled only if WorkLineCount is
                ' below 17.
                For i = 0 To WorkKabeLineCount - 1
                    If CadData(LineCount - i, 0) = 4 Or CadData(LineCount - i, 0) = 41 Then
                        For j = 0 To 38
                            CadData(LineCount - i, j) = 0
                        Next
                    End If
                Next
                If WorkLineCount >= LineCount - WorkKabeLineCount Then
                    戻るToolStripMenuItem.Enabled = False
                    ToolStrip戻る.Enabled = False
                End If
                GoTo SEIRI
            ElseIf CadData(LineCount, 0) = 2 Or CadData(LineCount, 0) = 10 Then
                ' Types 2 and 10 are searched across the newest four rows, so up to four rows go
                ' at once. The enable check therefore compares against LineCount - 4.
                For i = 0 To 3
                    If CadData(LineCount - i, 0) = 2 Or CadData(LineCount - i, 0) = 10 Then
                        For j = 0 To 38
                            CadData(LineCount - i, j) = 0
                        Next
                    End If
                Next
                If WorkLineCount >= LineCount - 4 Then
                    戻るToolStripMenuItem.Enabled = False
                    ToolStrip戻る.Enabled = False
                End If
                GoTo SEIRI
            ElseIf CadData(LineCount, 0) = 5 Then
                ' Type 5 is searched across the newest three rows, matching the LineCount - 3 test
                ' below.
                For i = 0 To 2
                    If CadData(LineCount - i, 0) = 5 Then
                        For j = 0 To 38
                            CadData(LineCount - i, j) = 0
                        Next
                    End If
                Next
                If WorkLineCount >= LineCount - 3 Then
                    戻るToolStripMenuItem.Enabled = False
                    ToolStrip戻る.Enabled = False
                End If
                GoTo SEIRI
            ElseIf CadData(LineCount, 0) = 11 Then

                ' Types 11, 12 and 200 remove only the newest row and then fall through to the
                ' check on the row before it.
                For j = 0 To 38
                    CadData(LineCount, j) = 0
                Next

            ElseIf CadData(LineCount, 0) = 12 Then

                For j = 0 To 38
                    CadData(LineCount, j) = 0
                Next

            ElseIf CadData(LineCount, 0) = 200 Then

                For j = 0 To 38
                    CadData(LineCount, j) = 0
                Next


            End If


            ' The empty branch keeps undo enabled when the row before the cleared one is an
            ' undoable type and still lies after WorkLineCount; every other case disables it.
            If (CadData(LineCount - 1, 0) = 1 Or CadData(LineCount - 1, 0) = 4 Or CadData(LineCount - 1, 0) = 41 Or CadData(LineCount - 1, 0) = 12 Or CadData(LineCount - 1, 0) = 200) And WorkLineCount < LineCount - 1 Then

            ElseIf CadData(LineCount - 1, 0) = 11 And WorkLineCount < LineCount - 1 Then

            Else
                戻るToolStripMenuItem.Enabled = False
                ToolStrip戻る.Enabled = False

            End If
' The multi-row branches jump here because they have already settled whether undo stays enabled.
SEIRI:
            DataSeiri()
        ElseIf WorkStyle >= 8 And WorkStyle <= 17 Or WorkStyle >= 38 And WorkStyle <= 48 Or WorkStyle >= 49 And WorkStyle <= 68 Then


            ' In these styles only a single type 4, 41 or 201 row is undone.
            If CadData(LineCount, 0) = 4 Or CadData(LineCount, 0) = 41 Or CadData(LineCount, 0) = 201 Then
                For j = 0 To 38
                    CadData(LineCount, j) = 0
                Next
                ' Same single-row rule as type 1: undo ends once the newest remaining row is at or
                ' before WorkLineCount.
                If WorkLineCount >= LineCount - 1 Then
                    戻るToolStripMenuItem.Enabled = False
                    ToolStrip戻る.Enabled = False
                End If
                DataSeiri()
            End If

        ElseIf WorkStyle = 4 Then
            DataSeiri()
            ' The newest ItijiDataCount rows are shifted back by 移動複写X on the X columns 1 and 3
            ' and by 移動複写Y on the Y columns 2 and 4. Example: ItijiDataCount 3 with LineCount 50
            ' touches rows 50, 49 and 48. DataSeiri runs before the loop, so LineCount is read
            ' after it.
            If ItijiDataCount <> 0 Then
                For i = LineCount To LineCount - ItijiDataCount + 1 Step -1
                    CadData(i, 1) = CadData(i, 1) - 移動複写X
                    CadData(i, 3) = CadData(i, 3) - 移動複写X
                    CadData(i, 2) = CadData(i, 2) - 移動複写Y
                    CadData(i, 4) = CadData(i, 4) - 移動複写Y
                    ' KabeNumber must be set to the row before KabeBairituHyoji2 is called for
                    ' that type 4 row.
                    If CadData(i, 0) = 4 Then
                        KabeNumber = i
                        KabeBairituHyoji2()
                    End If


                Next
            End If
            戻るToolStripMenuItem.Enabled = False
            ToolStrip戻る.Enabled = False
        ElseIf WorkStyle = 19 Or WorkStyle = 20 Or WorkStyle = 23 Or WorkStyle = 24 Or WorkStyle = 37 Or WorkStyle = 69 Then


            ' For types 6, 7, 8, 9, 74 and 75, only the single newest row is cleared.
            If CadData(LineCount, 0) = 6 Or CadData(LineCount, 0) = 7 Or CadData(LineCount, 0) = 8 Or CadData(LineCount, 0) = 9 Or CadData(LineCount, 0) = 74 Or CadData(LineCount, 0) = 75 Then
                For j = 0 To 38
                    CadData(LineCount, j) = 0
                Next
            End If
            If (CadData(LineCount - 1, 0) = 6 Or CadData(LineCount - 1, 0) = 7 Or CadData(LineCount - 1, 0) = 8 Or CadData(LineCount - 1, 0) = 9 Or CadData(LineCount - 1, 0) = 74 Or CadData(LineCount - 1, 0) = 75) And WorkLineCount < LineCount - 1 Then
            Else
                戻るToolStripMenuItem.Enabled = False
                ToolStrip戻る.Enabled = False

            End If

            DataSeiri()
        Else
            If WorkSentakuSyile = 11 And WorkStyle = 31 Then
                If TakakuNyurokuChk = True Then
                    myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))

                    myPen.Width = 80
                    ' If drawFlag is off, no polygon drawing is in progress, so the method returns
                    ' before any redraw.
                    If drawFlag = False Then
                        myPen.Dispose()
                        Return
                    End If

                    ' With more than two points, the count drops by one and segments d to d+1 are
                    ' redrawn in red for points 1 to TakakuCount - 1. That last point becomes the
                    ' new rubber-band start, and the Return skips the final redraw.
                    If TakakuCount > 2 Then
                        GamenSaihyoji()
                        TakakuCount = TakakuCount - 1
                        For d = 1 To TakakuCount - 2
                            CadTakaku(1) = Int(Val(TakakuX(d)))
                            CadTakaku(2) = Int(Val(TakakuY(d)))
                            CadTakaku(3) = Int(Val(TakakuX(d + 1)))
                            CadTakaku(4) = Int(Val(TakakuY(d + 1)))
                            g.DrawLine(myPen, CadTakaku(1), CadTakaku(2), CadTakaku(3), CadTakaku(4))
                        Next
                        myPen.Dispose()
                        PX1 = TakakuX(TakakuCount - 1)
                        PY1 = TakakuY(TakakuCount - 1)
                        w = main_bord.Width
                        h = main_bord.Height
                        w = Int(w / scaleFactor)
                        h = Int(h / scaleFactor)


                        ' Example: if w is 1000 after scaling and GentenX is 0, Gentx is -500, so
                        ' a point at X 0 maps to 500 * scaleFactor on screen.
                        Gentx = Int(-w / 2 - w * GentenX)
                        Genty = Int(h / 2 + h * GentenY)


                        ptStart.X = CInt((TakakuX(TakakuCount - 1) - Gentx) * scaleFactor)
                        ptStart.Y = CInt((Genty - TakakuY(TakakuCount - 1)) * scaleFactor)
                        drawFlag = True
                        ' ptEnd is pushed far off the board until the next mouse move sets it.
                        ptEnd.X = -500000
                        ptEnd.Y = -500000
                        Return

                    Else
                        ' With two or fewer points, polygon input is abandoned entirely and the
                        ' flags are reset.
                        TakakuCount = 0
                        drawFlag = False
                        Sankaku = 0

                        TakakuNyurokuChk = False
                        myPen.Dispose()
                    End If
                Else
                    ' Every type 13 row whose column 9 equals YukaGoseiCount is cleared as one
                    ' group, then the group counter steps back. Undo stays enabled only if the new
                    ' newest row belongs to the previous group and lies after WorkLineCount.
                    If CadData(LineCount, 0) = 13 And CadData(LineCount, 9) = YukaGoseiCount Then
                        For i = 1 To LineCount
                            If CadData(i, 0) = 13 And CadData(i, 9) = YukaGoseiCount Then
                                For j = 0 To 38
                                    CadData(i, j) = 0
                                Next
                            End If
                        Next
                        YukaGoseiCount = YukaGoseiCount - 1
                    End If
                    DataSeiri()
                    If CadData(LineCount, 0) = 13 And CadData(LineCount, 9) = YukaGoseiCount And WorkLineCount < LineCount Then
                    Else
                        戻るToolStripMenuItem.Enabled = False
                        ToolStrip戻る.Enabled = False
                    End If
                End If
            ElseIf WorkSentakuSyile = 11 And WorkStyle = 1 Then
                ' The rows kept in GoseiData are appended again. Several rows share a new group
                ' number in column 9, while a single row is copied unchanged.
                If GoseiDataCount > 1 Then
                    YukaGoseiCount = YukaGoseiCount + 1
                    For i = 1 To GoseiDataCount

                        LineCount = LineCount + 1
                        For j = 0 To 38
                            CadData(LineCount, j) = GoseiData(i, j)
                        Next
                        CadData(LineCount, 9) = YukaGoseiCount
                    Next
                ElseIf GoseiDataCount = 1 Then
                    LineCount = LineCount + 1
                    For j = 0 To 38
                        CadData(LineCount, j) = GoseiData(1, j)
                    Next
                End If

                GamenSaihyoji()
                戻るToolStripMenuItem.Enabled = False
                ToolStrip戻る.Enabled = False
            ElseIf WorkSentakuSyile = 11 And WorkStyle = 110 Then
                If SankakuDataCount > 0 Then
                    TempCad読込()
                    TempCad削除()

                    ' After the reload, column 7 of every type 13 row is set to 28.
                    For i = 1 To LineCount
                        If CadData(i, 0) = 13 Then
                            CadData(i, 7) = 28
                        End If
                    Next
                    SankakuDataCount = 0
                    戻るToolStripMenuItem.Enabled = False
                    ToolStrip戻る.Enabled = False
                End If
            ElseIf (WorkSentakuSyile = 0 Or WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 6) And WorkStyle = 110 Then
                If SankakuDataCount > 0 Then
                    TempCad読込()
                    TempCad削除()
                    SankakuDataCount = 0
                    戻るToolStripMenuItem.Enabled = False
                    ToolStrip戻る.Enabled = False
                End If
            ElseIf WorkSentakuSyile = 2 And (WorkStyle = 21 Or WorkStyle = 22) Then
                ' Guide lines at or below DFSinCount cannot be undone. Removing a type 1 or type 2
                ' line also lowers XSinCount or YSinCount so the per-axis counts stay in step.
                If SinCount > DFSinCount Then
                    If SinData(SinCount, 0) = 1 Then
                        XSinCount = XSinCount - 1
                    ElseIf SinData(SinCount, 0) = 2 Then
                        YSinCount = YSinCount - 1
                    End If
                    For j = 0 To 18
                        SinData(SinCount, j) = 0
                    Next
                    SinCount = SinCount - 1
                    If SinCount = DFSinCount Then
                        ToolStrip戻る.Enabled = False
                        戻るToolStripMenuItem.Enabled = False
                    End If
                    ToriSinSeiri()

                    GamenSaihyoji()
                Else
                    ToolStrip戻る.Enabled = False
                    戻るToolStripMenuItem.Enabled = False
                End If
            End If
        End If


        GamenSaihyoji()

        ' ItijiDataCount is kept when WorkSentakuSyile is 5; every other selection mode clears it
        ' after an undo.
        If WorkSentakuSyile <> 5 Then
            ItijiDataCount = 0
        End If


ENDTEXT:
    End Sub
#End Region
End Class
