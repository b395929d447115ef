Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills one row per distinct wall-end position on the slanted line NanameSinData(NTori, ...).
    ''' Walls with CadData column 8 = 1 go into KenkokuSetugo1 and walls with column 8 = 2 go into
    ''' KenkokuSetugo2. In mode 3 positions are x values, and the line gives y as a function of x.
    ''' In mode 4 positions are y values, and the line gives x as a function of y. Any other mode
    ''' collects nothing, so KenkokuSetugoCount ends at 0 and both tables stay cleared.
    ''' </summary>
    Private Sub SetugouKeisanNaname()
        ' The counters x and y serve only the two clearing loops below; the scans later in the
        ' method use XWC, i, j and k instead.
        Dim x As Integer
        Dim y As Integer

        ' Extents are cleared on every call. A class with no qualifying end keeps 0 here, which
        ' reads the same as an end lying at 0.
        For x = 0 To 1
            ' Index 0 of each extent array holds the smallest coordinate seen and index 1 the
            ' largest, as the comparisons in the first pass show. Mode 3 fills only the X arrays
            ' and mode 4 only the Y arrays. After any call, therefore, at least one pair of arrays
            ' is all zero.
            XWidth1(x) = 0
            YWidth1(x) = 0
            XWidth2(x) = 0
            YWidth2(x) = 0
        Next

        ' Rows are written as position index + 1, so row 0 is never filled and keeps the cleared
        ' value. Only rows 0 to 53 and columns 0 to 29 are cleared.
        For x = 0 To 53
            For y = 0 To 29
                ' Every column the second pass writes (0 to 5, 15, 16, 18, 20, 28 and 29) lies
                ' within the cleared range. A row that no wall reaches therefore reads 0 in all of
                ' them, including column 15, which otherwise only ever receives the mark string.
                KenkokuSetugo1(x, y) = 0
                KenkokuSetugo2(x, y) = 0
            Next
        Next

        ' ListBox3 holds the distinct positions for this line. Its item order fixes the row order
        ' in both tables.
        ListBox3.Items.Clear()
        ' Slope is computed from the line's two points before each pass and reused for every
        ' entry. In mode 3 it is the change in y per unit of x, and in mode 4 the change in x per
        ' unit of y. XWC walks CadData rows in the first pass, while i, j and k index positions,
        ' CadData rows and SinData rows in the second.
        Dim Slope As Single, XWC As Integer, i As Integer, j As Integer, k As Integer
        ' KenkokuS1 is the per-end merge flag. It is set to 0 before each stored-position scan and
        ' to 1 when any stored position lies near the end. KenkokuS and KenkokuS2 start at 0 on
        ' every call, so the extents never carry a minimum or maximum over from an earlier line.
        Dim KenkokuS1 As Integer, KenkokuS As Object = 0, KenkokuS2 As Object = 0

        ' Row NTori of NanameSinData holds the mode in column 0, the line's first point in columns
        ' 1 and 2 and its second point in columns 3 and 4, which is how both slope formulas read
        ' it.
        If NanameSinData(NTori, 0) = 3 Then
            'クロスからの傾斜線
            Slope = (NanameSinData(NTori, 4) - NanameSinData(NTori, 2)) / (NanameSinData(NTori, 3) - NanameSinData(NTori, 1))


            ' An end counts as on the line when its x lies within SakuzuGosa of the segment's x
            ' range and its y lies within SakuzuGosa of the line's y at that x. The range test
            ' matches only when point 1 has the smaller x. For example, with the line from (0, 0)
            ' to (3640, 1820) the slope is 0.5, so an end at x = 1820 needs a y within SakuzuGosa
            ' of 910. Type 6 entries are tested by their first point only.
            For XWC = 1 To LineCount
                ' Each CadData row keeps its entry type in column 0, its first point in columns 1
                ' and 2 and its second point in columns 3 and 4. And and AndAlso share one
                ' precedence level and group left to right, so the whole test is a single chain in
                ' which every comparison must hold. The parenthesised Or only widens the type
                ' check.
                If (CadData(XWC, 0) = 4 Or CadData(XWC, 0) = 41 Or CadData(XWC, 0) = 6) And CadData(XWC, 1) >= (NanameSinData(NTori, 1) - SakuzuGosa) And CadData(XWC, 1) <= (NanameSinData(NTori, 3) + SakuzuGosa) _
               AndAlso CadData(XWC, 2) >= ((CadData(XWC, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(XWC, 2) <= ((CadData(XWC, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2)) + SakuzuGosa Then
                    ' Duplicates are removed by x. A new end within SakuzuGosa of any stored
                    ' position is merged into it, and the first x seen is kept. With a tolerance
                    ' of 5, ends at 1820 and 1823 give the single position 1820. An end at 1826
                    ' then becomes a second position, and a later end at 1823 lies within reach of
                    ' both.
                    KenkokuS1 = 0
                    ' The scan covers every stored position and never leaves early. It only sets
                    ' the flag, so the outcome is the same whichever stored position is near.
                    For i = 0 To ListBox3.Items.Count - 1
                        ' Both bounds are inclusive, so an end exactly SakuzuGosa away from a
                        ' stored position still merges with it. With a tolerance of 5, a stored
                        ' 1820 absorbs ends from 1815 to 1825 inclusive.
                        If (Val(ListBox3.Items(i).ToString()) - 500000) / 10 >= CadData(XWC, 1) - SakuzuGosa And (Val(ListBox3.Items(i).ToString()) - 500000) / 10 <= CadData(XWC, 1) + SakuzuGosa Then
                            KenkokuS1 = 1
                        End If
                    Next
                    ' Only new positions are added. The width update below still runs for merged
                    ' ends and uses the end's own x, not the stored one.
                    If KenkokuS1 = 0 Then
                        ' Positions are stored as x * 10 + 500000 and read back as (Val(item) -
                        ' 500000) / 10, so x = 1820 is held as 518200 and decodes to 1820. Every
                        ' read of ListBox3 in this method undoes both steps in that order.
                        ListBox3.Items.Add(CadData(XWC, 1) * 10 + 500000)
                    End If
                    ' Class 1 and class 2 walls keep separate extents. Ends from walls with any
                    ' other column 8 value still add a position but change no extent.
                    If CadData(XWC, 8) = 1 Then
                        ' The first matching end seeds both the minimum and the maximum. Comparing
                        ' against the cleared 0 instead would keep 0 as the minimum for any
                        ' positive coordinates. KenkokuS and KenkokuS2 act only as first-hit flags
                        ' for class 1 and class 2.
                        If KenkokuS = 0 Then
                            XWidth1(0) = CadData(XWC, 1)
                            XWidth1(1) = CadData(XWC, 1)
                            KenkokuS = 1
                        Else
                            '間口に関係するjのxの最長、最短を調べる。
                            '間口チェック用のX値は、片方xの戻り用にとっておき最後に戻す。mが利用できない状態なので
                            If XWidth1(0) > CadData(XWC, 1) Then
                                ' Worked case: after a first class 1 end at 1820, both entries are
                                ' 1820. An end at 910 lowers index 0 to 910, and a later end at
                                ' 3640 raises index 1 to 3640, leaving an extent of 910 to 3640.
                                XWidth1(0) = CadData(XWC, 1)
                            End If
                            If XWidth1(1) < CadData(XWC, 1) Then
                                XWidth1(1) = CadData(XWC, 1)
                            End If
                        End If
                    ElseIf CadData(XWC, 8) = 2 Then
                        If KenkokuS2 = 0 Then
                            ' Class 2 keeps its own first-hit flag, so its extent starts from the
                            ' first class 2 end even when class 1 ends were seen earlier.
                            XWidth2(0) = CadData(XWC, 1)
                            XWidth2(1) = CadData(XWC, 1)
                            KenkokuS2 = 1
                        Else
                            '間口に関係するjのxの最長、最短を調べる。
                            '間口チェック用のX値は、片方xの戻り用にとっておき最後に戻す。mが利用できない状態なので
                            If XWidth2(0) > CadData(XWC, 1) Then
                                XWidth2(0) = CadData(XWC, 1)
                            End If
                            If XWidth2(1) < CadData(XWC, 1) Then
                                XWidth2(1) = CadData(XWC, 1)
                            End If
                        End If
                    End If
                End If
                ' Second point of type 4 and 41 walls. Type 6 is left out here. A wall with both
                ' ends on the line can add two positions, and both ends can widen the range.
                If (CadData(XWC, 0) = 4 Or CadData(XWC, 0) = 41) And CadData(XWC, 3) >= (NanameSinData(NTori, 1) - SakuzuGosa) And CadData(XWC, 3) <= (NanameSinData(NTori, 3) + SakuzuGosa) _
               AndAlso CadData(XWC, 4) >= ((CadData(XWC, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2)) - SakuzuGosa And CadData(XWC, 4) <= ((CadData(XWC, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2)) + SakuzuGosa Then
                    ' The flag is cleared again so the second end's merge decision depends only on
                    ' the stored positions, including any position the first end of this same wall
                    ' has just added.
                    KenkokuS1 = 0
                    For i = 0 To ListBox3.Items.Count - 1
                        If (Val(ListBox3.Items(i).ToString()) - 500000) / 10 >= CadData(XWC, 3) - SakuzuGosa And (Val(ListBox3.Items(i).ToString()) - 500000) / 10 <= CadData(XWC, 3) + SakuzuGosa Then
                            KenkokuS1 = 1
                        End If
                    Next
                    ' Example with a tolerance of 5: a wall whose first end at x = 1820 was just
                    ' stored and whose second end sits at x = 1823 adds nothing here, because 1820
                    ' already lies within reach. A second end at 3640 would add a new position
                    ' after it.
                    If KenkokuS1 = 0 Then
                        ListBox3.Items.Add(CadData(XWC, 3) * 10 + 500000)
                    End If
                    ' Both ends of one wall share its column 8 value, so they widen the same
                    ' class's extent.
                    If CadData(XWC, 8) = 1 Then
                        If KenkokuS = 0 Then
                            XWidth1(0) = CadData(XWC, 3)
                            XWidth1(1) = CadData(XWC, 3)
                            KenkokuS = 1
                        Else
                            '間口に関係するjのxの最長、最短を調べる。
                            '間口チェック用のX値は、片方xの戻り用にとっておき最後に戻す。mが利用できない状態なので
                            If XWidth1(0) > CadData(XWC, 3) Then
                                XWidth1(0) = CadData(XWC, 3)
                            End If
                            If XWidth1(1) < CadData(XWC, 3) Then
                                XWidth1(1) = CadData(XWC, 3)
                            End If
                        End If
                    ElseIf CadData(XWC, 8) = 2 Then
                        If KenkokuS2 = 0 Then
                            XWidth2(0) = CadData(XWC, 3)
                            XWidth2(1) = CadData(XWC, 3)
                            KenkokuS2 = 1
                        Else
                            '間口に関係するjのxの最長、最短を調べる。
                            '間口チェック用のX値は、片方xの戻り用にとっておき最後に戻す。mが利用できない状態なので
                            If XWidth2(0) > CadData(XWC, 3) Then
                                XWidth2(0) = CadData(XWC, 3)
                            End If
                            If XWidth2(1) < CadData(XWC, 3) Then
                                XWidth2(1) = CadData(XWC, 3)
                            End If
                        End If
                    End If
                End If
            Next
        ElseIf NanameSinData(NTori, 0) = 4 Then
            'X軸から
            Slope = (NanameSinData(NTori, 3) - NanameSinData(NTori, 1)) / (NanameSinData(NTori, 4) - NanameSinData(NTori, 2))

            ' Mode 4 mirrors mode 3 with the axes swapped. Positions are y values, x is checked
            ' against the line, and the y range test needs point 1 to have the smaller y. Extents
            ' go to YWidth1 and YWidth2, while XWidth1 and XWidth2 stay 0.
            For XWC = 1 To LineCount
                ' In mode 4 the line gives x = (y - y1) * Slope + x1. With a line from (0, 0) to
                ' (1820, 3640), Slope is 0.5, so an end at y = 1820 must have an x within
                ' SakuzuGosa of 910.
                If (CadData(XWC, 0) = 4 Or CadData(XWC, 0) = 41 Or CadData(XWC, 0) = 6) And CadData(XWC, 2) >= (NanameSinData(NTori, 2) - SakuzuGosa) And CadData(XWC, 2) <= (NanameSinData(NTori, 4) + SakuzuGosa) _
                AndAlso CadData(XWC, 1) >= ((CadData(XWC, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(XWC, 1) <= ((CadData(XWC, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1)) + SakuzuGosa Then
                    KenkokuS1 = 0
                    For i = 0 To ListBox3.Items.Count - 1
                        ' Mode 4 merges on y. Stored values decode to y, and an end whose y lies
                        ' within SakuzuGosa of any of them joins that position.
                        If (Val(ListBox3.Items(i).ToString()) - 500000) / 10 >= CadData(XWC, 2) - SakuzuGosa And (Val(ListBox3.Items(i).ToString()) - 500000) / 10 <= CadData(XWC, 2) + SakuzuGosa Then
                            KenkokuS1 = 1
                        End If
                    Next
                    If KenkokuS1 = 0 Then
                        ' A y of 2730 is stored as 527300 and decodes back to 2730, using the same
                        ' encoding mode 3 uses for x.
                        ListBox3.Items.Add(CadData(XWC, 2) * 10 + 500000)
                    End If
                    If CadData(XWC, 8) = 1 Then
                        If KenkokuS = 0 Then
                            ' The Y extent is seeded from the end's y, the same value that was
                            ' just stored or merged as a position.
                            YWidth1(0) = CadData(XWC, 2)
                            YWidth1(1) = CadData(XWC, 2)
                            ' Only one mode runs per call, so the shared first-hit flags never mix
                            ' X and Y extents.
                            KenkokuS = 1
                        Else
                            '間口に関係するjのXの最長、最短を調べる。
                            '間口チェック用のX値は、片方xの戻り用にとっておき最後に戻す。mが利用できない状態なので
                            If YWidth1(0) > CadData(XWC, 2) Then
                                ' Worked case: with an extent of 1820 to 1820, a class 1 end at y
                                ' = 910 lowers index 0 to 910, and one at 2730 raises index 1 to
                                ' 2730.
                                YWidth1(0) = CadData(XWC, 2)
                            End If
                            If YWidth1(1) < CadData(XWC, 2) Then
                                YWidth1(1) = CadData(XWC, 2)
                            End If
                        End If
                    ElseIf CadData(XWC, 8) = 2 Then
                        If KenkokuS2 = 0 Then
                            YWidth2(0) = CadData(XWC, 2)
                            YWidth2(1) = CadData(XWC, 2)
                            KenkokuS2 = 1
                        Else
                            '間口に関係するjのXの最長、最短を調べる。
                            '間口チェック用のX値は、片方xの戻り用にとっておき最後に戻す。mが利用できない状態なので
                            If YWidth2(0) > CadData(XWC, 2) Then
                                YWidth2(0) = CadData(XWC, 2)
                            End If
                            If YWidth2(1) < CadData(XWC, 2) Then
                                YWidth2(1) = CadData(XWC, 2)
                            End If
                        End If
                    End If
                End If
                '象限を調べる。
                If (CadData(XWC, 0) = 4 Or CadData(XWC, 0) = 41) And CadData(XWC, 4) >= (NanameSinData(NTori, 2) - SakuzuGosa) And CadData(XWC, 4) <= (NanameSinData(NTori, 4) + SakuzuGosa) _
                AndAlso CadData(XWC, 3) >= ((CadData(XWC, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1)) - SakuzuGosa And CadData(XWC, 3) <= ((CadData(XWC, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1)) + SakuzuGosa Then
                    ' Second point of type 4 and 41 walls in mode 4, merged by y with the same
                    ' tolerance.
                    KenkokuS1 = 0
                    ' The merge rule for the first point applies here to the second point's y in
                    ' column 4.
                    For i = 0 To ListBox3.Items.Count - 1
                        If (Val(ListBox3.Items(i).ToString()) - 500000) / 10 >= CadData(XWC, 4) - SakuzuGosa And (Val(ListBox3.Items(i).ToString()) - 500000) / 10 <= CadData(XWC, 4) + SakuzuGosa Then
                            KenkokuS1 = 1
                        End If
                    Next
                    If KenkokuS1 = 0 Then
                        ListBox3.Items.Add(CadData(XWC, 4) * 10 + 500000)
                    End If
                    If CadData(XWC, 8) = 1 Then
                        If KenkokuS = 0 Then
                            YWidth1(0) = CadData(XWC, 4)
                            YWidth1(1) = CadData(XWC, 4)
                            KenkokuS = 1
                        Else
                            '間口に関係するjのxの最長、最短を調べる。
                            '間口チェック用のX値は、片方xの戻り用にとっておき最後に戻す。mが利用できない状態なので
                            If YWidth1(0) > CadData(XWC, 4) Then
                                YWidth1(0) = CadData(XWC, 4)
                            End If
                            If YWidth1(1) < CadData(XWC, 4) Then
                                YWidth1(1) = CadData(XWC, 4)
                            End If
                        End If
                    ElseIf CadData(XWC, 8) = 2 Then
                        If KenkokuS2 = 0 Then
                            YWidth2(0) = CadData(XWC, 4)
                            YWidth2(1) = CadData(XWC, 4)
                            KenkokuS2 = 1
                        Else
                            '間口に関係するjのxの最長、最短を調べる。
                            '間口チェック用のX値は、片方xの戻り用にとっておき最後に戻す。mが利用できない状態なので
                            If YWidth2(0) > CadData(XWC, 4) Then
                                YWidth2(0) = CadData(XWC, 4)
                            End If
                            If YWidth2(1) < CadData(XWC, 4) Then
                                YWidth2(1) = CadData(XWC, 4)
                            End If
                        End If
                    End If
                End If
            Next
        End If
        ' Rows 1 to KenkokuSetugoCount are in use in both tables. A row stays zero in one table
        ' when no wall of that class reaches that position.
        KenkokuSetugoCount = ListBox3.Items.Count

        ' Nothing in this method changes NanameSinData, so this test picks the same mode as the
        ' first pass. The positions in ListBox3 are therefore read with the meaning, x or y, they
        ' were stored with.
        If NanameSinData(NTori, 0) = 3 Then
            ' This is the first pass's formula, so the tolerance tests below measure against the
            ' same line.
            Slope = (NanameSinData(NTori, 4) - NanameSinData(NTori, 2)) / (NanameSinData(NTori, 3) - NanameSinData(NTori, 1))
            ' Second pass. Every CAD entry is scanned for every stored position. Columns written
            ' by several walls keep the value from the last one in CadData order.
            For i = 0 To ListBox3.Items.Count - 1

                ' Unlike the first pass, this pass does not test ends against the segment's x
                ' range. An end counts when its y is near the line at its x and its x is near
                ' position i. Stored positions lie within SakuzuGosa of that range, so an end up
                ' to twice SakuzuGosa beyond it can still match a position at the range's edge.
                For j = 1 To LineCount
                    ' Other CAD types never touch the tables.
                    If CadData(j, 0) = 4 Or CadData(j, 0) = 41 Or CadData(j, 0) = 6 Then
                        ' Only the first matching branch runs. A type 4 wall with both ends on the
                        ' line gets hardware data, matched first at its first end, then at its
                        ' second end. A type 4 wall with just one end on the line, and any type 41
                        ' wall, records only the position and the y. A type 6 entry records the
                        ' same from its first point.
                        If CadData(j, 8) = 1 Then

                            '縦
                            '象限を10cm間隔くらいで確認し
                            If CadData(j, 0) = 4 And CadData(j, 2) >= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And CadData(j, 2) <= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa _
                                And CadData(j, 4) >= (CadData(j, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And CadData(j, 4) <= (CadData(j, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa _
                                And CadData(j, 1) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 1) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                ' Joint data comes from a type 1 SinData row at this x. If several
                                ' rows match, the last one wins. If none matches, columns 0 and 20
                                ' keep an earlier value or 0.
                                For k = 1 To SinCount
                                    ' A matching SinData row copies its column 9 into table column
                                    ' 0 and its column 18 into table column 20. Each match
                                    ' overwrites the pair together, so columns 0 and 20 always
                                    ' come from the same SinData row.
                                    If SinData(k, 0) = 1 And SinData(k, 1) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And SinData(k, 1) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo1(i + 1, 0) = SinData(k, 9)
                                        KenkokuSetugo1(i + 1, 20) = SinData(k, 18)
                                    End If
                                Next
                                ' Column 1 is the stored position, which is the first x merged
                                ' into it and not always this wall's own x. Column 16 is this
                                ' end's own y.
                                KenkokuSetugo1(i + 1, 1) = (Val(ListBox3.Items(i).ToString()) - 500000) / 10
                                KenkokuSetugo1(i + 1, 16) = CadData(j, 2)
                                ' Wall length, truncated to a whole number. A wall from (0, 0) to
                                ' (600, 600) is 848.5 long and gives 848.
                                SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))
                                ' A short wall skips the hardware columns but still gets the mark
                                ' in column 15. The limit is "below 899" normally and "below 599"
                                ' when Miman900Chk is set, so the 848 wall is skipped only in the
                                ' first case. When DFRenkabe is set, a short wall is still kept
                                ' unless CadData column 33 reads 5.
                                If Miman900Chk = False Then
                                    ' Fix truncates before this test, so a wall 898.9 long becomes
                                    ' 898 and is skipped under this limit, while a wall of 899 or
                                    ' longer passes.
                                    If SumSyahen < 899 Then
                                        ' OrElse stops at the first true test, so column 33 is
                                        ' read only when DFRenkabe is set. Val turns that column's
                                        ' content into a number before it is compared with 5.
                                        If DFRenkabe = False OrElse Val(CadData(j, 33)) = 5 Then
                                            GoTo Konko23
                                        End If
                                    End If
                                Else
                                    ' Under this lower limit, a wall of 700 passes, although it
                                    ' would have been skipped under the 899 limit.
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = False OrElse Val(CadData(j, 33)) = 5 Then
                                            GoTo Konko23
                                        End If
                                    End If
                                End If
                                ' Hardware is copied only when CadData column 20 is 0. Otherwise
                                ' columns 2 and 3 keep whatever an earlier wall or the reset left.
                                ' Column 3 stores the value with 30 added, so 0 becomes 30 and 2
                                ' becomes 32.
                                If CadData(j, 20) = 0 Then
                                    ' In mode 3, columns 2, 3 and 28 take the wall's first point
                                    ' and columns 4, 5 and 29 take its second point, whatever
                                    ' their x order.
                                    KenkokuSetugo1(i + 1, 2) = CadData(j, 10)
                                    KenkokuSetugo1(i + 1, 3) = 30 + CadData(j, 13)
                                End If
                                ' Column 28 is written whether or not column 20 is 0, but only on
                                ' the path that passed the length check. A skipped short wall
                                ' leaves whatever an earlier wall or the reset put there.
                                KenkokuSetugo1(i + 1, 28) = CadData(j, 16)
Konko23:
                                ' The mark is set on both the normal path and the skipped path.
                                ' Column 15 therefore means a wall end is here, not that hardware
                                ' was recorded.
                                KenkokuSetugo1(i + 1, 15) = "有"
                            ElseIf CadData(j, 0) = 4 And CadData(j, 2) >= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And CadData(j, 2) <= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa _
                                And CadData(j, 4) >= (CadData(j, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And CadData(j, 4) <= (CadData(j, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa _
                                And CadData(j, 3) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 3) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                ' This branch is reached only when the first end is not at
                                ' position i. A wall whose two ends merged into the same stored
                                ' position therefore records only its first end there, in columns
                                ' 2, 3 and 28.
                                For k = 1 To SinCount
                                    If SinData(k, 0) = 1 And SinData(k, 1) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And SinData(k, 1) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo1(i + 1, 0) = SinData(k, 9)
                                        KenkokuSetugo1(i + 1, 20) = SinData(k, 18)
                                    End If
                                Next
                                KenkokuSetugo1(i + 1, 1) = (Val(ListBox3.Items(i).ToString()) - 500000) / 10
                                ' Column 16 takes the second end's y, the counterpart of the first
                                ' branch storing the first end's y.
                                KenkokuSetugo1(i + 1, 16) = CadData(j, 4)
                                ' Same length check for the second end. Its hardware lands in
                                ' columns 4, 5 and 29.
                                SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))
                                '900ミリ未満
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = False OrElse Val(CadData(j, 33)) = 5 Then
                                            GoTo Konko24
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = False OrElse Val(CadData(j, 33)) = 5 Then
                                            GoTo Konko24
                                        End If
                                    End If
                                End If
                                If CadData(j, 20) = 0 Then
                                    ' Both ends read the same CadData columns 10, 13 and 16, and
                                    ' only the destination columns differ. One wall with ends at
                                    ' two positions therefore gives the same values in each row.
                                    KenkokuSetugo1(i + 1, 4) = CadData(j, 10)
                                    KenkokuSetugo1(i + 1, 5) = 30 + CadData(j, 13)
                                End If
                                KenkokuSetugo1(i + 1, 29) = CadData(j, 16)
Konko24:
                                KenkokuSetugo1(i + 1, 15) = "有"
                                '縦
                            ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And ((CadData(j, 2) >= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And CadData(j, 2) <= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa _
                                And CadData(j, 1) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 1) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa) _
                                Or (CadData(j, 4) >= (CadData(j, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And CadData(j, 4) <= (CadData(j, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa _
                                And CadData(j, 3) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 3) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa)) Then
                                ' The parenthesised Or accepts whichever end lies on the line at
                                ' position i, and only that end is tested against the line. A type
                                ' 4 wall that leaves the line at its other end, or a type 41
                                ' entry, still registers here.
                                For k = 1 To SinCount
                                    If SinData(k, 0) = 1 And SinData(k, 1) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And SinData(k, 1) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo1(i + 1, 0) = SinData(k, 9)
                                        KenkokuSetugo1(i + 1, 20) = SinData(k, 18)
                                    End If
                                Next
                                ' Column 1 again takes the stored position rather than this wall's
                                ' own x.
                                KenkokuSetugo1(i + 1, 1) = (Val(ListBox3.Items(i).ToString()) - 500000) / 10
                                ' When both ends qualify, the first end's y is stored.
                                If CadData(j, 2) >= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And CadData(j, 2) <= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa _
                                    And CadData(j, 1) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 1) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                    KenkokuSetugo1(i + 1, 16) = CadData(j, 2)
                                Else
                                    KenkokuSetugo1(i + 1, 16) = CadData(j, 4)
                                End If
                                ' This branch records no hardware and runs no length check.
                                KenkokuSetugo1(i + 1, 15) = "有"
                            ElseIf CadData(j, 0) = 6 And CadData(j, 2) >= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And CadData(j, 2) <= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa _
                                And CadData(j, 1) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 1) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                ' For a type 6 entry only the first point is tested, matching how
                                ' the first pass collected it.
                                For k = 1 To SinCount
                                    If SinData(k, 0) = 1 And SinData(k, 1) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And SinData(k, 1) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo1(i + 1, 0) = SinData(k, 9)
                                        KenkokuSetugo1(i + 1, 20) = SinData(k, 18)
                                    End If
                                Next
                                KenkokuSetugo1(i + 1, 1) = (Val(ListBox3.Items(i).ToString()) - 500000) / 10
                                KenkokuSetugo1(i + 1, 16) = CadData(j, 2)
                                ' A type 6 entry gives position and y only.
                                KenkokuSetugo1(i + 1, 15) = "有"
                            End If
                        ElseIf CadData(j, 8) = 2 Then
                            ' Class 2 walls follow the class 1 rules exactly but write to
                            ' KenkokuSetugo2. Both tables share row numbers, so one position can
                            ' have entries in each.
                            If CadData(j, 0) = 4 And CadData(j, 2) >= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And CadData(j, 2) <= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa _
                                And CadData(j, 4) >= (CadData(j, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And CadData(j, 4) <= (CadData(j, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa _
                                And CadData(j, 1) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 1) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                ' Class 2 rows look up SinData with the same test as class 1. When
                                ' a position holds walls of both classes and a SinData row
                                ' matches, columns 0 and 20 end up equal in the two tables.
                                For k = 1 To SinCount
                                    If SinData(k, 0) = 1 And SinData(k, 1) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And SinData(k, 1) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo2(i + 1, 0) = SinData(k, 9)
                                        KenkokuSetugo2(i + 1, 20) = SinData(k, 18)
                                    End If
                                Next
                                KenkokuSetugo2(i + 1, 1) = (Val(ListBox3.Items(i).ToString()) - 500000) / 10
                                KenkokuSetugo2(i + 1, 16) = CadData(j, 2)
                                ' SumSyahen is not declared in this method, so each length check
                                ' overwrites a value kept outside it. Once the method returns, it
                                ' holds the last length computed, from whichever wall was checked
                                ' last.
                                SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))

                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = False OrElse Val(CadData(j, 33)) = 5 Then
                                            GoTo Konko25
                                        End If
                                    End If

                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = False OrElse Val(CadData(j, 33)) = 5 Then
                                            GoTo Konko25
                                        End If
                                    End If
                                End If

                                If CadData(j, 20) = 0 Then
                                    KenkokuSetugo2(i + 1, 2) = CadData(j, 10)
                                    KenkokuSetugo2(i + 1, 3) = 30 + CadData(j, 13)
                                End If
                                KenkokuSetugo2(i + 1, 28) = CadData(j, 16)
Konko25:
                                KenkokuSetugo2(i + 1, 15) = "有"
                            ElseIf CadData(j, 0) = 4 And CadData(j, 2) >= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And CadData(j, 2) <= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa _
                                And CadData(j, 4) >= (CadData(j, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And CadData(j, 4) <= (CadData(j, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa _
                                And CadData(j, 3) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 3) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                For k = 1 To SinCount
                                    If SinData(k, 0) = 1 And SinData(k, 1) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And SinData(k, 1) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo2(i + 1, 0) = SinData(k, 9)
                                        KenkokuSetugo2(i + 1, 20) = SinData(k, 18)
                                    End If
                                Next
                                KenkokuSetugo2(i + 1, 1) = (Val(ListBox3.Items(i).ToString()) - 500000) / 10
                                KenkokuSetugo2(i + 1, 16) = CadData(j, 4)
                                SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = False OrElse Val(CadData(j, 33)) = 5 Then
                                            GoTo Konko26
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = False OrElse Val(CadData(j, 33)) = 5 Then
                                            GoTo Konko26
                                        End If
                                    End If
                                End If
                                If CadData(j, 20) = 0 Then
                                    KenkokuSetugo2(i + 1, 4) = CadData(j, 10)
                                    KenkokuSetugo2(i + 1, 5) = 30 + CadData(j, 13)
                                End If
                                KenkokuSetugo2(i + 1, 29) = CadData(j, 16)
Konko26:
                                KenkokuSetugo2(i + 1, 15) = "有"
                            ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And ((CadData(j, 2) >= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And CadData(j, 2) <= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa _
                                And CadData(j, 1) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 1) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa) _
                                Or (CadData(j, 4) >= (CadData(j, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And CadData(j, 4) <= (CadData(j, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa _
                                And CadData(j, 3) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 3) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa)) Then
                                For k = 1 To SinCount
                                    If SinData(k, 0) = 1 And SinData(k, 1) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And SinData(k, 1) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo2(i + 1, 0) = SinData(k, 9)
                                        KenkokuSetugo2(i + 1, 20) = SinData(k, 18)
                                    End If
                                Next
                                KenkokuSetugo2(i + 1, 1) = (Val(ListBox3.Items(i).ToString()) - 500000) / 10
                                If CadData(j, 2) >= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And CadData(j, 2) <= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa _
                                    And CadData(j, 1) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 1) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                    KenkokuSetugo2(i + 1, 16) = CadData(j, 2)
                                Else
                                    KenkokuSetugo2(i + 1, 16) = CadData(j, 4)
                                End If
                                KenkokuSetugo2(i + 1, 15) = "有"
                            ElseIf CadData(j, 0) = 6 And CadData(j, 2) >= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And CadData(j, 2) <= (CadData(j, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa _
                                And CadData(j, 1) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 1) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                For k = 1 To SinCount
                                    If SinData(k, 0) = 1 And SinData(k, 1) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And SinData(k, 1) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo2(i + 1, 0) = SinData(k, 9)
                                        KenkokuSetugo2(i + 1, 20) = SinData(k, 18)
                                    End If
                                Next
                                KenkokuSetugo2(i + 1, 1) = (Val(ListBox3.Items(i).ToString()) - 500000) / 10
                                KenkokuSetugo2(i + 1, 16) = CadData(j, 2)
                                KenkokuSetugo2(i + 1, 15) = "有"
                            End If
                        End If
                    End If
                Next
            Next
        ElseIf NanameSinData(NTori, 0) = 4 Then
            '実際に掲示２と同じ方向
            Slope = (NanameSinData(NTori, 3) - NanameSinData(NTori, 1)) / (NanameSinData(NTori, 4) - NanameSinData(NTori, 2))
            ' Mode 4 second pass. Positions are y values, and each wall's ends are checked for x
            ' against the line.
            For i = 0 To ListBox3.Items.Count - 1

                ' As in mode 3, the segment's y range is not tested again here. Only the distance
                ' from the line and closeness to position i decide a match.
                For j = 1 To LineCount
                    ' A position added in the first pass only by walls whose column 8 is neither 1
                    ' nor 2 gets no data in either table. It still counts in KenkokuSetugoCount.
                    If CadData(j, 0) = 4 Or CadData(j, 0) = 41 Or CadData(j, 0) = 6 Then
                        If CadData(j, 8) = 1 Then

                            '縦
                            '象限を10cm間隔くらいで確認し
                            If CadData(j, 0) = 4 And CadData(j, 1) >= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And CadData(j, 1) <= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa _
                                And CadData(j, 3) >= (CadData(j, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And CadData(j, 3) <= (CadData(j, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa _
                                And CadData(j, 2) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 2) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                ' In mode 4, joint data comes from type 2 SinData rows matched on
                                ' their y in column 2.
                                For k = 1 To SinCount
                                    ' Example: a stored item 527300 decodes to 2730. With a
                                    ' tolerance of 5, any type 2 SinData row whose column 2 lies
                                    ' between 2725 and 2735 supplies columns 0 and 20, and the
                                    ' last such row wins.
                                    If SinData(k, 0) = 2 And SinData(k, 2) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And SinData(k, 2) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo1(i + 1, 0) = SinData(k, 9)
                                        KenkokuSetugo1(i + 1, 20) = SinData(k, 18)
                                    End If
                                Next
                                KenkokuSetugo1(i + 1, 1) = CadData(j, 1)
                                KenkokuSetugo1(i + 1, 16) = (Val(ListBox3.Items(i).ToString()) - 500000) / 10
                                ' Column 18 = 4 marks rows filled in mode 4. Mode 3 never writes
                                ' column 18, so it stays 0 there. Here column 1 is the wall's own
                                ' x and column 16 is the stored y, the reverse of mode 3.
                                KenkokuSetugo1(i + 1, 18) = 4
                                ' Squaring the differences makes the length independent of point
                                ' order. A wall from (600, 0) to (0, 600) gives the same 848 as
                                ' its reverse.
                                SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))
                                '900ミリ未満　金7-250
                                If Miman900Chk = False Then
                                    ' The length test and its limits are the same as in mode 3;
                                    ' only the slot choice that follows differs.
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = False OrElse Val(CadData(j, 33)) = 5 Then
                                            GoTo Konko7
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = False OrElse Val(CadData(j, 33)) = 5 Then
                                            GoTo Konko7
                                        End If
                                    End If
                                End If
                                ' In mode 4 the slot follows y, not point order. Columns 2, 3 and
                                ' 28 always hold the end with the smaller y, and columns 4, 5 and
                                ' 29 hold the end with the larger y. When both ends have equal y,
                                ' the first point goes to 4, 5 and 29 and the second point to 2, 3
                                ' and 28.
                                If CadData(j, 2) < CadData(j, 4) Then
                                    If CadData(j, 20) = 0 Then
                                        KenkokuSetugo1(i + 1, 2) = CadData(j, 10)
                                        KenkokuSetugo1(i + 1, 3) = 30 + CadData(j, 13)
                                    End If
                                    KenkokuSetugo1(i + 1, 28) = CadData(j, 16)
                                Else

                                    ' Example: a first point at y = 2000 and a second point at y =
                                    ' 1000 fail the test above. This first end, the one with the
                                    ' larger y, therefore fills columns 4, 5 and 29.
                                    If CadData(j, 20) = 0 Then
                                        KenkokuSetugo1(i + 1, 4) = CadData(j, 10)
                                        KenkokuSetugo1(i + 1, 5) = 30 + CadData(j, 13)
                                    End If
                                    KenkokuSetugo1(i + 1, 29) = CadData(j, 16)
                                End If
' Short walls jump here after the position columns, columns 0 and 20 and column 18 are already
' set, so they lose only the hardware slot.
Konko7:

                                KenkokuSetugo1(i + 1, 15) = "有"
                            ElseIf CadData(j, 0) = 4 And CadData(j, 1) >= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And CadData(j, 1) <= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa _
                                And CadData(j, 3) >= (CadData(j, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And CadData(j, 3) <= (CadData(j, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa _
                                And CadData(j, 4) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 4) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                For k = 1 To SinCount
                                    If SinData(k, 0) = 2 And SinData(k, 2) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And SinData(k, 2) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo1(i + 1, 0) = SinData(k, 9)
                                        KenkokuSetugo1(i + 1, 20) = SinData(k, 18)
                                    End If
                                Next
                                ' Column 1 takes the second point's x, the end that sits at this
                                ' y.
                                KenkokuSetugo1(i + 1, 1) = CadData(j, 3)
                                KenkokuSetugo1(i + 1, 16) = (Val(ListBox3.Items(i).ToString()) - 500000) / 10
                                KenkokuSetugo1(i + 1, 18) = 4
                                SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))
                                '900ミリ未満　金7-250
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = False OrElse Val(CadData(j, 33)) = 5 Then
                                            GoTo Konko8
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = False OrElse Val(CadData(j, 33)) = 5 Then
                                            GoTo Konko8
                                        End If
                                    End If
                                End If
                                ' Mirror of the first-end case. The second end takes the larger-y
                                ' slots when the wall's y increases from first point to second,
                                ' and the smaller-y slots otherwise.
                                If CadData(j, 2) < CadData(j, 4) Then
                                    If CadData(j, 20) = 0 Then
                                        KenkokuSetugo1(i + 1, 4) = CadData(j, 10)
                                        KenkokuSetugo1(i + 1, 5) = 30 + CadData(j, 13)
                                    End If
                                    KenkokuSetugo1(i + 1, 29) = CadData(j, 16)
                                Else

                                    ' Example: with a first y of 2000 and a second y of 1000, the
                                    ' second end has the smaller y and so fills columns 2, 3 and
                                    ' 28.
                                    If CadData(j, 20) = 0 Then
                                        KenkokuSetugo1(i + 1, 2) = CadData(j, 10)
                                        KenkokuSetugo1(i + 1, 3) = 30 + CadData(j, 13)
                                    End If
                                    KenkokuSetugo1(i + 1, 28) = CadData(j, 16)
                                End If
Konko8:
                                KenkokuSetugo1(i + 1, 15) = "有"
                                '縦
                            ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And ((CadData(j, 1) >= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And CadData(j, 1) <= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa _
                                And CadData(j, 2) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 2) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa) _
                                Or (CadData(j, 3) >= (CadData(j, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And CadData(j, 3) <= (CadData(j, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa _
                                And CadData(j, 4) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 4) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa)) Then
                                ' This third branch takes type 41 entries and type 4 walls with
                                ' just one end on the line, as in mode 3. Here it stores the
                                ' matching end's x and the stored y, rather than the stored x and
                                ' an end's y.
                                For k = 1 To SinCount
                                    If SinData(k, 0) = 2 And SinData(k, 2) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And SinData(k, 2) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo1(i + 1, 0) = SinData(k, 9)
                                        KenkokuSetugo1(i + 1, 20) = SinData(k, 18)
                                    End If
                                Next
                                ' The matching end decides which x is stored. If both ends match,
                                ' the first end's x is used.
                                If CadData(j, 1) >= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And CadData(j, 1) <= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa _
                                    And CadData(j, 2) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 2) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                    KenkokuSetugo1(i + 1, 1) = CadData(j, 1)
                                Else
                                    KenkokuSetugo1(i + 1, 1) = CadData(j, 3)
                                End If
                                ' Column 16 holds the stored y, which is the first y merged into
                                ' this position and not always this wall's own y.
                                KenkokuSetugo1(i + 1, 16) = (Val(ListBox3.Items(i).ToString()) - 500000) / 10
                                ' Every mode 4 branch sets column 18 to 4, so each row this pass
                                ' touches carries the mark, whichever branch filled it.
                                KenkokuSetugo1(i + 1, 18) = 4
                                KenkokuSetugo1(i + 1, 15) = "有"
                            ElseIf CadData(j, 0) = 6 And CadData(j, 1) >= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And CadData(j, 1) <= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa _
                                And CadData(j, 2) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 2) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                ' Type 6 entries are matched by their first point only, as in the
                                ' first pass.
                                For k = 1 To SinCount
                                    If SinData(k, 0) = 2 And SinData(k, 2) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And SinData(k, 2) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo1(i + 1, 0) = SinData(k, 9)
                                        KenkokuSetugo1(i + 1, 20) = SinData(k, 18)
                                    End If
                                Next
                                KenkokuSetugo1(i + 1, 1) = CadData(j, 1)
                                KenkokuSetugo1(i + 1, 16) = (Val(ListBox3.Items(i).ToString()) - 500000) / 10
                                KenkokuSetugo1(i + 1, 18) = 4
                                KenkokuSetugo1(i + 1, 15) = "有"
                            End If
                        ElseIf CadData(j, 8) = 2 Then
                            ' Class 2 walls in mode 4 follow the class 1 rules, including the
                            ' y-based slot choice, and write to KenkokuSetugo2.
                            If CadData(j, 0) = 4 And CadData(j, 1) >= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And CadData(j, 1) <= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa _
                                And CadData(j, 3) >= (CadData(j, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And CadData(j, 3) <= (CadData(j, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa _
                                And CadData(j, 2) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 2) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                ' Class 2 rows take their joint data from type 2 SinData rows
                                ' matched on y, the same lookup class 1 uses in this mode.
                                For k = 1 To SinCount
                                    If SinData(k, 0) = 2 And SinData(k, 2) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And SinData(k, 2) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo2(i + 1, 0) = SinData(k, 9)
                                        KenkokuSetugo2(i + 1, 20) = SinData(k, 18)
                                    End If
                                Next
                                ' Column 1 is this wall's first-point x and column 16 is the
                                ' stored y, mirroring the class 1 branch.
                                KenkokuSetugo2(i + 1, 1) = CadData(j, 1)
                                KenkokuSetugo2(i + 1, 16) = (Val(ListBox3.Items(i).ToString()) - 500000) / 10
                                KenkokuSetugo2(i + 1, 18) = 4
                                SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))
                                '900ミリ未満　金7-250
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = False OrElse Val(CadData(j, 33)) = 5 Then
                                            GoTo Konko9
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = False OrElse Val(CadData(j, 33)) = 5 Then
                                            GoTo Konko9
                                        End If
                                    End If
                                End If

                                ' Same smaller-y / larger-y slot rule as for class 1 walls.
                                If CadData(j, 2) < CadData(j, 4) Then
                                    If CadData(j, 20) = 0 Then
                                        KenkokuSetugo2(i + 1, 2) = CadData(j, 10)
                                        KenkokuSetugo2(i + 1, 3) = 30 + CadData(j, 13)
                                    End If
                                    KenkokuSetugo2(i + 1, 28) = CadData(j, 16)
                                Else

                                    If CadData(j, 20) = 0 Then
                                        KenkokuSetugo2(i + 1, 4) = CadData(j, 10)
                                        KenkokuSetugo2(i + 1, 5) = 30 + CadData(j, 13)
                                    End If
                                    KenkokuSetugo2(i + 1, 29) = CadData(j, 16)
                                End If
Konko9:

                                KenkokuSetugo2(i + 1, 15) = "有"
                            ElseIf CadData(j, 0) = 4 And CadData(j, 1) >= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And CadData(j, 1) <= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa _
                                And CadData(j, 3) >= (CadData(j, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And CadData(j, 3) <= (CadData(j, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa _
                                And CadData(j, 4) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 4) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                For k = 1 To SinCount
                                    If SinData(k, 0) = 2 And SinData(k, 2) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And SinData(k, 2) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo2(i + 1, 0) = SinData(k, 9)
                                        KenkokuSetugo2(i + 1, 20) = SinData(k, 18)
                                    End If
                                Next
                                KenkokuSetugo2(i + 1, 1) = CadData(j, 3)
                                KenkokuSetugo2(i + 1, 16) = (Val(ListBox3.Items(i).ToString()) - 500000) / 10
                                KenkokuSetugo2(i + 1, 18) = 4
                                SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))
                                '900ミリ未満　金7-250
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = False OrElse Val(CadData(j, 33)) = 5 Then
                                            GoTo Konko10
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = False OrElse Val(CadData(j, 33)) = 5 Then
                                            GoTo Konko10
                                        End If
                                    End If
                                End If
                                If CadData(j, 2) < CadData(j, 4) Then
                                    If CadData(j, 20) = 0 Then
                                        KenkokuSetugo2(i + 1, 4) = CadData(j, 10)
                                        KenkokuSetugo2(i + 1, 5) = 30 + CadData(j, 13)
                                    End If
                                    KenkokuSetugo2(i + 1, 29) = CadData(j, 16)
                                Else

                                    If CadData(j, 20) = 0 Then
                                        KenkokuSetugo2(i + 1, 2) = CadData(j, 10)
                                        KenkokuSetugo2(i + 1, 3) = 30 + CadData(j, 13)
                                    End If
                                    KenkokuSetugo2(i + 1, 28) = CadData(j, 16)
                                End If
Konko10:

                                KenkokuSetugo2(i + 1, 15) = "有"
                            ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And ((CadData(j, 1) >= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And CadData(j, 1) <= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa _
                                And CadData(j, 2) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 2) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa) _
                                Or (CadData(j, 3) >= (CadData(j, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And CadData(j, 3) <= (CadData(j, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa _
                                And CadData(j, 4) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 4) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa)) Then
                                For k = 1 To SinCount
                                    If SinData(k, 0) = 2 And SinData(k, 2) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And SinData(k, 2) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo2(i + 1, 0) = SinData(k, 9)
                                        KenkokuSetugo2(i + 1, 20) = SinData(k, 18)
                                    End If
                                Next
                                If CadData(j, 1) >= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And CadData(j, 1) <= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa _
                                    And CadData(j, 2) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 2) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                    KenkokuSetugo2(i + 1, 1) = CadData(j, 1)
                                Else
                                    KenkokuSetugo2(i + 1, 1) = CadData(j, 3)
                                End If
                                KenkokuSetugo2(i + 1, 16) = (Val(ListBox3.Items(i).ToString()) - 500000) / 10
                                KenkokuSetugo2(i + 1, 18) = 4
                                KenkokuSetugo2(i + 1, 15) = "有"
                            ElseIf CadData(j, 0) = 6 And CadData(j, 1) >= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And CadData(j, 1) <= (CadData(j, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa _
                                And CadData(j, 2) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And CadData(j, 2) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                For k = 1 To SinCount
                                    If SinData(k, 0) = 2 And SinData(k, 2) >= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 - SakuzuGosa And SinData(k, 2) <= (Val(ListBox3.Items(i).ToString()) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo2(i + 1, 0) = SinData(k, 9)
                                        KenkokuSetugo2(i + 1, 20) = SinData(k, 18)
                                    End If
                                Next
                                KenkokuSetugo2(i + 1, 1) = CadData(j, 1)
                                KenkokuSetugo2(i + 1, 16) = (Val(ListBox3.Items(i).ToString()) - 500000) / 10
                                KenkokuSetugo2(i + 1, 18) = 4
                                KenkokuSetugo2(i + 1, 15) = "有"
                            End If
                        End If
                    End If
                Next
            Next
        End If
    End Sub

End Class
