Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "接合部計算盤関係(ナナメ柱)"
    ''' <summary>
    ''' Collects the column positions along diagonal line NTori and fills one joint row per
    ''' position: KenkokuSetugo1 for members with CadData(i, 8) = 1 and KenkokuSetugo2 for those
    ''' with 2. It then runs the joint calculation and the results table. Line type 3 is walked
    ''' along X and line type 4 along Y. Any other type leaves ListBox2 empty, so KenkokuSetugoCount
    ''' ends at 0 and every row stays cleared.
    ''' </summary>
    Private Sub SetugouKeisanNaname()
        ' Locals only: c and K drive the reset loops, i walks CadData rows, J walks SinData rows,
        ' and XTori has two jobs. It is the ListBox2 index in the dedup scans and the row selector
        ' (XTori + 1) in the fill pass. Diff4 is the found flag for each dedup scan. Gra is
        ' Single, so the slope carries single precision into every on-line test. LLL, MMM,
        ' SumSyahen and the Renkabe values are class fields that keep their values after this call
        ' returns.
        Dim c, J, i, K, XTori, Diff4 As Integer
        Dim Gra As Single

        ' Rows are written only where a member matches a position. Without this reset, rows and
        ' columns left untouched would keep values from a previous line. Row 0 is cleared but
        ' never filled, because rows are 1-based (XTori + 1).
        For c = 0 To 53
            ' Columns 0 to 29 cover every column the fill pass writes: 0 to 5, 15, 16, 18, 20, 28
            ' and 29. Column 15 later receives the string mark, so after this reset an unmatched
            ' row holds 0 there, not the mark.
            For K = 0 To 29
                ' Both storey arrays are cleared in one loop because a single position list drives
                ' the row numbers for both. Row n of KenkokuSetugo1 and row n of KenkokuSetugo2
                ' therefore refer to the same listed position.
                KenkokuSetugo1(c, K) = 0
                KenkokuSetugo2(c, K) = 0
            Next
        Next

        ' Index 0 holds the minimum coordinate and index 1 the maximum. If no point of that storey
        ' flag is found, both stay 0.
        For c = 0 To 1
            ' Only the pair for the walked axis is refilled below. A type 3 line leaves YWidth1
            ' and YWidth2 at 0, and a type 4 line leaves XWidth1 and XWidth2 at 0. This reset is
            ' what stops the unused pair from carrying a previous line's span.
            XWidth1(c) = 0
            YWidth1(c) = 0
            XWidth2(c) = 0
            YWidth2(c) = 0
        Next

        ' ListBox2 is cleared so positions from a previously checked line cannot enter this one.
        ListBox2.Items.Clear()
        ' LLL and MMM mark whether the first point for flag 1 or flag 2 has been seen. The first
        ' point sets both the min and the max, and later points only widen the range.
        LLL = 0
        ' LLL and MMM are class fields, not locals, so they must be reset here. If one were left
        ' at 1, the first point of this line would be compared with the 0 just stored, and the
        ' range would stretch to include 0.
        MMM = 0
        ' Type 3 expects the start X (index 1) to be no larger than the end X (index 3), because
        ' the range test uses them as lower and upper bounds. The slope divides by their
        ' difference, so the two X values must differ.
        If NanameSinData(NTori, 0) = 3 Then
            ' Gra is the rise per unit X. For a line from (0,0) to (1000,500), Gra = 0.5.
            Gra = (NanameSinData(NTori, 4) - NanameSinData(NTori, 2)) / (NanameSinData(NTori, 3) - NanameSinData(NTori, 1))

            ' CadData rows run from 1 to LineCount, and row 0 is never examined. Each row is
            ' tested twice below, once through its start point (indexes 1, 2) and once through its
            ' end point (indexes 3, 4), so one member can add up to two positions.
            For i = 1 To LineCount
                ' A point is on the line when its X lies within the line's X span (±SakuzuGosa)
                ' and its Y is within SakuzuGosa of the line's Y at that X. This is a vertical
                ' offset, not a perpendicular distance. For example, on the line above with
                ' SakuzuGosa 5, the point (600,302) is accepted against 300.
                If (CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) And CadData(i, 1) >= NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 1) <= NanameSinData(NTori, 3) + SakuzuGosa AndAlso CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) + SakuzuGosa Then
                    ' 計算書用にX寸法を格納
                    Diff4 = 0
                    ' A position closer than SakuzuGosa to one already listed counts as the same
                    ' column. Only the first value seen is kept, so later points snap onto it and
                    ' the list has no near-duplicates.
                    For XTori = 0 To ListBox2.Items.Count - 1
                        ' ListBox2 holds each position as coordinate * 10 + 500000, and this
                        ' decodes it back. For example, X = 1820 is stored as 518200 and read back
                        ' as (518200 - 500000) / 10 = 1820. X = -455 is stored as 495450 and
                        ' decodes to -455. The offset keeps stored values positive for coordinates
                        ' above -50000.
                        If (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 >= CadData(i, 1) - SakuzuGosa And (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 <= CadData(i, 1) + SakuzuGosa Then
                            ' Setting the flag does not stop the scan, so later items are still
                            ' checked. The result is unchanged because the flag only ever goes
                            ' from 0 to 1 within one scan.
                            Diff4 = 1
                        End If
                    Next XTori
                    ' With SakuzuGosa 5, points at X 1820, 1823 and 1830 behave as follows. 1820
                    ' is added as 518200. 1823 decodes its neighbour as 1820, which lies in
                    ' 1818..1828, so it is merged. 1830 tests 1820 against 1825..1835, finds no
                    ' match, and is added. The add happens before the flag test, so points from
                    ' flag 1, flag 2 and any other flag value all feed this list.
                    If Diff4 = 0 Then
                        ' Must use the same encoding that every later decode reverses. Changing
                        ' the factor or the offset here alone would shift every column position
                        ' read back below.
                        ListBox2.Items.Add(CadData(i, 1) * 10 + 500000)
                    End If

                    ' 計算書用に幅を格納
                    If CadData(i, 8) = 1 Then
                        ' The first flag 1 point on this line seeds min and max with the same
                        ' value. A line with only one flag 1 point therefore ends with XWidth1(0)
                        ' = XWidth1(1), a span of zero width.
                        If LLL = 0 Then
                            ' For type 3 lines the span is measured in X, so only XWidth1 and
                            ' XWidth2 change. For type 4 lines only the Y arrays change.
                            XWidth1(0) = CadData(i, 1)
                            XWidth1(1) = CadData(i, 1)
                            ' Once LLL is 1, every later flag 1 point on this line goes to the
                            ' widening branch, whether it is a start point or an end point.
                            LLL = 1
                        Else
                            ' Widening only: a point below the current minimum lowers index 0. For
                            ' example, after points at 910 and 1820 the range is 910 to 1820. A
                            ' third point at 455 makes it 455 to 1820 and leaves the maximum
                            ' alone.
                            If XWidth1(0) > CadData(i, 1) Then
                                XWidth1(0) = CadData(i, 1)
                            End If
                            ' The maximum is tested separately from the minimum. Continuing the
                            ' example, a point at 2730 turns 455..1820 into 455..2730.
                            If XWidth1(1) < CadData(i, 1) Then
                                XWidth1(1) = CadData(i, 1)
                            End If
                        End If
                    ElseIf CadData(i, 8) = 2 Then
                        ' MMM does for flag 2 what LLL does for flag 1, so the two storeys keep
                        ' independent ranges. A flag 2 point never moves XWidth1, and a flag 1
                        ' point never moves XWidth2.
                        If MMM = 0 Then
                            XWidth2(0) = CadData(i, 1)
                            XWidth2(1) = CadData(i, 1)
                            MMM = 1
                        Else
                            ' Flag 2 follows the same widening rule. For example, flag 2 points at
                            ' 2730 and then 910 leave XWidth2 as 910 to 2730.
                            If XWidth2(0) > CadData(i, 1) Then
                                XWidth2(0) = CadData(i, 1)
                            End If
                            If XWidth2(1) < CadData(i, 1) Then
                                XWidth2(1) = CadData(i, 1)
                            End If
                        End If
                    End If
                End If
                ' End points are collected only for kinds 4 and 41; kind 6 adds its start point
                ' only.
                If (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And CadData(i, 3) >= NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 3) <= NanameSinData(NTori, 3) + SakuzuGosa AndAlso CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) + SakuzuGosa Then
                    ' 計算書用にX寸法を格納
                    Diff4 = 0
                    ' The end point is checked against a list that may already hold this row's
                    ' start X. A member whose two ends lie within SakuzuGosa of each other in X
                    ' therefore adds only one position.
                    For XTori = 0 To ListBox2.Items.Count - 1
                        ' Both bounds are inclusive. With SakuzuGosa 5 and a listed 1820, an end X
                        ' of 1825 is merged, but 1825.1 starts a new position.
                        If (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 >= CadData(i, 3) - SakuzuGosa And (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 <= CadData(i, 3) + SakuzuGosa Then
                            Diff4 = 1
                        End If
                    Next XTori
                    If Diff4 = 0 Then
                        ' The end X is encoded the same way as the start X, so both kinds of point
                        ' share one list and one decode in the fill pass.
                        ListBox2.Items.Add(CadData(i, 3) * 10 + 500000)
                    End If

                    ' 計算書用に幅を格納
                    If CadData(i, 8) = 1 Then
                        ' End points feed the same flag 1 range as start points. Because LLL is
                        ' shared, whichever flag 1 point of this line is met first seeds the
                        ' range.
                        If LLL = 0 Then
                            XWidth1(0) = CadData(i, 3)
                            XWidth1(1) = CadData(i, 3)
                            LLL = 1
                        Else
                            If XWidth1(0) > CadData(i, 3) Then
                                XWidth1(0) = CadData(i, 3)
                            End If
                            If XWidth1(1) < CadData(i, 3) Then
                                XWidth1(1) = CadData(i, 3)
                            End If
                        End If
                    ElseIf CadData(i, 8) = 2 Then
                        ' The flag 2 range is seeded by the first flag 2 point, whether that point
                        ' is a start point or an end point.
                        If MMM = 0 Then
                            XWidth2(0) = CadData(i, 3)
                            XWidth2(1) = CadData(i, 3)
                            MMM = 1
                        Else
                            If XWidth2(0) > CadData(i, 3) Then
                                XWidth2(0) = CadData(i, 3)
                            End If
                            If XWidth2(1) < CadData(i, 3) Then
                                XWidth2(1) = CadData(i, 3)
                            End If
                        End If
                    End If
                End If
            Next
        ElseIf NanameSinData(NTori, 0) = 4 Then
            ' Type 4 is the transpose of type 3. Gra is the X change per unit Y, so type 4 fits
            ' lines that are closer to vertical. The start Y (index 2) must be no larger than the
            ' end Y (index 4), and the two must differ.
            Gra = (NanameSinData(NTori, 3) - NanameSinData(NTori, 1)) / (NanameSinData(NTori, 4) - NanameSinData(NTori, 2))

            ' Same walk over CadData rows 1 to LineCount as for type 3. Here the Y indexes (2 and
            ' 4) act as the walked axis, and the X indexes (1 and 3) are checked against the line.
            For i = 1 To LineCount
                ' Same test as for type 3 with X and Y swapped. ListBox2 now holds Y positions.
                If (CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) And CadData(i, 2) >= NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 2) <= NanameSinData(NTori, 4) + SakuzuGosa AndAlso CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) + SakuzuGosa Then
                    ' 計算書用にY寸法を格納
                    Diff4 = 0
                    ' Dedup compares Y only. The on-line test ties X to Y, so two points merged
                    ' here differ in X by at most about |Gra| times their Y gap plus twice
                    ' SakuzuGosa.
                    For XTori = 0 To ListBox2.Items.Count - 1
                        If (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 >= CadData(i, 2) - SakuzuGosa And (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 <= CadData(i, 2) + SakuzuGosa Then
                            Diff4 = 1
                        End If
                    Next XTori
                    If Diff4 = 0 Then
                        ' Stored as Y * 10 + 500000. The type 4 fill pass decodes it as a Y and
                        ' compares it with indexes 2 and 4 of CadData.
                        ListBox2.Items.Add(CadData(i, 2) * 10 + 500000)
                    End If

                    ' 計算書用に幅を格納
                    If CadData(i, 8) = 1 Then
                        If LLL = 0 Then
                            ' On type 4 lines YWidth1 takes the seed, and XWidth1 stays at the 0
                            ' from the reset.
                            YWidth1(0) = CadData(i, 2)
                            YWidth1(1) = CadData(i, 2)
                            LLL = 1
                        Else
                            If YWidth1(0) > CadData(i, 2) Then
                                YWidth1(0) = CadData(i, 2)
                            End If
                            If YWidth1(1) < CadData(i, 2) Then
                                YWidth1(1) = CadData(i, 2)
                            End If
                        End If
                    ElseIf CadData(i, 8) = 2 Then
                        If MMM = 0 Then
                            ' The flag 2 Y range is seeded by the first flag 2 point met on this
                            ' line.
                            YWidth2(0) = CadData(i, 2)
                            YWidth2(1) = CadData(i, 2)
                            MMM = 1
                        Else
                            If YWidth2(0) > CadData(i, 2) Then
                                YWidth2(0) = CadData(i, 2)
                            End If
                            If YWidth2(1) < CadData(i, 2) Then
                                YWidth2(1) = CadData(i, 2)
                            End If
                        End If
                    End If
                End If
                ' End points are collected for kinds 4 and 41 only, as on type 3 lines.
                If (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And CadData(i, 4) >= NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 4) <= NanameSinData(NTori, 4) + SakuzuGosa AndAlso CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) + SakuzuGosa Then
                    ' 計算書用にY寸法を格納
                    Diff4 = 0
                    ' End-point dedup for type 4 lines, checked against a list that may already
                    ' hold this row's start Y.
                    For XTori = 0 To ListBox2.Items.Count - 1
                        If (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 >= CadData(i, 4) - SakuzuGosa And (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 <= CadData(i, 4) + SakuzuGosa Then
                            Diff4 = 1
                        End If
                    Next XTori
                    If Diff4 = 0 Then
                        ' The encoding is the same as for the start Y, so one decode serves both.
                        ListBox2.Items.Add(CadData(i, 4) * 10 + 500000)
                    End If

                    ' 計算書用に幅を格納
                    If CadData(i, 8) = 1 Then
                        If LLL = 0 Then
                            ' An end point can seed YWidth1 when no flag 1 start point has been
                            ' met before it.
                            YWidth1(0) = CadData(i, 4)
                            YWidth1(1) = CadData(i, 4)
                            LLL = 1
                        Else
                            If YWidth1(0) > CadData(i, 4) Then
                                YWidth1(0) = CadData(i, 4)
                            End If
                            If YWidth1(1) < CadData(i, 4) Then
                                YWidth1(1) = CadData(i, 4)
                            End If
                        End If
                    ElseIf CadData(i, 8) = 2 Then
                        If MMM = 0 Then
                            YWidth2(0) = CadData(i, 4)
                            YWidth2(1) = CadData(i, 4)
                            MMM = 1
                        Else
                            If YWidth2(0) > CadData(i, 4) Then
                                YWidth2(0) = CadData(i, 4)
                            End If
                            If YWidth2(1) < CadData(i, 4) Then
                                YWidth2(1) = CadData(i, 4)
                            End If
                        End If
                    End If
                End If
            Next
        End If

        ' The fill pass reads ListBox2 as the collection pass left it and never adds to it. XTori
        ' + 1 therefore maps each listed position to exactly one row in both arrays.
        If NanameSinData(NTori, 0) = 3 Then
            ' Recomputed from the same endpoints, so Gra keeps the value used for collecting
            ' positions.
            Gra = (NanameSinData(NTori, 4) - NanameSinData(NTori, 2)) / (NanameSinData(NTori, 3) - NanameSinData(NTori, 1))

            ' Every member is tested against every position, and later members overwrite earlier
            ' values in the same row. With several members at one column, the last matching
            ' CadData row decides columns 0, 1, 16 and 20.
            For XTori = 0 To ListBox2.Items.Count - 1
                ' i restarts at 1 for each position, so the work is the number of positions times
                ' LineCount, plus a SinData scan inside each matching branch. A row matching no
                ' branch writes nothing, so a position reached only by members with another flag
                ' value keeps an all-zero row.
                For i = 1 To LineCount
                    ' Only kinds 4, 41 and 6 take part, the same kinds that could add positions.
                    ' This pass does not repeat the X-span test. Endpoints need only lie on the
                    ' extended line within SakuzuGosa and match a listed position, and listed
                    ' positions already came from points inside the span.
                    If CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6 Then
                        ' 仕口部分は接合部計算盤を取得 両端接合
                        If CadData(i, 8) = 1 Then
                            ' Both-ends case: a kind 4 member whose two endpoints lie on the line
                            ' and whose start point sits at this position. Its joint data goes to
                            ' the start-side columns 2, 3 and 28.
                            If CadData(i, 0) = 4 And CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) + SakuzuGosa And CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) + SakuzuGosa And CadData(i, 1) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And CadData(i, 1) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                ' Looks up the grid line through this X (SinData kind 1). If
                                ' several are within SakuzuGosa, the last one wins. If none is,
                                ' columns 0 and 20 stay 0.
                                For J = 1 To SinCount
                                    ' SinData rows are 1-based like CadData. Kind 1 rows are
                                    ' matched on index 1 against the decoded X, with the same
                                    ' inclusive ±SakuzuGosa window used for members.
                                    If SinData(J, 0) = 1 And SinData(J, 1) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And SinData(J, 1) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                        ' Columns 0 and 20 are written together from the same
                                        ' SinData row. When several rows match, both columns come
                                        ' from the last one, so the pair is never split between
                                        ' two grid rows.
                                        KenkokuSetugo1(XTori + 1, 0) = SinData(J, 9)
                                        KenkokuSetugo1(XTori + 1, 20) = SinData(J, 18)
                                    End If
                                Next
                                ' On type 3 lines, X comes from the position list and Y from the
                                ' member's endpoint.
                                KenkokuSetugo1(XTori + 1, 1) = (Val(ListBox2.Items(XTori).ToString) - 500000) / 10
                                ' Column 16 takes the member's start Y, the point that matched.
                                ' This is not the line's Y at that X, and the two can differ by up
                                ' to SakuzuGosa.
                                KenkokuSetugo1(XTori + 1, 16) = CadData(i, 2)
                                ' Fix truncates the length. For example, (0,0)-(300,400) gives
                                ' exactly 500, and (0,0)-(1,1) gives 1.414, stored as 1.
                                SumSyahen = Fix(Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))

                                ' A member counts as short when its truncated length is below 899,
                                ' or below 599 when Miman900Chk is True. For example,
                                ' (0,0)-(600,600) is 848 long: short by default, counted under
                                ' Miman900Chk. A length of 898.9 truncates to 898 and is short,
                                ' while 899.0 is not.
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        ' A short member keeps its joint data only when DFRenkabe
                                        ' is on and RenkabeChk leaves Renkabe True. Without
                                        ' DFRenkabe, every short member is skipped.
                                        If DFRenkabe = True Then
                                            ' RenkabeChk reads the member from RenkabeDATAChk:
                                            ' slot 0 is the kind, 1 to 4 are the endpoints, 5 is
                                            ' the CadData(i, 8) flag and 6 is CadData(i, 12). All
                                            ' seven slots must be set before the call.
                                            RenkabeDATAChk(0) = CadData(i, 0)
                                            RenkabeDATAChk(1) = CadData(i, 1)
                                            RenkabeDATAChk(2) = CadData(i, 2)
                                            RenkabeDATAChk(3) = CadData(i, 3)
                                            RenkabeDATAChk(4) = CadData(i, 4)
                                            RenkabeDATAChk(5) = CadData(i, 8)
                                            RenkabeDATAChk(6) = CadData(i, 12)
                                            ' RenkabeChk reports back through the Renkabe field,
                                            ' which is read straight after the call and before
                                            ' anything else could change it.
                                            Call RenkabeChk()
                                            ' Jumping to the label skips only the joint columns 2
                                            ' to 5 and 28/29. Grid data, coordinates and the
                                            ' occupied mark are still written, and the skipped
                                            ' columns keep 0 from the reset or a value from an
                                            ' earlier member.
                                            If Renkabe = False Then GoTo NanameSetyaku1
                                        Else
                                            ' With DFRenkabe off, a short member goes straight to
                                            ' the mark and never reaches RenkabeChk.
                                            ' RenkabeDATAChk then keeps whatever the last call
                                            ' stored in it.
                                            GoTo NanameSetyaku1
                                        End If
                                    End If
                                Else
                                    ' Under Miman900Chk the bound drops to 599. Members from 599
                                    ' up to 898 long then skip the RenkabeChk test and have their
                                    ' joint data written directly. For example, (0,0)-(500,500) is
                                    ' 707 long: it takes the RenkabeChk path by default but is
                                    ' written directly here.
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(i, 0)
                                            RenkabeDATAChk(1) = CadData(i, 1)
                                            RenkabeDATAChk(2) = CadData(i, 2)
                                            RenkabeDATAChk(3) = CadData(i, 3)
                                            RenkabeDATAChk(4) = CadData(i, 4)
                                            RenkabeDATAChk(5) = CadData(i, 8)
                                            RenkabeDATAChk(6) = CadData(i, 12)
                                            ' Same check as in the 899 case; only the length bound
                                            ' that led here differs.
                                            Call RenkabeChk()
                                            If Renkabe = False Then GoTo NanameSetyaku1
                                        Else
                                            GoTo NanameSetyaku1
                                        End If
                                    End If
                                End If

                                ' Columns 2 and 3 are filled only when CadData(i, 20) is 0. Column
                                ' 28 is written regardless.
                                If CadData(i, 20) = 0 Then
                                    ' On type 3 lines the start-side columns are chosen by which
                                    ' endpoint sits at the column, whatever the member's
                                    ' direction. The type 4 branches below compare start and end Y
                                    ' instead. If CadData(i, 20) is not 0, columns 2 and 3 keep
                                    ' what the reset or an earlier member left.
                                    KenkokuSetugo1(XTori + 1, 2) = CadData(i, 10)
                                    ' The value stored is CadData(i, 13) plus 30. For example, 2
                                    ' is stored as 32. Anything reading columns 3 and 5 sees the
                                    ' offset value.
                                    KenkokuSetugo1(XTori + 1, 3) = 30 + CadData(i, 13)
                                End If
                                ' Column 28 takes CadData(i, 16) even when CadData(i, 20) blocked
                                ' columns 2 and 3, so column 28 can be set while 2 and 3 are still
                                ' 0.
                                KenkokuSetugo1(XTori + 1, 28) = CadData(i, 16)
' Every path through this branch ends here, short member or not, so the row is always marked
' occupied.
NanameSetyaku1:
                                ' Only rows reached by a matching member get this mark. A listed
                                ' position with no member of this storey keeps 0 here from the
                                ' reset.
                                KenkokuSetugo1(XTori + 1, 15) = "有"
                            ElseIf CadData(i, 0) = 4 And CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) + SakuzuGosa And CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) + SakuzuGosa And CadData(i, 3) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And CadData(i, 3) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                ' This is the end-side counterpart of the branch above: the same
                                ' member test, but with the end point (indexes 3, 4) at the
                                ' position. A kind 4 member lying along the line reaches two rows,
                                ' once through its start and once through its end. It gives
                                ' start-side data to one row and end-side data to the other.
                                For J = 1 To SinCount
                                    If SinData(J, 0) = 1 And SinData(J, 1) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And SinData(J, 1) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                        KenkokuSetugo1(XTori + 1, 0) = SinData(J, 9)
                                        KenkokuSetugo1(XTori + 1, 20) = SinData(J, 18)
                                    End If
                                Next
                                KenkokuSetugo1(XTori + 1, 1) = (Val(ListBox2.Items(XTori).ToString) - 500000) / 10
                                ' Column 16 takes the end Y, the endpoint that matched here.
                                KenkokuSetugo1(XTori + 1, 16) = CadData(i, 4)
                                ' The length is the same start-to-end distance as in the
                                ' start-side branch. The short test therefore gives the same
                                ' answer at both ends of one member.
                                SumSyahen = Fix(Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))

                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(i, 0)
                                            RenkabeDATAChk(1) = CadData(i, 1)
                                            RenkabeDATAChk(2) = CadData(i, 2)
                                            RenkabeDATAChk(3) = CadData(i, 3)
                                            RenkabeDATAChk(4) = CadData(i, 4)
                                            RenkabeDATAChk(5) = CadData(i, 8)
                                            RenkabeDATAChk(6) = CadData(i, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then GoTo NanameSetyaku2
                                        Else
                                            ' VB labels are scoped to the whole method, so each
                                            ' branch needs its own label. NanameSetyaku2 skips
                                            ' only columns 4, 5 and 29.
                                            GoTo NanameSetyaku2
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(i, 0)
                                            RenkabeDATAChk(1) = CadData(i, 1)
                                            RenkabeDATAChk(2) = CadData(i, 2)
                                            RenkabeDATAChk(3) = CadData(i, 3)
                                            RenkabeDATAChk(4) = CadData(i, 4)
                                            RenkabeDATAChk(5) = CadData(i, 8)
                                            RenkabeDATAChk(6) = CadData(i, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then GoTo NanameSetyaku2
                                        Else
                                            GoTo NanameSetyaku2
                                        End If
                                    End If
                                End If

                                If CadData(i, 20) = 0 Then
                                    ' The end-side joint goes to columns 4 and 5, the pair the
                                    ' start-side branch leaves alone. One row can hold both pairs
                                    ' when one member starts at the column and another ends there.
                                    KenkokuSetugo1(XTori + 1, 4) = CadData(i, 10)
                                    KenkokuSetugo1(XTori + 1, 5) = 30 + CadData(i, 13)
                                End If
                                ' Column 29 is the end-side counterpart of column 28 and is
                                ' written whatever CadData(i, 20) holds.
                                KenkokuSetugo1(XTori + 1, 29) = CadData(i, 16)
NanameSetyaku2:
                                KenkokuSetugo1(XTori + 1, 15) = "有"
                                ' 片側仕口部分は接合部計算盤を取得
                            ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And ((CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) + SakuzuGosa And CadData(i, 1) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And CadData(i, 1) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa) Or (CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) + SakuzuGosa And CadData(i, 3) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And CadData(i, 3) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa)) Then
                                ' One-sided case, reached by kind 41 members and by kind 4 members
                                ' with only one endpoint on the line. A kind 4 member with both
                                ' ends on the line was already taken by the two branches above. No
                                ' length test runs and no joint columns are written, only grid
                                ' data, coordinates and the mark.
                                For J = 1 To SinCount
                                    If SinData(J, 0) = 1 And SinData(J, 1) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And SinData(J, 1) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                        KenkokuSetugo1(XTori + 1, 0) = SinData(J, 9)
                                        KenkokuSetugo1(XTori + 1, 20) = SinData(J, 18)
                                    End If
                                Next
                                ' As in the both-ends branches, X comes from the decoded position.
                                KenkokuSetugo1(XTori + 1, 1) = (Val(ListBox2.Items(XTori).ToString) - 500000) / 10
                                ' Y is taken from whichever endpoint matched the position, start
                                ' point first.
                                If (CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) + SakuzuGosa And CadData(i, 1) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And CadData(i, 1) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa) Then
                                    KenkokuSetugo1(XTori + 1, 16) = CadData(i, 2)
                                Else
                                    ' The branch test guarantees that one endpoint matched, so
                                    ' reaching Else means the end point did.
                                    KenkokuSetugo1(XTori + 1, 16) = CadData(i, 4)
                                End If
                                ' Marked as occupied even though columns 2 to 5, 28 and 29 are
                                ' left as they were.
                                KenkokuSetugo1(XTori + 1, 15) = "有"
                            ElseIf CadData(i, 0) = 6 And CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) + SakuzuGosa And CadData(i, 1) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And CadData(i, 1) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                ' Kind 6 members match through their start point only, just as
                                ' only their start point could add a position. They get grid data,
                                ' X, Y and the mark, and never any joint columns.
                                For J = 1 To SinCount
                                    If SinData(J, 0) = 1 And SinData(J, 1) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And SinData(J, 1) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                        KenkokuSetugo1(XTori + 1, 0) = SinData(J, 9)
                                        KenkokuSetugo1(XTori + 1, 20) = SinData(J, 18)
                                    End If
                                Next
                                KenkokuSetugo1(XTori + 1, 1) = (Val(ListBox2.Items(XTori).ToString) - 500000) / 10
                                ' Column 16 takes the kind 6 member's own start Y.
                                KenkokuSetugo1(XTori + 1, 16) = CadData(i, 2)
                                KenkokuSetugo1(XTori + 1, 15) = "有"
                            End If
                            '*******************************************************************************************************************************
                            '       両側通し柱の計算
                            '*******************************************************************************************************************************
                            ' 仕口部分は接合部計算盤を取得
                        ElseIf CadData(i, 8) = 2 Then
                            ' Same matching as for flag 1, writing to KenkokuSetugo2. Both storey
                            ' arrays share the same row index for a given position.
                            If CadData(i, 0) = 4 And CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) + SakuzuGosa And CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) + SakuzuGosa And CadData(i, 1) >= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 - SakuzuGosa And CadData(i, 1) <= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 + SakuzuGosa Then
                                For J = 1 To SinCount
                                    ' The storey-2 grid lookup uses the same kind 1 rule and the
                                    ' same columns 0 and 20, written to KenkokuSetugo2.
                                    If SinData(J, 0) = 1 And SinData(J, 1) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And SinData(J, 1) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                        KenkokuSetugo2(XTori + 1, 0) = SinData(J, 9)
                                        KenkokuSetugo2(XTori + 1, 20) = SinData(J, 18)
                                    End If
                                Next
                                KenkokuSetugo2(XTori + 1, 1) = (Val(ListBox2.Items(XTori).ToString) - 500000) / 10
                                ' Same source for column 16 as the storey-1 start-side branch.
                                KenkokuSetugo2(XTori + 1, 16) = CadData(i, 2)
                                ' Same length and short-member test as for flag 1.
                                ' RenkabeDATAChk(5) now carries 2, this member's storey flag.
                                SumSyahen = Fix(Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))

                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(i, 0)
                                            RenkabeDATAChk(1) = CadData(i, 1)
                                            RenkabeDATAChk(2) = CadData(i, 2)
                                            RenkabeDATAChk(3) = CadData(i, 3)
                                            RenkabeDATAChk(4) = CadData(i, 4)
                                            RenkabeDATAChk(5) = CadData(i, 8)
                                            RenkabeDATAChk(6) = CadData(i, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then GoTo NanameSetyaku3
                                        Else
                                            ' With DFRenkabe off, a short storey-2 member skips
                                            ' columns 2, 3 and 28 but still gets the mark.
                                            GoTo NanameSetyaku3
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(i, 0)
                                            RenkabeDATAChk(1) = CadData(i, 1)
                                            RenkabeDATAChk(2) = CadData(i, 2)
                                            RenkabeDATAChk(3) = CadData(i, 3)
                                            RenkabeDATAChk(4) = CadData(i, 4)
                                            RenkabeDATAChk(5) = CadData(i, 8)
                                            RenkabeDATAChk(6) = CadData(i, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then GoTo NanameSetyaku3
                                        Else
                                            GoTo NanameSetyaku3
                                        End If
                                    End If
                                End If

                                If CadData(i, 20) = 0 Then
                                    ' Start-side joint data for the storey-2 row, in the same
                                    ' columns KenkokuSetugo1 uses.
                                    KenkokuSetugo2(XTori + 1, 2) = CadData(i, 10)
                                    KenkokuSetugo2(XTori + 1, 3) = 30 + CadData(i, 13)
                                End If
                                ' Written regardless of CadData(i, 20), as for storey 1.
                                KenkokuSetugo2(XTori + 1, 28) = CadData(i, 16)
NanameSetyaku3:
                                KenkokuSetugo2(XTori + 1, 15) = "有"
                            ElseIf CadData(i, 0) = 4 And CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) + SakuzuGosa And CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) + SakuzuGosa And CadData(i, 3) >= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 - SakuzuGosa And CadData(i, 3) <= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' End-point counterpart for flag 2, reached when the start point
                                ' is not at this position.
                                For J = 1 To SinCount
                                    If SinData(J, 0) = 1 And SinData(J, 1) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And SinData(J, 1) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                        KenkokuSetugo2(XTori + 1, 0) = SinData(J, 9)
                                        KenkokuSetugo2(XTori + 1, 20) = SinData(J, 18)
                                    End If
                                Next
                                KenkokuSetugo2(XTori + 1, 1) = (Val(ListBox2.Items(XTori).ToString) - 500000) / 10
                                ' Column 16 takes the end Y of the storey-2 member.
                                KenkokuSetugo2(XTori + 1, 16) = CadData(i, 4)
                                ' The length is identical to the one computed at the member's
                                ' start end.
                                SumSyahen = Fix(Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))

                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(i, 0)
                                            RenkabeDATAChk(1) = CadData(i, 1)
                                            RenkabeDATAChk(2) = CadData(i, 2)
                                            RenkabeDATAChk(3) = CadData(i, 3)
                                            RenkabeDATAChk(4) = CadData(i, 4)
                                            RenkabeDATAChk(5) = CadData(i, 8)
                                            RenkabeDATAChk(6) = CadData(i, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then GoTo NanameSetyaku4
                                        Else
                                            GoTo NanameSetyaku4
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(i, 0)
                                            RenkabeDATAChk(1) = CadData(i, 1)
                                            RenkabeDATAChk(2) = CadData(i, 2)
                                            RenkabeDATAChk(3) = CadData(i, 3)
                                            RenkabeDATAChk(4) = CadData(i, 4)
                                            RenkabeDATAChk(5) = CadData(i, 8)
                                            RenkabeDATAChk(6) = CadData(i, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then GoTo NanameSetyaku4
                                        Else
                                            GoTo NanameSetyaku4
                                        End If
                                    End If
                                End If


                                If CadData(i, 20) = 0 Then
                                    ' The end-side joint of the storey-2 row goes to columns 4 and
                                    ' 5.
                                    KenkokuSetugo2(XTori + 1, 4) = CadData(i, 10)
                                    KenkokuSetugo2(XTori + 1, 5) = 30 + CadData(i, 13)
                                End If
                                ' Column 29 takes CadData(i, 16) for the end side.
                                KenkokuSetugo2(XTori + 1, 29) = CadData(i, 16)
NanameSetyaku4:
                                KenkokuSetugo2(XTori + 1, 15) = "有"
                            ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) + SakuzuGosa And CadData(i, 1) >= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 - SakuzuGosa And CadData(i, 1) <= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' Flag 2 splits the one-sided case into a start-point branch and
                                ' an end-point branch instead of using one Or test. The start
                                ' branch is tested first, so a member with both ends at this
                                ' position takes its Y from the start, the same precedence flag 1
                                ' gets from its inner If.
                                For J = 1 To SinCount
                                    If SinData(J, 0) = 1 And SinData(J, 1) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And SinData(J, 1) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                        KenkokuSetugo2(XTori + 1, 0) = SinData(J, 9)
                                        KenkokuSetugo2(XTori + 1, 20) = SinData(J, 18)
                                    End If
                                Next
                                KenkokuSetugo2(XTori + 1, 1) = (Val(ListBox2.Items(XTori).ToString) - 500000) / 10
                                ' The start point matched, so column 16 is its Y.
                                KenkokuSetugo2(XTori + 1, 16) = CadData(i, 2)
                                KenkokuSetugo2(XTori + 1, 15) = "有"
                            ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) + SakuzuGosa And CadData(i, 3) >= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 - SakuzuGosa And CadData(i, 3) <= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' End-point one-sided case for flag 2, reached only when the
                                ' start-point branch above did not match.
                                For J = 1 To SinCount
                                    If SinData(J, 0) = 1 And SinData(J, 1) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And SinData(J, 1) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                        KenkokuSetugo2(XTori + 1, 0) = SinData(J, 9)
                                        KenkokuSetugo2(XTori + 1, 20) = SinData(J, 18)
                                    End If
                                Next
                                KenkokuSetugo2(XTori + 1, 1) = (Val(ListBox2.Items(XTori).ToString) - 500000) / 10
                                ' Column 16 takes the end Y.
                                KenkokuSetugo2(XTori + 1, 16) = CadData(i, 4)
                                KenkokuSetugo2(XTori + 1, 15) = "有"
                            ElseIf CadData(i, 0) = 6 And CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Gra + NanameSinData(NTori, 2) + SakuzuGosa And CadData(i, 1) >= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 - SakuzuGosa And CadData(i, 1) <= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' Storey-2 kind 6 members, matched through the start point only,
                                ' as for flag 1.
                                For J = 1 To SinCount
                                    If SinData(J, 0) = 1 And SinData(J, 1) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And SinData(J, 1) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                        KenkokuSetugo2(XTori + 1, 0) = SinData(J, 9)
                                        KenkokuSetugo2(XTori + 1, 20) = SinData(J, 18)
                                    End If
                                Next
                                KenkokuSetugo2(XTori + 1, 1) = (Val(ListBox2.Items(XTori).ToString) - 500000) / 10
                                KenkokuSetugo2(XTori + 1, 16) = CadData(i, 2)
                                KenkokuSetugo2(XTori + 1, 15) = "有"
                            End If
                        End If
                    End If
                Next
                ' Stops after row 50 (XTori 49 fills row 50). Rows 51 to 53 of the cleared arrays
                ' are never written, even when ListBox2 holds more positions.
                If XTori = 49 Then
                    Exit For
                End If
            Next XTori

        ElseIf NanameSinData(NTori, 0) = 4 Then
            ' The type 4 fill pass recomputes Gra as X per unit Y from the same endpoints, giving
            ' the value the type 4 collection pass used.
            Gra = (NanameSinData(NTori, 3) - NanameSinData(NTori, 1)) / (NanameSinData(NTori, 4) - NanameSinData(NTori, 2))

            ' The rules match type 3, except that positions are Y values, the grid lookup uses
            ' kind 2 rows, and the joint slot depends on direction.
            For XTori = 0 To ListBox2.Items.Count - 1
                For i = 1 To LineCount
                    If CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6 Then
                        If CadData(i, 8) = 1 Then
                            ' 仕口部分は接合部計算盤を取得 両側接合
                            If CadData(i, 0) = 4 And CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) + SakuzuGosa And CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) + SakuzuGosa And CadData(i, 2) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And CadData(i, 2) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                ' On type 4 lines the grid lookup uses SinData kind 2 and compares
                                ' its Y (index 2) with the position.
                                For J = 1 To SinCount
                                    If SinData(J, 0) = 2 And SinData(J, 2) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And SinData(J, 2) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                        ' Same column mapping as on type 3 lines: index 9 goes to
                                        ' column 0 and index 18 to column 20.
                                        KenkokuSetugo1(XTori + 1, 0) = SinData(J, 9)
                                        KenkokuSetugo1(XTori + 1, 20) = SinData(J, 18)
                                    End If
                                Next
                                ' On type 4 lines it is the other way round: X comes from the
                                ' member's endpoint and Y from the position list.
                                KenkokuSetugo1(XTori + 1, 1) = CadData(i, 1)
                                ' Column 16 is the decoded Y position. Every member writing to
                                ' this row therefore gives it the same column 16, whichever member
                                ' it is.
                                KenkokuSetugo1(XTori + 1, 16) = (Val(ListBox2.Items(XTori).ToString) - 500000) / 10
                                ' Column 18 is set to 4 only for rows from type 4 lines. Type 3
                                ' rows keep 0 from the reset.
                                KenkokuSetugo1(XTori + 1, 18) = 4
                                ' The length formula uses all four endpoint values, so it is the
                                ' same on both line types.
                                SumSyahen = Fix(Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))

                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(i, 0)
                                            RenkabeDATAChk(1) = CadData(i, 1)
                                            RenkabeDATAChk(2) = CadData(i, 2)
                                            RenkabeDATAChk(3) = CadData(i, 3)
                                            RenkabeDATAChk(4) = CadData(i, 4)
                                            RenkabeDATAChk(5) = CadData(i, 8)
                                            RenkabeDATAChk(6) = CadData(i, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then GoTo NanameSetyaku5
                                        Else
                                            ' A short member with DFRenkabe off goes straight to
                                            ' the mark; column 18 has already been set to 4 before
                                            ' the jump.
                                            GoTo NanameSetyaku5
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(i, 0)
                                            RenkabeDATAChk(1) = CadData(i, 1)
                                            RenkabeDATAChk(2) = CadData(i, 2)
                                            RenkabeDATAChk(3) = CadData(i, 3)
                                            RenkabeDATAChk(4) = CadData(i, 4)
                                            RenkabeDATAChk(5) = CadData(i, 8)
                                            RenkabeDATAChk(6) = CadData(i, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then GoTo NanameSetyaku5
                                        Else
                                            GoTo NanameSetyaku5
                                        End If
                                    End If
                                End If

                                ' On type 4 lines the slot depends on direction. If the start is
                                ' the lower-Y end, the member runs toward larger Y from the column
                                ' and fills 2, 3 and 28. Otherwise it fills 4, 5 and 29.
                                If CadData(i, 2) < CadData(i, 4) Then
                                    If CadData(i, 20) = 0 Then
                                        ' For example, a member from (1000, 0) to (1200, 2000)
                                        ' whose start is at this Y has 0 < 2000, so its joint data
                                        ' lands in columns 2, 3 and 28.
                                        KenkokuSetugo1(XTori + 1, 2) = CadData(i, 10)
                                        KenkokuSetugo1(XTori + 1, 3) = 30 + CadData(i, 13)
                                    End If
                                    KenkokuSetugo1(XTori + 1, 28) = CadData(i, 16)
                                Else
                                    ' Reached when the start Y is not below the end Y, including
                                    ' equal Y. A member with the same Y at both ends fills the
                                    ' end-side columns 4, 5 and 29.
                                    If CadData(i, 20) = 0 Then
                                        KenkokuSetugo1(XTori + 1, 4) = CadData(i, 10)
                                        KenkokuSetugo1(XTori + 1, 5) = 30 + CadData(i, 13)
                                    End If
                                    KenkokuSetugo1(XTori + 1, 29) = CadData(i, 16)
                                End If
NanameSetyaku5:
                                ' As on type 3 lines, the mark is written whether or not the joint
                                ' columns were filled.
                                KenkokuSetugo1(XTori + 1, 15) = "有"
                            ElseIf CadData(i, 0) = 4 And CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) + SakuzuGosa And CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) + SakuzuGosa And CadData(i, 4) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And CadData(i, 4) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                For J = 1 To SinCount
                                    If SinData(J, 0) = 2 And SinData(J, 2) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And SinData(J, 2) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                        KenkokuSetugo1(XTori + 1, 0) = SinData(J, 9)
                                        KenkokuSetugo1(XTori + 1, 20) = SinData(J, 18)
                                    End If
                                Next
                                ' X comes from the end point, the endpoint that matched this Y.
                                KenkokuSetugo1(XTori + 1, 1) = CadData(i, 3)
                                KenkokuSetugo1(XTori + 1, 16) = (Val(ListBox2.Items(XTori).ToString) - 500000) / 10
                                KenkokuSetugo1(XTori + 1, 18) = 4
                                ' Same length as computed for this member's start end, so both
                                ' ends get the same short-member result.
                                SumSyahen = Fix(Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))

                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(i, 0)
                                            RenkabeDATAChk(1) = CadData(i, 1)
                                            RenkabeDATAChk(2) = CadData(i, 2)
                                            RenkabeDATAChk(3) = CadData(i, 3)
                                            RenkabeDATAChk(4) = CadData(i, 4)
                                            RenkabeDATAChk(5) = CadData(i, 8)
                                            RenkabeDATAChk(6) = CadData(i, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then GoTo NanameSetyaku6
                                        Else
                                            GoTo NanameSetyaku6
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(i, 0)
                                            RenkabeDATAChk(1) = CadData(i, 1)
                                            RenkabeDATAChk(2) = CadData(i, 2)
                                            RenkabeDATAChk(3) = CadData(i, 3)
                                            RenkabeDATAChk(4) = CadData(i, 4)
                                            RenkabeDATAChk(5) = CadData(i, 8)
                                            RenkabeDATAChk(6) = CadData(i, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then GoTo NanameSetyaku6
                                        Else
                                            GoTo NanameSetyaku6
                                        End If
                                    End If
                                End If
                                ' Mirror of the branch above for a member whose end point is at
                                ' the column. Start Y below end Y means the member runs toward
                                ' smaller Y, so it fills 4, 5 and 29.
                                If CadData(i, 2) < CadData(i, 4) Then
                                    If CadData(i, 20) = 0 Then
                                        ' For example, the member from (1000, 0) to (1200, 2000),
                                        ' matched here at Y 2000, has 0 < 2000, so its end-side
                                        ' data goes to columns 4, 5 and 29.
                                        KenkokuSetugo1(XTori + 1, 4) = CadData(i, 10)
                                        KenkokuSetugo1(XTori + 1, 5) = 30 + CadData(i, 13)
                                    End If
                                    KenkokuSetugo1(XTori + 1, 29) = CadData(i, 16)
                                Else
                                    If CadData(i, 20) = 0 Then
                                        ' Equal Y at both ends also lands here, in the start-side
                                        ' columns, the reverse of what the start-point branch does
                                        ' for equal Y.
                                        KenkokuSetugo1(XTori + 1, 2) = CadData(i, 10)
                                        KenkokuSetugo1(XTori + 1, 3) = 30 + CadData(i, 13)
                                    End If
                                    KenkokuSetugo1(XTori + 1, 28) = CadData(i, 16)
                                End If
NanameSetyaku6:
                                KenkokuSetugo1(XTori + 1, 15) = "有"
                            ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And ((CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) + SakuzuGosa And CadData(i, 2) >= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 - SakuzuGosa And CadData(i, 2) <= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 + SakuzuGosa) Or (CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) + SakuzuGosa And CadData(i, 4) >= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 - SakuzuGosa And CadData(i, 4) <= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                ' One-sided type 4 case for flag 1, with the same reach as on type
                                ' 3 lines: kind 41 members, and kind 4 members with only one end
                                ' on the line. Only grid data, coordinates, column 18 and the mark
                                ' are written.
                                For J = 1 To SinCount
                                    If SinData(J, 0) = 2 And SinData(J, 2) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And SinData(J, 2) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                        KenkokuSetugo1(XTori + 1, 0) = SinData(J, 9)
                                        KenkokuSetugo1(XTori + 1, 20) = SinData(J, 18)
                                    End If
                                Next
                                ' X is taken from whichever endpoint matched, start point first.
                                If (CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) + SakuzuGosa And CadData(i, 2) >= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 - SakuzuGosa And CadData(i, 2) <= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 + SakuzuGosa) Then
                                    KenkokuSetugo1(XTori + 1, 1) = CadData(i, 1)
                                Else
                                    ' The branch test guarantees that one endpoint matched, so
                                    ' Else means the end point did, and X is taken from it.
                                    KenkokuSetugo1(XTori + 1, 1) = CadData(i, 3)
                                End If
                                KenkokuSetugo1(XTori + 1, 16) = (Val(ListBox2.Items(XTori).ToString) - 500000) / 10
                                ' Column 18 marks the row as coming from a type 4 line even though
                                ' no joint data is written.
                                KenkokuSetugo1(XTori + 1, 18) = 4
                                KenkokuSetugo1(XTori + 1, 15) = "有"
                            ElseIf CadData(i, 0) = 6 And CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) + SakuzuGosa And CadData(i, 2) >= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 - SakuzuGosa And CadData(i, 2) <= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' Kind 6 on a type 4 line is matched through its start point only,
                                ' and X comes from that point.
                                For J = 1 To SinCount
                                    If SinData(J, 0) = 2 And SinData(J, 2) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And SinData(J, 2) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                        KenkokuSetugo1(XTori + 1, 0) = SinData(J, 9)
                                        KenkokuSetugo1(XTori + 1, 20) = SinData(J, 18)
                                    End If
                                Next
                                KenkokuSetugo1(XTori + 1, 1) = CadData(i, 1)
                                KenkokuSetugo1(XTori + 1, 16) = (Val(ListBox2.Items(XTori).ToString) - 500000) / 10
                                KenkokuSetugo1(XTori + 1, 18) = 4
                                KenkokuSetugo1(XTori + 1, 15) = "有"
                            End If
                            '*******************************************************************************************************************************
                            '       両側通し柱の計算
                            '*******************************************************************************************************************************
                            ' 仕口部分は接合部計算盤を取得
                        ElseIf CadData(i, 8) = 2 Then
                            ' Storey-2 both-ends case on a type 4 line, with the start point at
                            ' this Y.
                            If CadData(i, 0) = 4 And CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) + SakuzuGosa And CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) + SakuzuGosa And CadData(i, 2) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And CadData(i, 2) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                For J = 1 To SinCount
                                    ' Storey-2 grid lookup on a type 4 line, using kind 2 rows
                                    ' matched on index 2.
                                    If SinData(J, 0) = 2 And SinData(J, 2) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And SinData(J, 2) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                        KenkokuSetugo2(XTori + 1, 0) = SinData(J, 9)
                                        KenkokuSetugo2(XTori + 1, 20) = SinData(J, 18)
                                    End If
                                Next
                                ' X comes from the start point, which matched this Y.
                                KenkokuSetugo2(XTori + 1, 1) = CadData(i, 1)
                                KenkokuSetugo2(XTori + 1, 16) = (Val(ListBox2.Items(XTori).ToString) - 500000) / 10
                                KenkokuSetugo2(XTori + 1, 18) = 4
                                ' Same length and short-member test as for storey 1, with
                                ' RenkabeDATAChk(5) set to 2.
                                SumSyahen = Fix(Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))

                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(i, 0)
                                            RenkabeDATAChk(1) = CadData(i, 1)
                                            RenkabeDATAChk(2) = CadData(i, 2)
                                            RenkabeDATAChk(3) = CadData(i, 3)
                                            RenkabeDATAChk(4) = CadData(i, 4)
                                            RenkabeDATAChk(5) = CadData(i, 8)
                                            RenkabeDATAChk(6) = CadData(i, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then GoTo NanameSetyaku7
                                        Else
                                            GoTo NanameSetyaku7
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(i, 0)
                                            RenkabeDATAChk(1) = CadData(i, 1)
                                            RenkabeDATAChk(2) = CadData(i, 2)
                                            RenkabeDATAChk(3) = CadData(i, 3)
                                            RenkabeDATAChk(4) = CadData(i, 4)
                                            RenkabeDATAChk(5) = CadData(i, 8)
                                            RenkabeDATAChk(6) = CadData(i, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then GoTo NanameSetyaku7
                                        Else
                                            GoTo NanameSetyaku7
                                        End If
                                    End If
                                End If

                                ' Same direction rule as for flag 1: start below end fills 2, 3
                                ' and 28.
                                If CadData(i, 2) < CadData(i, 4) Then
                                    ' For example, (1000, 0) to (1200, 2000) with its start here
                                    ' fills columns 2, 3 and 28 of the storey-2 row.
                                    If CadData(i, 20) = 0 Then
                                        KenkokuSetugo2(XTori + 1, 2) = CadData(i, 10)
                                        KenkokuSetugo2(XTori + 1, 3) = 30 + CadData(i, 13)
                                    End If
                                    KenkokuSetugo2(XTori + 1, 28) = CadData(i, 16)
                                Else
                                    If CadData(i, 20) = 0 Then
                                        ' Equal Y at both ends also reaches this end-side pair.
                                        KenkokuSetugo2(XTori + 1, 4) = CadData(i, 10)
                                        KenkokuSetugo2(XTori + 1, 5) = 30 + CadData(i, 13)
                                    End If
                                    KenkokuSetugo2(XTori + 1, 29) = CadData(i, 16)
                                End If
NanameSetyaku7:
                                KenkokuSetugo2(XTori + 1, 15) = "有"
                            ElseIf CadData(i, 0) = 4 And CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) + SakuzuGosa And CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) + SakuzuGosa And CadData(i, 4) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And CadData(i, 4) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                ' Storey-2 end-point case on a type 4 line. X comes from the end
                                ' point, and the direction rule is mirrored below.
                                For J = 1 To SinCount
                                    If SinData(J, 0) = 2 And SinData(J, 2) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And SinData(J, 2) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                        KenkokuSetugo2(XTori + 1, 0) = SinData(J, 9)
                                        KenkokuSetugo2(XTori + 1, 20) = SinData(J, 18)
                                    End If
                                Next
                                ' The end point matched, so its X is stored.
                                KenkokuSetugo2(XTori + 1, 1) = CadData(i, 3)
                                KenkokuSetugo2(XTori + 1, 16) = (Val(ListBox2.Items(XTori).ToString) - 500000) / 10
                                KenkokuSetugo2(XTori + 1, 18) = 4
                                SumSyahen = Fix(Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))

                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(i, 0)
                                            RenkabeDATAChk(1) = CadData(i, 1)
                                            RenkabeDATAChk(2) = CadData(i, 2)
                                            RenkabeDATAChk(3) = CadData(i, 3)
                                            RenkabeDATAChk(4) = CadData(i, 4)
                                            RenkabeDATAChk(5) = CadData(i, 8)
                                            RenkabeDATAChk(6) = CadData(i, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then GoTo NanameSetyaku8
                                        Else
                                            GoTo NanameSetyaku8
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(i, 0)
                                            RenkabeDATAChk(1) = CadData(i, 1)
                                            RenkabeDATAChk(2) = CadData(i, 2)
                                            RenkabeDATAChk(3) = CadData(i, 3)
                                            RenkabeDATAChk(4) = CadData(i, 4)
                                            RenkabeDATAChk(5) = CadData(i, 8)
                                            RenkabeDATAChk(6) = CadData(i, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then GoTo NanameSetyaku8
                                        Else
                                            GoTo NanameSetyaku8
                                        End If
                                    End If
                                End If

                                ' Start below end means the member runs toward smaller Y from the
                                ' column, so it fills 4, 5 and 29.
                                If CadData(i, 2) < CadData(i, 4) Then
                                    If CadData(i, 20) = 0 Then
                                        ' For example, the same member matched at Y 2000 through
                                        ' its end fills columns 4, 5 and 29 of the storey-2 row.
                                        KenkokuSetugo2(XTori + 1, 4) = CadData(i, 10)
                                        KenkokuSetugo2(XTori + 1, 5) = 30 + CadData(i, 13)
                                    End If
                                    KenkokuSetugo2(XTori + 1, 29) = CadData(i, 16)
                                Else
                                    If CadData(i, 20) = 0 Then
                                        ' Equal Y at both ends lands in the start-side pair here.
                                        KenkokuSetugo2(XTori + 1, 2) = CadData(i, 10)
                                        KenkokuSetugo2(XTori + 1, 3) = 30 + CadData(i, 13)
                                    End If
                                    KenkokuSetugo2(XTori + 1, 28) = CadData(i, 16)
                                End If
NanameSetyaku8:
                                KenkokuSetugo2(XTori + 1, 15) = "有"
                            ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) + SakuzuGosa And CadData(i, 2) >= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 - SakuzuGosa And CadData(i, 2) <= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' One-sided start-point case for flag 2 on type 4 lines. As in the
                                ' type 3 flag 2 branches, start and end are separate branches,
                                ' with the start tested first.
                                For J = 1 To SinCount
                                    If SinData(J, 0) = 2 And SinData(J, 2) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And SinData(J, 2) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                        KenkokuSetugo2(XTori + 1, 0) = SinData(J, 9)
                                        KenkokuSetugo2(XTori + 1, 20) = SinData(J, 18)
                                    End If
                                Next
                                KenkokuSetugo2(XTori + 1, 1) = CadData(i, 1)
                                KenkokuSetugo2(XTori + 1, 16) = (Val(ListBox2.Items(XTori).ToString) - 500000) / 10
                                KenkokuSetugo2(XTori + 1, 18) = 4
                                KenkokuSetugo2(XTori + 1, 15) = "有"
                            ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) + SakuzuGosa And CadData(i, 4) >= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 - SakuzuGosa And CadData(i, 4) <= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' One-sided end-point case for flag 2, reached only when the
                                ' start-point branch did not match.
                                For J = 1 To SinCount
                                    If SinData(J, 0) = 2 And SinData(J, 2) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And SinData(J, 2) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                        KenkokuSetugo2(XTori + 1, 0) = SinData(J, 9)
                                        KenkokuSetugo2(XTori + 1, 20) = SinData(J, 18)
                                    End If
                                Next
                                ' X comes from the end point.
                                KenkokuSetugo2(XTori + 1, 1) = CadData(i, 3)
                                KenkokuSetugo2(XTori + 1, 16) = (Val(ListBox2.Items(XTori).ToString) - 500000) / 10
                                KenkokuSetugo2(XTori + 1, 18) = 4
                                KenkokuSetugo2(XTori + 1, 15) = "有"
                            ElseIf CadData(i, 0) = 6 And CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Gra + NanameSinData(NTori, 1) + SakuzuGosa And CadData(i, 2) >= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 - SakuzuGosa And CadData(i, 2) <= (Val(ListBox2.Items(XTori).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' Storey-2 kind 6 members on a type 4 line, matched through their
                                ' start point only.
                                For J = 1 To SinCount
                                    If SinData(J, 0) = 2 And SinData(J, 2) >= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) - SakuzuGosa And SinData(J, 2) <= ((Val(ListBox2.Items(XTori).ToString) - 500000) / 10) + SakuzuGosa Then
                                        KenkokuSetugo2(XTori + 1, 0) = SinData(J, 9)
                                        KenkokuSetugo2(XTori + 1, 20) = SinData(J, 18)
                                    End If
                                Next
                                KenkokuSetugo2(XTori + 1, 1) = CadData(i, 1)
                                KenkokuSetugo2(XTori + 1, 16) = (Val(ListBox2.Items(XTori).ToString) - 500000) / 10
                                KenkokuSetugo2(XTori + 1, 18) = 4
                                KenkokuSetugo2(XTori + 1, 15) = "有"
                            End If
                        End If
                    End If
                Next
                ' Same cap of 50 rows as on type 3 lines.
                If XTori = 49 Then
                    Exit For
                End If
            Next XTori
        End If

        ' ListBox2 may list more than 50 positions. The count is capped to match the rows actually
        ' filled, and the full number is shown in the message.
        KenkokuSetugoCount = ListBox2.Items.Count
        If KenkokuSetugoCount > 50 Then
            ' For example, 62 listed positions give a count of 50, which matches the rows filled
            ' up to XTori 49.
            KenkokuSetugoCount = 50
            ' Str puts a leading space before a positive number, so the count appears with a space
            ' in front of it. The message gives the number of column positions on this line and
            ' says calculation goes on up to the allowed 50. OK is the only button, and the method
            ' continues once the box is closed.
            MessageBox.Show("この通りの柱位置数は、" & Str(ListBox2.Items.Count) & " です。" & vbCr & vbCr & "許容の 50 まで計算をします。", "柱位置数オーバー", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' KenkokuSetugoCount and both KenkokuSetugo arrays must be complete before these two calls
        ' run.
        SetugoKeisanAll()
        ' Called after SetugoKeisanAll has returned.
        SubBordHyo()
    End Sub
#End Region


End Class
