Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Sets YukaJuhukuUMU to True when an overlap is found; the flag is reset to False only at
    ''' entry, so the caller reads it after the call. In derivation mode it also rewrites VW*,
    ''' J_Zahyo* and SankakuX/Y in place, so the truncated values persist after it returns.
    ''' </summary>
    Private Sub YukaJuhukuCHK()
        Dim i, j, i_yuka As Integer
        Dim p As Integer
        ' Bmin is declared Object, so the arithmetic on it below is late-bound; it only holds the
        ' midpoint of two triangle vertices.
        Dim Bmin As Object
        Dim xx, yy, WW, HH, Bmin0, Bmax0, Bmin1, Bmax1 As Integer
        ' In the first pass xx, yy, WW and HH hold the minimum and maximum X and Y of a bounding
        ' box (WW and HH are maximum coordinates, not width and height). Later they are reused as
        ' single vertex coordinates. Because they are Integers, any fractional coordinate assigned
        ' to them is rounded to a whole number.
        xx = 0 : yy = 0 : WW = 0 : HH = 0 : Bmin0 = 0 : Bmax0 = 0 : Bmin1 = 0 : Bmax1 = 0
        ' JuhukuGosa is a 1-unit margin: most tests need a point to lie more than 1 unit inside
        ' the other shape, so shapes that merely share or nearly share an edge are not reported.
        JuhukuGosa = 1 : YukaJuhukuUMU = False
        ' JuhukuYukaSeiri = 0 means the candidate is derived here from the active input. Any other
        ' value means the caller prepared it, and the value only picks the test set below: 41 the
        ' rectangle tests, 42 the four-corner tests, 30 the triangle tests.
        If JuhukuYukaSeiri = 0 Then
            If WorkStyle = 3 Then
                ' For a rectangle, the quad numbered Kaku4Count is left out of the first pass, so
                ' it is never compared with the candidate there.
                i_yuka = Kaku4Count - 1
                If PX1 < PX3 Then
                    ' Fix(v*10)/10 truncates toward zero to one decimal, e.g. 12.37 becomes 12.3
                    ' and -12.37 becomes -12.3. The corners are also sorted so that VWxx1 <= VWxx3
                    ' and VWyy1 <= VWyy3, which the inside tests rely on.
                    VWxx1 = Fix(PX1 * 10) / 10
                    VWxx3 = Fix(PX3 * 10) / 10
                Else
                    VWxx3 = Fix(PX1 * 10) / 10
                    VWxx1 = Fix(PX3 * 10) / 10
                End If
                If PY1 < PY3 Then
                    VWyy1 = Fix(PY1 * 10) / 10
                    VWyy3 = Fix(PY3 * 10) / 10
                Else
                    VWyy3 = Fix(PY1 * 10) / 10
                    VWyy1 = Fix(PY3 * 10) / 10
                End If
                ' Centre of the rectangle, again truncated to one decimal: VWxx1 = 10.0 and VWxx3
                ' = 15.3 give Fix(253/2) = Fix(126.5) = 126, so J_ZahyoX = 12.6.
                J_ZahyoX = Fix(((VWxx1 + VWxx3) * 10) / 2) / 10
                J_ZahyoY = Fix(((VWyy1 + VWyy3) * 10) / 2) / 10
            ElseIf WorkStyle = 7 Then
                ' Triangle input scans all Kaku4Count quads; its vertices are truncated to one
                ' decimal in place.
                i_yuka = Kaku4Count
                SankakuX(0) = Fix(SankakuX(0) * 10) / 10
                SankakuX(1) = Fix(SankakuX(1) * 10) / 10
                SankakuX(2) = Fix(SankakuX(2) * 10) / 10
                SankakuY(0) = Fix(SankakuY(0) * 10) / 10
                SankakuY(1) = Fix(SankakuY(1) * 10) / 10
                SankakuY(2) = Fix(SankakuY(2) * 10) / 10
                ' Both branches compute the centroid. Bmin is the midpoint of vertices 1 and 2,
                ' and moving a third of the way toward vertex 0 gives (v0+v1+v2)/3. For example, X
                ' values 0, 3, 6 give Bmin 4.5, then 4.5 - 4.5/3 = 3.0. The If only picks the sign
                ' of the step.
                Bmin = (SankakuX(1) + SankakuX(2)) / 2
                If SankakuX(0) < Bmin Then
                    J_ZahyoX = Fix(((Bmin - ((Bmin - SankakuX(0)) / 3)) * 10)) / 10
                Else
                    J_ZahyoX = Fix(((Bmin + ((SankakuX(0) - Bmin) / 3)) * 10)) / 10
                End If
                Bmin = (SankakuY(1) + SankakuY(2)) / 2
                If SankakuY(0) < Bmin Then
                    J_ZahyoY = Fix(((Bmin - ((Bmin - SankakuY(0)) / 3)) * 10)) / 10
                Else
                    J_ZahyoY = Fix(((Bmin + ((SankakuY(0) - Bmin) / 3)) * 10)) / 10
                End If
            ElseIf WorkStyle = 35 Then
                ' Numeric entry: SutiNyurokuData(16) = 0 builds a rectangle and 1 to 4 a triangle.
                ' SutiNyurokuData(17) <> 0 takes the corners from SutiNyurokuZahyo as offsets
                ' added to WX and WY; otherwise they come from the two opposite corners
                ' WWxx1/WWyy1 and WWxx2/WWyy2.
                If SutiNyurokuData(16) = 0 Then
                    i_yuka = Kaku4Count - 1
                    If SutiNyurokuData(17) <> 0 Then
                        ' The four corners are kept in entry order, not sorted, so VWxx1 may
                        ' exceed VWxx3. For that reason this case takes the four-corner tests,
                        ' which check each corner on its own. Its centre is the midpoint of
                        ' corners 0 and 2.
                        VWxx1 = Fix(((WX + Val(SutiNyurokuZahyo(0, 0))) * 10)) / 10
                        VWyy1 = Fix(((WY + Val(SutiNyurokuZahyo(0, 1))) * 10)) / 10
                        VWxx2 = Fix(((WX + Val(SutiNyurokuZahyo(1, 0))) * 10)) / 10
                        VWyy2 = Fix(((WY + Val(SutiNyurokuZahyo(1, 1))) * 10)) / 10
                        VWxx3 = Fix(((WX + Val(SutiNyurokuZahyo(2, 0))) * 10)) / 10
                        VWyy3 = Fix(((WY + Val(SutiNyurokuZahyo(2, 1))) * 10)) / 10
                        VWxx4 = Fix(((WX + Val(SutiNyurokuZahyo(3, 0))) * 10)) / 10
                        VWyy4 = Fix(((WY + Val(SutiNyurokuZahyo(3, 1))) * 10)) / 10
                        J_ZahyoX = Fix(((VWxx1 + VWxx3) * 10) / 2) / 10
                        J_ZahyoY = Fix(((VWyy1 + VWyy3) * 10) / 2) / 10
                    Else
                        ' Two-corner entry: the corners are sorted so that VWxx1/VWyy1 is the
                        ' minimum corner, as for WorkStyle 3.
                        If (WX + WWxx1) < (WX + WWxx2) Then
                            VWxx1 = Fix(((WX + WWxx1) * 10)) / 10
                            VWxx3 = Fix(((WX + WWxx2) * 10)) / 10
                        Else
                            VWxx3 = Fix(((WX + WWxx1) * 10)) / 10
                            VWxx1 = Fix(((WX + WWxx2) * 10)) / 10
                        End If
                        If (WY + WWyy1) < (WY + WWyy2) Then
                            VWyy1 = Fix(((WY + WWyy1) * 10)) / 10
                            VWyy3 = Fix(((WY + WWyy2) * 10)) / 10
                        Else
                            VWyy3 = Fix(((WY + WWyy1) * 10)) / 10
                            VWyy1 = Fix(((WY + WWyy2) * 10)) / 10
                        End If
                    End If
                    ' Runs for both sub-cases; for explicit corners it repeats the value already
                    ' computed above.
                    J_ZahyoX = Fix(((VWxx1 + VWxx3) * 10) / 2) / 10
                    J_ZahyoY = Fix(((VWyy1 + VWyy3) * 10) / 2) / 10
                Else
                    ' Each triangle value picks three of the four corners: 1 uses corners 0, 1, 3;
                    ' 2 uses 0, 2, 3; 3 uses 0, 1, 2; 4 uses 1, 2, 3. Two-corner entry makes the
                    ' same choice from the box corners; for example, 1 gives (x1,y2), (x2,y2),
                    ' (x1,y1). Any other value leaves SankakuX/Y as they were.
                    If SutiNyurokuData(16) = 1 Then
                        i_yuka = Kaku4Count
                        If SutiNyurokuData(17) <> 0 Then
                            SankakuX(0) = Fix(((WX + SutiNyurokuZahyo(0, 0)) * 10)) / 10
                            SankakuX(1) = Fix(((WX + SutiNyurokuZahyo(1, 0)) * 10)) / 10
                            SankakuX(2) = Fix(((WX + SutiNyurokuZahyo(3, 0)) * 10)) / 10
                            SankakuY(0) = Fix(((WY + SutiNyurokuZahyo(0, 1)) * 10)) / 10
                            SankakuY(1) = Fix(((WY + SutiNyurokuZahyo(1, 1)) * 10)) / 10
                            SankakuY(2) = Fix(((WY + SutiNyurokuZahyo(3, 1)) * 10)) / 10
                        Else
                            SankakuX(0) = Fix(((WX + WWxx1) * 10)) / 10
                            SankakuX(1) = Fix(((WX + WWxx2) * 10)) / 10
                            SankakuX(2) = Fix(((WX + WWxx1) * 10)) / 10
                            SankakuY(0) = Fix(((WY + WWyy2) * 10)) / 10
                            SankakuY(1) = Fix(((WY + WWyy2) * 10)) / 10
                            SankakuY(2) = Fix(((WY + WWyy1) * 10)) / 10
                        End If
                    ElseIf SutiNyurokuData(16) = 2 Then
                        i_yuka = Kaku4Count
                        If SutiNyurokuData(17) <> 0 Then
                            SankakuX(0) = Fix(((WX + SutiNyurokuZahyo(0, 0)) * 10)) / 10
                            SankakuX(1) = Fix(((WX + SutiNyurokuZahyo(2, 0)) * 10)) / 10
                            SankakuX(2) = Fix(((WX + SutiNyurokuZahyo(3, 0)) * 10)) / 10
                            SankakuY(0) = Fix(((WY + SutiNyurokuZahyo(0, 1)) * 10)) / 10
                            SankakuY(1) = Fix(((WY + SutiNyurokuZahyo(2, 1)) * 10)) / 10
                            SankakuY(2) = Fix(((WY + SutiNyurokuZahyo(3, 1)) * 10)) / 10
                        Else
                            SankakuX(0) = Fix(((WX + WWxx1) * 10)) / 10
                            SankakuX(1) = Fix(((WX + WWxx2) * 10)) / 10
                            SankakuX(2) = Fix(((WX + WWxx1) * 10)) / 10
                            SankakuY(0) = Fix(((WY + WWyy1) * 10)) / 10
                            SankakuY(1) = Fix(((WY + WWyy1) * 10)) / 10
                            SankakuY(2) = Fix(((WY + WWyy2) * 10)) / 10
                        End If
                    ElseIf SutiNyurokuData(16) = 3 Then
                        i_yuka = Kaku4Count
                        If SutiNyurokuData(17) <> 0 Then
                            SankakuX(0) = Fix(((WX + SutiNyurokuZahyo(0, 0)) * 10)) / 10
                            SankakuX(1) = Fix(((WX + SutiNyurokuZahyo(1, 0)) * 10)) / 10
                            SankakuX(2) = Fix(((WX + SutiNyurokuZahyo(2, 0)) * 10)) / 10
                            SankakuY(0) = Fix(((WY + SutiNyurokuZahyo(0, 1)) * 10)) / 10
                            SankakuY(1) = Fix(((WY + SutiNyurokuZahyo(1, 1)) * 10)) / 10
                            SankakuY(2) = Fix(((WY + SutiNyurokuZahyo(2, 1)) * 10)) / 10
                        Else
                            SankakuX(0) = Fix(((WX + WWxx1) * 10)) / 10
                            SankakuX(1) = Fix(((WX + WWxx2) * 10)) / 10
                            SankakuX(2) = Fix(((WX + WWxx2) * 10)) / 10
                            SankakuY(0) = Fix(((WY + WWyy2) * 10)) / 10
                            SankakuY(1) = Fix(((WY + WWyy2) * 10)) / 10
                            SankakuY(2) = Fix(((WY + WWyy1) * 10)) / 10
                        End If
                    ElseIf SutiNyurokuData(16) = 4 Then
                        i_yuka = Kaku4Count
                        If SutiNyurokuData(17) <> 0 Then
                            SankakuX(0) = Fix(((WX + SutiNyurokuZahyo(1, 0)) * 10)) / 10
                            SankakuX(1) = Fix(((WX + SutiNyurokuZahyo(2, 0)) * 10)) / 10
                            SankakuX(2) = Fix(((WX + SutiNyurokuZahyo(3, 0)) * 10)) / 10
                            SankakuY(0) = Fix(((WY + SutiNyurokuZahyo(1, 1)) * 10)) / 10
                            SankakuY(1) = Fix(((WY + SutiNyurokuZahyo(2, 1)) * 10)) / 10
                            SankakuY(2) = Fix(((WY + SutiNyurokuZahyo(3, 1)) * 10)) / 10
                        Else
                            SankakuX(0) = Fix(((WX + WWxx1) * 10)) / 10
                            SankakuX(1) = Fix(((WX + WWxx2) * 10)) / 10
                            SankakuX(2) = Fix(((WX + WWxx2) * 10)) / 10
                            SankakuY(0) = Fix(((WY + WWyy1) * 10)) / 10
                            SankakuY(1) = Fix(((WY + WWyy1) * 10)) / 10
                            SankakuY(2) = Fix(((WY + WWyy2) * 10)) / 10
                        End If
                    End If
                    ' Same centroid step as for WorkStyle 7, applied to the chosen three corners.
                    Bmin = (SankakuX(1) + SankakuX(2)) / 2
                    If SankakuX(0) < Bmin Then
                        J_ZahyoX = Fix(((Bmin - ((Bmin - SankakuX(0)) / 3)) * 10)) / 10
                    Else
                        J_ZahyoX = Fix(((Bmin + ((SankakuX(0) - Bmin) / 3)) * 10)) / 10
                    End If
                    Bmin = (SankakuY(1) + SankakuY(2)) / 2
                    If SankakuY(0) < Bmin Then
                        J_ZahyoY = Fix(((Bmin - ((Bmin - SankakuY(0)) / 3)) * 10)) / 10
                    Else
                        J_ZahyoY = Fix(((Bmin + ((SankakuY(0) - Bmin) / 3)) * 10)) / 10
                    End If
                End If
            End If
        Else
            ' The candidate was prepared by the caller, so every quad is scanned; one is skipped
            ' only through the JuhukuKobetuNo check below.
            i_yuka = Kaku4Count
        End If
        ' First pass: the candidate is compared with the bounding box of each stored quad whose
        ' index is at most i_yuka.
        If LineCount > 0 And Kaku4Count > 0 Then
            For i = 1 To i_yuka
                p = 0
                For j = 1 To LineCount
                    ' A quad's edges are the CadData rows with its index in column 9, Kaisu in
                    ' column 8, kind 2 or 21 in column 0 and 0 in column 11; columns 1 to 4 hold
                    ' the edge's end points. Every quad rescans all lines, so the cost is i_yuka ×
                    ' LineCount.
                    If CadData(j, 9) = i And CadData(j, 8) = Kaisu And (CadData(j, 0) = 2 Or CadData(j, 0) = 21) And CadData(j, 11) = 0 Then
                        ' In modes 41 and 42, quad JuhukuKobetuNo is the candidate itself. Leaving
                        ' the j loop drops it, because p is reset for the next i.
                        If (JuhukuYukaSeiri = 41 Or JuhukuYukaSeiri = 42) And JuhukuKobetuNo = i Then Exit For
                        p = p + 1
                        ' The first edge seeds the box with its own sorted X and Y ranges, and
                        ' edges 2 to 4 widen it. Edges after the fourth are ignored, and a quad
                        ' with fewer than four matching edges is never tested.
                        If p = 1 Then
                            If CadData(j, 1) <= CadData(j, 3) Then
                                xx = CadData(j, 1) : WW = CadData(j, 3)
                            Else
                                WW = CadData(j, 1) : xx = CadData(j, 3)
                            End If
                            If CadData(j, 2) <= CadData(j, 4) Then
                                yy = CadData(j, 2) : HH = CadData(j, 4)
                            Else
                                HH = CadData(j, 2) : yy = CadData(j, 4)
                            End If
                        ElseIf p = 2 Or p = 3 Or p = 4 Then
                            If CadData(j, 1) <= CadData(j, 3) Then
                                If xx > CadData(j, 1) Then xx = CadData(j, 1)
                                If WW < CadData(j, 3) Then WW = CadData(j, 3)
                            Else
                                If xx > CadData(j, 3) Then xx = CadData(j, 3)
                                If WW < CadData(j, 1) Then WW = CadData(j, 1)
                            End If
                            If CadData(j, 2) <= CadData(j, 4) Then
                                If yy > CadData(j, 2) Then yy = CadData(j, 2)
                                If HH < CadData(j, 4) Then HH = CadData(j, 4)
                            Else
                                If yy > CadData(j, 4) Then yy = CadData(j, 4)
                                If HH < CadData(j, 2) Then HH = CadData(j, 2)
                            End If
                            ' The box is complete only after the fourth edge, so the tests run
                            ' once per quad.
                            If p = 4 Then
                                ' Rectangle tests, for a sorted candidate from WorkStyle 3,
                                ' two-corner numeric entry, or mode 41.
                                If (JuhukuYukaSeiri = 0 And (WorkStyle = 3 Or (WorkStyle = 35 And SutiNyurokuData(16) = 0 And SutiNyurokuData(17) = 0))) Or JuhukuYukaSeiri = 41 Then
                                    ' An overlap is any of these: both candidate corners inside
                                    ' the box, the centre strictly inside (no margin), any single
                                    ' candidate corner inside, the box wholly within the
                                    ' candidate, or any box corner inside the candidate. The
                                    ' corner tests use the JuhukuGosa margin, so with a box from 0
                                    ' to 100 a corner at x = 99.5 does not count but one at x =
                                    ' 98.5 does.
                                    If (VWxx1 > (xx + JuhukuGosa) And VWxx1 < (WW - JuhukuGosa)) And (VWxx3 > (xx + JuhukuGosa) And VWxx3 < (WW - JuhukuGosa)) And (VWyy1 > (yy + JuhukuGosa) And VWyy1 < (HH - JuhukuGosa)) And (VWyy3 > (yy + JuhukuGosa) And VWyy3 < (HH - JuhukuGosa)) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    ElseIf (J_ZahyoX > xx And J_ZahyoX < WW And J_ZahyoY > yy And J_ZahyoY < HH) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    ElseIf (VWxx1 > (xx + JuhukuGosa) And VWxx1 < (WW - JuhukuGosa)) And (VWyy1 > (yy + JuhukuGosa) And VWyy1 < (HH - JuhukuGosa)) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    ElseIf (VWxx1 > (xx + JuhukuGosa) And VWxx1 < (WW - JuhukuGosa)) And (VWyy3 > (yy + JuhukuGosa) And VWyy3 < (HH - JuhukuGosa)) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    ElseIf (VWxx3 > (xx + JuhukuGosa) And VWxx3 < (WW - JuhukuGosa)) And (VWyy1 > (yy + JuhukuGosa) And VWyy1 < (HH - JuhukuGosa)) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    ElseIf (VWxx3 > (xx + JuhukuGosa) And VWxx3 < (WW - JuhukuGosa)) And (VWyy3 > (yy + JuhukuGosa) And VWyy3 < (HH - JuhukuGosa)) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    ElseIf (xx >= VWxx1 And xx <= VWxx3) And (WW >= VWxx1 And WW <= VWxx3) And (yy >= VWyy1 And yy <= VWyy3) And (HH >= VWyy1 And HH <= VWyy3) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    ElseIf (xx > (VWxx1 + JuhukuGosa) And xx < (VWxx3 - JuhukuGosa)) And (yy > (VWyy1 + JuhukuGosa) And yy < (VWyy3 - JuhukuGosa)) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    ElseIf (xx > (VWxx1 + JuhukuGosa) And xx < (VWxx3 - JuhukuGosa)) And (HH > (VWyy1 + JuhukuGosa) And HH < (VWyy3 - JuhukuGosa)) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    ElseIf (WW > (VWxx1 + JuhukuGosa) And WW < (VWxx3 - JuhukuGosa)) And (yy > (VWyy1 + JuhukuGosa) And yy < (VWyy3 - JuhukuGosa)) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    ElseIf (WW > (VWxx1 + JuhukuGosa) And WW < (VWxx3 - JuhukuGosa)) And (HH > (VWyy1 + JuhukuGosa) And HH < (VWyy3 - JuhukuGosa)) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    End If
                                ElseIf (JuhukuYukaSeiri = 0 And WorkStyle = 35 And SutiNyurokuData(16) = 0 And SutiNyurokuData(17) <> 0) Or JuhukuYukaSeiri = 42 Then
                                    If (VWxx1 >= (xx + JuhukuGosa) And VWxx1 <= (WW - JuhukuGosa)) And (VWyy1 >= (yy + JuhukuGosa) And VWyy1 <= (HH - JuhukuGosa)) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    ElseIf (J_ZahyoX > xx And J_ZahyoX < WW And J_ZahyoY > yy And J_ZahyoY < HH) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    ElseIf (VWxx2 >= (xx + JuhukuGosa) And VWxx2 <= (WW - JuhukuGosa)) And (VWyy2 >= (yy + JuhukuGosa) And VWyy2 <= (HH - JuhukuGosa)) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    ElseIf (VWxx3 >= (xx + JuhukuGosa) And VWxx3 <= (WW - JuhukuGosa)) And (VWyy3 >= (yy + JuhukuGosa) And VWyy3 <= (HH - JuhukuGosa)) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    ElseIf (VWxx4 >= (xx + JuhukuGosa) And VWxx4 <= (WW - JuhukuGosa)) And (VWyy4 >= (yy + JuhukuGosa) And VWyy4 <= (HH - JuhukuGosa)) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    End If
                                ElseIf (JuhukuYukaSeiri = 0 And (WorkStyle = 7 Or (WorkStyle = 35 And SutiNyurokuData(16) > 0))) Or JuhukuYukaSeiri = 30 Then
                                    If (SankakuX(0) >= xx And SankakuX(0) <= WW) And (SankakuX(1) >= xx And SankakuX(1) <= WW) And (SankakuX(2) >= xx And SankakuX(2) <= WW) And (SankakuY(0) >= yy And SankakuY(0) <= HH) And (SankakuY(1) >= yy And SankakuY(1) <= HH) And (SankakuY(2) >= yy And SankakuY(2) <= HH) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    ElseIf (J_ZahyoX > xx And J_ZahyoX < WW And J_ZahyoY > yy And J_ZahyoY < HH) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    ElseIf (SankakuX(0) > (xx + JuhukuGosa) And SankakuX(0) < (WW - JuhukuGosa)) And (SankakuY(0) > (yy + JuhukuGosa) And SankakuY(0) < (HH - JuhukuGosa)) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    ElseIf (SankakuX(1) > (xx + JuhukuGosa) And SankakuX(1) < (WW - JuhukuGosa)) And (SankakuY(1) > (yy + JuhukuGosa) And SankakuY(1) < (HH - JuhukuGosa)) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    ElseIf (SankakuX(2) > (xx + JuhukuGosa) And SankakuX(2) < (WW - JuhukuGosa)) And (SankakuY(2) > (yy + JuhukuGosa) And SankakuY(2) < (HH - JuhukuGosa)) Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next j
            Next i
            ' Second pass, rectangle modes only: finds stored shapes lying wholly inside the
            ' candidate rectangle, with inclusive bounds and no margin. It relies on VWxx1 <=
            ' VWxx3 and VWyy1 <= VWyy3.
            If (JuhukuYukaSeiri = 0 And WorkStyle = 3) Or JuhukuYukaSeiri = 41 Then
                If Kaku3Count > 0 Then
                    ' Stored triangles are the CadData rows of kind 5 or 51 with the triangle's
                    ' index in column 9. The start point (columns 1 and 2) of each of the first
                    ' three rows is taken as a vertex.
                    For i = 1 To Kaku3Count : p = 0
                        For j = 1 To LineCount
                            If CadData(j, 9) = i And CadData(j, 8) = Kaisu And (CadData(j, 0) = 5 Or CadData(j, 0) = 51) Then
                                p = p + 1
                                If p = 1 Then
                                    ' Here xx, yy, WW, HH, Bmin0 and Bmax0 are reused as vertex
                                    ' coordinates, not as box limits.
                                    xx = CadData(j, 1) : yy = CadData(j, 2)
                                ElseIf p = 2 Then
                                    WW = CadData(j, 1) : HH = CadData(j, 2)
                                ElseIf p = 3 Then
                                    ' Reaching the third vertex triggers the test; any further
                                    ' rows are ignored.
                                    Bmin0 = CadData(j, 1) : Bmax0 = CadData(j, 2)
                                    If VWxx1 <= xx And VWxx3 >= xx And VWyy1 <= yy And VWyy3 >= yy And _
                                        VWxx1 <= WW And VWxx3 >= WW And VWyy1 <= HH And VWyy3 >= HH And _
                                        VWxx1 <= Bmin0 And VWxx3 >= Bmin0 And VWyy1 <= Bmax0 And VWyy3 >= Bmax0 Then
                                        YukaJuhukuUMU = True : Exit Sub
                                    End If
                                End If
                            End If
                        Next j
                    Next i
                End If
                ' Quads whose edges carry a non-zero column 11 were skipped in the first pass and
                ' are checked here by their four start points. This loop runs over all Kaku4Count
                ' quads and does not skip JuhukuKobetuNo.
                For i = 1 To Kaku4Count : p = 0
                    For j = 1 To LineCount
                        If CadData(j, 9) = i And CadData(j, 8) = Kaisu And (CadData(j, 0) = 2 Or CadData(j, 0) = 21) And CadData(j, 11) <> 0 Then
                            p = p + 1
                            If p = 1 Then
                                xx = CadData(j, 1) : yy = CadData(j, 2)
                            ElseIf p = 2 Then
                                WW = CadData(j, 1) : HH = CadData(j, 2)
                            ElseIf p = 3 Then
                                Bmin0 = CadData(j, 1) : Bmax0 = CadData(j, 2)
                            ElseIf p = 4 Then
                                Bmin1 = CadData(j, 1) : Bmax1 = CadData(j, 2)
                                ' An overlap only when all four vertices lie within the candidate
                                ' rectangle, borders included.
                                If VWxx1 <= xx And VWxx3 >= xx And VWyy1 <= yy And VWyy3 >= yy And _
                                    VWxx1 <= WW And VWxx3 >= WW And VWyy1 <= HH And VWyy3 >= HH And _
                                    VWxx1 <= Bmin0 And VWxx3 >= Bmin0 And VWyy1 <= Bmax0 And VWyy3 >= Bmax0 And _
                                    VWxx1 <= Bmin1 And VWxx3 >= Bmin1 And VWyy1 <= Bmax1 And VWyy3 >= Bmax1 Then
                                    YukaJuhukuUMU = True : Exit Sub
                                End If
                            End If
                        End If
                    Next j
                Next i
            End If
        End If
        ' The remaining checks run in a fixed order, each only while YukaJuhukuUMU is still False.
        ' The result of the last one that runs stays in the flag for the caller.
        Call YukaJuhukuCHK1()
        If YukaJuhukuUMU = True Then Exit Sub
        Call YukaJuhukuCHK2()
        If YukaJuhukuUMU = True Then Exit Sub
        Call YukaJuhukuCHK3()
        If YukaJuhukuUMU = True Then Exit Sub
        Call YukaJuhukuCHK4()
        If YukaJuhukuUMU = True Then Exit Sub
        Call YukaJuhukuCHK5()
        If YukaJuhukuUMU = True Then Exit Sub
        Call YukaJuhukuCHK6()
    End Sub
End Class
