Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects what lies inside the dragged rectangle (corners PX1, PY1 and PX3, PY3) for the
    ''' current WorkSentakuSyile and WorkStyle. Mode 2 edits NanameSinData. WorkStyle 110 point
    ''' modes fill SankakuData with distinct endpoints. The remaining modes move or mark CadData
    ''' lines and report them through ItijiDataCount. In the CadData modes only rows whose column 8
    ''' equals Kaisu take part.
    ''' </summary>
    Private Sub EriaSerch()
        ' A local, so it is 0 on every call; it counts distinct points collected, including any
        ' beyond the 100 stored.
        Dim SankakuCS As Integer

        ' Reset first so that every return path, including the early one at 33, leaves no count
        ' from an earlier call.
        ItijiDataCount = 0
        ' Orders the corners so the rectangle tests below hold whichever way the user dragged. PX1
        ' = 300 and PX3 = 100 give wxx1 = 100 and wxx2 = 300; Y is handled the same way below.
        If PX1 < PX3 Then
            ' wxx1..wyy2 are fields that this method shares with EriaKotenSerch, which runs later
            ' in this method. Its edge range checks need wxx1 <= wxx2 and wyy1 <= wyy2. HeyaHyoji
            ' also overwrites these fields, so they must be set here on every call before any
            ' branch reads them.
            wxx1 = PX1
            wxx2 = PX3
        Else
            ' Equal corners also land here. PX1 = PX3 = 200 gives wxx1 = wxx2 = 200, and the
            ' strict < tests below then admit nothing on X.
            wxx1 = PX3
            wxx2 = PX1
        End If

        If PY1 < PY3 Then
            wyy1 = PY1
            wyy2 = PY3
        Else
            ' PY1 = 80 and PY3 = 20 take this branch and give wyy1 = 20 and wyy2 = 80. A
            ' zero-height drag (PY1 = PY3) makes every strict Y test fail, so nothing is selected.
            wyy1 = PY3
            wyy2 = PY1
        End If
        ' c walks the rows of NanameSinData or CadData from 1. d is reused as the column index
        ' when rows are copied and as the search index over SankakuData.
        Dim c As Integer
        Dim d As Integer
        ' Counts lines moved to ItijiData or marked; in mode 2 it counts the rows kept.
        Dim CS As Integer
        ' Mode 2 touches only NanameSinData and ItijiData and never adds to SankakuCS. When it
        ' ends, SankakuCS is 0 and CS holds the number of rows kept. The shared checks after the
        ' branches then treat a nonzero CS the same way as a line result.
        If WorkSentakuSyile = 2 Then
            If NanameSinCount = 0 Then
                ' Returns with ItijiDataCount at 0 and without any redraw or beep.
                Return
            End If
            ' Rows are numbered from 1, and row 0 is never read here.
            For c = 1 To NanameSinCount
                ' Both endpoints must lie strictly inside the rectangle. A row with an endpoint on
                ' the edge, or only partly inside, is left alone. Only type 3 and 4 rows (column
                ' 0) are considered.
                If (NanameSinData(c, 0) = 3 Or NanameSinData(c, 0) = 4) And wxx1 < NanameSinData(c, 1) And wxx2 > NanameSinData(c, 1) And wxx1 < NanameSinData(c, 3) And wxx2 > NanameSinData(c, 3) And wyy1 < NanameSinData(c, 2) And wyy2 > NanameSinData(c, 2) And wyy1 < NanameSinData(c, 4) And wyy2 > NanameSinData(c, 4) Then
                    ' Zeroing column 0 makes the compaction pass below drop the row.
                    For d = 0 To 9
                        ' Only columns 0 to 9 of a NanameSinData row are read or written by this
                        ' method.
                        NanameSinData(c, d) = 0
                    Next d
                End If
            Next c
            ' CS is reused here as the write index for the compacted rows.
            CS = 0
            ' Array.Clear empties every element of ItijiData, all rows and all columns, because it
            ' serves as the scratch buffer for the compaction. Anything an earlier selection left
            ' there is lost.
            Array.Clear(ItijiData, 0, ItijiData.Length)
            ' Compaction: surviving type 3 and 4 rows are copied to ItijiData starting at row 1,
            ' and every source row is zeroed. With 5 rows where rows 2 and 4 were cleared, old
            ' rows 1, 3 and 5 become rows 1, 2 and 3, and NanameSinCount becomes 3.
            For c = 1 To NanameSinCount
                ' Rows cleared above now have column 0 = 0 and fail this test, so only rows still
                ' of type 3 or 4 are copied.
                If NanameSinData(c, 0) = 3 Or NanameSinData(c, 0) = 4 Then
                    CS = CS + 1
                    For d = 0 To 9
                        ItijiData(CS, d) = NanameSinData(c, d)
                        ' The source row is zeroed as soon as it is copied. Its column 0 becomes
                        ' 0, so it cannot be picked up again by this loop.
                        NanameSinData(c, d) = 0
                    Next d
                End If
            Next c
            ' NanameSinCount now counts only type 3 and 4 rows. A row of any other type inside the
            ' old range is not copied to ItijiData, so it is not among the rows written back.
            NanameSinCount = CS
            ' Copies the compacted rows back. Rows above the new count were zeroed in the loop
            ' above and stay zero.
            For c = 1 To NanameSinCount
                For d = 0 To 9
                    ' After this, ItijiData still holds the same rows in columns 0 to 9.
                    ' ItijiDataCount stays 0 until the checks after the branches set it from CS.
                    NanameSinData(c, d) = ItijiData(c, d)
                Next d
            Next c

        Else
            ' CS counts matching lines in the CadData modes. The point-collecting modes leave it
            ' at 0.
            CS = 0
            ' 0 means no line has been marked yet; it is set only under WorkStyle 112.
            WWorkLine = 0

            ' With LineCount = 0 this loop does not run and both counts stay 0. Every path below
            ' then ends in the redraw and beep, since EriaKotenSerch exits at once on an empty
            ' CadData.
            For c = 1 To LineCount
                If WorkSentakuSyile = 7 Then
                    ' Mode 7 takes type 11 lines with both endpoints strictly inside, whatever
                    ' WorkStyle is.
                    If CadData(c, 8) = Kaisu And CadData(c, 0) = 11 And wxx1 < CadData(c, 1) And wxx2 > CadData(c, 1) And wxx1 < CadData(c, 3) And wxx2 > CadData(c, 3) And wyy1 < CadData(c, 2) And wyy2 > CadData(c, 2) And wyy1 < CadData(c, 4) And wyy2 > CadData(c, 4) Then
                    Else
                        ' The Then part is empty and the Else holds Continue For, so only matching
                        ' rows go on. A match falls out of the If to Loop_1050E.
                        Continue For
                    End If
                Else
                    ' The modes are tested in this order: 3, 0, 1, 4 or 6, 11, then 1 again under
                    ' WorkStyle 112. Modes 3 and 11 check WorkStyle inside their own branch. Modes
                    ' 0, 1, 4 and 6 under any other style fall to the final Else.
                    If WorkSentakuSyile = 3 Then
                        ' Mode 3 collects points only under WorkStyle 110. Under any other style
                        ' every row is skipped and nothing is picked.
                        If WorkStyle = 110 Then
                            ' Point-collecting pattern used by every WorkStyle 110 branch. The
                            ' start point (columns 1, 2) is tested on its own and added if new,
                            ' then the end point (columns 3, 4). Unlike the line modes, only one
                            ' end needs to be inside the rectangle. If the start point is inside
                            ' but the end point is not, the start point stays recorded.
                            If CadData(c, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1) And wxx1 < CadData(c, 1) And wxx2 > CadData(c, 1) And wyy1 < CadData(c, 2) And wyy2 > CadData(c, 2) Then
                                ' With nothing stored yet there is nothing to compare, so the
                                ' duplicate search is skipped; the result is the same as the Else
                                ' branch.
                                If SankakuCS = 0 Then
                                    ' The first point found goes to row 1, so SankakuData rows
                                    ' fill from 1 in the order the points are met. Within one row
                                    ' the start point comes before the end point when both are
                                    ' inside.
                                    SankakuCS = SankakuCS + 1
                                    ' Only the first 100 distinct points are stored; later ones
                                    ' are counted but dropped.
                                    If SankakuCS <= 100 Then
                                        ' Rows from 101 on are never written. SankakuData needs
                                        ' rows 1 to 100 with columns 1 and 2.
                                        SankakuData(SankakuCS, 1) = CadData(c, 1)
                                        SankakuData(SankakuCS, 2) = CadData(c, 2)
                                    End If
                                Else
                                    ' A linear search over the points collected so far. Each new
                                    ' candidate is compared with every stored point, so a drag
                                    ' over many endpoints costs roughly the square of their
                                    ' number.
                                    For d = 1 To SankakuCS
                                        If SankakuData(d, 1) = CadData(c, 1) And SankakuData(d, 2) = CadData(c, 2) Then
                                            ' A point already in SankakuData, compared by exact
                                            ' equality of both coordinates, is not added again,
                                            ' and the jump goes straight to the end-point test.
                                            ' Two lines meeting at (500, 200) inside the rectangle
                                            ' therefore give one stored point, not two.
                                            GoTo Loop_10500A
                                        End If
                                    Next d
                                    ' No stored point matched, so this one is appended as the next
                                    ' row.
                                    SankakuCS = SankakuCS + 1
                                    If SankakuCS <= 100 Then
                                        SankakuData(SankakuCS, 1) = CadData(c, 1)
                                        SankakuData(SankakuCS, 2) = CadData(c, 2)
                                    End If
                                End If
' Reached both after storing the start point and after finding it already stored, so the end point
' is always tested.
Loop_10500A:
                                ' The end point is tested on its own, with the same floor, type
                                ' and menu condition. A line with both ends inside can therefore
                                ' add up to two points.
                                If CadData(c, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1) And wxx1 < CadData(c, 3) And wxx2 > CadData(c, 3) And wyy1 < CadData(c, 4) And wyy2 > CadData(c, 4) Then
                                    If SankakuCS = 0 Then
                                        SankakuCS = SankakuCS + 1
                                        If SankakuCS <= 100 Then
                                            SankakuData(SankakuCS, 1) = CadData(c, 3)
                                            SankakuData(SankakuCS, 2) = CadData(c, 4)
                                        End If
                                    Else
                                        For d = 1 To SankakuCS
                                            ' A row whose two ends are equal finds its start point
                                            ' here, so it adds one point only.
                                            If SankakuData(d, 1) = CadData(c, 3) And SankakuData(d, 2) = CadData(c, 4) Then
                                                GoTo Loop_105010
                                            End If
                                        Next d
                                        SankakuCS = SankakuCS + 1
                                        If SankakuCS <= 100 Then
                                            SankakuData(SankakuCS, 1) = CadData(c, 3)
                                            SankakuData(SankakuCS, 2) = CadData(c, 4)
                                        End If
                                    End If
' Both ends of the row have now been handled. Leaving the If leads to the Continue For after the
' mode 3 branch.
Loop_105010:
                                Else
                                    Continue For
                                End If
                            ElseIf CadData(c, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1) And wxx1 < CadData(c, 3) And wxx2 > CadData(c, 3) And wyy1 < CadData(c, 4) And wyy2 > CadData(c, 4) Then
                                ' Reached when the start point is outside but the end point is
                                ' inside, so the end point is stored first. The start point is
                                ' then retested with the same test that just failed. It is never
                                ' added, and the row ends at that test's Continue For.
                                If SankakuCS = 0 Then
                                    SankakuCS = SankakuCS + 1
                                    If SankakuCS <= 100 Then
                                        SankakuData(SankakuCS, 1) = CadData(c, 3)
                                        SankakuData(SankakuCS, 2) = CadData(c, 4)
                                    End If
                                Else
                                    For d = 1 To SankakuCS
                                        If SankakuData(d, 1) = CadData(c, 3) And SankakuData(d, 2) = CadData(c, 4) Then
                                            GoTo Loop_105011
                                        End If
                                    Next d
                                    SankakuCS = SankakuCS + 1
                                    If SankakuCS <= 100 Then
                                        SankakuData(SankakuCS, 1) = CadData(c, 3)
                                        SankakuData(SankakuCS, 2) = CadData(c, 4)
                                    End If
                                End If
Loop_105011:
                                If CadData(c, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1) And wxx1 < CadData(c, 1) And wxx2 > CadData(c, 1) And wyy1 < CadData(c, 2) And wyy2 > CadData(c, 2) Then
                                    If SankakuCS = 0 Then
                                        SankakuCS = SankakuCS + 1
                                        If SankakuCS <= 100 Then
                                            SankakuData(SankakuCS, 1) = CadData(c, 1)
                                            SankakuData(SankakuCS, 2) = CadData(c, 2)
                                        End If
                                    Else
                                        For d = 1 To SankakuCS
                                            If SankakuData(d, 1) = CadData(c, 1) And SankakuData(d, 2) = CadData(c, 2) Then
                                                GoTo Loop_105012
                                            End If
                                        Next d
                                        SankakuCS = SankakuCS + 1
                                        If SankakuCS <= 100 Then
                                            SankakuData(SankakuCS, 1) = CadData(c, 1)
                                            SankakuData(SankakuCS, 2) = CadData(c, 2)
                                        End If
                                    End If
Loop_105012:
                                Else
                                    Continue For
                                End If
                            Else
                                ' Neither end lies strictly inside, or the row is on another floor
                                ' or of another type.
                                Continue For
                            End If

                        End If
                        ' Every row in mode 3 ends at this Continue For. So do rows in the other
                        ' point-collecting branches at 255, 346, 438 and 627. Those modes
                        ' therefore never reach Loop_1050E and leave CS at 0, which is what lets
                        ' the checks at 663 tell a point result from a line result.
                        Continue For
                    ElseIf WorkSentakuSyile = 0 And WorkStyle = 110 Then
                        ' Mode 0 takes endpoints of type 5 rows, and of type 1 rows only while
                        ' 補助線表示ToolStripMenuItem is checked.
                        If CadData(c, 8) = Kaisu And (CadData(c, 0) = 5 Or (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1)) And wxx1 < CadData(c, 1) And wxx2 > CadData(c, 1) And wyy1 < CadData(c, 2) And wyy2 > CadData(c, 2) Then '25/04/20ADD
                            ' Mode 0 follows the same pattern as mode 3. Take a type 5 row from
                            ' (10, 10) to (90, 90) and the rectangle 0..100 by 0..100: when
                            ' neither point is stored yet, it stores (10, 10) and then (90, 90).
                            If SankakuCS = 0 Then
                                SankakuCS = SankakuCS + 1
                                If SankakuCS <= 100 Then
                                    SankakuData(SankakuCS, 1) = CadData(c, 1)
                                    SankakuData(SankakuCS, 2) = CadData(c, 2)
                                End If
                            Else
                                For d = 1 To SankakuCS
                                    If SankakuData(d, 1) = CadData(c, 1) And SankakuData(d, 2) = CadData(c, 2) Then
                                        ' The jump skips only the append, not the end-point test.
                                        ' A shared start point therefore does not stop a new end
                                        ' point from being stored.
                                        GoTo Loop_10502
                                    End If
                                Next d
                                SankakuCS = SankakuCS + 1
                                If SankakuCS <= 100 Then
                                    SankakuData(SankakuCS, 1) = CadData(c, 1)
                                    SankakuData(SankakuCS, 2) = CadData(c, 2)
                                End If
                            End If
Loop_10502:
                            ' Type 5 rows qualify whatever the menu state. The parentheses tie the
                            ' menu check to type 1 only.
                            If CadData(c, 8) = Kaisu And (CadData(c, 0) = 5 Or (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1)) And wxx1 < CadData(c, 3) And wxx2 > CadData(c, 3) And wyy1 < CadData(c, 4) And wyy2 > CadData(c, 4) Then '25/04/20ADD
                                If SankakuCS = 0 Then
                                    SankakuCS = SankakuCS + 1
                                    If SankakuCS <= 100 Then
                                        SankakuData(SankakuCS, 1) = CadData(c, 3)
                                        SankakuData(SankakuCS, 2) = CadData(c, 4)
                                    End If
                                Else
                                    For d = 1 To SankakuCS
                                        If SankakuData(d, 1) = CadData(c, 3) And SankakuData(d, 2) = CadData(c, 4) Then
                                            ' Points are compared by exact equality, so (500, 200)
                                            ' and (500.0001, 200) count as two different points.
                                            GoTo Loop_10503
                                        End If
                                    Next d
                                    SankakuCS = SankakuCS + 1
                                    If SankakuCS <= 100 Then
                                        SankakuData(SankakuCS, 1) = CadData(c, 3)
                                        SankakuData(SankakuCS, 2) = CadData(c, 4)
                                    End If
                                End If
Loop_10503:
                            Else
                                Continue For
                            End If
                        ElseIf CadData(c, 8) = Kaisu And (CadData(c, 0) = 5 Or (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1)) And wxx1 < CadData(c, 3) And wxx2 > CadData(c, 3) And wyy1 < CadData(c, 4) And wyy2 > CadData(c, 4) Then '25/04/20ADD
                            ' Start point outside and end point inside: only the end point is
                            ' stored, as in mode 3.
                            If SankakuCS = 0 Then
                                SankakuCS = SankakuCS + 1
                                If SankakuCS <= 100 Then
                                    SankakuData(SankakuCS, 1) = CadData(c, 3)
                                    SankakuData(SankakuCS, 2) = CadData(c, 4)
                                End If
                            Else
                                For d = 1 To SankakuCS
                                    If SankakuData(d, 1) = CadData(c, 3) And SankakuData(d, 2) = CadData(c, 4) Then
                                        GoTo Loop_105021
                                    End If
                                Next d
                                SankakuCS = SankakuCS + 1
                                If SankakuCS <= 100 Then
                                    SankakuData(SankakuCS, 1) = CadData(c, 3)
                                    SankakuData(SankakuCS, 2) = CadData(c, 4)
                                End If
                            End If
Loop_105021:
                            If CadData(c, 8) = Kaisu And (CadData(c, 0) = 5 Or (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1)) And wxx1 < CadData(c, 1) And wxx2 > CadData(c, 1) And wyy1 < CadData(c, 2) And wyy2 > CadData(c, 2) Then '25/04/20ADD
                                If SankakuCS = 0 Then
                                    SankakuCS = SankakuCS + 1
                                    If SankakuCS <= 100 Then
                                        SankakuData(SankakuCS, 1) = CadData(c, 1)
                                        SankakuData(SankakuCS, 2) = CadData(c, 2)
                                    End If
                                Else
                                    For d = 1 To SankakuCS
                                        If SankakuData(d, 1) = CadData(c, 1) And SankakuData(d, 2) = CadData(c, 2) Then
                                            GoTo Loop_105022
                                        End If
                                    Next d
                                    SankakuCS = SankakuCS + 1
                                    If SankakuCS <= 100 Then
                                        SankakuData(SankakuCS, 1) = CadData(c, 1)
                                        SankakuData(SankakuCS, 2) = CadData(c, 2)
                                    End If
                                End If
Loop_105022:
                            Else
                                Continue For
                            End If
                        Else
                            Continue For
                        End If
                        ' Every mode 0 row under WorkStyle 110 ends here, matched or not. With
                        ' this style, mode 0 never reaches Loop_1050E.
                        Continue For
                    ElseIf WorkSentakuSyile = 1 And WorkStyle = 110 Then
                        ' Mode 1 under WorkStyle 110 takes endpoints of type 4 rows, and of type 1
                        ' rows while the menu item is checked. Under WorkStyle 112 mode 1 selects
                        ' whole lines instead, at 629.
                        If CadData(c, 8) = Kaisu And (CadData(c, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1)) And wxx1 < CadData(c, 1) And wxx2 > CadData(c, 1) And wyy1 < CadData(c, 2) And wyy2 > CadData(c, 2) Then '25/04/20ADD
                            ' Type 4 rows are the same type that the default line selection takes.
                            ' Here, though, each end is tested on its own and only the points are
                            ' kept, not the line.
                            If SankakuCS = 0 Then
                                SankakuCS = SankakuCS + 1
                                If SankakuCS <= 100 Then
                                    SankakuData(SankakuCS, 1) = CadData(c, 1)
                                    SankakuData(SankakuCS, 2) = CadData(c, 2)
                                End If
                            Else
                                For d = 1 To SankakuCS
                                    If SankakuData(d, 1) = CadData(c, 1) And SankakuData(d, 2) = CadData(c, 2) Then
                                        ' The same duplicate rule as the other point modes
                                        ' applies. An endpoint shared by two type 4 walls inside
                                        ' the rectangle is stored once.
                                        GoTo Loop_10504
                                    End If
                                Next d
                                SankakuCS = SankakuCS + 1
                                If SankakuCS <= 100 Then
                                    SankakuData(SankakuCS, 1) = CadData(c, 1)
                                    SankakuData(SankakuCS, 2) = CadData(c, 2)
                                End If
                            End If
Loop_10504:
                            If CadData(c, 8) = Kaisu And (CadData(c, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1)) And wxx1 < CadData(c, 3) And wxx2 > CadData(c, 3) And wyy1 < CadData(c, 4) And wyy2 > CadData(c, 4) Then '25/04/20ADD
                                If SankakuCS = 0 Then
                                    SankakuCS = SankakuCS + 1
                                    If SankakuCS <= 100 Then
                                        SankakuData(SankakuCS, 1) = CadData(c, 3)
                                        SankakuData(SankakuCS, 2) = CadData(c, 4)
                                    End If
                                Else
                                    For d = 1 To SankakuCS
                                        If SankakuData(d, 1) = CadData(c, 3) And SankakuData(d, 2) = CadData(c, 4) Then
                                            GoTo Loop_10505
                                        End If
                                    Next d
                                    SankakuCS = SankakuCS + 1
                                    If SankakuCS <= 100 Then
                                        SankakuData(SankakuCS, 1) = CadData(c, 3)
                                        SankakuData(SankakuCS, 2) = CadData(c, 4)
                                    End If
                                End If
Loop_10505:
                            Else
                                Continue For
                            End If
                        ElseIf CadData(c, 8) = Kaisu And (CadData(c, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1)) And wxx1 < CadData(c, 3) And wxx2 > CadData(c, 3) And wyy1 < CadData(c, 4) And wyy2 > CadData(c, 4) Then '25/04/20ADD
                            ' Start point outside and end point inside: the end point alone is
                            ' stored.
                            If SankakuCS = 0 Then
                                SankakuCS = SankakuCS + 1
                                If SankakuCS <= 100 Then
                                    SankakuData(SankakuCS, 1) = CadData(c, 3)
                                    SankakuData(SankakuCS, 2) = CadData(c, 4)
                                End If
                            Else
                                For d = 1 To SankakuCS
                                    If SankakuData(d, 1) = CadData(c, 3) And SankakuData(d, 2) = CadData(c, 4) Then
                                        GoTo Loop_105051
                                    End If
                                Next d
                                SankakuCS = SankakuCS + 1
                                If SankakuCS <= 100 Then
                                    SankakuData(SankakuCS, 1) = CadData(c, 3)
                                    SankakuData(SankakuCS, 2) = CadData(c, 4)
                                End If
                            End If
Loop_105051:
                            If CadData(c, 8) = Kaisu And (CadData(c, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1)) And wxx1 < CadData(c, 1) And wxx2 > CadData(c, 1) And wyy1 < CadData(c, 2) And wyy2 > CadData(c, 2) Then '25/04/20ADD
                                If SankakuCS = 0 Then
                                    SankakuCS = SankakuCS + 1
                                    If SankakuCS <= 100 Then
                                        SankakuData(SankakuCS, 1) = CadData(c, 1)
                                        SankakuData(SankakuCS, 2) = CadData(c, 2)
                                    End If
                                Else
                                    For d = 1 To SankakuCS
                                        If SankakuData(d, 1) = CadData(c, 1) And SankakuData(d, 2) = CadData(c, 2) Then
                                            GoTo Loop_105052
                                        End If
                                    Next d
                                    SankakuCS = SankakuCS + 1
                                    If SankakuCS <= 100 Then
                                        SankakuData(SankakuCS, 1) = CadData(c, 1)
                                        SankakuData(SankakuCS, 2) = CadData(c, 2)
                                    End If
                                End If
Loop_105052:
                            Else
                                Continue For
                            End If
                        Else
                            Continue For
                        End If
                        ' Mode 1 with WorkStyle 110 ends every row here and adds nothing to CS.
                        Continue For

                    ElseIf (WorkSentakuSyile = 4 Or WorkSentakuSyile = 6) And WorkStyle = 110 Then '25/04/20ADD
                        ' Modes 4 and 6 take only type 1 endpoints, so with 補助線表示ToolStripMenuItem
                        ' unchecked they collect nothing.
                        If CadData(c, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1) And wxx1 < CadData(c, 1) And wxx2 > CadData(c, 1) And wyy1 < CadData(c, 2) And wyy2 > CadData(c, 2) Then
                            ' The menu check is read inside the condition for every row and every
                            ' end. Its state at the moment of the drag decides which type 1 rows
                            ' count.
                            If SankakuCS = 0 Then
                                SankakuCS = SankakuCS + 1
                                If SankakuCS <= 100 Then
                                    SankakuData(SankakuCS, 1) = CadData(c, 1)
                                    SankakuData(SankakuCS, 2) = CadData(c, 2)
                                End If
                            Else
                                For d = 1 To SankakuCS
                                    If SankakuData(d, 1) = CadData(c, 1) And SankakuData(d, 2) = CadData(c, 2) Then
                                        GoTo Loop_10506
                                    End If
                                Next d
                                SankakuCS = SankakuCS + 1
                                If SankakuCS <= 100 Then
                                    SankakuData(SankakuCS, 1) = CadData(c, 1)
                                    SankakuData(SankakuCS, 2) = CadData(c, 2)
                                End If
                            End If
Loop_10506:
                            If CadData(c, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1) And wxx1 < CadData(c, 3) And wxx2 > CadData(c, 3) And wyy1 < CadData(c, 4) And wyy2 > CadData(c, 4) Then '25/04/20ADD
                                If SankakuCS = 0 Then
                                    SankakuCS = SankakuCS + 1
                                    If SankakuCS <= 100 Then
                                        SankakuData(SankakuCS, 1) = CadData(c, 3)
                                        SankakuData(SankakuCS, 2) = CadData(c, 4)
                                    End If
                                Else
                                    For d = 1 To SankakuCS
                                        If SankakuData(d, 1) = CadData(c, 3) And SankakuData(d, 2) = CadData(c, 4) Then
                                            ' A point already stored by a previous row is skipped
                                            ' here, and the row then ends at the Continue For
                                            ' after this branch.
                                            GoTo Loop_10507
                                        End If
                                    Next d
                                    SankakuCS = SankakuCS + 1
                                    If SankakuCS <= 100 Then
                                        SankakuData(SankakuCS, 1) = CadData(c, 3)
                                        SankakuData(SankakuCS, 2) = CadData(c, 4)
                                    End If
                                End If
Loop_10507:
                            Else
                                Continue For
                            End If
                        ElseIf CadData(c, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1) And wxx1 < CadData(c, 3) And wxx2 > CadData(c, 3) And wyy1 < CadData(c, 4) And wyy2 > CadData(c, 4) Then '25/04/20ADD
                            ' Start point outside and end point inside: only the end point is
                            ' stored.
                            If SankakuCS = 0 Then
                                SankakuCS = SankakuCS + 1
                                If SankakuCS <= 100 Then
                                    SankakuData(SankakuCS, 1) = CadData(c, 3)
                                    SankakuData(SankakuCS, 2) = CadData(c, 4)
                                End If
                            Else
                                For d = 1 To SankakuCS
                                    If SankakuData(d, 1) = CadData(c, 3) And SankakuData(d, 2) = CadData(c, 4) Then
                                        GoTo Loop_105071
                                    End If
                                Next d
                                SankakuCS = SankakuCS + 1
                                If SankakuCS <= 100 Then
                                    SankakuData(SankakuCS, 1) = CadData(c, 3)
                                    SankakuData(SankakuCS, 2) = CadData(c, 4)
                                End If
                            End If
Loop_105071:
                            If CadData(c, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1) And wxx1 < CadData(c, 1) And wxx2 > CadData(c, 1) And wyy1 < CadData(c, 2) And wyy2 > CadData(c, 2) Then '25/04/20ADD
                                If SankakuCS = 0 Then
                                    SankakuCS = SankakuCS + 1
                                    If SankakuCS <= 100 Then
                                        SankakuData(SankakuCS, 1) = CadData(c, 1)
                                        SankakuData(SankakuCS, 2) = CadData(c, 2)
                                    End If
                                Else
                                    For d = 1 To SankakuCS
                                        If SankakuData(d, 1) = CadData(c, 1) And SankakuData(d, 2) = CadData(c, 2) Then
                                            GoTo Loop_105072
                                        End If
                                    Next d
                                    SankakuCS = SankakuCS + 1
                                    If SankakuCS <= 100 Then
                                        SankakuData(SankakuCS, 1) = CadData(c, 1)
                                        SankakuData(SankakuCS, 2) = CadData(c, 2)
                                    End If
                                End If
Loop_105072:
                            Else
                                Continue For
                            End If
                        Else
                            Continue For
                        End If
                        ' Modes 4 and 6 under WorkStyle 110 end every row here, so they never add
                        ' to CS.
                        Continue For

                    ElseIf WorkSentakuSyile = 11 Then
                        ' Mode 11 collects only under WorkStyle 110; under other styles every row
                        ' is skipped.
                        If WorkStyle = 110 Then

                            ' SentakuZumiChk chooses between two filters. When it is set, only
                            ' type 13 rows whose column 7 is 5 qualify; 5 is the value that the
                            ' WorkStyle 112 marking writes to column 7 at Loop_1050E and in
                            ' EriaKotenSerch. When it is clear, type 13 rows qualify whatever
                            ' column 7 holds.
                            If SentakuZumiChk = True Then
                                If CadData(c, 8) = Kaisu And CadData(c, 0) = 13 And CadData(c, 7) = 5 And wxx1 < CadData(c, 1) And wxx2 > CadData(c, 1) And wyy1 < CadData(c, 2) And wyy2 > CadData(c, 2) Then
                                    If SankakuCS = 0 Then
                                        SankakuCS = SankakuCS + 1
                                        If SankakuCS <= 100 Then
                                            SankakuData(SankakuCS, 1) = CadData(c, 1)
                                            SankakuData(SankakuCS, 2) = CadData(c, 2)
                                        End If
                                    Else
                                        For d = 1 To SankakuCS
                                            If SankakuData(d, 1) = CadData(c, 1) And SankakuData(d, 2) = CadData(c, 2) Then
                                                GoTo Loop_10508
                                            End If
                                        Next d
                                        SankakuCS = SankakuCS + 1
                                        If SankakuCS <= 100 Then
                                            SankakuData(SankakuCS, 1) = CadData(c, 1)
                                            SankakuData(SankakuCS, 2) = CadData(c, 2)
                                        End If
                                    End If
Loop_10508:
                                    ' The end-point test repeats the column 7 check, which for the
                                    ' same row always gives the same answer as the start-point
                                    ' test.
                                    If CadData(c, 8) = Kaisu And CadData(c, 0) = 13 And CadData(c, 7) = 5 And wxx1 < CadData(c, 3) And wxx2 > CadData(c, 3) And wyy1 < CadData(c, 4) And wyy2 > CadData(c, 4) Then
                                        If SankakuCS = 0 Then
                                            SankakuCS = SankakuCS + 1
                                            If SankakuCS <= 100 Then
                                                SankakuData(SankakuCS, 1) = CadData(c, 3)
                                                SankakuData(SankakuCS, 2) = CadData(c, 4)
                                            End If
                                        Else
                                            For d = 1 To SankakuCS
                                                If SankakuData(d, 1) = CadData(c, 3) And SankakuData(d, 2) = CadData(c, 4) Then
                                                    GoTo Loop_10509
                                                End If
                                            Next d
                                            SankakuCS = SankakuCS + 1
                                            If SankakuCS <= 100 Then
                                                SankakuData(SankakuCS, 1) = CadData(c, 3)
                                                SankakuData(SankakuCS, 2) = CadData(c, 4)
                                            End If
                                        End If
Loop_10509:
                                    Else
                                        Continue For
                                    End If
                                ElseIf CadData(c, 8) = Kaisu And CadData(c, 0) = 13 And CadData(c, 7) = 5 And wxx1 < CadData(c, 3) And wxx2 > CadData(c, 3) And wyy1 < CadData(c, 4) And wyy2 > CadData(c, 4) Then
                                    ' Start point outside and end point inside, with the same type
                                    ' 13 and column 7 filter: the end point alone is stored.
                                    If SankakuCS = 0 Then
                                        SankakuCS = SankakuCS + 1
                                        If SankakuCS <= 100 Then
                                            SankakuData(SankakuCS, 1) = CadData(c, 3)
                                            SankakuData(SankakuCS, 2) = CadData(c, 4)
                                        End If
                                    Else
                                        For d = 1 To SankakuCS
                                            If SankakuData(d, 1) = CadData(c, 3) And SankakuData(d, 2) = CadData(c, 4) Then
                                                GoTo Loop_1050A
                                            End If
                                        Next d
                                        SankakuCS = SankakuCS + 1
                                        If SankakuCS <= 100 Then
                                            SankakuData(SankakuCS, 1) = CadData(c, 3)
                                            SankakuData(SankakuCS, 2) = CadData(c, 4)
                                        End If
                                    End If
Loop_1050A:
                                    If CadData(c, 8) = Kaisu And CadData(c, 0) = 13 And CadData(c, 7) = 5 And wxx1 < CadData(c, 1) And wxx2 > CadData(c, 1) And wyy1 < CadData(c, 2) And wyy2 > CadData(c, 2) Then
                                        If SankakuCS = 0 Then
                                            SankakuCS = SankakuCS + 1
                                            If SankakuCS <= 100 Then
                                                SankakuData(SankakuCS, 1) = CadData(c, 1)
                                                SankakuData(SankakuCS, 2) = CadData(c, 2)
                                            End If
                                        Else
                                            For d = 1 To SankakuCS
                                                If SankakuData(d, 1) = CadData(c, 1) And SankakuData(d, 2) = CadData(c, 2) Then
                                                    GoTo Loop_1050B
                                                End If
                                            Next d
                                            SankakuCS = SankakuCS + 1
                                            If SankakuCS <= 100 Then
                                                SankakuData(SankakuCS, 1) = CadData(c, 1)
                                                SankakuData(SankakuCS, 2) = CadData(c, 2)
                                            End If
                                        End If
Loop_1050B:
                                    Else
                                        Continue For
                                    End If
                                Else
                                    Continue For
                                End If

                            Else
                                ' VB And binds tighter than Or, so this reads as
                                ' (補助線表示ToolStripMenuItem checked And type 1) Or type 13. Type 13
                                ' rows qualify whatever the menu check state, type 1 rows only
                                ' when it is checked. Putting parentheses around the Or would
                                ' change which rows match.
                                If CadData(c, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1 Or CadData(c, 0) = 13) And wxx1 < CadData(c, 1) And wxx2 > CadData(c, 1) And wyy1 < CadData(c, 2) And wyy2 > CadData(c, 2) Then
                                    ' With SentakuZumiChk clear, a type 13 row from (40, 40) to
                                    ' (60, 60) in the rectangle 0..100 by 0..100 stores both
                                    ' points, whether the menu item is checked or not.
                                    If SankakuCS = 0 Then
                                        SankakuCS = SankakuCS + 1
                                        If SankakuCS <= 100 Then
                                            SankakuData(SankakuCS, 1) = CadData(c, 1)
                                            SankakuData(SankakuCS, 2) = CadData(c, 2)
                                        End If
                                    Else
                                        For d = 1 To SankakuCS
                                            If SankakuData(d, 1) = CadData(c, 1) And SankakuData(d, 2) = CadData(c, 2) Then
                                                GoTo Loop_1050C
                                            End If
                                        Next d
                                        SankakuCS = SankakuCS + 1
                                        If SankakuCS <= 100 Then
                                            SankakuData(SankakuCS, 1) = CadData(c, 1)
                                            SankakuData(SankakuCS, 2) = CadData(c, 2)
                                        End If
                                    End If
Loop_1050C:
                                    If CadData(c, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1 Or CadData(c, 0) = 13) And wxx1 < CadData(c, 3) And wxx2 > CadData(c, 3) And wyy1 < CadData(c, 4) And wyy2 > CadData(c, 4) Then
                                        If SankakuCS = 0 Then
                                            SankakuCS = SankakuCS + 1
                                            If SankakuCS <= 100 Then
                                                SankakuData(SankakuCS, 1) = CadData(c, 3)
                                                SankakuData(SankakuCS, 2) = CadData(c, 4)
                                            End If
                                        Else
                                            For d = 1 To SankakuCS
                                                If SankakuData(d, 1) = CadData(c, 3) And SankakuData(d, 2) = CadData(c, 4) Then
                                                    GoTo Loop_1050D
                                                End If
                                            Next d
                                            SankakuCS = SankakuCS + 1
                                            If SankakuCS <= 100 Then
                                                SankakuData(SankakuCS, 1) = CadData(c, 3)
                                                SankakuData(SankakuCS, 2) = CadData(c, 4)
                                            End If
                                        End If
Loop_1050D:
                                    Else
                                        Continue For
                                    End If
                                ElseIf CadData(c, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1 Or CadData(c, 0) = 13) And wxx1 < CadData(c, 3) And wxx2 > CadData(c, 3) And wyy1 < CadData(c, 4) And wyy2 > CadData(c, 4) Then
                                    ' Start point outside and end point inside, under the filter
                                    ' that accepts type 13 whatever column 7 holds.
                                    If SankakuCS = 0 Then
                                        SankakuCS = SankakuCS + 1
                                        If SankakuCS <= 100 Then
                                            SankakuData(SankakuCS, 1) = CadData(c, 3)
                                            SankakuData(SankakuCS, 2) = CadData(c, 4)
                                        End If
                                    Else
                                        For d = 1 To SankakuCS
                                            If SankakuData(d, 1) = CadData(c, 3) And SankakuData(d, 2) = CadData(c, 4) Then
                                                GoTo Loop_10510
                                            End If
                                        Next d
                                        SankakuCS = SankakuCS + 1
                                        If SankakuCS <= 100 Then
                                            SankakuData(SankakuCS, 1) = CadData(c, 3)
                                            SankakuData(SankakuCS, 2) = CadData(c, 4)
                                        End If
                                    End If
Loop_10510:
                                    If CadData(c, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1 Or CadData(c, 0) = 13) And wxx1 < CadData(c, 1) And wxx2 > CadData(c, 1) And wyy1 < CadData(c, 2) And wyy2 > CadData(c, 2) Then
                                        If SankakuCS = 0 Then
                                            SankakuCS = SankakuCS + 1
                                            If SankakuCS <= 100 Then
                                                SankakuData(SankakuCS, 1) = CadData(c, 1)
                                                SankakuData(SankakuCS, 2) = CadData(c, 2)
                                            End If
                                        Else
                                            For d = 1 To SankakuCS
                                                If SankakuData(d, 1) = CadData(c, 1) And SankakuData(d, 2) = CadData(c, 2) Then
                                                    GoTo Loop_10511
                                                End If
                                            Next d
                                            SankakuCS = SankakuCS + 1
                                            If SankakuCS <= 100 Then
                                                SankakuData(SankakuCS, 1) = CadData(c, 1)
                                                SankakuData(SankakuCS, 2) = CadData(c, 2)
                                            End If
                                        End If
Loop_10511:
                                    Else
                                        Continue For
                                    End If
                                Else
                                    Continue For
                                End If
                            End If

                        End If
                        ' Mode 11 ends every row here, with or without WorkStyle 110, so it never
                        ' reaches Loop_1050E.
                        Continue For
                    ElseIf WorkSentakuSyile = 1 And WorkStyle = 112 Then
                        ' Whole type 4 lines with both endpoints strictly inside fall through to
                        ' Loop_1050E, where they are marked rather than moved.
                        If Not (CadData(c, 8) = Kaisu And CadData(c, 0) = 4 And wxx1 < CadData(c, 1) And wxx2 > CadData(c, 1) And wxx1 < CadData(c, 3) And wxx2 > CadData(c, 3) And wyy1 < CadData(c, 2) And wyy2 > CadData(c, 2) And wyy1 < CadData(c, 4) And wyy2 > CadData(c, 4)) Then
                            ' Here the menu item plays no part, so type 1 lines are never taken,
                            ' unlike in the default selection. Only rows on floor Kaisu with both
                            ' ends strictly inside pass.
                            Continue For
                        End If
                    Else
                        ' Default line selection: type 4 lines, or type 1 lines while the menu
                        ' item is checked, with both endpoints strictly inside. Modes 0, 1, 4 and
                        ' 6 also land here when WorkStyle does not send them to a branch above.
                        If CadData(c, 8) = Kaisu And (CadData(c, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(c, 0) = 1)) And wxx1 < CadData(c, 1) And wxx2 > CadData(c, 1) And wxx1 < CadData(c, 3) And wxx2 > CadData(c, 3) And wyy1 < CadData(c, 2) And wyy2 > CadData(c, 2) And wyy1 < CadData(c, 4) And wyy2 > CadData(c, 4) Then '25/04/20ADD
                            ' Both ends must be strictly inside. In the rectangle 0..100 by
                            ' 0..100, a line from (10, 10) to (90, 50) is taken, but a line ending
                            ' at (100, 50) is not, because 100 lies on the edge.
                            GoTo Loop_1050E
                        ElseIf CadData(c, 8) = Kaisu And CadData(c, 0) = 200 Then
                            ' Type 200 rows are tested at a single point shifted from (column 1,
                            ' column 2) by Ykiten + Ytaka / 2, and column 10 picks the direction:
                            ' 0 or 4 shifts +Y, 1 or 5 +X, 2 or 6 −Y, 3 or 7 −X. With Ykiten = 10
                            ' and Ytaka = 30 the shift is 25, so a row at (100, 100) with column
                            ' 10 = 1 is tested at (125, 100). Any other column 10 value never
                            ' matches.
                            If (CadData(c, 10) = 0 Or CadData(c, 10) = 4) And wxx1 < CadData(c, 1) And wxx2 > CadData(c, 1) And wyy1 < CadData(c, 2) + (Ykiten + (Ytaka / 2)) And wyy2 > CadData(c, 2) + (Ykiten + (Ytaka / 2)) Then
                                ' Direction 0 or 4 shifts only Y, by +(Ykiten + Ytaka / 2), and
                                ' tests X as stored in column 1.
                                GoTo Loop_1050E
                            ElseIf (CadData(c, 10) = 1 Or CadData(c, 10) = 5) And wxx1 < CadData(c, 1) + (Ykiten + (Ytaka / 2)) And wxx2 > CadData(c, 1) + (Ykiten + (Ytaka / 2)) And wyy1 < CadData(c, 2) And wyy2 > CadData(c, 2) Then
                                ' Direction 1 or 5 shifts only X. The Y test uses column 2 as it
                                ' stands.
                                GoTo Loop_1050E
                            ElseIf (CadData(c, 10) = 2 Or CadData(c, 10) = 6) And wxx1 < CadData(c, 1) And wxx2 > CadData(c, 1) And wyy1 < CadData(c, 2) - (Ykiten + (Ytaka / 2)) And wyy2 > CadData(c, 2) - (Ykiten + (Ytaka / 2)) Then
                                ' Direction 2 or 6 subtracts the shift from Y. With a shift of 25,
                                ' a row at (100, 100) is tested at (100, 75).
                                GoTo Loop_1050E
                            ElseIf (CadData(c, 10) = 3 Or CadData(c, 10) = 7) And wxx1 < CadData(c, 1) - (Ykiten + (Ytaka / 2)) And wxx2 > CadData(c, 1) - (Ykiten + (Ytaka / 2)) And wyy1 < CadData(c, 2) And wyy2 > CadData(c, 2) Then
                                ' Direction 3 or 7 subtracts the shift from X. With a shift of 25,
                                ' a row at (100, 100) is tested at (75, 100).
                                GoTo Loop_1050E
                            End If
                        End If
                        ' This skips rows of other types or floors, rows not inside the rectangle,
                        ' and type 200 rows whose direction is outside 0 to 7.
                        Continue For
                    End If
                End If
' Reached only from the line-selecting branches.
Loop_1050E:
                ' CS is both the count and the next ItijiData row, so taken lines fill rows 1 to
                ' CS with no gaps, in CadData order. Under WorkStyle 112 it counts marked lines
                ' instead, and no ItijiData row is written for them.
                CS = CS + 1
                ' Under WorkStyle 112 a matching line stays in CadData and is only marked (column
                ' 7 = 5), and WWorkLine keeps the first marked index. Every other style copies all
                ' 39 columns (0 to 38) into ItijiData row CS and zeroes the source row, so from
                ' here on that line is held only in ItijiData.
                If WorkStyle = 112 Then
                    ' The mark is written whether or not the line already carried it.
                    CadData(c, 7) = 5
                    ' WWorkLine was reset to 0 before the loop, so the first matching row index is
                    ' kept and later matches leave it alone. EriaKotenSerch uses the same rule, so
                    ' when nothing inside matched it may set WWorkLine to the first crossing line.
                    If WWorkLine = 0 Then WWorkLine = c
                Else
                    ' ItijiData is not cleared in these modes, so rows above CS keep whatever an
                    ' earlier call left there.
                    For d = 0 To 38
                        ItijiData(CS, d) = CadData(c, d)
                        ' Zeroing column 0 takes the row out of every type filter. Neither this
                        ' loop nor EriaKotenSerch, whose filters need types 1, 2, 4 or 11, can
                        ' pick the same line twice.
                        CadData(c, d) = 0
                    Next d
                End If
            Next c

        End If
        ' Point branches never add to CS and line branches never add to SankakuCS, so at most one
        ' of these two counts is nonzero here. When both are zero the code falls through to the
        ' checks below.
        If SankakuCS = 0 And CS > 0 Then
            ' Reached for a line result and for a mode 2 run that kept rows. The method does not
            ' return here, so the checks below still run.
            ItijiDataCount = CS
            ' DataSeiri runs once, after the whole loop, with ItijiDataCount already set.
            DataSeiri()
        ElseIf SankakuCS > 0 And CS = 0 Then
            ' SankakuCS keeps counting past 100 while the stores at 76, 87 and the like write
            ' nothing beyond row 100. It is clamped here to the number of rows actually filled
            ' before it becomes SankakuDataCount.
            If SankakuCS > 100 Then SankakuCS = 100
            ' SankakuDataCount is set only on this path. The line paths leave it as it was.
            SankakuDataCount = SankakuCS
            ' Returns before any redraw or beep; the collected points are left in SankakuData for
            ' the caller, flagged by EriaSerchChk.
            EriaSerchChk = True
            ' Returning here also skips EriaKotenSerch, so a point selection never looks for lines
            ' that cross the edges.
            Return
        End If
        ' Mode 0 returns here with a redraw and beep whenever no point was collected, whatever CS
        ' is. In mode 0 the checks below are therefore never reached.
        If WorkSentakuSyile = 0 And SankakuCS = 0 Then
            ' In mode 0, a line result that already went through DataSeiri above still ends here
            ' with a redraw and beep, and EriaKotenSerch is not called.
            GamenSaihyoji()
            Console.Beep()
            Return
        End If
        ' With DrawstyleChk, the lines crossing the rectangle's edges are added to the lines found
        ' inside it.
        If DrawstyleChk = True Then
            ' Setting ItijiDataCount to CS makes EriaKotenSerch append its rows after the
            ' contained lines. With 3 contained lines, the first crossing line goes to row 4.
            ' EriaKotenSerch reads the same wxx1..wyy2 set at the top of this method.
            ItijiDataCount = CS
            ' EriaKotenSerch calls DataSeiri after each of the four edges. Together with the call
            ' above, DataSeiri can run up to five times in one drag.
            EriaKotenSerch()
        End If
        ' Without DrawstyleChk, ItijiDataCount is set only at 664, so an empty selection stays 0
        ' and ends in the redraw and beep.
        If ItijiDataCount > 0 Then
            ' EriaSerchChk is set on this path and on the point path. The empty path and mode 2's
            ' early return do not set it, and this method never clears it.
            EriaSerchChk = True

            ' A new mode 1 selection clears SetugoKekkaKeisanCHK and unchecks and disables the
            ' joint-hardware result menu items. The result views are turned off and cannot be
            ' reopened from these items once the selection has changed.
            If WorkSentakuSyile = 1 And SetugoKekkaKeisanCHK = True Then
                ' Only mode 1 resets this state. A selection in any other mode leaves the result
                ' flag and the menu items as they are.
                SetugoKekkaKeisanCHK = False
                ' KanaHyojiCHK is set to 3 together with unchecking the three plan-view items
                ' below.
                KanaHyojiCHK = 3
                金物平面表示ToolStripMenuItem.Checked = False
                金物Ｎ値平面表示ToolStripMenuItem.Checked = False
                金物い平面表示無ToolStripMenuItem.Checked = False
                金物平面表示ToolStripMenuItem.Enabled = False
                金物Ｎ値平面表示ToolStripMenuItem.Enabled = False
                金物い平面表示無ToolStripMenuItem.Enabled = False
                金物数量一覧ToolStripMenuItem.Enabled = False
                接合部仕様ToolStripMenuItem.Enabled = False
            End If
        Else
            ' Reached when nothing was found inside the rectangle or, with DrawstyleChk, across
            ' its edges, so ItijiDataCount is 0 here. The beep follows the redraw, and
            ' EriaSerchChk keeps its earlier value.
            GamenSaihyoji()
            Console.Beep()
        End If

    End Sub

End Class
