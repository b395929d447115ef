' Finds how far three categories of drawn segments reach along one chosen grid line, and stores
' each category's minimum and maximum as module-level bound pairs. JikuHyoji picks the direction.
' With 1, the first SinData row of kind 2 whose column 9 equals YTori is used, and X coordinates
' go into XWidth1 to XWidth3. With 2, the first kind-1 row matching XTori is used, and Y
' coordinates go into YWidth1 to YWidth3. A first pass gathers segment endpoints lying on the grid
' line within SakuzuGosa, a second pass adds points where segments cross it, and bounds never
' reached are then set to 0. When Kaidate is nonzero, a last scan sets HariXWidth2 or HariYWidth2
' if a kind-7, category-2 row runs along the line.
Option Strict Off
Option Explicit On

Partial Module Module1
    ''' <summary>
    ''' LLL and MMM are module-level and are left at 1 after the call when category 1 or 2 got an
    ''' endpoint hit. KKK plays the same role for category 3 but is local, so it is not visible
    ''' after the method returns.
    ''' </summary>
    Public Sub WidthSantei()

        Dim a1, b1, c1 As Double
        Dim SX1, SY1, SX2, SY2 As Double
        Dim i, j, KKK As Integer
        Dim SinX2, SinX1 As Double
        Dim NuA, NuB, NuC, NuD As Double
        Dim sx, sy, cx, cy, aa, ab As Double
        Dim gg As String

        ' Threshold below which the two lines' determinant in the second pass counts as zero.
        Const eps As Double = 0.000001

        Dim SinY1 As Double = 0
        Dim SinY2 As Double = 0
        gg = ""

        ' Each flag tells whether its category has had its first endpoint hit. While it is 0, the
        ' next hit overwrites both bounds instead of being compared with them.
        LLL = 0
        MMM = 0
        KKK = 0

        ' Each pair holds (minimum, maximum). The pairs start at +100000 and -100000 so the first
        ' compared value replaces them, and any bound still at its sentinel at the end is turned
        ' into 0.
        XWidth1(0) = 100000
        XWidth1(1) = -100000
        XWidth2(0) = 100000
        XWidth2(1) = -100000
        XWidth3(0) = 100000
        XWidth3(1) = -100000

        YWidth1(0) = 100000
        YWidth1(1) = -100000
        YWidth2(0) = 100000
        YWidth2(1) = -100000
        YWidth3(0) = 100000
        YWidth3(1) = -100000

        '**Y軸見通し
        For i = 1 To SinCount
            ' Only the first row passing this test is used (Exit For below). With JikuHyoji other
            ' than 1 or 2, neither branch runs and every bound ends as 0.
            If JikuHyoji = 1 And SinData(i, 0) = 2 And SinData(i, 9) = YTori Then
                For j = 1 To LineCount
                    gg = ""
                    ' gg gets column 5 only when Val reads it as 0, e.g. text that does not start
                    ' with a number. A row with a nonzero numeric column 5 keeps gg empty and so
                    ' always passes the "Bal" test below.
                    If (CadData(j, 0) = 2 Or CadData(j, 0) = 5) And Val(CadData(j, 5)) = 0 Then
                        gg = CadData(j, 5)
                    End If
                    If (CadData(j, 0) = 2 Or CadData(j, 0) = 5) And gg <> "Bal" Then

                        ' Column 8 picks the category, and with it which bound pair and which
                        ' first-hit flag are updated. Rows with any other value are ignored here.
                        If CadData(j, 8) = 1 Then   '関係する化粧項目
                            '*開始X
                            If CadData(j, 2) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(i, 2) + SakuzuGosa) Then
                                ' The start point (columns 1, 2) has its Y within ±SakuzuGosa of
                                ' the grid Y in SinData(i, 2), so its X is recorded. E.g. with
                                ' grid Y 500 and tolerance 2, start (300, 501) puts 300 into
                                ' XWidth1.
                                If LLL = 0 Then
                                    XWidth1(0) = CadData(j, 1)
                                    XWidth1(1) = CadData(j, 1)
                                    LLL = 1
                                Else
                                    If XWidth1(0) > CadData(j, 1) Then XWidth1(0) = CadData(j, 1)
                                    If XWidth1(1) < CadData(j, 1) Then XWidth1(1) = CadData(j, 1)
                                End If
                            End If
                            ' Same test for the end point (columns 3, 4), so one segment can
                            ' contribute both of its X values.
                            If CadData(j, 4) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 4) <= (SinData(i, 2) + SakuzuGosa) Then
                                If LLL = 0 Then
                                    XWidth1(0) = CadData(j, 3)
                                    XWidth1(1) = CadData(j, 3)
                                    LLL = 1
                                Else
                                    If XWidth1(0) > CadData(j, 3) Then XWidth1(0) = CadData(j, 3)
                                    If XWidth1(1) < CadData(j, 3) Then XWidth1(1) = CadData(j, 3)
                                End If
                            End If
                        ElseIf CadData(j, 8) = 2 Then   '関係する化粧項目
                            '*開始X
                            If CadData(j, 2) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(i, 2) + SakuzuGosa) Then
                                ' Categories 2 and 3 repeat the same endpoint logic, each with its
                                ' own flag (MMM or KKK) and its own bound pair.
                                If MMM = 0 Then
                                    XWidth2(0) = CadData(j, 1)
                                    XWidth2(1) = CadData(j, 1)
                                    MMM = 1
                                Else
                                    If XWidth2(0) > CadData(j, 1) Then XWidth2(0) = CadData(j, 1)
                                    If XWidth2(1) < CadData(j, 1) Then XWidth2(1) = CadData(j, 1)
                                End If
                            End If
                            If CadData(j, 4) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 4) <= (SinData(i, 2) + SakuzuGosa) Then
                                If MMM = 0 Then
                                    XWidth2(0) = CadData(j, 3)
                                    XWidth2(1) = CadData(j, 3)
                                    MMM = 1
                                Else
                                    If XWidth2(0) > CadData(j, 3) Then XWidth2(0) = CadData(j, 3)
                                    If XWidth2(1) < CadData(j, 3) Then XWidth2(1) = CadData(j, 3)
                                End If
                            End If
                        ElseIf CadData(j, 8) = 3 Then   '関係する化粧項目
                            '*開始X
                            If CadData(j, 2) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(i, 2) + SakuzuGosa) Then
                                If KKK = 0 Then
                                    XWidth3(0) = CadData(j, 1)
                                    XWidth3(1) = CadData(j, 1)
                                    KKK = 1
                                Else
                                    If XWidth3(0) > CadData(j, 1) Then XWidth3(0) = CadData(j, 1)
                                    If XWidth3(1) < CadData(j, 1) Then XWidth3(1) = CadData(j, 1)
                                End If
                            End If
                            If CadData(j, 4) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 4) <= (SinData(i, 2) + SakuzuGosa) Then
                                If KKK = 0 Then
                                    XWidth3(0) = CadData(j, 3)
                                    XWidth3(1) = CadData(j, 3)
                                    KKK = 1
                                Else
                                    If XWidth3(0) > CadData(j, 3) Then XWidth3(0) = CadData(j, 3)
                                    If XWidth3(1) < CadData(j, 3) Then XWidth3(1) = CadData(j, 3)
                                End If
                            End If
                        End If
                    End If
                Next
                ' Stops after the first matching grid line, so later rows with the same key add
                ' nothing.
                Exit For
            ElseIf JikuHyoji = 2 And SinData(i, 0) = 1 And SinData(i, 9) = XTori Then
                ' Transposed case: endpoints whose X (column 1 or 3) lies within ±SakuzuGosa of
                ' the grid X in SinData(i, 1) contribute their Y (column 2 or 4) to YWidth1 to
                ' YWidth3.
                For j = 1 To LineCount
                    gg = ""
                    If (CadData(j, 0) = 2 Or CadData(j, 0) = 5) And Val(CadData(j, 5)) = 0 Then
                        gg = CadData(j, 5)
                    End If
                    If (CadData(j, 0) = 2 Or CadData(j, 0) = 5) And gg <> "Bal" Then
                        If CadData(j, 8) = 1 Then   '関係する化粧項目
                            '*開始X
                            If CadData(j, 1) >= (SinData(i, 1) - SakuzuGosa) And CadData(j, 1) <= (SinData(i, 1) + SakuzuGosa) Then
                                If LLL = 0 Then
                                    YWidth1(0) = CadData(j, 2)
                                    YWidth1(1) = CadData(j, 2)
                                    LLL = 1
                                Else
                                    If YWidth1(0) > CadData(j, 2) Then YWidth1(0) = CadData(j, 2)
                                    If YWidth1(1) < CadData(j, 2) Then YWidth1(1) = CadData(j, 2)
                                End If
                            End If
                            If CadData(j, 3) >= (SinData(i, 1) - SakuzuGosa) And CadData(j, 3) <= (SinData(i, 1) + SakuzuGosa) Then
                                If LLL = 0 Then
                                    YWidth1(0) = CadData(j, 4)
                                    YWidth1(1) = CadData(j, 4)
                                    LLL = 1
                                Else
                                    If YWidth1(0) > CadData(j, 4) Then YWidth1(0) = CadData(j, 4)
                                    If YWidth1(1) < CadData(j, 4) Then YWidth1(1) = CadData(j, 4)
                                End If
                            End If
                        ElseIf CadData(j, 8) = 2 Then   '関係する化粧項目
                            '*開始X
                            If CadData(j, 1) >= (SinData(i, 1) - SakuzuGosa) And CadData(j, 1) <= (SinData(i, 1) + SakuzuGosa) Then
                                If MMM = 0 Then
                                    YWidth2(0) = CadData(j, 2)
                                    YWidth2(1) = CadData(j, 2)
                                    MMM = 1
                                Else
                                    If YWidth2(0) > CadData(j, 2) Then YWidth2(0) = CadData(j, 2)
                                    If YWidth2(1) < CadData(j, 2) Then YWidth2(1) = CadData(j, 2)
                                End If
                            End If
                            If CadData(j, 3) >= (SinData(i, 1) - SakuzuGosa) And CadData(j, 3) <= (SinData(i, 1) + SakuzuGosa) Then
                                If MMM = 0 Then
                                    YWidth2(0) = CadData(j, 4)
                                    YWidth2(1) = CadData(j, 4)
                                    MMM = 1
                                Else
                                    If YWidth2(0) > CadData(j, 4) Then YWidth2(0) = CadData(j, 4)
                                    If YWidth2(1) < CadData(j, 4) Then YWidth2(1) = CadData(j, 4)
                                End If
                            End If
                        ElseIf CadData(j, 8) = 3 Then   '関係する化粧項目
                            If CadData(j, 1) >= (SinData(i, 1) - SakuzuGosa) And CadData(j, 1) <= (SinData(i, 1) + SakuzuGosa) Then
                                If KKK = 0 Then
                                    YWidth3(0) = CadData(j, 2)
                                    YWidth3(1) = CadData(j, 2)
                                    KKK = 1
                                Else
                                    If YWidth3(0) > CadData(j, 2) Then YWidth3(0) = CadData(j, 2)
                                    If YWidth3(1) < CadData(j, 2) Then YWidth3(1) = CadData(j, 2)
                                End If
                            End If
                            If CadData(j, 3) >= (SinData(i, 1) - SakuzuGosa) And CadData(j, 3) <= (SinData(i, 1) + SakuzuGosa) Then
                                If KKK = 0 Then
                                    YWidth3(0) = CadData(j, 4)
                                    YWidth3(1) = CadData(j, 4)
                                    KKK = 1
                                Else
                                    If YWidth3(0) > CadData(j, 4) Then YWidth3(0) = CadData(j, 4)
                                    If YWidth3(1) < CadData(j, 4) Then YWidth3(1) = CadData(j, 4)
                                End If
                            End If
                        End If
                    End If
                Next
                Exit For
            End If
        Next

        For i = 1 To SinCount                                               '線分の傾き、位置を求める
            ' Repeats the first pass's selection so the same grid line's endpoints are read. If no
            ' row matches, all four stay 0, which makes sx, sy and every determinant 0, so the
            ' second pass records nothing.
            If JikuHyoji = 1 And SinData(i, 0) = 2 And SinData(i, 9) = YTori Then
                ' Val reads the leading number of each value, giving 0 for text with no number.
                SinX1 = Val(SinData(i, 1))
                SinY1 = Val(SinData(i, 2))
                SinX2 = Val(SinData(i, 3))
                SinY2 = Val(SinData(i, 4))
                Exit For
            ElseIf JikuHyoji = 2 And SinData(i, 0) = 1 And SinData(i, 9) = XTori Then
                SinX1 = Val(SinData(i, 1))
                SinY1 = Val(SinData(i, 2))
                SinX2 = Val(SinData(i, 3))
                SinY2 = Val(SinData(i, 4))
                Exit For
            End If
        Next

        sx = SinX2 - SinX1 ' Ｙ軸（寸法線）の向き(x,y)の算出
        sy = SinY2 - SinY1 ' Ｙ軸（寸法線）の向き(x,y)の算出

        ' Grid line as a1*x + b1*y + c1 = 0 through (SinX1,SinY1) and (SinX2,SinY2).
        a1 = -sy
        b1 = sx
        ' c1 is chosen so both endpoints satisfy the equation. E.g. for (0,500) to (1000,500): a1
        ' = 0, b1 = 1000, c1 = 0*500 - 1000*500 = -500000, and 1000*500 - 500000 = 0.
        c1 = (SinX1 * SinY2) - (SinX2 * SinY1)

        For j = 1 To LineCount

            gg = ""
            ' Same kind and "Bal" filter as the first pass, so both passes consider the same rows.
            If (CadData(j, 0) = 2 Or CadData(j, 0) = 5) And Val(CadData(j, 5)) = 0 Then
                gg = CadData(j, 5)
            End If
            If (CadData(j, 0) = 2 Or CadData(j, 0) = 5) And gg <> "Bal" Then
                SX1 = CadData(j, 1) '　始点X1
                SY1 = CadData(j, 2) '　始点Y1
                SX2 = CadData(j, 3) '　終点X2
                SY2 = CadData(j, 4) '　終点Y2

                cx = SX2 - SX1 ' 線分の向き(x,y)の算出
                cy = SY2 - SY1 ' 線分の向き(x,y)の算出

                ' The segment's own line in the same form: NuA*x + NuB*y + NuC = 0.
                NuA = -cy
                NuB = cx
                NuC = (SX1 * SY2) - (SX2 * SY1)


                ' Determinant of the 2x2 system made of the two lines. Near zero means the lines
                ' are parallel or the segment has zero length, so there is no single crossing and
                ' the row is skipped.
                NuD = (a1 * NuB) - (NuA * b1)
                If Math.Abs(NuD) < eps Then
                    GoTo CONTINUE1
                End If

                ' Cramer's rule gives the crossing (aa, ab). Continuing the example with segment
                ' (300,0)-(300,800): NuA = -800, NuB = 0, NuC = 240000, NuD = 800000, so aa =
                ' 1000*240000/800000 = 300 and ab = (-800*-500000)/800000 = 500.
                aa = (b1 * NuC - NuB * c1) / NuD
                ab = (NuA * c1 - a1 * NuC) / NuD
                ' Fix truncates toward zero, so 299.7 becomes 299 and -12.6 becomes -12. The range
                ' checks and recorded bounds both use these truncated values.
                aa = Fix(aa)
                ab = Fix(ab)
                '一次元
                If CadData(j, 1) < CadData(j, 3) Then
                    ' The crossing must lie strictly between the segment's X ends, so a crossing
                    ' exactly at an endpoint is rejected here; endpoints on the grid line are
                    ' picked up by the first pass instead. A vertical segment (equal X) takes
                    ' neither branch and skips this test.
                    If aa <= CadData(j, 1) Or CadData(j, 3) <= aa Then
                        GoTo CONTINUE1
                    End If
                ElseIf CadData(j, 1) > CadData(j, 3) Then
                    If aa <= CadData(j, 3) Or CadData(j, 1) <= aa Then
                        GoTo CONTINUE1
                    End If
                End If
                '二次元
                If CadData(j, 2) < CadData(j, 4) Then
                    ' Same strict test on Y, which a horizontal segment skips. CONTINUE2 and
                    ' CONTINUE1 are adjacent labels, so either jump just drops the row. In the
                    ' example, ab = 500 lies between 0 and 800, so the row passes.
                    If ab <= CadData(j, 2) Or CadData(j, 4) <= ab Then
                        GoTo CONTINUE2
                    End If
                ElseIf CadData(j, 2) > CadData(j, 4) Then
                    If ab <= CadData(j, 4) Or CadData(j, 2) <= ab Then
                        GoTo CONTINUE2
                    End If
                End If


                ' Mode 1 records the crossing's X in the category's pair and mode 2 its Y. No
                ' first-hit flag is needed because the sentinels lose to any value strictly
                ' between -100000 and 100000; in the example, 300 becomes both bounds of its
                ' category if nothing else was found.
                If JikuHyoji = 1 Then
                    '関係する化粧項目
                    If CadData(j, 8) = 1 Then
                        If XWidth1(0) > aa Then XWidth1(0) = aa
                        If XWidth1(1) < aa Then XWidth1(1) = aa
                    ElseIf CadData(j, 8) = 2 Then
                        If XWidth2(0) > aa Then XWidth2(0) = aa
                        If XWidth2(1) < aa Then XWidth2(1) = aa
                    ElseIf CadData(j, 8) = 3 Then
                        If XWidth3(0) > aa Then XWidth3(0) = aa
                        If XWidth3(1) < aa Then XWidth3(1) = aa
                    End If
                ElseIf JikuHyoji = 2 Then
                    '関係する化粧項目
                    If CadData(j, 8) = 1 Then
                        If YWidth1(0) > ab Then YWidth1(0) = ab
                        If YWidth1(1) < ab Then YWidth1(1) = ab
                    ElseIf CadData(j, 8) = 2 Then
                        If YWidth2(0) > ab Then YWidth2(0) = ab
                        If YWidth2(1) < ab Then YWidth2(1) = ab
                    ElseIf CadData(j, 8) = 3 Then
                        If YWidth3(0) > ab Then YWidth3(0) = ab
                        If YWidth3(1) < ab Then YWidth3(1) = ab
                    End If
                End If
CONTINUE2:
CONTINUE1:
            End If
        Next j

        ' Bounds never updated fall back to 0, so a category with no hits reads as the pair (0,
        ' 0).
        If XWidth1(0) = 100000 Then XWidth1(0) = 0
        If XWidth1(1) = -100000 Then XWidth1(1) = 0
        If XWidth2(0) = 100000 Then XWidth2(0) = 0
        If XWidth2(1) = -100000 Then XWidth2(1) = 0
        If XWidth3(0) = 100000 Then XWidth3(0) = 0
        If XWidth3(1) = -100000 Then XWidth3(1) = 0

        If YWidth1(0) = 100000 Then YWidth1(0) = 0
        If YWidth1(1) = -100000 Then YWidth1(1) = 0
        If YWidth2(0) = 100000 Then YWidth2(0) = 0
        If YWidth2(1) = -100000 Then YWidth2(1) = 0
        If YWidth3(0) = 100000 Then YWidth3(0) = 0
        If YWidth3(1) = -100000 Then YWidth3(1) = 0

        ' Both flags are cleared before the Kaidate check, so they read 0 whenever Kaidate is 0.
        HariXWidth2 = 0
        HariYWidth2 = 0

        If Kaidate = 0 Then
            Exit Sub
        End If
        ' Unlike the passes above, every matching grid row is scanned here. The first kind-7,
        ' category-2 row with both ends' Y within ±SakuzuGosa of the grid Y, i.e. lying along the
        ' line, sets the flag and ends the method.
        If JikuHyoji = 1 Then
            For i = 1 To SinCount
                If SinData(i, 0) = 2 And SinData(i, 9) = YTori Then
                    For j = 1 To LineCount
                        If CadData(j, 0) = 7 And CadData(j, 8) = 2 And (CadData(j, 2) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(i, 2) + SakuzuGosa)) And (CadData(j, 4) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 4) <= (SinData(i, 2) + SakuzuGosa)) Then
                            HariXWidth2 = 1
                            Exit Sub
                        End If
                    Next
                End If
            Next
        ElseIf JikuHyoji = 2 Then
            ' Transposed check on both ends' X against the XTori grid line, which sets HariYWidth2
            ' instead.
            For i = 1 To SinCount
                If SinData(i, 0) = 1 And SinData(i, 9) = XTori Then
                    For j = 1 To LineCount
                        If CadData(j, 0) = 7 And CadData(j, 8) = 2 And (CadData(j, 1) >= (SinData(i, 1) - SakuzuGosa) And CadData(j, 1) <= (SinData(i, 1) + SakuzuGosa)) And (CadData(j, 3) >= (SinData(i, 1) - SakuzuGosa) And CadData(j, 3) <= (SinData(i, 1) + SakuzuGosa)) Then
                            HariYWidth2 = 1
                            Exit Sub
                        End If
                    Next
                End If
            Next
        End If


        ' Reached only when no qualifying row was found, leaving both flags at 0.
        Exit Sub

    End Sub
End Module
