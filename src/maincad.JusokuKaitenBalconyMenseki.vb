Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------------------
    Private Sub JusokuKaitenBalconyMenseki()
        '-----------------------------------------------------------------------------------
        Dim i, j, k, g As Integer
        ' Splits each unit's balcony outline at two cut lines, once along x and once along y, for
        ' groups 1 to 3. It adds 40 % of each part's area to JusikuBalMenseki(g, n). Columns 0 and
        ' 1 are the low and high x bands; 2 and 3 are the low and high y bands. This method never
        ' clears those totals, it only adds to them. Area in the middle half between the cut lines
        ' is not counted.
        Dim a
        Dim jpn As String = ""
        ' Slots 0 to 5 hold one closed polygon whose last used slot repeats slot 0. A triangle
        ' uses slots 0 to 3, a quadrilateral 0 to 4 and a pentagon 0 to 5.
        Dim x(5), y(5)
        ' Bounding box of the current unit's balcony lines: MinValue and MaxValue on x, MinValue2
        ' and MaxValue2 on y.
        Dim MinValue, MaxValue As Integer
        ' The four extents are Integer, so each coordinate copied in from CadData is converted to
        ' a whole number when stored, and every box test below compares those converted values
        ' with the cut lines.
        Dim MinValue2, MaxValue2 As Integer
        ' These starting zeros are never read, because the box is used only when a unit's fourth
        ' matching line arrives, and that unit's first matching line has already overwritten all
        ' four extents.
        MinValue = 0
        MaxValue = 0
        MinValue2 = 0
        MaxValue2 = 0
        ' With no units there is nothing to split, and the totals are left as they are.
        If Kaku4Count = 0 Then Exit Sub
        ' A line counts only when its field 8 equals g. g also picks MaxWidthX1(g) and
        ' MaxWidthX2(g) for the cut lines and selects the row of JusikuBalMenseki that receives
        ' the area, so each group's balconies are measured against their own span.
        For g = 1 To 3 'if then/else 2

            ' ｘ軸に平行な住戸境界線
            If MaxWidthX1(g) = MaxWidthX2(g) Then
            Else
                ' Equal ends are skipped above, because a zero span would put both cut lines at
                ' the same place. The cut lines sit a quarter of the span in from each end,
                ' whichever end is larger, so Jusoku1 is always the lower one. For example,
                ' MaxWidthX1 = 1000 and MaxWidthX2 = 9000 give a span of 8000, so Jusoku1 = 3000
                ' and jusoku2 = 7000.
                If MaxWidthX1(g) < MaxWidthX2(g) Then
                    ' Jusoku1 and jusoku2 are assigned here without a local declaration, so they
                    ' are shared with the rest of the class. After this method returns, they keep
                    ' the cut lines of the last group and axis that had a nonzero span.
                    Jusoku1 = ((MaxWidthX2(g) - MaxWidthX1(g)) / 4) + MaxWidthX1(g)
                    ' With distinct ends, Jusoku1 is always below jusoku2, so the low and high
                    ' bands never overlap and the middle half belongs to neither column.
                    jusoku2 = MaxWidthX2(g) - ((MaxWidthX2(g) - MaxWidthX1(g)) / 4)
                Else ' (MaxWidthX1(g) > MaxWidthX2(g))
                    ' When MaxWidthX1 is the larger end, the two ends swap roles, so MaxWidthX1 =
                    ' 9000 and MaxWidthX2 = 1000 still give 3000 and 7000.
                    Jusoku1 = ((MaxWidthX1(g) - MaxWidthX2(g)) / 4) + MaxWidthX2(g)
                    jusoku2 = MaxWidthX1(g) - ((MaxWidthX1(g) - MaxWidthX2(g)) / 4)
                End If
                ' Every line is scanned again for each unit, so the work grows as units times
                ' lines.
                For i = 1 To Kaku4Count
                    ' k counts this unit's matching balcony lines and decides which corner slot
                    ' each line fills. It restarts at 0 for every unit.
                    k = 0
                    ' Row 0 of CadData is never read. The rows are visited in order, and that
                    ' order alone decides which matching line becomes corner 0, 1, 2 or 3.
                    For j = 1 To LineCount
                        ' Cleared for every line so that a label from an earlier line cannot make
                        ' this one match.
                        jpn = ""
                        ' Val of "Bal" is 0. Only labels that do not start with a nonzero number
                        ' are copied, so only those can match below.
                        If (CadData(j, 9) = i) And (CadData(j, 0) = 2) And (Val(CadData(j, 5)) = 0) Then
                            ' The label is copied unchanged and then compared with "Bal" as a
                            ' whole string, so a label that only begins with those letters does
                            ' not match.
                            jpn = CadData(j, 5)
                        End If
                        ' Matches balcony lines of unit i that have kind 2, a nonzero field 11,
                        ' and group g. Fields 1 and 2 are a line's start point, and fields 3 and 4
                        ' are its end point.
                        If (CadData(j, 9) = i) And (CadData(j, 0) = 2) And _
                           (jpn = "Bal") And (CadData(j, 11) <> 0) And (CadData(j, 8) = g) Then
                            ' k rises only for lines that pass every test, so lines of other
                            ' units, kinds or groups lying between them in CadData do not shift
                            ' the corner numbering.
                            k = k + 1
                            ' The first line seeds the box from both of its ends, and its start
                            ' point becomes corner 0. Slot 4 repeats corner 0 to close the
                            ' outline.
                            If k = 1 Then
                                ' Ordering the two ends first keeps MinValue at or below MaxValue
                                ' whichever way the line was drawn, and the same is done for y
                                ' just after.
                                If CadData(j, 1) <= CadData(j, 3) Then
                                    MinValue = CadData(j, 1)
                                    MaxValue = CadData(j, 3)
                                Else
                                    MaxValue = CadData(j, 1)
                                    MinValue = CadData(j, 3)
                                End If
                                If CadData(j, 2) <= CadData(j, 4) Then
                                    MinValue2 = CadData(j, 2)
                                    MaxValue2 = CadData(j, 4)
                                Else
                                    MaxValue2 = CadData(j, 2)
                                    MinValue2 = CadData(j, 4)
                                End If
                                ' Only a line's start point becomes a corner, and its end point
                                ' only widens the box. The area cases below treat corners 0 to 3,
                                ' taken in CadData order, as consecutive around the outline.
                                aaaX(0) = CadData(j, 1)
                                aaaY(0) = CadData(j, 2)
                                aaaX(4) = CadData(j, 1)
                                aaaY(4) = CadData(j, 2)
                            ElseIf k = 2 Then
                                ' From the second line on, each end can only lower a minimum or
                                ' raise a maximum, so after four lines the box spans every end
                                ' point of all four.
                                If CadData(j, 1) <= CadData(j, 3) Then
                                    If MinValue > CadData(j, 1) Then MinValue = CadData(j, 1)
                                    If MaxValue < CadData(j, 3) Then MaxValue = CadData(j, 3)
                                Else
                                    If MinValue > CadData(j, 3) Then MinValue = CadData(j, 3)
                                    If MaxValue < CadData(j, 1) Then MaxValue = CadData(j, 1)
                                End If
                                If CadData(j, 2) <= CadData(j, 4) Then
                                    If MinValue2 > CadData(j, 2) Then MinValue2 = CadData(j, 2)
                                    If MaxValue2 < CadData(j, 4) Then MaxValue2 = CadData(j, 4)
                                Else
                                    If MinValue2 > CadData(j, 4) Then MinValue2 = CadData(j, 4)
                                    If MaxValue2 < CadData(j, 2) Then MaxValue2 = CadData(j, 2)
                                End If
                                aaaX(1) = CadData(j, 1)
                                aaaY(1) = CadData(j, 2)
                            ElseIf k = 3 Then
                                If CadData(j, 1) <= CadData(j, 3) Then
                                    If MinValue > CadData(j, 1) Then MinValue = CadData(j, 1)
                                    If MaxValue < CadData(j, 3) Then MaxValue = CadData(j, 3)
                                Else
                                    If MinValue > CadData(j, 3) Then MinValue = CadData(j, 3)
                                    If MaxValue < CadData(j, 1) Then MaxValue = CadData(j, 1)
                                End If
                                If CadData(j, 2) <= CadData(j, 4) Then
                                    If MinValue2 > CadData(j, 2) Then MinValue2 = CadData(j, 2)
                                    If MaxValue2 < CadData(j, 4) Then MaxValue2 = CadData(j, 4)
                                Else
                                    If MinValue2 > CadData(j, 4) Then MinValue2 = CadData(j, 4)
                                    If MaxValue2 < CadData(j, 2) Then MaxValue2 = CadData(j, 2)
                                End If
                                aaaX(2) = CadData(j, 1)
                                aaaY(2) = CadData(j, 2)
                            Else
                                ' This branch runs for the fourth matching line and for every
                                ' later one, but a later one leaves this unit's line loop, so only
                                ' the fourth fills corner 3 and reaches the area checks. A unit
                                ' with fewer than four matching lines never reaches the area
                                ' checks and adds nothing.
                                If k > 4 Then Exit For
                                If k = 4 Then
                                    If CadData(j, 1) <= CadData(j, 3) Then
                                        If MinValue > CadData(j, 1) Then MinValue = CadData(j, 1)
                                        If MaxValue < CadData(j, 3) Then MaxValue = CadData(j, 3)
                                    Else
                                        If MinValue > CadData(j, 3) Then MinValue = CadData(j, 3)
                                        If MaxValue < CadData(j, 1) Then MaxValue = CadData(j, 1)
                                    End If
                                    If CadData(j, 2) <= CadData(j, 4) Then
                                        If MinValue2 > CadData(j, 2) Then MinValue2 = CadData(j, 2)
                                        If MaxValue2 < CadData(j, 4) Then MaxValue2 = CadData(j, 4)
                                    Else
                                        If MinValue2 > CadData(j, 4) Then MinValue2 = CadData(j, 4)
                                        If MaxValue2 < CadData(j, 2) Then MaxValue2 = CadData(j, 2)
                                    End If
                                    ' aaaX and aaaY are shared arrays that still hold the previous
                                    ' unit's corners until overwritten, but all of corners 0 to 3
                                    ' have been rewritten for this unit by the time this fourth
                                    ' line reaches the area checks.
                                    aaaX(3) = CadData(j, 1)
                                    aaaY(3) = CadData(j, 2)
                                End If
                                ' a has no type, so it is an Object that holds the running area
                                ' sum for the band being checked. It must start at zero before
                                ' each band.
                                a = 0
                                ' A box lying wholly inside the middle half touches neither band.
                                ' Exit For leaves this unit's line loop, so both band checks are
                                ' skipped for it.
                                If Jusoku1 <= MinValue And MaxValue <= jusoku2 Then
                                    Exit For
                                ElseIf MaxValue <= Jusoku1 Then
                                    ' The whole area comes from fields 12 and 13 of the fourth
                                    ' matching line, row j, not from the corners. For example,
                                    ' 1820 and 910 give 1.6562, and 0.4 of that is 0.66248, which
                                    ' adds 0.6624.
                                    a = CadData(j, 12) * CadData(j, 13) / 1000000
                                    ' Fix truncates toward zero at four decimals. For example, 0.4
                                    ' × 1.23456 = 0.493824, which becomes 4938 / 10000 = 0.4938.
                                    JusikuBalMenseki(g, 0) = JusikuBalMenseki(g, 0) + Fix(0.4 * a * 10000) / 10000
                                Else
                                    ' Otherwise the outline crosses Jusoku1, and the case depends
                                    ' on how many corners lie below it. One corner below gives a
                                    ' triangle, three give a pentagon, and two give a
                                    ' quadrilateral. A corner lying exactly on the cut line is
                                    ' placed by the < or <= in each test, so changing one can move
                                    ' an outline into a different case or into none.
                                    If ((aaaX(0) < Jusoku1 And Jusoku1 <= aaaX(1)) And (Jusoku1 < aaaX(2) And Jusoku1 <= aaaX(3))) _
                                    Or ((aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(0)) And (Jusoku1 < aaaX(1) And Jusoku1 <= aaaX(2))) Then
                                        ' JPNumber must be set before JusokuKaiten4Zahyo is
                                        ' called. The call must come before JusokuKotenX and
                                        ' JusokuKotenY are read, because polygon points 0 and 1
                                        ' come from those arrays. The number encodes band and
                                        ' shape: 1 to 3 are low x, 11 to 13 high x, 21 to 23 low
                                        ' y, and 31 to 33 high y. A last digit of 1 means
                                        ' triangle, 2 pentagon and 3 quadrilateral.
                                        JPNumber = 1
                                        ' These triangle tests accept corner 0 or corner 3 as the
                                        ' lone corner below Jusoku1, with the other three not
                                        ' below it. For example, Jusoku1 = 3000 with corners at x
                                        ' = 2000, 5000, 5000 and 4000 meets the first alternative,
                                        ' and the inner tests repeat both alternatives to pick the
                                        ' closing corner.
                                        JusokuKaiten4Zahyo()
                                        x(0) = JusokuKotenX(0)
                                        y(0) = JusokuKotenY(0)
                                        x(1) = JusokuKotenX(1)
                                        y(1) = JusokuKotenY(1)
                                        ' The triangle runs point 0, point 1, then the single
                                        ' corner below Jusoku1, and is closed by repeating point
                                        ' 0.
                                        If (aaaX(0) < Jusoku1 And Jusoku1 <= aaaX(1)) And (Jusoku1 < aaaX(2) And Jusoku1 <= aaaX(3)) Then
                                            ' Here corner 0 alone lies below Jusoku1, so it
                                            ' becomes the third point.
                                            x(2) = aaaX(0)
                                            y(2) = aaaY(0)
                                            x(3) = x(0)
                                            y(3) = y(0)
                                        ElseIf (aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(0)) And (Jusoku1 < aaaX(1) And Jusoku1 <= aaaX(2)) Then
                                            ' Corner 3 alone lies below Jusoku1 in this branch, so
                                            ' it takes the third slot instead of corner 0.
                                            x(2) = aaaX(3)
                                            y(2) = aaaY(3)
                                            x(3) = x(0)
                                            y(3) = y(0)
                                        End If
                                        ' Shoelace sum over the closed triangle. Each term is
                                        ' divided by 1,000,000 so the result is on the same scale
                                        ' as the field 12 × field 13 / 1,000,000 used for whole
                                        ' balconies. For example, (0,0), (2000,0), (0,1000) give
                                        ' terms 0, 2 and 0, so a = 2; then Math.Abs(a) / 2 = 1,
                                        ' and 0.4 × 1 = 0.4.
                                        For t As Integer = 0 To 2
                                            ' Only slots 0 to 3 are read, so values left in slots
                                            ' 4 and 5 by an earlier pentagon or quadrilateral do
                                            ' not enter the triangle's sum.
                                            a = a + (x(t + 1) + x(t)) * (y(t + 1) - y(t)) / 1000000
                                        Next t
                                        ' Math.Abs makes the result the same whether the vertices
                                        ' run clockwise or counterclockwise. The / 2 completes the
                                        ' shoelace formula.
                                        JusikuBalMenseki(g, 0) = JusikuBalMenseki(g, 0) + Fix(0.4 * Math.Abs(a) * 10000 / 2) / 10000
                                    ElseIf ((aaaX(0) < Jusoku1 And aaaX(2) < Jusoku1) And (aaaX(3) < Jusoku1 And Jusoku1 < aaaX(1))) _
                                    Or ((aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1) And (aaaX(3) < Jusoku1 And Jusoku1 < aaaX(2))) Then
                                        ' The pentagon tests need three corners strictly below
                                        ' Jusoku1 and accept corner 1 or corner 2 as the one above
                                        ' it. For example, Jusoku1 = 3000 with corners at x =
                                        ' 2000, 4000, 2500 and 1000 fails both triangle tests and
                                        ' meets the first pentagon alternative.
                                        JPNumber = 2
                                        JusokuKaiten4Zahyo()
                                        x(0) = JusokuKotenX(0)
                                        y(0) = JusokuKotenY(0)
                                        x(1) = JusokuKotenX(1)
                                        y(1) = JusokuKotenY(1)
                                        ' The pentagon runs point 0, point 1, then the three
                                        ' corners below Jusoku1 in outline order, and is closed by
                                        ' repeating point 0.
                                        If (aaaX(0) < Jusoku1 And aaaX(2) < Jusoku1) And (aaaX(3) < Jusoku1 And Jusoku1 < aaaX(1)) Then
                                            ' With corner 1 above, the corners below follow it in
                                            ' outline order: 2, 3, then 0.
                                            x(2) = aaaX(2)
                                            y(2) = aaaY(2)
                                            x(3) = aaaX(3)
                                            y(3) = aaaY(3)
                                            x(4) = aaaX(0)
                                            y(4) = aaaY(0)
                                            x(5) = x(0)
                                            y(5) = y(0)
                                        ElseIf (aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1) And (aaaX(3) < Jusoku1 And Jusoku1 < aaaX(2)) Then
                                            ' With corner 2 above, the corners below are 3, 0 and
                                            ' 1, again in outline order after the corner above.
                                            x(2) = aaaX(3)
                                            y(2) = aaaY(3)
                                            x(3) = aaaX(0)
                                            y(3) = aaaY(0)
                                            x(4) = aaaX(1)
                                            y(4) = aaaY(1)
                                            x(5) = x(0)
                                            y(5) = y(0)
                                        End If
                                        ' There are five edges, t = 0 to 4, because x(5) repeats
                                        ' x(0).
                                        For t As Integer = 0 To 4
                                            a = a + (x(t + 1) + x(t)) * (y(t + 1) - y(t)) / 1000000
                                        Next t
                                        ' The halving and the 0.4 factor come before Fix, so only
                                        ' the final amount is cut: |a| = 3.33333 gives
                                        ' Fix(6666.66) = 6666, and 0.6666 is added.
                                        JusikuBalMenseki(g, 0) = JusikuBalMenseki(g, 0) + Fix(0.4 * Math.Abs(a) * 10000 / 2) / 10000
                                    ElseIf ((aaaX(0) < Jusoku1 And aaaX(3) < Jusoku1) And (Jusoku1 <= aaaX(1) And Jusoku1 <= aaaX(2))) _
                                    Or ((aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1) And (Jusoku1 <= aaaX(2) And Jusoku1 <= aaaX(3))) _
                                    Or ((aaaX(2) < Jusoku1 And aaaX(3) < Jusoku1) And (Jusoku1 <= aaaX(0) And Jusoku1 <= aaaX(1))) Then
                                        ' The quadrilateral tests accept three pairs of adjacent
                                        ' corners below Jusoku1, namely 0 and 3, 0 and 1, or 2 and
                                        ' 3, with the other two corners not below it. For example,
                                        ' Jusoku1 = 3000 with corners at x = 2000, 2500, 4000 and
                                        ' 4000 fails the triangle and pentagon tests and meets the
                                        ' 0 and 1 pair.
                                        JPNumber = 3
                                        JusokuKaiten4Zahyo()
                                        x(0) = JusokuKotenX(0)
                                        y(0) = JusokuKotenY(0)
                                        x(1) = JusokuKotenX(1)
                                        y(1) = JusokuKotenY(1)
                                        ' The pair of adjacent corners below Jusoku1 decides which
                                        ' two corners follow points 0 and 1.
                                        If ((aaaX(0) < Jusoku1 And aaaX(3) < Jusoku1) And (Jusoku1 <= aaaX(1) And Jusoku1 <= aaaX(2))) Then
                                            ' Corners 3 and 0 are added in that order because
                                            ' corner 3 comes just before corner 0 around the
                                            ' outline.
                                            x(2) = aaaX(3)
                                            y(2) = aaaY(3)
                                            x(3) = aaaX(0)
                                            y(3) = aaaY(0)
                                            x(4) = x(0)
                                            y(4) = y(0)
                                        ElseIf ((aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1) And (Jusoku1 <= aaaX(2) And Jusoku1 <= aaaX(3))) Then
                                            ' With corners 0 and 1 below, they follow points 0 and
                                            ' 1 in outline order.
                                            x(2) = aaaX(0)
                                            y(2) = aaaY(0)
                                            x(3) = aaaX(1)
                                            y(3) = aaaY(1)
                                            x(4) = x(0)
                                            y(4) = y(0)
                                        ElseIf ((aaaX(2) < Jusoku1 And aaaX(3) < Jusoku1) And (Jusoku1 <= aaaX(0) And Jusoku1 <= aaaX(1))) Then
                                            ' With corners 2 and 3 below, they are added as 2 then
                                            ' 3.
                                            x(2) = aaaX(2)
                                            y(2) = aaaY(2)
                                            x(3) = aaaX(3)
                                            y(3) = aaaY(3)
                                            x(4) = x(0)
                                            y(4) = y(0)
                                        End If
                                        ' There are four edges, t = 0 to 3, because x(4) repeats
                                        ' x(0).
                                        For t As Integer = 0 To 3
                                            ' For points (0, 0), (1000, 0), (1000, 2000) and (0,
                                            ' 2000), closed by (0, 0), the four terms are 0, 4, 0
                                            ' and 0, so a = 4, half of it is 2, and 0.8 is added.
                                            a = a + (x(t + 1) + x(t)) * (y(t + 1) - y(t)) / 1000000
                                        Next t
                                        ' The whole, triangle, pentagon and quadrilateral cases
                                        ' form one Else-If chain, so column 0 gains at most one
                                        ' amount per unit and group in this pass.
                                        JusikuBalMenseki(g, 0) = JusikuBalMenseki(g, 0) + Fix(0.4 * Math.Abs(a) * 10000 / 2) / 10000
                                    End If
                                End If
                                ' The high band is tested separately from the low band, so an
                                ' outline crossing both cut lines can add to both columns.
                                a = 0
                                ' The whole balcony lies at or above jusoku2, so its full area
                                ' goes to column 1.
                                If jusoku2 <= MinValue Then
                                    ' A balcony here has added nothing to column 0. Its box passes
                                    ' Jusoku1, so the whole-area test failed, and every low-band
                                    ' shape test needs a corner below Jusoku1, which it does not
                                    ' have.
                                    a = CadData(j, 12) * CadData(j, 13) / 1000000
                                    JusikuBalMenseki(g, 1) = JusikuBalMenseki(g, 1) + Fix(0.4 * a * 10000) / 10000
                                ElseIf ((aaaX(0) <= jusoku2 And aaaX(2) <= jusoku2) And (aaaX(3) < jusoku2 And jusoku2 < aaaX(1))) _
                                Or ((aaaX(0) < jusoku2 And aaaX(1) <= jusoku2 And aaaX(3) <= jusoku2) And (jusoku2 < aaaX(2))) Then
                                    ' These cases mirror the low band but pick the corners above
                                    ' jusoku2. One corner above gives a triangle, three give a
                                    ' pentagon, and two give a quadrilateral.
                                    JPNumber = 11
                                    ' The high-band triangle tests accept corner 1 or corner 2 as
                                    ' the lone corner above jusoku2, whereas the low band takes
                                    ' corner 0 or corner 3 as the lone corner below Jusoku1. For
                                    ' example, jusoku2 = 7000 with corners at x = 6000, 8000, 6000
                                    ' and 5000 meets the first alternative.
                                    JusokuKaiten4Zahyo()
                                    x(0) = JusokuKotenX(0)
                                    y(0) = JusokuKotenY(0)
                                    x(1) = JusokuKotenX(1)
                                    y(1) = JusokuKotenY(1)
                                    If (aaaX(0) <= jusoku2 And aaaX(2) <= jusoku2) And (aaaX(3) < jusoku2 And jusoku2 < aaaX(1)) Then
                                        ' Corner 1 alone lies above jusoku2 here, so it becomes
                                        ' the third point.
                                        x(2) = aaaX(1)
                                        y(2) = aaaY(1)
                                        x(3) = x(0)
                                        y(3) = y(0)
                                    ElseIf (aaaX(0) < jusoku2 And aaaX(1) <= jusoku2 And aaaX(3) <= jusoku2) And (jusoku2 < aaaX(2)) Then
                                        ' Corner 2 alone lies above jusoku2 in this branch, so it
                                        ' becomes the third point.
                                        x(2) = aaaX(2)
                                        y(2) = aaaY(2)
                                        x(3) = x(0)
                                        y(3) = y(0)
                                    End If
                                    For t As Integer = 0 To 2
                                        a = a + (x(t + 1) + x(t)) * (y(t + 1) - y(t)) / 1000000
                                    Next t
                                    ' The triangle's share goes to column 1, the high x band, and
                                    ' only slots 0 to 3 entered its sum.
                                    JusikuBalMenseki(g, 1) = JusikuBalMenseki(g, 1) + Fix(0.4 * Math.Abs(a) * 10000 / 2) / 10000
                                ElseIf ((aaaX(0) < jusoku2 And jusoku2 < aaaX(1)) And (jusoku2 < aaaX(2) And jusoku2 < aaaX(3))) _
                                Or ((aaaX(3) < jusoku2 And jusoku2 < aaaX(0)) And (jusoku2 < aaaX(1) And jusoku2 < aaaX(2))) Then
                                    ' The high-band pentagon tests accept corner 0 or corner 3 as
                                    ' the lone corner below jusoku2, with the other three strictly
                                    ' above it.
                                    JPNumber = 12
                                    JusokuKaiten4Zahyo()
                                    x(0) = JusokuKotenX(0)
                                    y(0) = JusokuKotenY(0)
                                    x(1) = JusokuKotenX(1)
                                    y(1) = JusokuKotenY(1)
                                    If (aaaX(0) < jusoku2 And jusoku2 < aaaX(1)) And (jusoku2 < aaaX(2) And jusoku2 < aaaX(3)) Then
                                        ' With corner 0 below, the three corners above are added
                                        ' as 3, 2, 1, running backward around the outline, whereas
                                        ' the low band adds its corners forward.
                                        x(2) = aaaX(3)
                                        y(2) = aaaY(3)
                                        x(3) = aaaX(2)
                                        y(3) = aaaY(2)
                                        x(4) = aaaX(1)
                                        y(4) = aaaY(1)
                                        x(5) = x(0)
                                        y(5) = y(0)
                                    ElseIf (aaaX(3) < jusoku2 And jusoku2 < aaaX(0)) And (jusoku2 < aaaX(1) And jusoku2 < aaaX(2)) Then
                                        ' With corner 3 below, the corners above go in as 2, 1, 0,
                                        ' again running backward.
                                        x(2) = aaaX(2)
                                        y(2) = aaaY(2)
                                        x(3) = aaaX(1)
                                        y(3) = aaaY(1)
                                        x(4) = aaaX(0)
                                        y(4) = aaaY(0)
                                        x(5) = x(0)
                                        y(5) = y(0)
                                    End If
                                    ' There are five edges because x(5) repeats x(0).
                                    For t As Integer = 0 To 4
                                        a = a + (x(t + 1) + x(t)) * (y(t + 1) - y(t)) / 1000000
                                    Next t
                                    JusikuBalMenseki(g, 1) = JusikuBalMenseki(g, 1) + Fix(0.4 * Math.Abs(a) * 10000 / 2) / 10000
                                ElseIf ((aaaX(0) <= jusoku2 And aaaX(3) <= jusoku2) And (jusoku2 < aaaX(1) And jusoku2 < aaaX(2))) _
                                Or ((aaaX(0) <= jusoku2 And aaaX(1) <= jusoku2) And (jusoku2 < aaaX(2) And jusoku2 < aaaX(3))) _
                                Or ((aaaX(2) <= jusoku2 And aaaX(3) <= jusoku2) And jusoku2 < aaaX(0) And jusoku2 < aaaX(1)) Then
                                    ' The high-band quadrilateral tests accept the adjacent pairs
                                    ' 1 and 2, 2 and 3, or 0 and 1 above jusoku2, with the other
                                    ' two corners at or below it.
                                    JPNumber = 13
                                    JusokuKaiten4Zahyo()
                                    x(0) = JusokuKotenX(0)
                                    y(0) = JusokuKotenY(0)
                                    x(1) = JusokuKotenX(1)
                                    y(1) = JusokuKotenY(1)
                                    If (aaaX(0) <= jusoku2 And aaaX(3) <= jusoku2) And (jusoku2 < aaaX(1) And jusoku2 < aaaX(2)) Then
                                        ' Corners 1 and 2 are above, and they are added backward,
                                        ' 2 then 1. The two branches that follow do the same with
                                        ' 3 then 2 and with 1 then 0.
                                        x(2) = aaaX(2)
                                        y(2) = aaaY(2)
                                        x(3) = aaaX(1)
                                        y(3) = aaaY(1)
                                        x(4) = x(0)
                                        y(4) = y(0)
                                    ElseIf (aaaX(0) <= jusoku2 And aaaX(1) <= jusoku2) And (jusoku2 < aaaX(2) And jusoku2 < aaaX(3)) Then
                                        x(2) = aaaX(3)
                                        y(2) = aaaY(3)
                                        x(3) = aaaX(2)
                                        y(3) = aaaY(2)
                                        x(4) = x(0)
                                        y(4) = y(0)
                                    ElseIf (aaaX(2) <= jusoku2 And aaaX(3) <= jusoku2) And jusoku2 < aaaX(0) And jusoku2 < aaaX(1) Then
                                        x(2) = aaaX(1)
                                        y(2) = aaaY(1)
                                        x(3) = aaaX(0)
                                        y(3) = aaaY(0)
                                        x(4) = x(0)
                                        y(4) = y(0)
                                    End If
                                    For t As Integer = 0 To 3
                                        a = a + (x(t + 1) + x(t)) * (y(t + 1) - y(t)) / 1000000
                                    Next t
                                    ' As in the low band, the Else-If chain adds at most one
                                    ' amount to column 1 for each unit and group.
                                    JusikuBalMenseki(g, 1) = JusikuBalMenseki(g, 1) + Fix(0.4 * Math.Abs(a) * 10000 / 2) / 10000
                                End If
                            End If
                        End If
                    Next
                Next
            End If
        Next

        ' The same procedure runs along y. The cut lines come from MaxWidthY1 and MaxWidthY2, the
        ' box from MinValue2 and MaxValue2, and the corners from aaaY. The totals go to columns 2
        ' and 3.
        For g = 1 To 3 'if then/else 2

            ' ｙ軸に平行な住戸境界線
            If MaxWidthY1(g) = MaxWidthY2(g) Then
            Else
                ' The y cut lines are found just as in the x pass, and they overwrite the x values
                ' of Jusoku1 and jusoku2 for this group.
                If MaxWidthY1(g) < MaxWidthY2(g) Then
                    Jusoku1 = ((MaxWidthY2(g) - MaxWidthY1(g)) / 4) + MaxWidthY1(g)
                    jusoku2 = MaxWidthY2(g) - ((MaxWidthY2(g) - MaxWidthY1(g)) / 4)
                Else ' (MaxWidthY1(g) > MaxWidthY2(g))
                    Jusoku1 = ((MaxWidthY1(g) - MaxWidthY2(g)) / 4) + MaxWidthY2(g)
                    jusoku2 = MaxWidthY1(g) - ((MaxWidthY1(g) - MaxWidthY2(g)) / 4)
                End If
                ' Units are matched through field 9 exactly as in the x pass, and k restarts at 0,
                ' so the box and corners are rebuilt from the same lines and nothing from the x
                ' pass is carried over.
                For i = 1 To Kaku4Count
                    k = 0
                    For j = 1 To LineCount
                        jpn = ""
                        If (CadData(j, 9) = i) And (CadData(j, 0) = 2) And (Val(CadData(j, 5)) = 0) Then
                            jpn = CadData(j, 5)
                        End If
                        If (CadData(j, 9) = i) And (CadData(j, 0) = 2) And (jpn = "Bal") And _
                           (CadData(j, 11) <> 0) And (CadData(j, 8) = g) Then
                            k = k + 1
                            If k = 1 Then
                                If CadData(j, 1) <= CadData(j, 3) Then
                                    MinValue = CadData(j, 1)
                                    MaxValue = CadData(j, 3)
                                Else
                                    MaxValue = CadData(j, 1)
                                    MinValue = CadData(j, 3)
                                End If
                                If CadData(j, 2) <= CadData(j, 4) Then
                                    MinValue2 = CadData(j, 2)
                                    MaxValue2 = CadData(j, 4)
                                Else
                                    MaxValue2 = CadData(j, 2)
                                    MinValue2 = CadData(j, 4)
                                End If
                                ' Corners keep both coordinates. This pass compares aaaY with the
                                ' cut lines, while aaaX still supplies each corner's x for the
                                ' polygon.
                                aaaX(0) = CadData(j, 1)
                                aaaY(0) = CadData(j, 2)
                                aaaX(4) = CadData(j, 1)
                                aaaY(4) = CadData(j, 2)
                            ElseIf k = 2 Then
                                If CadData(j, 1) <= CadData(j, 3) Then
                                    If MinValue > CadData(j, 1) Then MinValue = CadData(j, 1)
                                    If MaxValue < CadData(j, 3) Then MaxValue = CadData(j, 3)
                                Else
                                    If MinValue > CadData(j, 3) Then MinValue = CadData(j, 3)
                                    If MaxValue < CadData(j, 1) Then MaxValue = CadData(j, 1)
                                End If
                                If CadData(j, 2) <= CadData(j, 4) Then
                                    If MinValue2 > CadData(j, 2) Then MinValue2 = CadData(j, 2)
                                    If MaxValue2 < CadData(j, 4) Then MaxValue2 = CadData(j, 4)
                                Else
                                    If MinValue2 > CadData(j, 4) Then MinValue2 = CadData(j, 4)
                                    If MaxValue2 < CadData(j, 2) Then MaxValue2 = CadData(j, 2)
                                End If
                                aaaX(1) = CadData(j, 1)
                                aaaY(1) = CadData(j, 2)
                            ElseIf k = 3 Then
                                If CadData(j, 1) <= CadData(j, 3) Then
                                    If MinValue > CadData(j, 1) Then MinValue = CadData(j, 1)
                                    If MaxValue < CadData(j, 3) Then MaxValue = CadData(j, 3)
                                Else
                                    If MinValue > CadData(j, 3) Then MinValue = CadData(j, 3)
                                    If MaxValue < CadData(j, 1) Then MaxValue = CadData(j, 1)
                                End If
                                If CadData(j, 2) <= CadData(j, 4) Then
                                    If MinValue2 > CadData(j, 2) Then MinValue2 = CadData(j, 2)
                                    If MaxValue2 < CadData(j, 4) Then MaxValue2 = CadData(j, 4)
                                Else
                                    If MinValue2 > CadData(j, 4) Then MinValue2 = CadData(j, 4)
                                    If MaxValue2 < CadData(j, 2) Then MaxValue2 = CadData(j, 2)
                                End If
                                aaaX(2) = CadData(j, 1)
                                aaaY(2) = CadData(j, 2)
                            Else
                                ' A fifth matching line ends this unit's scan here too, so only
                                ' the first four matching lines define the outline.
                                If k > 4 Then Exit For
                                If k = 4 Then
                                    If CadData(j, 1) <= CadData(j, 3) Then
                                        If MinValue > CadData(j, 1) Then MinValue = CadData(j, 1)
                                        If MaxValue < CadData(j, 3) Then MaxValue = CadData(j, 3)
                                    Else
                                        If MinValue > CadData(j, 3) Then MinValue = CadData(j, 3)
                                        If MaxValue < CadData(j, 1) Then MaxValue = CadData(j, 1)
                                    End If
                                    If CadData(j, 2) <= CadData(j, 4) Then
                                        If MinValue2 > CadData(j, 2) Then MinValue2 = CadData(j, 2)
                                        If MaxValue2 < CadData(j, 4) Then MaxValue2 = CadData(j, 4)
                                    Else
                                        If MinValue2 > CadData(j, 4) Then MinValue2 = CadData(j, 4)
                                        If MaxValue2 < CadData(j, 2) Then MaxValue2 = CadData(j, 2)
                                    End If
                                    aaaX(3) = CadData(j, 1)
                                    aaaY(3) = CadData(j, 2)
                                End If

                                a = 0
                                ' Uses the y extents. A box lying wholly between the y cut lines
                                ' leaves this unit's line loop without adding to column 2 or 3.
                                If Jusoku1 <= MinValue2 And MaxValue2 <= jusoku2 Then
                                    ' This leaves only the line loop, and the next unit starts
                                    ' afresh with k at 0.
                                    Exit For
                                ElseIf MaxValue2 <= Jusoku1 Then
                                    ' The whole-area rule is the same as in the x pass, so a
                                    ' balcony lying wholly in a y band adds the same amount it
                                    ' would for an x band.
                                    a = CadData(j, 12) * CadData(j, 13) / 1000000
                                    JusikuBalMenseki(g, 2) = JusikuBalMenseki(g, 2) + Fix(0.4 * a * 10000) / 10000
                                Else
                                    ' A triangle forms when exactly one corner, corner 2 or corner
                                    ' 3, lies below Jusoku1 on y. The x pass tests corners 0 and 3
                                    ' for the same shape.
                                    If ((aaaY(2) < Jusoku1 And Jusoku1 < aaaY(0)) And (Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(3))) _
                                    Or ((aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(0)) And (Jusoku1 < aaaY(1) And Jusoku1 <= aaaY(2))) Then
                                        JPNumber = 21
                                        JusokuKaiten4Zahyo()
                                        x(0) = JusokuKotenX(0)
                                        y(0) = JusokuKotenY(0)
                                        x(1) = JusokuKotenX(1)
                                        y(1) = JusokuKotenY(1)
                                        If (aaaY(2) < Jusoku1 And Jusoku1 < aaaY(0)) And (Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(3)) Then
                                            ' Corner 2 alone is below Jusoku1 here, and corner 3
                                            ' takes its place in the next branch.
                                            x(2) = aaaX(2)
                                            y(2) = aaaY(2)
                                            x(3) = x(0)
                                            y(3) = y(0)
                                        ElseIf (aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(0)) And (Jusoku1 < aaaY(1) And Jusoku1 <= aaaY(2)) Then
                                            x(2) = aaaX(3)
                                            y(2) = aaaY(3)
                                            x(3) = x(0)
                                            y(3) = y(0)
                                        End If
                                        For t As Integer = 0 To 2
                                            a = a + (x(t + 1) + x(t)) * (y(t + 1) - y(t)) / 1000000
                                        Next t
                                        JusikuBalMenseki(g, 2) = JusikuBalMenseki(g, 2) + Fix(0.4 * Math.Abs(a) * 10000 / 2) / 10000
                                    ElseIf ((aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1) And (aaaY(3) < Jusoku1 And Jusoku1 < aaaY(0))) _
                                    Or ((aaaY(0) < Jusoku1 And aaaY(2) < Jusoku1) And (aaaY(3) < Jusoku1 And Jusoku1 < aaaY(1))) Then
                                        ' The y pentagon tests need three corners strictly below
                                        ' Jusoku1 and accept corner 0 or corner 1 as the one
                                        ' above, whereas the x pass accepts corner 1 or corner 2.
                                        JPNumber = 22
                                        JusokuKaiten4Zahyo()
                                        x(0) = JusokuKotenX(0)
                                        y(0) = JusokuKotenY(0)
                                        x(1) = JusokuKotenX(1)
                                        y(1) = JusokuKotenY(1)
                                        If (aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1) And (aaaY(3) < Jusoku1 And Jusoku1 < aaaY(0)) Then
                                            ' With corner 0 above, the corners below are added
                                            ' forward: 1, 2, 3.
                                            x(2) = aaaX(1)
                                            y(2) = aaaY(1)
                                            x(3) = aaaX(2)
                                            y(3) = aaaY(2)
                                            x(4) = aaaX(3)
                                            y(4) = aaaY(3)
                                            x(5) = x(0)
                                            y(5) = y(0)
                                        ElseIf (aaaY(0) < Jusoku1 And aaaY(2) < Jusoku1) And (aaaY(3) < Jusoku1 And Jusoku1 < aaaY(1)) Then
                                            ' With corner 1 above, the corners below go in as 2,
                                            ' 3, then 0.
                                            x(2) = aaaX(2)
                                            y(2) = aaaY(2)
                                            x(3) = aaaX(3)
                                            y(3) = aaaY(3)
                                            x(4) = aaaX(0)
                                            y(4) = aaaY(0)
                                            x(5) = x(0)
                                            y(5) = y(0)
                                        End If
                                        For t As Integer = 0 To 4
                                            a = a + (x(t + 1) + x(t)) * (y(t + 1) - y(t)) / 1000000
                                        Next t
                                        JusikuBalMenseki(g, 2) = JusikuBalMenseki(g, 2) + Fix(0.4 * Math.Abs(a) * 10000 / 2) / 10000
                                    ElseIf ((aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1) And (Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(3))) _
                                    Or ((aaaY(0) < Jusoku1 And aaaY(3) < Jusoku1) And (Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(2))) _
                                    Or ((aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1) And (Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(1))) Then
                                        ' The y quadrilateral tests accept corners 1 and 2, 0 and
                                        ' 3, or 2 and 3 below Jusoku1, so this pass takes 1 and 2
                                        ' where the x pass takes 0 and 1.
                                        JPNumber = 23
                                        JusokuKaiten4Zahyo()
                                        x(0) = JusokuKotenX(0)
                                        y(0) = JusokuKotenY(0)
                                        x(1) = JusokuKotenX(1)
                                        y(1) = JusokuKotenY(1)
                                        If (aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1) And (Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(3)) Then
                                            ' The pair below goes in forward, 1 then 2, and the
                                            ' other branches add 3 then 0 and 2 then 3.
                                            x(2) = aaaX(1)
                                            y(2) = aaaY(1)
                                            x(3) = aaaX(2)
                                            y(3) = aaaY(2)
                                            x(4) = x(0)
                                            y(4) = y(0)
                                        ElseIf (aaaY(0) < Jusoku1 And aaaY(3) < Jusoku1) And (Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(2)) Then
                                            x(2) = aaaX(3)
                                            y(2) = aaaY(3)
                                            x(3) = aaaX(0)
                                            y(3) = aaaY(0)
                                            x(4) = x(0)
                                            y(4) = y(0)
                                        ElseIf (aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1) And (Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(1)) Then
                                            x(2) = aaaX(2)
                                            y(2) = aaaY(2)
                                            x(3) = aaaX(3)
                                            y(3) = aaaY(3)
                                            x(4) = x(0)
                                            y(4) = y(0)
                                        End If
                                        For t As Integer = 0 To 3
                                            a = a + (x(t + 1) + x(t)) * (y(t + 1) - y(t)) / 1000000
                                        Next t
                                        ' Column 2 gains at most one amount per unit and group
                                        ' from this Else-If chain.
                                        JusikuBalMenseki(g, 2) = JusikuBalMenseki(g, 2) + Fix(0.4 * Math.Abs(a) * 10000 / 2) / 10000
                                    End If
                                End If
                                ' Reset so that the low y band's sum does not carry into the high
                                ' y band.
                                a = 0
                                ' The whole balcony lies at or above jusoku2 on y, so its full
                                ' area goes to column 3.
                                If jusoku2 <= MinValue2 Then
                                    ' As in the x pass, a balcony wholly at or above jusoku2 on y
                                    ' has added nothing to column 2, since none of its corners
                                    ' lies below Jusoku1.
                                    a = CadData(j, 12) * CadData(j, 13) / 1000000
                                    JusikuBalMenseki(g, 3) = JusikuBalMenseki(g, 3) + Fix(0.4 * a * 10000) / 10000
                                ElseIf ((aaaY(1) <= jusoku2 And aaaY(2) < jusoku2) And (aaaY(3) <= jusoku2 And jusoku2 < aaaY(0))) _
                                Or ((aaaY(0) <= jusoku2 And aaaY(2) <= jusoku2) And (aaaY(3) < jusoku2 And jusoku2 < aaaY(1))) Then
                                    ' The high y triangle tests accept corner 0 or corner 1 as the
                                    ' lone corner above jusoku2, whereas the x pass accepts corner
                                    ' 1 or corner 2.
                                    JPNumber = 31
                                    JusokuKaiten4Zahyo()
                                    x(0) = JusokuKotenX(0)
                                    y(0) = JusokuKotenY(0)
                                    x(1) = JusokuKotenX(1)
                                    y(1) = JusokuKotenY(1)
                                    If (aaaY(1) <= jusoku2 And aaaY(2) < jusoku2) And (aaaY(3) <= jusoku2 And jusoku2 < aaaY(0)) Then
                                        ' Corner 0 alone lies above jusoku2 here, and corner 1
                                        ' takes the third slot in the next branch.
                                        x(2) = aaaX(0)
                                        y(2) = aaaY(0)
                                        x(3) = x(0)
                                        y(3) = y(0)
                                    ElseIf (aaaY(0) <= jusoku2 And aaaY(2) <= jusoku2) And (aaaY(3) < jusoku2 And jusoku2 < aaaY(1)) Then
                                        x(2) = aaaX(1)
                                        y(2) = aaaY(1)
                                        x(3) = x(0)
                                        y(3) = y(0)
                                    End If
                                    For t As Integer = 0 To 2
                                        a = a + (x(t + 1) + x(t)) * (y(t + 1) - y(t)) / 1000000
                                    Next t
                                    JusikuBalMenseki(g, 3) = JusikuBalMenseki(g, 3) + Fix(0.4 * Math.Abs(a) * 10000 / 2) / 10000
                                ElseIf ((aaaY(2) < jusoku2 And jusoku2 < aaaY(0)) And (jusoku2 < aaaY(1) And jusoku2 < aaaY(3))) _
                                Or ((aaaY(3) < jusoku2 And jusoku2 < aaaY(0)) And (jusoku2 < aaaY(1) And jusoku2 < aaaY(2))) Then
                                    ' The high y pentagon tests accept corner 2 or corner 3 as the
                                    ' lone corner below jusoku2, with the other three strictly
                                    ' above it.
                                    JPNumber = 32
                                    JusokuKaiten4Zahyo()
                                    x(0) = JusokuKotenX(0)
                                    y(0) = JusokuKotenY(0)
                                    x(1) = JusokuKotenX(1)
                                    y(1) = JusokuKotenY(1)
                                    If (aaaY(2) < jusoku2 And jusoku2 < aaaY(0)) And (jusoku2 < aaaY(1) And jusoku2 < aaaY(3)) Then
                                        ' With corner 2 below, the corners above go in backward as
                                        ' 1, 0, 3, and the next branch adds 2, 1, 0.
                                        x(2) = aaaX(1)
                                        y(2) = aaaY(1)
                                        x(3) = aaaX(0)
                                        y(3) = aaaY(0)
                                        x(4) = aaaX(3)
                                        y(4) = aaaY(3)
                                        x(5) = x(0)
                                        y(5) = y(0)
                                    ElseIf (aaaY(3) < jusoku2 And jusoku2 < aaaY(0)) And (jusoku2 < aaaY(1) And jusoku2 < aaaY(2)) Then
                                        x(2) = aaaX(2)
                                        y(2) = aaaY(2)
                                        x(3) = aaaX(1)
                                        y(3) = aaaY(1)
                                        x(4) = aaaX(0)
                                        y(4) = aaaY(0)
                                        x(5) = x(0)
                                        y(5) = y(0)
                                    End If
                                    For t As Integer = 0 To 4
                                        a = a + (x(t + 1) + x(t)) * (y(t + 1) - y(t)) / 1000000
                                    Next t
                                    JusikuBalMenseki(g, 3) = JusikuBalMenseki(g, 3) + Fix(0.4 * Math.Abs(a) * 10000 / 2) / 10000
                                ElseIf ((aaaY(1) <= jusoku2 And aaaY(2) <= jusoku2) And (jusoku2 < aaaY(0) And jusoku2 < aaaY(3))) _
                                Or ((aaaY(0) <= jusoku2 And aaaY(3) <= jusoku2) And (jusoku2 < aaaY(1) And jusoku2 < aaaY(2))) _
                                Or ((aaaY(2) <= jusoku2 And aaaY(3) <= jusoku2) And (jusoku2 < aaaY(0) And jusoku2 < aaaY(1))) Then
                                    ' The high y quadrilateral tests accept the pairs 0 and 3, 1
                                    ' and 2, or 0 and 1 above jusoku2, and each pair is added
                                    ' backward around the outline.
                                    JPNumber = 33
                                    JusokuKaiten4Zahyo()
                                    x(0) = JusokuKotenX(0)
                                    y(0) = JusokuKotenY(0)
                                    x(1) = JusokuKotenX(1)
                                    y(1) = JusokuKotenY(1)
                                    If (aaaY(1) <= jusoku2 And aaaY(2) <= jusoku2) And (jusoku2 < aaaY(0) And jusoku2 < aaaY(3)) Then
                                        x(2) = aaaX(0)
                                        y(2) = aaaY(0)
                                        x(3) = aaaX(3)
                                        y(3) = aaaY(3)
                                        x(4) = x(0)
                                        y(4) = y(0)
                                    ElseIf (aaaY(0) <= jusoku2 And aaaY(3) <= jusoku2) And (jusoku2 < aaaY(1) And jusoku2 < aaaY(2)) Then
                                        x(2) = aaaX(2)
                                        y(2) = aaaY(2)
                                        x(3) = aaaX(1)
                                        y(3) = aaaY(1)
                                        x(4) = x(0)
                                        y(4) = y(0)
                                    ElseIf (aaaY(2) <= jusoku2 And aaaY(3) <= jusoku2) And (jusoku2 < aaaY(0) And jusoku2 < aaaY(1)) Then
                                        x(2) = aaaX(1)
                                        y(2) = aaaY(1)
                                        x(3) = aaaX(0)
                                        y(3) = aaaY(0)
                                        x(4) = x(0)
                                        y(4) = y(0)
                                    End If
                                    For t As Integer = 0 To 3
                                        a = a + (x(t + 1) + x(t)) * (y(t + 1) - y(t)) / 1000000
                                    Next t
                                    ' After both passes, each group's row of JusikuBalMenseki
                                    ' holds what it held before this method plus 0.4 of the
                                    ' balcony areas found in its four bands.
                                    JusikuBalMenseki(g, 3) = JusikuBalMenseki(g, 3) + Fix(0.4 * Math.Abs(a) * 10000 / 2) / 10000
                                End If
                            End If
                        End If
                    Next
                Next
            End If
        Next
    End Sub
End Class
