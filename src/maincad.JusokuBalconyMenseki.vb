' Computes, for each index xn from 1 to 3, the balcony area lying in the outer quarters of an
' extent along X (南面) and along Y (東面), and stores it in JusikuBalMenseki. For each direction, the
' bounds MaxWidthX1/X2 or MaxWidthY1/Y2 give two cutoffs, each a quarter of the span in from one
' end. CadData rows tagged "Bal" are grouped by column 9, and the bounding box of each group's
' first four matching rows is compared with those cutoffs. Parts below the lower cutoff go to
' columns 0 and 2, and parts above the upper cutoff go to columns 1 and 3, each weighted by 0.4.
' JusokuKaitenBalconyMenseki runs next, and then every cell is truncated. Working values such as
' Jusoku1 and wxx1 are class-level, so they keep their last values after the call.
Partial Public Class maincad
    Inherits Form

    Private Sub JusokuBalconyMenseki()
        Dim xn As Integer
        Dim J As Integer
        Dim LN As Integer
        Dim lcnt As Integer
        Dim wkAmode As String
        wkAmode = ""

        ' All sixteen cells are reset, including row 0, so no earlier result carries over; the
        ' face passes below write only rows 1 to 3.
        For xn = 0 To 3
            For J = 0 To 3
                JusikuBalMenseki(xn, J) = 0
            Next
        Next

        ' With no groups, the grid stays zero, and both the rotated-balcony step and the final
        ' truncation are skipped.
        If Kaku4Count = 0 Then Exit Sub

        '南面
        For xn = 1 To 3
            ' Equal bounds leave no span to split, so this xn is skipped and its row keeps zero in
            ' columns 0 and 1.
            If MaxWidthX1(xn) = MaxWidthX2(xn) Then
            Else
                If MaxWidthX1(xn) < MaxWidthX2(xn) Then
                    ' The cutoffs sit a quarter of the span in from each end, whichever bound is
                    ' larger; bounds 1000 and 9000 give a span of 8000, so Jusoku1 is 3000 and
                    ' jusoku2 is 7000.
                    Jusoku1 = ((MaxWidthX2(xn) - MaxWidthX1(xn)) / 4) + MaxWidthX1(xn)
                    jusoku2 = MaxWidthX2(xn) - ((MaxWidthX2(xn) - MaxWidthX1(xn)) / 4)
                Else
                    Jusoku1 = ((MaxWidthX1(xn) - MaxWidthX2(xn)) / 4) + MaxWidthX2(xn)
                    jusoku2 = MaxWidthX1(xn) - ((MaxWidthX1(xn) - MaxWidthX2(xn)) / 4)
                End If

                For J = 1 To Kaku4Count
                    lcnt = 0
                    For LN = 1 To LineCount
                        ' This is reset on every row so that a "Bal" tag from an earlier row
                        ' cannot leak into this one; Val gives 0 for text not starting with a
                        ' number, so a text tag passes while a numeric non-zero column 5 leaves it
                        ' empty.
                        wkAmode = ""
                        If CadData(LN, 9) = J And CadData(LN, 0) = 2 And Val(CadData(LN, 5)) = 0 Then
                            wkAmode = CadData(LN, 5)
                        End If
                        ' A row counts only if it is in group J, has 2 in column 0, is tagged
                        ' "Bal", has 0 in column 11 and has this xn in column 8.
                        If CadData(LN, 9) = J And CadData(LN, 0) = 2 And wkAmode = "Bal" And CadData(LN, 11) = 0 And CadData(LN, 8) = xn Then
                            lcnt = lcnt + 1
                            ' The first matching row seeds the box with its endpoints ordered low
                            ' to high, since a line may be stored in either direction.
                            If lcnt = 1 Then
                                If CadData(LN, 1) <= CadData(LN, 3) Then
                                    wxx1 = CadData(LN, 1) : wxx2 = CadData(LN, 3)
                                Else
                                    wxx2 = CadData(LN, 1) : wxx1 = CadData(LN, 3)
                                End If
                                If CadData(LN, 2) <= CadData(LN, 4) Then
                                    wyy1 = CadData(LN, 2) : wyy2 = CadData(LN, 4)
                                Else
                                    wyy2 = CadData(LN, 2) : wyy1 = CadData(LN, 4)
                                End If
                            ElseIf lcnt = 2 Or lcnt = 3 Or lcnt = 4 Then
                                ' Rows two to four widen the box, and any fifth or later matching
                                ' row falls through both branches.
                                If CadData(LN, 1) <= CadData(LN, 3) Then
                                    If wxx1 > CadData(LN, 1) Then wxx1 = CadData(LN, 1)
                                    If wxx2 < CadData(LN, 3) Then wxx2 = CadData(LN, 3)
                                Else
                                    If wxx1 > CadData(LN, 3) Then wxx1 = CadData(LN, 3)
                                    If wxx2 < CadData(LN, 1) Then wxx2 = CadData(LN, 1)
                                End If
                                If CadData(LN, 2) <= CadData(LN, 4) Then
                                    If wyy1 > CadData(LN, 2) Then wyy1 = CadData(LN, 2)
                                    If wyy2 < CadData(LN, 4) Then wyy2 = CadData(LN, 4)
                                Else
                                    If wyy1 > CadData(LN, 4) Then wyy1 = CadData(LN, 4)
                                    If wyy2 < CadData(LN, 2) Then wyy2 = CadData(LN, 2)
                                End If
                                ' Area is added only once four rows are merged, so a group with
                                ' fewer than four matching rows adds nothing.
                                If lcnt = 4 Then
                                    ' A box wholly between the cutoffs adds nothing, and Exit For
                                    ' leaves the row loop so the next group starts.
                                    If Jusoku1 <= wxx1 And Jusoku1 <= wxx2 And jusoku2 >= wxx1 And jusoku2 >= wxx2 Then
                                        Exit For
                                    ElseIf Jusoku1 > wxx1 And Jusoku1 >= wxx2 Then
                                        ' When the box lies wholly at or below Jusoku1, its full
                                        ' area counts: width times depth times 0.4 over 100,
                                        ' truncated, then over 10000. A box of 2000 by 1000 gives
                                        ' 800000, then 8000, then 0.8.
                                        JusikuBalMenseki(xn, 0) = JusikuBalMenseki(xn, 0) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * 0.4 / 100) / 10000
                                    ElseIf Jusoku1 > wxx1 And Jusoku1 < wxx2 Then
                                        ' When the box straddles Jusoku1, only the width from wxx1
                                        ' up to the cutoff counts.
                                        JusikuBalMenseki(xn, 0) = JusikuBalMenseki(xn, 0) + Fix(Math.Abs(Jusoku1 - wxx1) * Math.Abs(wyy2 - wyy1) * 0.4 / 100) / 10000
                                    End If
                                    ' This test is independent of the lower side, so a box
                                    ' spanning both cutoffs adds its outer parts to both column 0
                                    ' and column 1.
                                    If jusoku2 <= wxx1 And jusoku2 < wxx2 Then
                                        JusikuBalMenseki(xn, 1) = JusikuBalMenseki(xn, 1) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * 0.4 / 100) / 10000
                                    ElseIf jusoku2 > wxx1 And jusoku2 < wxx2 Then
                                        JusikuBalMenseki(xn, 1) = JusikuBalMenseki(xn, 1) + Fix(Math.Abs(wxx2 - jusoku2) * Math.Abs(wyy2 - wyy1) * 0.4 / 100) / 10000
                                    End If
                                End If
                            End If
                        End If
                    Next
                Next
            End If
        Next

        '東面
        For xn = 1 To 3
            ' These are the same steps as the 南面 pass, but the cutoffs come from MaxWidthY1/Y2 and
            ' are tested against each box's Y extent, with results in columns 2 and 3.
            If MaxWidthY1(xn) = MaxWidthY2(xn) Then
            Else
                If MaxWidthY1(xn) < MaxWidthY2(xn) Then
                    Jusoku1 = ((MaxWidthY2(xn) - MaxWidthY1(xn)) / 4) + MaxWidthY1(xn)
                    jusoku2 = MaxWidthY2(xn) - ((MaxWidthY2(xn) - MaxWidthY1(xn)) / 4)
                Else
                    Jusoku1 = ((MaxWidthY1(xn) - MaxWidthY2(xn)) / 4) + MaxWidthY2(xn)
                    jusoku2 = MaxWidthY1(xn) - ((MaxWidthY1(xn) - MaxWidthY2(xn)) / 4)
                End If

                For J = 1 To Kaku4Count
                    lcnt = 0
                    For LN = 1 To LineCount
                        wkAmode = ""
                        If CadData(LN, 9) = J And CadData(LN, 0) = 2 And Val(CadData(LN, 5)) = 0 Then
                            wkAmode = CadData(LN, 5)
                        End If
                        If CadData(LN, 9) = J And CadData(LN, 0) = 2 And wkAmode = "Bal" And CadData(LN, 11) = 0 And CadData(LN, 8) = xn Then
                            lcnt = lcnt + 1
                            If lcnt = 1 Then
                                If CadData(LN, 1) <= CadData(LN, 3) Then
                                    wxx1 = CadData(LN, 1) : wxx2 = CadData(LN, 3)
                                Else
                                    wxx2 = CadData(LN, 1) : wxx1 = CadData(LN, 3)
                                End If
                                If CadData(LN, 2) <= CadData(LN, 4) Then
                                    wyy1 = CadData(LN, 2) : wyy2 = CadData(LN, 4)
                                Else
                                    wyy2 = CadData(LN, 2) : wyy1 = CadData(LN, 4)
                                End If
                            ElseIf lcnt = 2 Or lcnt = 3 Or lcnt = 4 Then
                                If CadData(LN, 1) <= CadData(LN, 3) Then
                                    If wxx1 > CadData(LN, 1) Then wxx1 = CadData(LN, 1)
                                    If wxx2 < CadData(LN, 3) Then wxx2 = CadData(LN, 3)
                                Else
                                    If wxx1 > CadData(LN, 3) Then wxx1 = CadData(LN, 3)
                                    If wxx2 < CadData(LN, 1) Then wxx2 = CadData(LN, 1)
                                End If
                                If CadData(LN, 2) <= CadData(LN, 4) Then
                                    If wyy1 > CadData(LN, 2) Then wyy1 = CadData(LN, 2)
                                    If wyy2 < CadData(LN, 4) Then wyy2 = CadData(LN, 4)
                                Else
                                    If wyy1 > CadData(LN, 4) Then wyy1 = CadData(LN, 4)
                                    If wyy2 < CadData(LN, 2) Then wyy2 = CadData(LN, 2)
                                End If
                                If lcnt = 4 Then
                                    ' A straddling box here keeps its full width wxx2 - wxx1, and
                                    ' only its depth is clipped at the cutoff.
                                    If Jusoku1 <= wyy1 And Jusoku1 <= wyy2 And jusoku2 >= wyy1 And jusoku2 >= wyy2 Then
                                        Exit For
                                    ElseIf Jusoku1 > wyy1 And Jusoku1 >= wyy2 Then
                                        JusikuBalMenseki(xn, 2) = JusikuBalMenseki(xn, 2) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * 0.4 / 100) / 10000
                                    ElseIf Jusoku1 > wyy1 And Jusoku1 < wyy2 Then
                                        JusikuBalMenseki(xn, 2) = JusikuBalMenseki(xn, 2) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(Jusoku1 - wyy1) * 0.4 / 100) / 10000
                                    End If
                                    If jusoku2 <= wyy1 And jusoku2 < wyy2 Then
                                        JusikuBalMenseki(xn, 3) = JusikuBalMenseki(xn, 3) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * 0.4 / 100) / 10000
                                    ElseIf jusoku2 > wyy1 And jusoku2 < wyy2 Then
                                        JusikuBalMenseki(xn, 3) = JusikuBalMenseki(xn, 3) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - jusoku2) * 0.4 / 100) / 10000
                                    End If
                                End If
                            End If
                        End If
                    Next
                Next
            End If
        Next

        ' This runs after both passes and before truncation, so anything it leaves in
        ' JusikuBalMenseki is truncated as well.
        JusokuKaitenBalconyMenseki()

        ' Each cell is truncated toward zero to two decimals, not rounded: 0.8765 becomes 87.65,
        ' then 87, then 0.87.
        For xn = 0 To 3
            For J = 0 To 3
                JusikuBalMenseki(xn, J) = Fix(JusikuBalMenseki(xn, J) * 100) / 100
            Next
        Next

    End Sub

End Class
