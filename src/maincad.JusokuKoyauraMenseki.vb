Partial Public Class maincad



    ''' <summary>
    ''' Totals storage area, weighted by MaxKoyaTakasa over 2.1, that lies in the outer quarter
    ''' strips of each floor's plan. Column 0 is the low-X strip, 1 the high-X strip, 2 the low-Y
    ''' strip and 3 the high-Y strip; the row is the floor. JusikuKoyaMenseki measures each floor
    ''' against its own quarter lines, TA1 measures floors 2 and 3 against floor 1's lines, and TA2
    ''' measures floor 3 against floor 2's lines.
    ''' </summary>
    Private Sub JusokuKoyauraMenseki()
        ' cnt is the floor (1 to 3) inside the passes and the row in the clearing and truncation
        ' loops. Cnt2 is the rectangle number matched against CadData column 9. LinCnt walks
        ' CadData from row 1 to LineCount, so this method never reads row 0 of CadData.
        Dim cnt As Int32
        Dim Cnt2 As Int32
        ' KaankouCnt counts the matching lines seen so far for the current rectangle. Values 1 to
        ' 4 drive the box building and the judgement, and any count above 4 passes through every
        ' branch without effect.
        Dim KaankouCnt As Int32
        Dim LinCnt As Int32
        ' Both dimensions run from 0 to 3. Each of the three arrays therefore needs upper bounds
        ' of at least 3 in both dimensions, or this loop raises an IndexOutOfRangeException before
        ' any area is measured.
        For cnt = 0 To 3
            For Cnt2 = 0 To 3
                ' Every entry, row 0 included, is cleared first. A floor skipped below then
                ' reports zero instead of a value left from an earlier run.
                JusikuKoyaMenseki(cnt, Cnt2) = 0
                ' TA1 and TA2 are cleared in the same loop because every pass below only adds to
                ' them.
                JusikuKoyaMensekiTA1(cnt, Cnt2) = 0
                ' The passes in this method never write TA1 rows 0 and 1 or TA2 rows 0 to 2. Those
                ' entries keep the zero set here.
                JusikuKoyaMensekiTA2(cnt, Cnt2) = 0
            Next
        Next

        ' With no rectangles the arrays stay zero, and the call to JusokuKaitenKoyauraMenseki and
        ' the final truncation are both skipped.
        If Kaku4Count = 0 Then Exit Sub
        ' Each floor is measured against its own X extremes and adds only to its own row. Jusoku1
        ' and jusoku2 are recomputed before each floor's rectangles are judged, so the order of
        ' floors has no effect on the sums.
        For cnt = 1 To 3
            ' A floor whose extremes coincide has no width to split into quarters, so it adds
            ' nothing and its entries stay zero.
            If MaxWidthX1(cnt) = MaxWidthX2(cnt) Then

            Else
                ' The extremes may be stored either way round. Both branches put Jusoku1 a quarter
                ' of the width in from the smaller extreme and jusoku2 a quarter in from the
                ' larger, so Jusoku1 <= jusoku2. Example: extremes 0 and 8000 give 2000 and 6000,
                ' leaving the middle half from 2000 to 6000.
                If MaxWidthX1(cnt) < MaxWidthX2(cnt) Then
                    Jusoku1 = ((MaxWidthX2(cnt) - MaxWidthX1(cnt)) / 4) + MaxWidthX1(cnt)
                    jusoku2 = MaxWidthX2(cnt) - ((MaxWidthX2(cnt) - MaxWidthX1(cnt)) / 4)
                Else
                    ' Example of the reversed storage: MaxWidthX1 = 9000 and MaxWidthX2 = 1000
                    ' give Jusoku1 = 2000 + 1000 = 3000 and jusoku2 = 9000 - 2000 = 7000. These
                    ' are the same lines that extremes of 1000 and 9000 would give.
                    Jusoku1 = ((MaxWidthX1(cnt) - MaxWidthX2(cnt)) / 4) + MaxWidthX2(cnt)
                    jusoku2 = MaxWidthX1(cnt) - ((MaxWidthX1(cnt) - MaxWidthX2(cnt)) / 4)
                End If
                ' Every rectangle triggers a full scan of all LineCount lines. Each floor
                ' therefore costs Kaku4Count times LineCount comparisons in every pass.
                For Cnt2 = 1 To Kaku4Count
                    ' The side counter restarts for every rectangle. A rectangle is judged only
                    ' when its fourth matching line is reached. With fewer than four lines nothing
                    ' is added, and lines past the fourth are ignored.
                    KaankouCnt = 0
                    ' Lines are taken in CadData order, and the first four matching lines decide
                    ' the box. With LineCount = 0 this loop does nothing, and every rectangle adds
                    ' zero.
                    For LinCnt = 1 To LineCount
                        ' A line is a side of rectangle Cnt2 on floor cnt only when column 9
                        ' equals Cnt2, column 0 is 10, column 11 is 0 and column 8 equals cnt.
                        If CadData(LinCnt, 9) = Cnt2 And CadData(LinCnt, 0) = 10 And CadData(LinCnt, 11) = 0 And CadData(LinCnt, 8) = cnt Then
                            ' Only matching lines move the counter. Lines of other floors, other
                            ' rectangles or other column 0 or 11 values leave it unchanged.
                            KaankouCnt = KaankouCnt + 1
                            ' The first side sets the box fresh, so values left in wxx1 to wyy2
                            ' from an earlier rectangle or floor never reach this one. Columns 1,2
                            ' and 3,4 are the two end points, and each pair is ordered so that
                            ' wxx1 <= wxx2 and wyy1 <= wyy2.
                            If KaankouCnt = 1 Then
                                If CadData(LinCnt, 1) <= CadData(LinCnt, 3) Then
                                    wxx1 = CadData(LinCnt, 1)
                                    wxx2 = CadData(LinCnt, 3)
                                Else
                                    wxx2 = CadData(LinCnt, 1)
                                    wxx1 = CadData(LinCnt, 3)
                                End If
                                If CadData(LinCnt, 2) <= CadData(LinCnt, 4) Then
                                    wyy1 = CadData(LinCnt, 2)
                                    wyy2 = CadData(LinCnt, 4)
                                Else
                                    wyy2 = CadData(LinCnt, 2)
                                    wyy1 = CadData(LinCnt, 4)
                                End If
                            ElseIf KaankouCnt = 2 Or KaankouCnt = 3 Or KaankouCnt = 4 Then
                                ' Sides two to four only widen the box. Each end point is compared
                                ' with the current minimum and maximum, so after the fourth side
                                ' the box spans every end point seen. Example: sides
                                ' (0,0)-(3000,0), (3000,0)-(3000,2000), (3000,2000)-(0,2000) and
                                ' (0,2000)-(0,0) give X from 0 to 3000 and Y from 0 to 2000.
                                If CadData(LinCnt, 1) <= CadData(LinCnt, 3) Then
                                    If wxx1 > CadData(LinCnt, 1) Then wxx1 = CadData(LinCnt, 1)
                                    If wxx2 < CadData(LinCnt, 3) Then wxx2 = CadData(LinCnt, 3)
                                Else
                                    If wxx1 > CadData(LinCnt, 3) Then wxx1 = CadData(LinCnt, 3)
                                    If wxx2 < CadData(LinCnt, 1) Then wxx2 = CadData(LinCnt, 1)
                                End If
                                If CadData(LinCnt, 2) <= CadData(LinCnt, 4) Then
                                    If wyy1 > CadData(LinCnt, 2) Then wyy1 = CadData(LinCnt, 2)
                                    If wyy2 < CadData(LinCnt, 4) Then wyy2 = CadData(LinCnt, 4)
                                Else
                                    If wyy1 > CadData(LinCnt, 4) Then wyy1 = CadData(LinCnt, 4)
                                    If wyy2 < CadData(LinCnt, 2) Then wyy2 = CadData(LinCnt, 2)
                                End If
                                ' On the fourth side the box is sorted into the strips. The first
                                ' branch drops the middle-half case. The ElseIfs give column 0 the
                                ' whole box when it ends at or before Jusoku1, or only the part
                                ' left of Jusoku1 when it straddles that line. The separate If
                                ' does the same for column 1 at jusoku2. Because the two tests are
                                ' independent, a box from 1000 to 7000 against lines at 2000 and
                                ' 6000 adds a width of 1000 to column 0 and 1000 to column 1, and
                                ' the middle 4000 is dropped.
                                If KaankouCnt = 4 Then
                                    ' A rectangle wholly inside the middle half adds nothing. Exit
                                    ' For leaves only the line loop, so the next rectangle is
                                    ' still processed.
                                    If Jusoku1 <= wxx1 And Jusoku1 <= wxx2 And _
                                    jusoku2 >= wxx1 And jusoku2 >= wxx2 Then
                                        ' A box that touches a quarter line from inside, such as
                                        ' one running from exactly 2000 to 6000 against lines at
                                        ' 2000 and 6000, meets every test of the first branch and
                                        ' adds nothing.
                                        Exit For
                                    ElseIf Jusoku1 > wxx1 And Jusoku1 >= wxx2 Then
                                        ' Each term is |dx| * |dy| * MaxKoyaTakasa / 2.1, divided
                                        ' by one million in two steps with Fix in between, so each
                                        ' term is cut toward zero at four decimals. Example: 2000
                                        ' by 3000 with a height of 1.05 gives 6,000,000 * 0.5 =
                                        ' 3,000,000, then /100 = 30000, then /10000 = 3.
                                        JusikuKoyaMenseki(cnt, 0) = JusikuKoyaMenseki(cnt, 0) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt) / 2.1) / 100) / 10000 '(2)
                                        '(1)
                                    ElseIf Jusoku1 > wxx1 And Jusoku1 < wxx2 Then
                                        ' In the straddling case only the part from wxx1 to
                                        ' Jusoku1 counts. Example: a box from 1000 to 3000 against
                                        ' Jusoku1 = 2000 counts a width of 1000.
                                        JusikuKoyaMenseki(cnt, 0) = JusikuKoyaMenseki(cnt, 0) + Fix(Math.Abs(Jusoku1 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt) / 2.1) / 100) / 10000 '(3)
                                    End If
                                    '２
                                    If jusoku2 <= wxx1 And jusoku2 < wxx2 Then
                                        ' The whole box lies at or beyond jusoku2, so its full
                                        ' area goes into column 1. A box starting exactly on
                                        ' jusoku2 counts here in full.
                                        JusikuKoyaMenseki(cnt, 1) = JusikuKoyaMenseki(cnt, 1) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt) / 2.1) / 100) / 10000 '(1)
                                        '(4)
                                    ElseIf jusoku2 > wxx1 And jusoku2 < wxx2 Then
                                        ' Only the part from jusoku2 to wxx2 counts, with the full
                                        ' Y height.
                                        JusikuKoyaMenseki(cnt, 1) = JusikuKoyaMenseki(cnt, 1) + Fix(Math.Abs(wxx2 - jusoku2) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt) / 2.1) / 100) / 10000  '(5)
                                    End If
                                End If
                            End If
                        End If
                    Next
                Next
            End If
        Next
        ' Only floors 1 and 2 supply quarter lines here, because rectangles are taken from the one
        ' or two floors above, and row 3 is the highest row filled.
        For cnt = 1 To 2
            ' This pass runs only for cnt = 1 and 2. A lower floor with coincident X extremes
            ' supplies no lines, so everything measured against it stays zero even when higher
            ' floors have rectangles. For example, equal extremes on floor 1 leave TA1 rows 2 and
            ' 3, columns 0 and 1, at zero.
            If MaxWidthX1(cnt) = MaxWidthX2(cnt) Then

            Else
                ' These quarter lines come from the lower floor cnt, while the rectangles measured
                ' against them come from higher floors.
                If MaxWidthX1(cnt) < MaxWidthX2(cnt) Then
                    ' Jusoku1 and jusoku2 are overwritten here, so nothing from the first pass
                    ' carries over. The quarter-line arithmetic is written out separately in each
                    ' of the four passes, and each copy must agree for the results to be
                    ' comparable.
                    Jusoku1 = ((MaxWidthX2(cnt) - MaxWidthX1(cnt)) / 4) + MaxWidthX1(cnt)
                    jusoku2 = MaxWidthX2(cnt) - ((MaxWidthX2(cnt) - MaxWidthX1(cnt)) / 4)
                Else
                    Jusoku1 = ((MaxWidthX1(cnt) - MaxWidthX2(cnt)) / 4) + MaxWidthX2(cnt)
                    jusoku2 = MaxWidthX1(cnt) - ((MaxWidthX1(cnt) - MaxWidthX2(cnt)) / 4)
                End If
                For Cnt2 = 1 To Kaku4Count
                    ' The counter restarts once per rectangle for both floor branches together,
                    ' not once per floor.
                    KaankouCnt = 0
                    For LinCnt = 1 To LineCount
                        ' With floor 1's quarter lines, floor 2 rectangles go into TA1 row 2 and
                        ' floor 3 rectangles into TA1 row 3. With floor 2's lines, floor 3
                        ' rectangles go into TA2 row 3. The height factor is always taken from the
                        ' rectangle's own floor, not from the floor whose lines are used.
                        If cnt = 1 Then
                            ' Column 8 must be cnt + 1, so with cnt = 1 only floor 2 lines enter
                            ' here. Floor 3 lines fall to the ElseIf below, and floor 1 lines
                            ' match neither branch in this pass.
                            If CadData(LinCnt, 9) = Cnt2 And CadData(LinCnt, 0) = 10 And CadData(LinCnt, 11) = 0 And CadData(LinCnt, 8) = cnt + 1 Then
                                ' KaankouCnt is shared by this branch and the floor 3 branch
                                ' below, so the four sides are counted correctly only while all
                                ' lines numbered Cnt2 lie on one floor.
                                KaankouCnt = KaankouCnt + 1
                                ' The box is built from the higher floor's coordinates alone.
                                ' Floor 1 enters the result only through Jusoku1 and jusoku2.
                                If KaankouCnt = 1 Then
                                    If CadData(LinCnt, 1) <= CadData(LinCnt, 3) Then
                                        wxx1 = CadData(LinCnt, 1)
                                        wxx2 = CadData(LinCnt, 3)
                                    Else
                                        wxx2 = CadData(LinCnt, 1)
                                        wxx1 = CadData(LinCnt, 3)
                                    End If
                                    If CadData(LinCnt, 2) <= CadData(LinCnt, 4) Then
                                        wyy1 = CadData(LinCnt, 2)
                                        wyy2 = CadData(LinCnt, 4)
                                    Else
                                        wyy2 = CadData(LinCnt, 2)
                                        wyy1 = CadData(LinCnt, 4)
                                    End If
                                ElseIf KaankouCnt = 2 Or KaankouCnt = 3 Or KaankouCnt = 4 Then
                                    ' The sides are treated as a set of end points, so overlapping
                                    ' or overlong sides give the bounding box of all of them. For
                                    ' example, one side running from 0 to 3500 while the others
                                    ' stop at 3000 makes wxx2 = 3500.
                                    If CadData(LinCnt, 1) <= CadData(LinCnt, 3) Then
                                        If wxx1 > CadData(LinCnt, 1) Then wxx1 = CadData(LinCnt, 1)
                                        If wxx2 < CadData(LinCnt, 3) Then wxx2 = CadData(LinCnt, 3)
                                    Else
                                        If wxx1 > CadData(LinCnt, 3) Then wxx1 = CadData(LinCnt, 3)
                                        If wxx2 < CadData(LinCnt, 1) Then wxx2 = CadData(LinCnt, 1)
                                    End If
                                    If CadData(LinCnt, 2) <= CadData(LinCnt, 4) Then
                                        If wyy1 > CadData(LinCnt, 2) Then wyy1 = CadData(LinCnt, 2)
                                        If wyy2 < CadData(LinCnt, 4) Then wyy2 = CadData(LinCnt, 4)
                                    Else
                                        If wyy1 > CadData(LinCnt, 4) Then wyy1 = CadData(LinCnt, 4)
                                        If wyy2 < CadData(LinCnt, 2) Then wyy2 = CadData(LinCnt, 2)
                                    End If
                                    ' A floor 2 box is judged against floor 1's quarter lines, so
                                    ' a floor 2 plan that is offset or narrower than floor 1 can
                                    ' fall wholly into one strip. Example: floor 1 lines at 2000
                                    ' and 6000 and a floor 2 box from 0 to 1500 add the box's full
                                    ' area to TA1 row 2, column 0.
                                    If KaankouCnt = 4 Then
                                        If Jusoku1 <= wxx1 And Jusoku1 <= wxx2 And _
                                        jusoku2 >= wxx1 And jusoku2 >= wxx2 Then
                                            ' Exit For leaves the whole line loop for this
                                            ' rectangle number. Any floor 3 lines with the same
                                            ' number that come later in CadData are then not
                                            ' scanned either.
                                            Exit For
                                        ElseIf Jusoku1 > wxx1 And Jusoku1 >= wxx2 Then
                                            ' The strip tests are the same as in the first pass,
                                            ' except that the lines come from floor cnt and the
                                            ' area goes to row cnt + 1.
                                            JusikuKoyaMensekiTA1(cnt + 1, 0) = JusikuKoyaMensekiTA1(cnt + 1, 0) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt + 1) / 2.1) / 100) / 10000 '(2)
                                            '(1)
                                        ElseIf Jusoku1 > wxx1 And Jusoku1 < wxx2 Then
                                            ' Example: a floor 2 box from 1500 to 2500 in X and 0
                                            ' to 1000 in Y, with Jusoku1 = 2000 and
                                            ' MaxKoyaTakasa(2) = 2.1, gives 500 * 1000 * 1 =
                                            ' 500,000. Dividing by 100 gives 5000, and dividing by
                                            ' 10000 puts 0.5 into TA1(2, 0).
                                            JusikuKoyaMensekiTA1(cnt + 1, 0) = JusikuKoyaMensekiTA1(cnt + 1, 0) + Fix(Math.Abs(Jusoku1 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt + 1) / 2.1) / 100) / 10000 '(3)
                                        End If
                                        '２
                                        If jusoku2 <= wxx1 And jusoku2 < wxx2 Then
                                            ' No test limits the box to floor 1's extremes. A
                                            ' floor 2 box wholly beyond jusoku2 counts in full
                                            ' here even if it reaches past MaxWidthX1 or
                                            ' MaxWidthX2 of floor 1.
                                            JusikuKoyaMensekiTA1(cnt + 1, 1) = JusikuKoyaMensekiTA1(cnt + 1, 1) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt + 1) / 2.1) / 100) / 10000 '(1)
                                            '(4)
                                        ElseIf jusoku2 > wxx1 And jusoku2 < wxx2 Then
                                            ' This branch requires jusoku2 < wxx2, so wxx2 -
                                            ' jusoku2 is always positive here and Math.Abs leaves
                                            ' it unchanged.
                                            JusikuKoyaMensekiTA1(cnt + 1, 1) = JusikuKoyaMensekiTA1(cnt + 1, 1) + Fix(Math.Abs(wxx2 - jusoku2) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt + 1) / 2.1) / 100) / 10000  '(5)
                                        End If
                                    End If
                                End If
                            ElseIf CadData(LinCnt, 9) = Cnt2 And CadData(LinCnt, 0) = 10 And CadData(LinCnt, 11) = 0 And CadData(LinCnt, 8) = cnt + 2 Then
                                ' This branch takes floor 3 rectangles against floor 1's quarter
                                ' lines and stores them in TA1 row 3 with floor 3's height factor.
                                KaankouCnt = KaankouCnt + 1
                                ' The floor 3 branch has its own copy of the box building. It
                                ' differs from the floor 2 branch only in the column 8 value and
                                ' the target row, both cnt + 2.
                                If KaankouCnt = 1 Then
                                    If CadData(LinCnt, 1) <= CadData(LinCnt, 3) Then
                                        wxx1 = CadData(LinCnt, 1)
                                        wxx2 = CadData(LinCnt, 3)
                                    Else
                                        wxx2 = CadData(LinCnt, 1)
                                        wxx1 = CadData(LinCnt, 3)
                                    End If
                                    If CadData(LinCnt, 2) <= CadData(LinCnt, 4) Then
                                        wyy1 = CadData(LinCnt, 2)
                                        wyy2 = CadData(LinCnt, 4)
                                    Else
                                        wyy2 = CadData(LinCnt, 2)
                                        wyy1 = CadData(LinCnt, 4)
                                    End If
                                ElseIf KaankouCnt = 2 Or KaankouCnt = 3 Or KaankouCnt = 4 Then
                                    If CadData(LinCnt, 1) <= CadData(LinCnt, 3) Then
                                        If wxx1 > CadData(LinCnt, 1) Then wxx1 = CadData(LinCnt, 1)
                                        If wxx2 < CadData(LinCnt, 3) Then wxx2 = CadData(LinCnt, 3)
                                    Else
                                        If wxx1 > CadData(LinCnt, 3) Then wxx1 = CadData(LinCnt, 3)
                                        If wxx2 < CadData(LinCnt, 1) Then wxx2 = CadData(LinCnt, 1)
                                    End If
                                    If CadData(LinCnt, 2) <= CadData(LinCnt, 4) Then
                                        If wyy1 > CadData(LinCnt, 2) Then wyy1 = CadData(LinCnt, 2)
                                        If wyy2 < CadData(LinCnt, 4) Then wyy2 = CadData(LinCnt, 4)
                                    Else
                                        If wyy1 > CadData(LinCnt, 4) Then wyy1 = CadData(LinCnt, 4)
                                        If wyy2 < CadData(LinCnt, 2) Then wyy2 = CadData(LinCnt, 2)
                                    End If
                                    ' The weight here is MaxKoyaTakasa(3). If that height is 0,
                                    ' every floor 3 term is 0, so floor 3 rectangles are still
                                    ' scanned but add nothing.
                                    If KaankouCnt = 4 Then
                                        If Jusoku1 <= wxx1 And Jusoku1 <= wxx2 And _
                                        jusoku2 >= wxx1 And jusoku2 >= wxx2 Then
                                            Exit For
                                        ElseIf Jusoku1 > wxx1 And Jusoku1 >= wxx2 Then
                                            ' Fix acts on each term separately, so many small
                                            ' rectangles each lose their part below 0.0001. Two
                                            ' terms of 0.00015 add 0.0002 in total, not 0.0003.
                                            JusikuKoyaMensekiTA1(cnt + 2, 0) = JusikuKoyaMensekiTA1(cnt + 2, 0) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt + 2) / 2.1) / 100) / 10000 '(2)
                                            '(1)
                                        ElseIf Jusoku1 > wxx1 And Jusoku1 < wxx2 Then
                                            JusikuKoyaMensekiTA1(cnt + 2, 0) = JusikuKoyaMensekiTA1(cnt + 2, 0) + Fix(Math.Abs(Jusoku1 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt + 2) / 2.1) / 100) / 10000 '(3)
                                        End If
                                        '２
                                        If jusoku2 <= wxx1 And jusoku2 < wxx2 Then
                                            JusikuKoyaMensekiTA1(cnt + 2, 1) = JusikuKoyaMensekiTA1(cnt + 2, 1) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt + 2) / 2.1) / 100) / 10000 '(1)
                                            '(4)
                                        ElseIf jusoku2 > wxx1 And jusoku2 < wxx2 Then
                                            JusikuKoyaMensekiTA1(cnt + 2, 1) = JusikuKoyaMensekiTA1(cnt + 2, 1) + Fix(Math.Abs(wxx2 - jusoku2) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt + 2) / 2.1) / 100) / 10000  '(5)
                                        End If
                                    End If
                                End If
                            End If
                        ElseIf cnt = 2 Then
                            ' For floor 2's lines only floor 3 lies above, so this branch has no
                            ' second floor to match.
                            If CadData(LinCnt, 9) = Cnt2 And CadData(LinCnt, 0) = 10 And CadData(LinCnt, 11) = 0 And CadData(LinCnt, 8) = cnt + 1 Then
                                ' With cnt = 2 the match asks for column 8 = 3. Floor 3 rectangles
                                ' are therefore measured a second time, now against floor 2's
                                ' quarter lines, and the result goes to TA2 instead of TA1.
                                KaankouCnt = KaankouCnt + 1
                                If KaankouCnt = 1 Then
                                    If CadData(LinCnt, 1) <= CadData(LinCnt, 3) Then
                                        wxx1 = CadData(LinCnt, 1)
                                        wxx2 = CadData(LinCnt, 3)
                                    Else
                                        wxx2 = CadData(LinCnt, 1)
                                        wxx1 = CadData(LinCnt, 3)
                                    End If
                                    If CadData(LinCnt, 2) <= CadData(LinCnt, 4) Then
                                        wyy1 = CadData(LinCnt, 2)
                                        wyy2 = CadData(LinCnt, 4)
                                    Else
                                        wyy2 = CadData(LinCnt, 2)
                                        wyy1 = CadData(LinCnt, 4)
                                    End If
                                ElseIf KaankouCnt = 2 Or KaankouCnt = 3 Or KaankouCnt = 4 Then
                                    If CadData(LinCnt, 1) <= CadData(LinCnt, 3) Then
                                        If wxx1 > CadData(LinCnt, 1) Then wxx1 = CadData(LinCnt, 1)
                                        If wxx2 < CadData(LinCnt, 3) Then wxx2 = CadData(LinCnt, 3)
                                    Else
                                        If wxx1 > CadData(LinCnt, 3) Then wxx1 = CadData(LinCnt, 3)
                                        If wxx2 < CadData(LinCnt, 1) Then wxx2 = CadData(LinCnt, 1)
                                    End If
                                    If CadData(LinCnt, 2) <= CadData(LinCnt, 4) Then
                                        If wyy1 > CadData(LinCnt, 2) Then wyy1 = CadData(LinCnt, 2)
                                        If wyy2 < CadData(LinCnt, 4) Then wyy2 = CadData(LinCnt, 4)
                                    Else
                                        If wyy1 > CadData(LinCnt, 4) Then wyy1 = CadData(LinCnt, 4)
                                        If wyy2 < CadData(LinCnt, 2) Then wyy2 = CadData(LinCnt, 2)
                                    End If
                                    ' Example: floor 2 lines at 1000 and 3000 and a floor 3 box
                                    ' from 500 to 3500 add a width of 500 to TA2(3, 0) and 500 to
                                    ' TA2(3, 1).
                                    If KaankouCnt = 4 Then
                                        If Jusoku1 <= wxx1 And Jusoku1 <= wxx2 And _
                                        jusoku2 >= wxx1 And jusoku2 >= wxx2 Then
                                            Exit For
                                        ElseIf Jusoku1 > wxx1 And Jusoku1 >= wxx2 Then
                                            JusikuKoyaMensekiTA2(cnt + 1, 0) = JusikuKoyaMensekiTA2(cnt + 1, 0) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt + 1) / 2.1) / 100) / 10000 '(2)
                                            '(1)
                                        ElseIf Jusoku1 > wxx1 And Jusoku1 < wxx2 Then
                                            JusikuKoyaMensekiTA2(cnt + 1, 0) = JusikuKoyaMensekiTA2(cnt + 1, 0) + Fix(Math.Abs(Jusoku1 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt + 1) / 2.1) / 100) / 10000 '(3)
                                        End If
                                        '２
                                        If jusoku2 <= wxx1 And jusoku2 < wxx2 Then
                                            JusikuKoyaMensekiTA2(cnt + 1, 1) = JusikuKoyaMensekiTA2(cnt + 1, 1) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt + 1) / 2.1) / 100) / 10000 '(1)
                                            '(4)
                                        ElseIf jusoku2 > wxx1 And jusoku2 < wxx2 Then
                                            ' In this method TA2 receives values only in row 3.
                                            JusikuKoyaMensekiTA2(cnt + 1, 1) = JusikuKoyaMensekiTA2(cnt + 1, 1) + Fix(Math.Abs(wxx2 - jusoku2) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt + 1) / 2.1) / 100) / 10000  '(5)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                Next
            End If
        Next
        ' This pass repeats the X pass, but the quarter lines come from MaxWidthY and the box's Y
        ' range is cut. The X width is always taken whole. Results go to columns 2 (low Y) and 3
        ' (high Y).
        For cnt = 1 To 3
            ' The Y pass rebuilds every box from the lines using the same wxx1 to wyy2 fields,
            ' because the X passes keep no box per rectangle.
            If MaxWidthY1(cnt) = MaxWidthY2(cnt) Then

            Else
                ' Example: MaxWidthY1 = 1000 and MaxWidthY2 = 5000 give Jusoku1 = 2000 and jusoku2
                ' = 4000, so the middle half in Y runs from 2000 to 4000.
                If MaxWidthY1(cnt) < MaxWidthY2(cnt) Then
                    Jusoku1 = ((MaxWidthY2(cnt) - MaxWidthY1(cnt)) / 4) + MaxWidthY1(cnt)
                    jusoku2 = MaxWidthY2(cnt) - ((MaxWidthY2(cnt) - MaxWidthY1(cnt)) / 4)
                Else
                    Jusoku1 = ((MaxWidthY1(cnt) - MaxWidthY2(cnt)) / 4) + MaxWidthY2(cnt)
                    jusoku2 = MaxWidthY1(cnt) - ((MaxWidthY1(cnt) - MaxWidthY2(cnt)) / 4)
                End If
                ' Nothing in this method changes Kaku4Count, LineCount or CadData. The Y pass
                ' therefore walks the same rectangles and lines as the X pass and builds the same
                ' boxes.
                For Cnt2 = 1 To Kaku4Count
                    KaankouCnt = 0
                    For LinCnt = 1 To LineCount
                        If CadData(LinCnt, 9) = Cnt2 And CadData(LinCnt, 0) = 10 And CadData(LinCnt, 11) = 0 And CadData(LinCnt, 8) = cnt Then
                            KaankouCnt = KaankouCnt + 1
                            If KaankouCnt = 1 Then
                                If CadData(LinCnt, 1) <= CadData(LinCnt, 3) Then
                                    wxx1 = CadData(LinCnt, 1)
                                    wxx2 = CadData(LinCnt, 3)
                                Else
                                    wxx2 = CadData(LinCnt, 1)
                                    wxx1 = CadData(LinCnt, 3)
                                End If
                                If CadData(LinCnt, 2) <= CadData(LinCnt, 4) Then
                                    wyy1 = CadData(LinCnt, 2)
                                    wyy2 = CadData(LinCnt, 4)
                                Else
                                    wyy2 = CadData(LinCnt, 2)
                                    wyy1 = CadData(LinCnt, 4)
                                End If
                            ElseIf KaankouCnt = 2 Or KaankouCnt = 3 Or KaankouCnt = 4 Then
                                ' The box building is identical to the X pass. Only the judgement
                                ' below switches its tests to wyy1 and wyy2.
                                If CadData(LinCnt, 1) <= CadData(LinCnt, 3) Then
                                    If wxx1 > CadData(LinCnt, 1) Then wxx1 = CadData(LinCnt, 1)
                                    If wxx2 < CadData(LinCnt, 3) Then wxx2 = CadData(LinCnt, 3)
                                Else
                                    If wxx1 > CadData(LinCnt, 3) Then wxx1 = CadData(LinCnt, 3)
                                    If wxx2 < CadData(LinCnt, 1) Then wxx2 = CadData(LinCnt, 1)
                                End If
                                If CadData(LinCnt, 2) <= CadData(LinCnt, 4) Then
                                    If wyy1 > CadData(LinCnt, 2) Then wyy1 = CadData(LinCnt, 2)
                                    If wyy2 < CadData(LinCnt, 4) Then wyy2 = CadData(LinCnt, 4)
                                Else
                                    If wyy1 > CadData(LinCnt, 4) Then wyy1 = CadData(LinCnt, 4)
                                    If wyy2 < CadData(LinCnt, 2) Then wyy2 = CadData(LinCnt, 2)
                                End If
                                If KaankouCnt = 4 Then
                                    ' Exit For again leaves only the line loop, so the next
                                    ' rectangle is still judged.
                                    If Jusoku1 <= wyy1 And Jusoku1 <= wyy2 And _
                                    jusoku2 >= wyy1 And jusoku2 >= wyy2 Then
                                        ' This Exit For skips only the Y strips. A box in the
                                        ' middle half in Y may already have added to column 0 or 1
                                        ' in the X pass, and a box in an X strip and a Y strip
                                        ' counts in both.
                                        Exit For
                                    ElseIf Jusoku1 > wyy1 And Jusoku1 >= wyy2 Then
                                        ' Example: a box from 0 to 2000 in X and 0 to 1500 in Y,
                                        ' with Jusoku1 = 2000, lies wholly below the low Y line
                                        ' and adds its full weighted 2000 by 1500 area to column
                                        ' 2.
                                        JusikuKoyaMenseki(cnt, 2) = JusikuKoyaMenseki(cnt, 2) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt) / 2.1) / 100) / 10000 '(2)
                                        '(1)
                                    ElseIf Jusoku1 > wyy1 And Jusoku1 < wyy2 Then
                                        ' A box straddling the low Y line counts only the height
                                        ' from wyy1 to Jusoku1, times its full X width.
                                        JusikuKoyaMenseki(cnt, 2) = JusikuKoyaMenseki(cnt, 2) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(Jusoku1 - wyy1) * (MaxKoyaTakasa(cnt) / 2.1) / 100) / 10000 '(3)
                                    End If
                                    '２
                                    If jusoku2 <= wyy1 And jusoku2 < wyy2 Then
                                        ' The whole box lies at or above jusoku2, so its full area
                                        ' goes into column 3.
                                        JusikuKoyaMenseki(cnt, 3) = JusikuKoyaMenseki(cnt, 3) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt) / 2.1) / 100) / 10000 '(1)
                                        '(4)
                                    ElseIf jusoku2 > wyy1 And jusoku2 < wyy2 Then
                                        ' Only the part from jusoku2 up to wyy2 counts.
                                        JusikuKoyaMenseki(cnt, 3) = JusikuKoyaMenseki(cnt, 3) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - jusoku2) * (MaxKoyaTakasa(cnt) / 2.1) / 100) / 10000  '(5)
                                    End If
                                End If
                            End If
                        End If
                    Next
                Next
            End If
        Next
        ' This is the Y counterpart of the upper-floor pass: TA1 rows 2 and 3 against floor 1's
        ' lines, TA2 row 3 against floor 2's lines, in columns 2 and 3.
        For cnt = 1 To 2
            ' The Y extremes are checked on their own, so a lower floor can supply X quarter lines
            ' but no Y lines, or the reverse.
            If MaxWidthY1(cnt) = MaxWidthY2(cnt) Then

            Else
                ' Example of the reversed storage: MaxWidthY1 = 6000 and MaxWidthY2 = 2000 give
                ' Jusoku1 = 1000 + 2000 = 3000 and jusoku2 = 6000 - 1000 = 5000.
                If MaxWidthY1(cnt) < MaxWidthY2(cnt) Then
                    Jusoku1 = ((MaxWidthY2(cnt) - MaxWidthY1(cnt)) / 4) + MaxWidthY1(cnt)
                    jusoku2 = MaxWidthY2(cnt) - ((MaxWidthY2(cnt) - MaxWidthY1(cnt)) / 4)
                Else
                    Jusoku1 = ((MaxWidthY1(cnt) - MaxWidthY2(cnt)) / 4) + MaxWidthY2(cnt)
                    jusoku2 = MaxWidthY1(cnt) - ((MaxWidthY1(cnt) - MaxWidthY2(cnt)) / 4)
                End If
                For Cnt2 = 1 To Kaku4Count
                    KaankouCnt = 0
                    For LinCnt = 1 To LineCount
                        ' cnt selects which higher floors are matched: 1 checks floors 2 and 3,
                        ' while 2 checks only floor 3.
                        If cnt = 1 Then
                            If CadData(LinCnt, 9) = Cnt2 And CadData(LinCnt, 0) = 10 And CadData(LinCnt, 11) = 0 And CadData(LinCnt, 8) = cnt + 1 Then
                                ' As in the X pass, the counter is shared with the floor 3 branch,
                                ' so all lines numbered Cnt2 must lie on one floor.
                                KaankouCnt = KaankouCnt + 1
                                If KaankouCnt = 1 Then
                                    If CadData(LinCnt, 1) <= CadData(LinCnt, 3) Then
                                        wxx1 = CadData(LinCnt, 1)
                                        wxx2 = CadData(LinCnt, 3)
                                    Else
                                        wxx2 = CadData(LinCnt, 1)
                                        wxx1 = CadData(LinCnt, 3)
                                    End If
                                    If CadData(LinCnt, 2) <= CadData(LinCnt, 4) Then
                                        wyy1 = CadData(LinCnt, 2)
                                        wyy2 = CadData(LinCnt, 4)
                                    Else
                                        wyy2 = CadData(LinCnt, 2)
                                        wyy1 = CadData(LinCnt, 4)
                                    End If
                                ElseIf KaankouCnt = 2 Or KaankouCnt = 3 Or KaankouCnt = 4 Then
                                    If CadData(LinCnt, 1) <= CadData(LinCnt, 3) Then
                                        If wxx1 > CadData(LinCnt, 1) Then wxx1 = CadData(LinCnt, 1)
                                        If wxx2 < CadData(LinCnt, 3) Then wxx2 = CadData(LinCnt, 3)
                                    Else
                                        If wxx1 > CadData(LinCnt, 3) Then wxx1 = CadData(LinCnt, 3)
                                        If wxx2 < CadData(LinCnt, 1) Then wxx2 = CadData(LinCnt, 1)
                                    End If
                                    If CadData(LinCnt, 2) <= CadData(LinCnt, 4) Then
                                        If wyy1 > CadData(LinCnt, 2) Then wyy1 = CadData(LinCnt, 2)
                                        If wyy2 < CadData(LinCnt, 4) Then wyy2 = CadData(LinCnt, 4)
                                    Else
                                        If wyy1 > CadData(LinCnt, 4) Then wyy1 = CadData(LinCnt, 4)
                                        If wyy2 < CadData(LinCnt, 2) Then wyy2 = CadData(LinCnt, 2)
                                    End If
                                    If KaankouCnt = 4 Then
                                        If Jusoku1 <= wyy1 And Jusoku1 <= wyy2 And _
                                        jusoku2 >= wyy1 And jusoku2 >= wyy2 Then
                                            Exit For
                                        ElseIf Jusoku1 > wyy1 And Jusoku1 >= wyy2 Then
                                            ' Example: floor 1 Y lines at 2000 and 6000 and a
                                            ' floor 2 box from 0 to 1000 in X and 500 to 1800 in
                                            ' Y, at height 2.1, give 1000 * 1300 = 1,300,000.
                                            ' Dividing by 100 gives 13000, and dividing by 10000
                                            ' puts 1.3 into TA1(2, 2).
                                            JusikuKoyaMensekiTA1(cnt + 1, 2) = JusikuKoyaMensekiTA1(cnt + 1, 2) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt + 1) / 2.1) / 100) / 10000 '(2)
                                            '(1)
                                        ElseIf Jusoku1 > wyy1 And Jusoku1 < wyy2 Then
                                            ' The X width stays whole while Y is cut at Jusoku1. A
                                            ' box from 1500 to 2500 in Y against a line at 2000
                                            ' counts a height of 500.
                                            JusikuKoyaMensekiTA1(cnt + 1, 2) = JusikuKoyaMensekiTA1(cnt + 1, 2) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(Jusoku1 - wyy1) * (MaxKoyaTakasa(cnt + 1) / 2.1) / 100) / 10000 '(3)
                                        End If
                                        '２
                                        If jusoku2 <= wyy1 And jusoku2 < wyy2 Then
                                            ' A box starting exactly on jusoku2 fails the straddle
                                            ' test below, which needs jusoku2 > wyy1. Each box
                                            ' therefore reaches at most one of the two column 3
                                            ' additions.
                                            JusikuKoyaMensekiTA1(cnt + 1, 3) = JusikuKoyaMensekiTA1(cnt + 1, 3) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt + 1) / 2.1) / 100) / 10000 '(1)
                                            '(4)
                                        ElseIf jusoku2 > wyy1 And jusoku2 < wyy2 Then
                                            JusikuKoyaMensekiTA1(cnt + 1, 3) = JusikuKoyaMensekiTA1(cnt + 1, 3) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - jusoku2) * (MaxKoyaTakasa(cnt + 1) / 2.1) / 100) / 10000  '(5)
                                        End If
                                    End If
                                End If
                            ElseIf CadData(LinCnt, 9) = Cnt2 And CadData(LinCnt, 0) = 10 And CadData(LinCnt, 11) = 0 And CadData(LinCnt, 8) = cnt + 2 Then
                                ' This branch takes floor 3 rectangles against floor 1's Y quarter
                                ' lines and stores them in TA1 row 3.
                                KaankouCnt = KaankouCnt + 1
                                ' This branch builds a floor 3 box while cnt is 1. The Y test
                                ' below still uses floor 1's lines, and the area goes to TA1 row
                                ' 3, columns 2 and 3.
                                If KaankouCnt = 1 Then
                                    If CadData(LinCnt, 1) <= CadData(LinCnt, 3) Then
                                        wxx1 = CadData(LinCnt, 1)
                                        wxx2 = CadData(LinCnt, 3)
                                    Else
                                        wxx2 = CadData(LinCnt, 1)
                                        wxx1 = CadData(LinCnt, 3)
                                    End If
                                    If CadData(LinCnt, 2) <= CadData(LinCnt, 4) Then
                                        wyy1 = CadData(LinCnt, 2)
                                        wyy2 = CadData(LinCnt, 4)
                                    Else
                                        wyy2 = CadData(LinCnt, 2)
                                        wyy1 = CadData(LinCnt, 4)
                                    End If
                                ElseIf KaankouCnt = 2 Or KaankouCnt = 3 Or KaankouCnt = 4 Then
                                    If CadData(LinCnt, 1) <= CadData(LinCnt, 3) Then
                                        If wxx1 > CadData(LinCnt, 1) Then wxx1 = CadData(LinCnt, 1)
                                        If wxx2 < CadData(LinCnt, 3) Then wxx2 = CadData(LinCnt, 3)
                                    Else
                                        If wxx1 > CadData(LinCnt, 3) Then wxx1 = CadData(LinCnt, 3)
                                        If wxx2 < CadData(LinCnt, 1) Then wxx2 = CadData(LinCnt, 1)
                                    End If
                                    If CadData(LinCnt, 2) <= CadData(LinCnt, 4) Then
                                        If wyy1 > CadData(LinCnt, 2) Then wyy1 = CadData(LinCnt, 2)
                                        If wyy2 < CadData(LinCnt, 4) Then wyy2 = CadData(LinCnt, 4)
                                    Else
                                        If wyy1 > CadData(LinCnt, 4) Then wyy1 = CadData(LinCnt, 4)
                                        If wyy2 < CadData(LinCnt, 2) Then wyy2 = CadData(LinCnt, 2)
                                    End If
                                    If KaankouCnt = 4 Then
                                        If Jusoku1 <= wyy1 And Jusoku1 <= wyy2 And _
                                        jusoku2 >= wyy1 And jusoku2 >= wyy2 Then
                                            ' As in the X pass, leaving here also ends the scan
                                            ' for any floor 2 lines with this number that come
                                            ' later in CadData.
                                            Exit For
                                        ElseIf Jusoku1 > wyy1 And Jusoku1 >= wyy2 Then
                                            JusikuKoyaMensekiTA1(cnt + 2, 2) = JusikuKoyaMensekiTA1(cnt + 2, 2) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt + 2) / 2.1) / 100) / 10000 '(2)
                                            '(1)
                                        ElseIf Jusoku1 > wyy1 And Jusoku1 < wyy2 Then
                                            JusikuKoyaMensekiTA1(cnt + 2, 2) = JusikuKoyaMensekiTA1(cnt + 2, 2) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(Jusoku1 - wyy1) * (MaxKoyaTakasa(cnt + 2) / 2.1) / 100) / 10000 '(3)
                                        End If
                                        '２
                                        If jusoku2 <= wyy1 And jusoku2 < wyy2 Then
                                            JusikuKoyaMensekiTA1(cnt + 2, 3) = JusikuKoyaMensekiTA1(cnt + 2, 3) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt + 2) / 2.1) / 100) / 10000 '(1)
                                            '(4)
                                        ElseIf jusoku2 > wyy1 And jusoku2 < wyy2 Then
                                            JusikuKoyaMensekiTA1(cnt + 2, 3) = JusikuKoyaMensekiTA1(cnt + 2, 3) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - jusoku2) * (MaxKoyaTakasa(cnt + 2) / 2.1) / 100) / 10000  '(5)
                                        End If
                                    End If
                                End If
                            End If
                        ElseIf cnt = 2 Then
                            ' Only cnt = 2 reaches this branch, which matches floor 3 lines
                            ' against floor 2's Y quarter lines for TA2 columns 2 and 3.
                            If CadData(LinCnt, 9) = Cnt2 And CadData(LinCnt, 0) = 10 And CadData(LinCnt, 11) = 0 And CadData(LinCnt, 8) = cnt + 1 Then
                                KaankouCnt = KaankouCnt + 1
                                If KaankouCnt = 1 Then
                                    If CadData(LinCnt, 1) <= CadData(LinCnt, 3) Then
                                        wxx1 = CadData(LinCnt, 1)
                                        wxx2 = CadData(LinCnt, 3)
                                    Else
                                        wxx2 = CadData(LinCnt, 1)
                                        wxx1 = CadData(LinCnt, 3)
                                    End If
                                    If CadData(LinCnt, 2) <= CadData(LinCnt, 4) Then
                                        wyy1 = CadData(LinCnt, 2)
                                        wyy2 = CadData(LinCnt, 4)
                                    Else
                                        wyy2 = CadData(LinCnt, 2)
                                        wyy1 = CadData(LinCnt, 4)
                                    End If
                                ElseIf KaankouCnt = 2 Or KaankouCnt = 3 Or KaankouCnt = 4 Then
                                    If CadData(LinCnt, 1) <= CadData(LinCnt, 3) Then
                                        If wxx1 > CadData(LinCnt, 1) Then wxx1 = CadData(LinCnt, 1)
                                        If wxx2 < CadData(LinCnt, 3) Then wxx2 = CadData(LinCnt, 3)
                                    Else
                                        If wxx1 > CadData(LinCnt, 3) Then wxx1 = CadData(LinCnt, 3)
                                        If wxx2 < CadData(LinCnt, 1) Then wxx2 = CadData(LinCnt, 1)
                                    End If
                                    If CadData(LinCnt, 2) <= CadData(LinCnt, 4) Then
                                        If wyy1 > CadData(LinCnt, 2) Then wyy1 = CadData(LinCnt, 2)
                                        If wyy2 < CadData(LinCnt, 4) Then wyy2 = CadData(LinCnt, 4)
                                    Else
                                        If wyy1 > CadData(LinCnt, 4) Then wyy1 = CadData(LinCnt, 4)
                                        If wyy2 < CadData(LinCnt, 2) Then wyy2 = CadData(LinCnt, 2)
                                    End If
                                    ' cnt + 1 is 3 here, so the weight below is MaxKoyaTakasa(3),
                                    ' the same factor TA1 row 3 used in the earlier branch.
                                    If KaankouCnt = 4 Then
                                        If Jusoku1 <= wyy1 And Jusoku1 <= wyy2 And _
                                        jusoku2 >= wyy1 And jusoku2 >= wyy2 Then
                                            Exit For
                                        ElseIf Jusoku1 > wyy1 And Jusoku1 >= wyy2 Then
                                            JusikuKoyaMensekiTA2(cnt + 1, 2) = JusikuKoyaMensekiTA2(cnt + 1, 2) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt + 1) / 2.1) / 100) / 10000 '(2)
                                            '(1)
                                        ElseIf Jusoku1 > wyy1 And Jusoku1 < wyy2 Then
                                            JusikuKoyaMensekiTA2(cnt + 1, 2) = JusikuKoyaMensekiTA2(cnt + 1, 2) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(Jusoku1 - wyy1) * (MaxKoyaTakasa(cnt + 1) / 2.1) / 100) / 10000 '(3)
                                        End If
                                        '２
                                        If jusoku2 <= wyy1 And jusoku2 < wyy2 Then
                                            JusikuKoyaMensekiTA2(cnt + 1, 3) = JusikuKoyaMensekiTA2(cnt + 1, 3) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * (MaxKoyaTakasa(cnt + 1) / 2.1) / 100) / 10000 '(1)
                                            '(4)
                                        ElseIf jusoku2 > wyy1 And jusoku2 < wyy2 Then
                                            ' At this point TA2 row 3 holds floor 3 against floor
                                            ' 2's plan, TA1 rows 2 and 3 hold floors 2 and 3
                                            ' against floor 1's plan, and JusikuKoyaMenseki rows 1
                                            ' to 3 hold each floor against its own plan.
                                            JusikuKoyaMensekiTA2(cnt + 1, 3) = JusikuKoyaMensekiTA2(cnt + 1, 3) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - jusoku2) * (MaxKoyaTakasa(cnt + 1) / 2.1) / 100) / 10000  '(5)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                Next
            End If
        Next

        ' This is called while the sums still hold four decimals, before the truncation below.
        JusokuKaitenKoyauraMenseki()

        ' JusokuKaitenKoyauraMenseki has already run, with Jusoku1, jusoku2 and wxx1 to wyy2
        ' holding whatever the last pass left, since this method never resets them. The loop
        ' covers every entry from 0 to 3, so any value that call wrote is also cut to two
        ' decimals.
        For cnt = 0 To 3
            For Cnt2 = 0 To 3
                ' Values are truncated toward zero to two decimals, not rounded. For example,
                ' 3.4567 becomes Fix(345.67) / 100 = 3.45.
                JusikuKoyaMenseki(cnt, Cnt2) = Fix(JusikuKoyaMenseki(cnt, Cnt2) * 100) / 100
                ' Fix cuts negative sums toward zero too: -1.239 becomes Fix(-123.9) / 100 =
                ' -1.23.
                JusikuKoyaMensekiTA1(cnt, Cnt2) = Fix(JusikuKoyaMensekiTA1(cnt, Cnt2) * 100) / 100
                ' TA2 is cut in the same loop, so all three arrays leave this method on the same
                ' two-decimal basis.
                JusikuKoyaMensekiTA2(cnt, Cnt2) = Fix(JusikuKoyaMensekiTA2(cnt, Cnt2) * 100) / 100
            Next
        Next

    End Sub


End Class
