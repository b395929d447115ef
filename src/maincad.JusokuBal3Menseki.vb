' Adds up weighted triangle areas that fall outside the middle half of each of three spans, first
' measured along X and then along Y, into the 4×4 table JusikuBalMenseki. For each span, the
' CadData rows with element code 5 and the text "Bal" are grouped by column 9, and the first three
' rows of a group give a triangle in aaaX/aaaY. A triangle that lies wholly beyond a quarter line
' adds its whole area. A triangle that straddles a quarter line has JusokuKAIBETU3Menseki called
' with JPNumber 1 to 4, and the clipped polygon built from the crossing points in JusokuKotenX/Y
' and the outside vertices is measured with a shoelace sum. Values are only added to the table
' here, never cleared, and the whole table is truncated to two decimals at the end.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column 0 and column 1 of each span row hold the low and high X strips, and columns 2 and 3
    ''' hold the low and high Y strips; rows 1 to 3 are the spans. A triangle can add to both strips
    ''' of the same axis when it crosses both quarter lines.
    ''' </summary>
    Private Sub JusokuBal3Menseki()
        Dim ii As Integer, ipx As Integer, ipp As Integer, ipd As Integer, ipl As Integer
        Dim BalP As Integer
        ' Holds the running area of the current triangle or clipped polygon; it is reset to 0
        ' before each triangle and before the second clipping pass.
        Dim Jusokutenhani As Object
        Dim strcheck As String = ""
        Dim Rx(5) As Object, Ry(5) As Object
        ' When Kaku3Count is zero, no areas are added, but the final truncation further down still
        ' runs over the existing table.
        If Kaku3Count <> 0 Then
            For ii = 1 To 3
                ' A span with zero width has no quarter lines, so it adds nothing.
                If MaxWidthX1(ii) = MaxWidthX2(ii) Then Continue For
                If MaxWidthX1(ii) < MaxWidthX2(ii) Then
                    ' Jusoku1 and jusoku2 are the quarter and three-quarter points of the span,
                    ' whichever end is larger. For example, ends of 0 and 1000 give Jusoku1 = 250
                    ' and jusoku2 = 750.
                    Jusoku1 = ((MaxWidthX2(ii) - MaxWidthX1(ii)) / 4) + MaxWidthX1(ii)
                    jusoku2 = MaxWidthX2(ii) - ((MaxWidthX2(ii) - MaxWidthX1(ii)) / 4)
                Else
                    Jusoku1 = ((MaxWidthX1(ii) - MaxWidthX2(ii)) / 4) + MaxWidthX2(ii)
                    jusoku2 = MaxWidthX1(ii) - ((MaxWidthX1(ii) - MaxWidthX2(ii)) / 4)
                End If
                ' Groups are numbered 1 to Kaku3Count through CadData column 9; BalP counts the
                ' matching rows found so far in the current group.
                For ipx = 1 To Kaku3Count
                    BalP = 0
                    For ipp = 1 To LineCount
                        strcheck = ""
                        ' Column 5 is read as text only when Val gives 0, so a row whose column 5
                        ' parses as a nonzero number can never match "Bal".
                        If CadData(ipp, 9) = ipx And CadData(ipp, 0) = 5 And Val(CadData(ipp, 5)) = 0 Then
                            strcheck = CadData(ipp, 5)
                        End If
                        ' A row counts only when its group (column 9), span (column 8) and code 5
                        ' all match and its text is "Bal"; columns 1 and 2 give its X and Y.
                        If CadData(ipp, 9) = ipx And CadData(ipp, 8) = ii And CadData(ipp, 0) = 5 And strcheck = "Bal" Then
                            BalP = BalP + 1
                            ' The first two matching rows only store vertices. The area work
                            ' starts from the third row, once all three vertices of aaaX/aaaY are
                            ' filled.
                            If BalP = 1 Then
                                aaaX(0) = CadData(ipp, 1)
                                aaaY(0) = CadData(ipp, 2)
                                aaaX(3) = CadData(ipp, 1)
                                aaaY(3) = CadData(ipp, 2)
                            ElseIf BalP = 2 Then
                                aaaX(1) = CadData(ipp, 1)
                                aaaY(1) = CadData(ipp, 2)
                            Else
                                If BalP = 3 Then
                                    aaaX(2) = CadData(ipp, 1)
                                    aaaY(2) = CadData(ipp, 2)
                                End If
                                Jusokutenhani = 0
                                ' When all three X values lie between the quarter lines, the
                                ' triangle is in the middle half. Exit For then leaves the row
                                ' scan, so no later row of this group is examined for this span.
                                If Jusoku1 <= aaaX(0) And Jusoku1 <= aaaX(1) And Jusoku1 <= aaaX(2) And jusoku2 >= aaaX(0) And jusoku2 >= aaaX(1) And jusoku2 >= aaaX(2) Then
                                    Exit For
                                ElseIf Jusoku1 >= aaaX(0) And Jusoku1 >= aaaX(1) And Jusoku1 >= aaaX(2) Then
                                    Jusokutenhani = Math.Abs((aaaX(1) - aaaX(0)) * (aaaY(2) - aaaY(0)) - (aaaX(2) - aaaX(0)) * (aaaY(1) - aaaY(0))) / 2000000
                                    ' The area is weighted by 0.4 and truncated, not rounded, to
                                    ' four decimals before it is added. The example triangle adds
                                    ' 0.04.
                                    JusikuBalMenseki(ii, 0) = JusikuBalMenseki(ii, 0) + Fix((0.4 * Jusokutenhani * 10000)) / 10000
                                ElseIf Jusoku1 > aaaX(0) Or Jusoku1 > aaaX(1) Or Jusoku1 > aaaX(2) Then
                                    ' JPNumber tells JusokuKAIBETU3Menseki which quarter line to
                                    ' clip against; its results are read back from JusokuKotenX/Y
                                    ' straight after the call.
                                    JPNumber = 1
                                    JusokuKAIBETU3Menseki()
                                    ' The two crossing points are ordered by ascending Y into R(0)
                                    ' and R(1), so the polygon runs from the lower crossing to the
                                    ' upper one.
                                    If JusokuKotenY(0) < JusokuKotenY(1) Then
                                        Rx(0) = JusokuKotenX(0)
                                        Ry(0) = JusokuKotenY(0)
                                        Rx(1) = JusokuKotenX(1)
                                        Ry(1) = JusokuKotenY(1)
                                    Else
                                        Rx(0) = JusokuKotenX(1)
                                        Ry(0) = JusokuKotenY(1)
                                        Rx(1) = JusokuKotenX(0)
                                        Ry(1) = JusokuKotenY(0)
                                    End If
                                    ' ipl counts the vertices on the outer side of the line,
                                    ' capped at two. The first such vertex goes into both R(2) and
                                    ' R(3), so the order is correct even when it turns out to be
                                    ' the only one.
                                    ipl = 0
                                    For ipd = 0 To 2
                                        If Jusoku1 > aaaX(ipd) Then
                                            If ipl = 0 Then
                                                Rx(2) = aaaX(ipd)
                                                Ry(2) = aaaY(ipd)
                                                Rx(3) = aaaX(ipd)
                                                Ry(3) = aaaY(ipd)
                                                ipl = 1
                                            ElseIf ipl = 1 Then
                                                ' The second outside vertex replaces R(2) if it has
                                                ' the larger Y and R(3) otherwise. This leaves R(2)
                                                ' as the higher vertex and R(3) as the lower one,
                                                ' which keeps the polygon ring R0, R1, R2, R3 going
                                                ' round without crossing itself.
                                                If Ry(2) < aaaY(ipd) Then
                                                    Rx(2) = aaaX(ipd)
                                                    Ry(2) = aaaY(ipd)
                                                Else
                                                    Rx(3) = aaaX(ipd)
                                                    Ry(3) = aaaY(ipd)
                                                End If
                                                ipl = 2
                                            End If
                                        End If
                                    Next ipd
                                    ' The ring is closed by copying R(0) after the last vertex
                                    ' used. With one outside vertex (ipl = 1), R(3) becomes R(0)
                                    ' and the ring is a triangle; with two outside vertices, R(4)
                                    ' becomes R(0) and the ring is a quadrilateral.
                                    Rx(ipl + 2) = Rx(0)
                                    Ry(ipl + 2) = Ry(0)
                                    ' Trapezoid form of the shoelace sum: the sum over the edges
                                    ' of (x1 + x0)(y1 − y0) is twice the signed area. Each term is
                                    ' scaled by 1/1,000,000 as it is added.
                                    For ipd = 0 To ipl + 1
                                        Jusokutenhani = Jusokutenhani + ((Rx(ipd + 1) + Rx(ipd)) * (Ry(ipd + 1) - Ry(ipd))) / 1000000
                                    Next ipd
                                    ' Abs removes the dependence on the ring's direction, and the
                                    ' division by 2 turns the doubled sum into an area before the
                                    ' same 0.4 weighting and four-decimal truncation.
                                    JusikuBalMenseki(ii, 0) = JusikuBalMenseki(ii, 0) + Fix(0.4 * Math.Abs(Jusokutenhani) * 10000 / 2) / 10000
                                End If
                                ' The high strip is checked separately, after the low strip, so
                                ' one triangle that crosses both quarter lines adds to column 0
                                ' and to column 1.
                                If jusoku2 <= aaaX(0) And jusoku2 <= aaaX(1) And jusoku2 <= aaaX(2) Then
                                    Jusokutenhani = Math.Abs((aaaX(1) - aaaX(0)) * (aaaY(2) - aaaY(0)) - (aaaX(2) - aaaX(0)) * (aaaY(1) - aaaY(0))) / 2000000
                                    JusikuBalMenseki(ii, 1) = JusikuBalMenseki(ii, 1) + Fix((0.4 * Jusokutenhani * 10000)) / 10000
                                ElseIf jusoku2 < aaaX(0) Or jusoku2 < aaaX(1) Or jusoku2 < aaaX(2) Then
                                    ' Jusokutenhani is cleared again here because the low-strip
                                    ' branch may have left a sum in it.
                                    JPNumber = 2
                                    Jusokutenhani = 0
                                    JusokuKAIBETU3Menseki()
                                    If JusokuKotenY(0) < JusokuKotenY(1) Then
                                        Rx(0) = JusokuKotenX(0)
                                        Ry(0) = JusokuKotenY(0)
                                        Rx(1) = JusokuKotenX(1)
                                        Ry(1) = JusokuKotenY(1)
                                    Else
                                        Rx(0) = JusokuKotenX(1)
                                        Ry(0) = JusokuKotenY(1)
                                        Rx(1) = JusokuKotenX(0)
                                        Ry(1) = JusokuKotenY(0)
                                    End If
                                    ipl = 0
                                    For ipd = 0 To 2
                                        ' In this branch, the outside side of the line is above
                                        ' jusoku2, so the vertices are picked with a strict
                                        ' greater-than test.
                                        If jusoku2 < aaaX(ipd) Then
                                            If ipl = 0 Then
                                                Rx(2) = aaaX(ipd)
                                                Ry(2) = aaaY(ipd)
                                                Rx(3) = aaaX(ipd)
                                                Ry(3) = aaaY(ipd)
                                                ipl = 1
                                            ElseIf ipl = 1 Then
                                                If Ry(2) < aaaY(ipd) Then
                                                    Rx(2) = aaaX(ipd)
                                                    Ry(2) = aaaY(ipd)
                                                Else
                                                    Rx(3) = aaaX(ipd)
                                                    Ry(3) = aaaY(ipd)
                                                End If
                                                ipl = 2
                                            End If
                                        End If
                                    Next ipd
                                    Rx(ipl + 2) = Rx(0)
                                    Ry(ipl + 2) = Ry(0)
                                    For ipd = 0 To ipl + 1
                                        Jusokutenhani = Jusokutenhani + ((Rx(ipd + 1) + Rx(ipd)) * (Ry(ipd + 1) - Ry(ipd))) / 1000000
                                    Next ipd
                                    JusikuBalMenseki(ii, 1) = JusikuBalMenseki(ii, 1) + Fix(0.4 * Math.Abs(Jusokutenhani) * 10000 / 2) / 10000
                                End If
                            End If
                        End If
                    Next ipp
                Next ipx
            Next ii
            ' This second pass repeats the X logic with the roles of X and Y swapped: the span
            ' ends come from MaxWidthY1/Y2, and the results go into columns 2 and 3.
            For ii = 1 To 3
                If MaxWidthY1(ii) = MaxWidthY2(ii) Then Continue For
                If MaxWidthY1(ii) < MaxWidthY2(ii) Then
                    Jusoku1 = ((MaxWidthY2(ii) - MaxWidthY1(ii)) / 4) + MaxWidthY1(ii)
                    jusoku2 = MaxWidthY2(ii) - ((MaxWidthY2(ii) - MaxWidthY1(ii)) / 4)
                Else
                    Jusoku1 = ((MaxWidthY1(ii) - MaxWidthY2(ii)) / 4) + MaxWidthY2(ii)
                    jusoku2 = MaxWidthY1(ii) - ((MaxWidthY1(ii) - MaxWidthY2(ii)) / 4)
                End If
                For ipx = 1 To Kaku3Count
                    BalP = 0
                    For ipp = 1 To LineCount
                        strcheck = ""
                        If CadData(ipp, 9) = ipx And CadData(ipp, 0) = 5 And Val(CadData(ipp, 5)) = 0 Then
                            strcheck = CadData(ipp, 5)
                        End If
                        If CadData(ipp, 9) = ipx And CadData(ipp, 8) = ii And CadData(ipp, 0) = 5 And strcheck = "Bal" Then
                            BalP = BalP + 1
                            If BalP = 1 Then
                                aaaX(0) = CadData(ipp, 1)
                                aaaY(0) = CadData(ipp, 2)
                                aaaX(3) = CadData(ipp, 1)
                                aaaY(3) = CadData(ipp, 2)
                            ElseIf BalP = 2 Then
                                aaaX(1) = CadData(ipp, 1)
                                aaaY(1) = CadData(ipp, 2)
                            Else
                                If BalP = 3 Then
                                    aaaX(2) = CadData(ipp, 1)
                                    aaaY(2) = CadData(ipp, 2)
                                End If
                                Jusokutenhani = 0
                                ' The middle-half test, and the Exit For with it, now use the Y
                                ' values of the vertices.
                                If Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(2) And jusoku2 >= aaaY(0) And jusoku2 >= aaaY(1) And jusoku2 >= aaaY(2) Then
                                    Exit For
                                ElseIf Jusoku1 >= aaaY(0) And Jusoku1 >= aaaY(1) And Jusoku1 >= aaaY(2) Then
                                    Jusokutenhani = Math.Abs((aaaX(1) - aaaX(0)) * (aaaY(2) - aaaY(0)) - (aaaX(2) - aaaX(0)) * (aaaY(1) - aaaY(0))) / 2000000
                                    JusikuBalMenseki(ii, 2) = JusikuBalMenseki(ii, 2) + Fix((0.4 * Jusokutenhani * 10000)) / 10000
                                ElseIf Jusoku1 > aaaY(0) Or Jusoku1 > aaaY(1) Or Jusoku1 > aaaY(2) Then
                                    JPNumber = 3
                                    JusokuKAIBETU3Menseki()
                                    ' For a cut against a Y line, the crossing points are ordered
                                    ' by ascending X instead of Y.
                                    If JusokuKotenX(0) < JusokuKotenX(1) Then
                                        Rx(0) = JusokuKotenX(0)
                                        Ry(0) = JusokuKotenY(0)
                                        Rx(1) = JusokuKotenX(1)
                                        Ry(1) = JusokuKotenY(1)
                                    Else
                                        Rx(0) = JusokuKotenX(1)
                                        Ry(0) = JusokuKotenY(1)
                                        Rx(1) = JusokuKotenX(0)
                                        Ry(1) = JusokuKotenY(0)
                                    End If
                                    ipl = 0
                                    For ipd = 0 To 2
                                        If Jusoku1 > aaaY(ipd) Then
                                            If ipl = 0 Then
                                                Rx(2) = aaaX(ipd)
                                                Ry(2) = aaaY(ipd)
                                                Rx(3) = aaaX(ipd)
                                                Ry(3) = aaaY(ipd)
                                                ipl = 1
                                            ElseIf ipl = 1 Then
                                                ' The outside vertices are likewise ordered by X, so
                                                ' R(2) holds the one further along X. This keeps the
                                                ' clipped ring from crossing itself.
                                                If Rx(2) < aaaX(ipd) Then
                                                    Rx(2) = aaaX(ipd)
                                                    Ry(2) = aaaY(ipd)
                                                Else
                                                    Rx(3) = aaaX(ipd)
                                                    Ry(3) = aaaY(ipd)
                                                End If
                                                ipl = 2
                                            End If
                                        End If
                                    Next ipd
                                    Rx(ipl + 2) = Rx(0)
                                    Ry(ipl + 2) = Ry(0)
                                    For ipd = 0 To ipl + 1
                                        Jusokutenhani = Jusokutenhani + ((Rx(ipd + 1) + Rx(ipd)) * (Ry(ipd + 1) - Ry(ipd))) / 1000000
                                    Next ipd
                                    JusikuBalMenseki(ii, 2) = JusikuBalMenseki(ii, 2) + Fix(0.4 * Math.Abs(Jusokutenhani) * 10000 / 2) / 10000
                                End If
                                ' The high Y strip goes into column 3. Its test is independent of
                                ' the low Y strip, as in the X pass.
                                If jusoku2 <= aaaY(0) And jusoku2 <= aaaY(1) And jusoku2 <= aaaY(2) Then
                                    Jusokutenhani = Math.Abs((aaaX(1) - aaaX(0)) * (aaaY(2) - aaaY(0)) - (aaaX(2) - aaaX(0)) * (aaaY(1) - aaaY(0))) / 2000000
                                    JusikuBalMenseki(ii, 3) = JusikuBalMenseki(ii, 3) + Fix((0.4 * Jusokutenhani * 10000)) / 10000
                                ElseIf jusoku2 < aaaY(0) Or jusoku2 < aaaY(1) Or jusoku2 < aaaY(2) Then
                                    ' JPNumber 4 selects clipping against the upper Y quarter
                                    ' line, and the sum is reset before the clipped polygon is
                                    ' measured.
                                    JPNumber = 4
                                    Jusokutenhani = 0
                                    JusokuKAIBETU3Menseki()
                                    If JusokuKotenX(0) < JusokuKotenX(1) Then
                                        Rx(0) = JusokuKotenX(0)
                                        Ry(0) = JusokuKotenY(0)
                                        Rx(1) = JusokuKotenX(1)
                                        Ry(1) = JusokuKotenY(1)
                                    Else
                                        Rx(0) = JusokuKotenX(1)
                                        Ry(0) = JusokuKotenY(1)
                                        Rx(1) = JusokuKotenX(0)
                                        Ry(1) = JusokuKotenY(0)
                                    End If
                                    ipl = 0
                                    For ipd = 0 To 2
                                        If jusoku2 < aaaY(ipd) Then
                                            If ipl = 0 Then
                                                Rx(2) = aaaX(ipd)
                                                Ry(2) = aaaY(ipd)
                                                Rx(3) = aaaX(ipd)
                                                Ry(3) = aaaY(ipd)
                                                ipl = 1
                                            ElseIf ipl = 1 Then
                                                If Rx(2) < aaaX(ipd) Then
                                                    Rx(2) = aaaX(ipd)
                                                    Ry(2) = aaaY(ipd)
                                                Else
                                                    Rx(3) = aaaX(ipd)
                                                    Ry(3) = aaaY(ipd)
                                                End If
                                                ipl = 2
                                            End If
                                        End If
                                    Next ipd
                                    Rx(ipl + 2) = Rx(0)
                                    Ry(ipl + 2) = Ry(0)
                                    For ipd = 0 To ipl + 1
                                        Jusokutenhani = Jusokutenhani + ((Rx(ipd + 1) + Rx(ipd)) * (Ry(ipd + 1) - Ry(ipd))) / 1000000
                                    Next ipd
                                    JusikuBalMenseki(ii, 3) = JusikuBalMenseki(ii, 3) + Fix(0.4 * Math.Abs(Jusokutenhani) * 10000 / 2) / 10000
                                End If
                            End If
                        End If
                    Next ipp
                Next ipx
            Next ii
        End If
        ' All 16 cells are truncated, including row 0 and cells left unchanged. Fix truncates
        ' toward zero, so 1.23789 becomes 1.23 and −0.019 becomes −0.01.
        For ipx = 0 To 3
            For ipp = 0 To 3
                JusikuBalMenseki(ipx, ipp) = Fix(JusikuBalMenseki(ipx, ipp) * 100) / 100
            Next
        Next ipx
    End Sub
End Class
