' Tests whether a horizontal test line at VWyy1 to VWyy4 crosses a triangle stored in CadData for
' the current Kaisu, with the matching VWxx value lying inside that crossing, and sets
' YukaJuhukuUMU to True on the first such hit. Rows are grouped by column 9, and the first three
' qualifying rows of each group form a closed triangle in the shared aaaX/aaaY arrays. Each
' triangle edge is intersected with every test line. When one line yields two crossings, its VWxx
' value must lie strictly between them with a JuhukuGosa margin on each side. JuhukuYukaSeiri,
' WorkStyle and SutiNyurokuData decide whether two lines (VWyy1, VWyy3) or all four are tested.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The only result is YukaJuhukuUMU being set to True; nothing here sets it back to False, so a
    ''' True left by an earlier call stays True.
    ''' </summary>
    Private Sub YukaJuhukuCHK4()
        ''床重複チェック処理（階段）
        Dim S, M, GyoULX1, GyoULY1, GyoLRX1, GyoLRY1 As Double
        Dim n As Double
        Dim NumOfSect As Integer
        Dim i1, i2, j1, j2, i3, j3 As Integer
        Dim z1, z2 As Double
        Dim z3, z4 As Double
        Dim z5, z6 As Double
        Dim H1(4), H2(4) As Double
        Dim Pt1 As Integer
        Dim k As Integer
        Dim A, B, C, D, DD As Double
        Dim HennkeiX1, HennkeiY1, HennkeiX2, HennkeiY2 As Double
        Dim HennkeiX3, HennkeiY3, HennkeiX4, HennkeiY4, Kyori As Double
        Dim iHennkeiX3, iHennkeiY3, iHennkeiX4, iHennkeiY4 As Double
        Dim BW_DIM1, BW_DIM2 As Double
        Dim BW_LNG As Double
        Dim A2, B2, C2, D2, DD2 As Double
        ' H1 and H2 are cut to two slots each, one per crossing; k is checked as soon as it
        ' reaches 2 and the edge loop is then left, so index 2 is never written. H1 keeps the
        ' crossing x, and H2 keeps its y, which always equals the test line's y.
        ReDim H1(1)
        ReDim H2(1)
        HennkeiX1 = 0
        HennkeiY1 = 0
        HennkeiX3 = 0
        HennkeiY3 = 0
        HennkeiX2 = 0
        HennkeiY2 = 0
        HennkeiX4 = 0
        HennkeiY4 = 0
        ' Tolerance for the determinant M; with a horizontal test line M is 200000 times the
        ' edge's rise, so only edges that are flat or nearly flat are skipped.
        n = 0.000001

        ' A JuhukuYukaSeiri of 30 turns the whole check off.
        If JuhukuYukaSeiri = 30 Then
            Exit Sub
        End If

        ' The combined count must be at least one, but only the Kaku3Count groups are examined
        ' below, so with Kaku3Count at zero nothing is tested.
        If Kaku4Count + Kaku3Count < 1 Then
            Exit Sub
        End If

        w = CInt(Int(Me.main_bord.Width / scaleFactor))
        GyoULX1 = -100000
        GyoULY1 = 100000
        If Kaku3Count > 0 Then
            ''Ｘ座標指定レコードカウント
            For j1 = 1 To Kaku3Count                          ''開口数分セット
                ' Pt1 counts this group's qualifying rows in row order and is reset for each
                ' group, so vertex order follows row order.
                Pt1 = 0
                For i1 = 1 To LineCount                 ''データ数分セット
                    ' A row qualifies when column 9 is the group, column 8 equals Kaisu and column
                    ' 0 is 5 or 51; columns 1 and 2 give its x and y. VB And/Or evaluate every
                    ' operand, so all three columns are read for every row.
                    If (CadData(i1, 9) = j1) And (CadData(i1, 8) = Kaisu) And ((CadData(i1, 0) = 5) Or (CadData(i1, 0) = 51)) Then
                        Pt1 = Pt1 + 1
                        ' The first point is also copied to slot 3, so the edge loop can always
                        ' read i3 + 1 and edge 2 closes the triangle back to the first point.
                        If Pt1 = 1 Then
                            aaaX(0) = CadData(i1, 1)
                            aaaY(0) = CadData(i1, 2)
                            aaaX(3) = CadData(i1, 1)
                            aaaY(3) = CadData(i1, 2)
                        ElseIf Pt1 = 2 Then
                            aaaX(1) = CadData(i1, 1)
                            aaaY(1) = CadData(i1, 2)
                        ElseIf Pt1 = 3 Then
                            ' The third point completes the triangle and all testing happens at
                            ' this point; a group with fewer than three qualifying rows is never
                            ' tested.
                            aaaX(2) = CadData(i1, 1)
                            aaaY(2) = CadData(i1, 2)
                            ' Two-line mode: JuhukuYukaSeiri 0 with WorkStyle 3, or WorkStyle 35
                            ' with SutiNyurokuData(16) and (17) both 0, or JuhukuYukaSeiri 41
                            ' alone. The Or operands are all evaluated, so SutiNyurokuData must
                            ' have indexes 16 and 17 even when WorkStyle is 3.
                            If (JuhukuYukaSeiri = 0 And (WorkStyle = 3 Or (WorkStyle = 35 And SutiNyurokuData(16) = 0 And SutiNyurokuData(17) = 0)) Or JuhukuYukaSeiri = 41) Then
                                ' i2 = 0 pairs the line at VWyy1 with VWxx1, and i2 = 1 pairs
                                ' VWyy3 with VWxx3.
                                For i2 = 0 To 1
                                    If i2 = 0 Then
                                        ' The test line runs from x -100000 to 100000 at a fixed
                                        ' y; its ends are never range-checked, so only its y
                                        ' matters.
                                        GyoULX1 = -100000
                                        GyoULY1 = VWyy1
                                        GyoLRX1 = 100000
                                        GyoLRY1 = VWyy1
                                    Else
                                        GyoULX1 = -100000
                                        GyoULY1 = VWyy3
                                        GyoLRX1 = 100000
                                        GyoLRY1 = VWyy3
                                    End If

                                    ' Coefficients are set so that A*x + C*y + DD = 0 on the line.
                                    ' For this horizontal line A = 0, C = 200000 and DD =
                                    ' -200000*y, so y = 5 gives DD = -1000000.
                                    B = GyoLRX1 - GyoULX1
                                    D = GyoLRY1 - GyoULY1
                                    A = -D
                                    C = B
                                    DD = GyoULX1 * GyoLRY1 - GyoLRX1 * GyoULY1
                                    ' k counts crossings found on the current test line and
                                    ' restarts at zero for each line.
                                    k = 0
                                    ' Edge i3 runs from vertex i3 to vertex i3 + 1. Example
                                    ' triangle: (0,0), (10,0), (5,10).
                                    For i3 = 0 To 2                         ''全部1回＝ダメ（角度計算）
                                        HennkeiX1 = aaaX(i3)                      ''変換座標
                                        HennkeiY1 = aaaY(i3)
                                        HennkeiX2 = aaaX(i3 + 1)
                                        HennkeiY2 = aaaY(i3 + 1)
                                        ' Same line form for the edge; for edge 1, from (10,0) to
                                        ' (5,10), this gives A2 = -10, C2 = -5 and DD2 = 10*10 -
                                        ' 5*0 = 100.
                                        B2 = HennkeiX2 - HennkeiX1
                                        D2 = HennkeiY2 - HennkeiY1
                                        A2 = -D2       ''ナゾ
                                        C2 = B2
                                        DD2 = HennkeiX1 * HennkeiY2 - HennkeiX2 * HennkeiY1
                                        ' M is zero when the edge is parallel to the test line.
                                        ' For edge 1 against y = 5: 0*(-5) - (-10)*200000 =
                                        ' 2000000.
                                        M = A * C2 - A2 * C

                                        ' Parallel edges give no crossing, so edge 0 of the
                                        ' example, (0,0) to (10,0), is skipped, and so is a flat
                                        ' edge lying on the test line.
                                        If Math.Abs(M) < n Then
                                            Continue For
                                        End If
                                        ' Cramer's rule gives the crossing of the two unbounded
                                        ' lines, used unrounded. Index 4 is scratch space, so
                                        ' aaaX and aaaY need at least five slots.
                                        aaaX(4) = (C * DD2 - C2 * DD) / M
                                        ' Example: x = (200000*100 - (-5)*(-1000000)) / 2000000 =
                                        ' 7.5 and y = (-10*-1000000 - 0) / 2000000 = 5, so edge 1
                                        ' is crossed at (7.5, 5).
                                        aaaY(4) = (A2 * DD - A * DD2) / M
                                        ' Only the opening edge is range-checked, so the reference
                                        ' line behaves as unbounded. The x test is inclusive at
                                        ' both ends; the y test excludes the edge's start and
                                        ' includes its end, so each vertex counts once, for the
                                        ' edge that ends there.
                                        If aaaX(i3) = aaaX(i3 + 1) Then
                                            ' For a vertical edge the crossing x equals the edge
                                            ' x, so only the y span is tested.
                                            If (aaaY(i3) <= aaaY(i3 + 1) And aaaY(i3) < aaaY(4) And aaaY(4) <= aaaY(i3 + 1)) Then
                                                GoTo Exist1
                                            ElseIf (aaaY(i3) > aaaY(i3 + 1) And aaaY(i3) > aaaY(4) And aaaY(4) >= aaaY(i3 + 1)) Then
                                                GoTo Exist1
                                            Else
                                                GoTo Lp12
                                            End If
                                        Else
                                            ' Edge running toward larger x: the crossing must lie
                                            ' inside the x span, and then also inside the y span.
                                            ' In the example, edge 1 runs leftward (10 to 5), so
                                            ' it is checked by the next branch and passes at x =
                                            ' 7.5.
                                            If (aaaX(i3) <= aaaX(i3 + 1) And aaaX(i3) <= aaaX(4) And aaaX(4) <= aaaX(i3 + 1)) Then
                                                If (aaaY(i3) <= aaaY(i3 + 1) And aaaY(i3) < aaaY(4) And aaaY(4) <= aaaY(i3 + 1)) Then
                                                    GoTo Exist1
                                                ElseIf (aaaY(i3) > aaaY(i3 + 1) And aaaY(i3) > aaaY(4) And aaaY(4) >= aaaY(i3 + 1)) Then
                                                    GoTo Exist1
                                                Else
                                                    GoTo Lp12
                                                End If
                                            ElseIf (aaaX(i3) > aaaX(i3 + 1) And aaaX(i3) >= aaaX(4) And aaaX(4) >= aaaX(i3 + 1)) Then
                                                If (aaaY(i3) <= aaaY(i3 + 1) And aaaY(i3) < aaaY(4) And aaaY(4) <= aaaY(i3 + 1)) Then
                                                    GoTo Exist1
                                                ElseIf (aaaY(i3) > aaaY(i3 + 1) And aaaY(i3) > aaaY(4) And aaaY(4) >= aaaY(i3 + 1)) Then
                                                    GoTo Exist1
                                                Else
                                                    GoTo Lp12
                                                End If
                                            Else
                                                ' The crossing lies outside the edge's x span and is
                                                ' ignored.
                                                GoTo Lp12
                                            End If
                                        End If
Exist1:
                                        ' Records the crossing. In the example, edge 1 gives H1(0)
                                        ' = 7.5, and edge 2, from (5,10) to (0,0), gives H1(1) =
                                        ' 2.5.
                                        H1(k) = aaaX(4)
                                        H2(k) = aaaY(4)
                                        k = k + 1
                                        ' A second crossing means the line has entered and left
                                        ' the triangle, and the span between the two crossings is
                                        ' compared with this line's VWxx value.
                                        If k = 2 Then
                                            If i2 = 0 Then
                                                ' The crossings come in edge order, so either x may
                                                ' be the smaller one, and the mirrored test below
                                                ' covers the other order.
                                                If H1(0) < H1(1) Then
                                                    ' The bounds are strict and pulled in by JuhukuGosa.
                                                    ' With crossings 2.5 and 7.5 and a JuhukuGosa of
                                                    ' 0.5, the value must lie in (3, 7): 5 is flagged,
                                                    ' while 3 or 7 is not.
                                                    If (VWxx1 > (H1(0) + JuhukuGosa) And VWxx1 < (H1(1) - JuhukuGosa)) Then
                                                        ' Lp14 leaves every loop at once, so the first hit
                                                        ' ends the check and later lines and groups are not
                                                        ' examined.
                                                        YukaJuhukuUMU = True
                                                        GoTo Lp14
                                                    Else
                                                        ' No hit: the remaining edges are skipped and the
                                                        ' next test line is tried.
                                                        GoTo Lp11
                                                    End If
                                                Else
                                                    ' Descending order, as in the example (7.5 then
                                                    ' 2.5); a miss here falls through to Lp11 as well.
                                                    If (VWxx1 < (H1(0) - JuhukuGosa) And VWxx1 > (H1(1) + JuhukuGosa)) Then
                                                        YukaJuhukuUMU = True
                                                        GoTo Lp14
                                                    End If
                                                End If
                                            ElseIf i2 = 1 Then
                                                If H1(0) < H1(1) Then
                                                    If (VWxx3 > (H1(0) + JuhukuGosa) And VWxx3 < (H1(1) - JuhukuGosa)) Then
                                                        YukaJuhukuUMU = True
                                                        GoTo Lp14
                                                    Else
                                                        GoTo Lp11
                                                    End If
                                                Else
                                                    If (VWxx3 < (H1(0) - JuhukuGosa) And VWxx3 > (H1(1) + JuhukuGosa)) Then
                                                        YukaJuhukuUMU = True
                                                        GoTo Lp14
                                                    End If
                                                End If
                                            End If
Lp11:
                                            ' Leaves only the edge loop, so testing goes on with
                                            ' the next i2 line.
                                            Exit For
                                        End If
' Reached when a crossing lies off its edge; the next edge is tried and k is unchanged.
Lp12:
                                    Next i3
                                Next i2
                            ElseIf (JuhukuYukaSeiri = 0 And WorkStyle = 35 And SutiNyurokuData(16) = 0 And SutiNyurokuData(17) <> 0) Or JuhukuYukaSeiri = 42 Then
                                ' Four-line mode: JuhukuYukaSeiri 0 with WorkStyle 35,
                                ' SutiNyurokuData(16) = 0 and (17) nonzero, or JuhukuYukaSeiri 42
                                ' alone; any other setting leaves this group untested. i2 pairs
                                ' VWyy1 to VWyy4 with VWxx1 to VWxx4 in the same order.
                                For i2 = 0 To 3
                                    If i2 = 0 Then
                                        GyoULX1 = -100000
                                        GyoULY1 = VWyy1
                                        GyoLRX1 = 100000
                                        GyoLRY1 = VWyy1
                                    ElseIf i2 = 1 Then
                                        GyoULX1 = -100000
                                        GyoULY1 = VWyy2
                                        GyoLRX1 = 100000
                                        GyoLRY1 = VWyy2
                                    ElseIf i2 = 2 Then
                                        GyoULX1 = -100000
                                        GyoULY1 = VWyy3
                                        GyoLRX1 = 100000
                                        GyoLRY1 = VWyy3
                                    ElseIf i2 = 3 Then
                                        GyoULX1 = -100000
                                        GyoULY1 = VWyy4
                                        GyoLRX1 = 100000
                                        GyoLRY1 = VWyy4
                                    End If

                                    ' Same line coefficients as in the two-line branch, rebuilt
                                    ' for each of the four y values.
                                    B = GyoLRX1 - GyoULX1
                                    D = GyoLRY1 - GyoULY1
                                    A = -D
                                    C = B
                                    DD = GyoULX1 * GyoLRY1 - GyoLRX1 * GyoULY1
                                    ' The crossing count restarts for each line, so crossings on
                                    ' different lines are never paired.
                                    k = 0
                                    For i3 = 0 To 2                         ''全部1回＝ダメ（角度計算）
                                        HennkeiX1 = aaaX(i3)                      ''変換座標
                                        HennkeiY1 = aaaY(i3)
                                        HennkeiX2 = aaaX(i3 + 1)
                                        HennkeiY2 = aaaY(i3 + 1)
                                        B2 = HennkeiX2 - HennkeiX1
                                        D2 = HennkeiY2 - HennkeiY1
                                        A2 = -D2       ''ナゾ
                                        C2 = B2
                                        DD2 = HennkeiX1 * HennkeiY2 - HennkeiX2 * HennkeiY1
                                        M = A * C2 - A2 * C

                                        If Math.Abs(M) < n Then
                                            Continue For
                                        End If
                                        ' Same crossing formula and edge-span rules as in the
                                        ' two-line branch, including the exclusive start and
                                        ' inclusive end in y.
                                        aaaX(4) = (C * DD2 - C2 * DD) / M
                                        aaaY(4) = (A2 * DD - A * DD2) / M
                                        If aaaX(i3) = aaaX(i3 + 1) Then
                                            If (aaaY(i3) <= aaaY(i3 + 1) And aaaY(i3) < aaaY(4) And aaaY(4) <= aaaY(i3 + 1)) Then
                                                GoTo Exist
                                            ElseIf (aaaY(i3) > aaaY(i3 + 1) And aaaY(i3) > aaaY(4) And aaaY(4) >= aaaY(i3 + 1)) Then
                                                GoTo Exist
                                            Else
                                                GoTo Lp13
                                            End If
                                        Else
                                            If (aaaX(i3) <= aaaX(i3 + 1) And aaaX(i3) <= aaaX(4) And aaaX(4) <= aaaX(i3 + 1)) Then
                                                If (aaaY(i3) <= aaaY(i3 + 1) And aaaY(i3) < aaaY(4) And aaaY(4) <= aaaY(i3 + 1)) Then
                                                    GoTo Exist
                                                ElseIf (aaaY(i3) > aaaY(i3 + 1) And aaaY(i3) > aaaY(4) And aaaY(4) >= aaaY(i3 + 1)) Then
                                                    GoTo Exist
                                                Else
                                                    GoTo Lp13
                                                End If
                                            ElseIf (aaaX(i3) > aaaX(i3 + 1) And aaaX(i3) >= aaaX(4) And aaaX(4) >= aaaX(i3 + 1)) Then
                                                If (aaaY(i3) <= aaaY(i3 + 1) And aaaY(i3) < aaaY(4) And aaaY(4) <= aaaY(i3 + 1)) Then
                                                    GoTo Exist
                                                ElseIf (aaaY(i3) > aaaY(i3 + 1) And aaaY(i3) > aaaY(4) And aaaY(4) >= aaaY(i3 + 1)) Then
                                                    GoTo Exist
                                                Else
                                                    GoTo Lp13
                                                End If
                                            Else
                                                GoTo Lp13
                                            End If
                                        End If
Exist:
                                        ' Records the crossing x in the slot given by k; H2 is
                                        ' filled but not read here.
                                        H1(k) = aaaX(4)
                                        H2(k) = aaaY(4)
                                        k = k + 1
                                        ' After two crossings, each i2 case compares its own VWxx
                                        ' value against the pair, using the same JuhukuGosa
                                        ' margins and both orderings.
                                        If k = 2 Then
                                            If i2 = 0 Then
                                                If H1(0) < H1(1) Then
                                                    If (VWxx1 > (H1(0) + JuhukuGosa) And VWxx1 < (H1(1) - JuhukuGosa)) Then
                                                        YukaJuhukuUMU = True
                                                        GoTo Lp14
                                                    Else
                                                        GoTo Lp10
                                                    End If
                                                Else
                                                    If (VWxx1 < (H1(0) - JuhukuGosa) And VWxx1 > (H1(1) + JuhukuGosa)) Then
                                                        YukaJuhukuUMU = True
                                                        GoTo Lp14
                                                    End If
                                                End If
                                            ElseIf i2 = 1 Then
                                                If H1(0) < H1(1) Then
                                                    If (VWxx2 > (H1(0) + JuhukuGosa) And VWxx2 < (H1(1) - JuhukuGosa)) Then
                                                        YukaJuhukuUMU = True
                                                        GoTo Lp14
                                                    Else
                                                        GoTo Lp10
                                                    End If
                                                Else
                                                    If (VWxx2 < (H1(0) - JuhukuGosa) And VWxx2 > (H1(1) + JuhukuGosa)) Then
                                                        YukaJuhukuUMU = True
                                                        GoTo Lp14
                                                    End If
                                                End If
                                            ElseIf i2 = 2 Then
                                                If H1(0) < H1(1) Then
                                                    If (VWxx3 > (H1(0) + JuhukuGosa) And VWxx3 < (H1(1) - JuhukuGosa)) Then
                                                        YukaJuhukuUMU = True
                                                        GoTo Lp14
                                                    Else
                                                        GoTo Lp10
                                                    End If
                                                Else
                                                    If (VWxx3 < (H1(0) - JuhukuGosa) And VWxx3 > (H1(1) + JuhukuGosa)) Then
                                                        YukaJuhukuUMU = True
                                                        GoTo Lp14
                                                    End If
                                                End If
                                            ElseIf i2 = 3 Then
                                                If H1(0) < H1(1) Then
                                                    If (VWxx4 > (H1(0) + JuhukuGosa) And VWxx4 < (H1(1) - JuhukuGosa)) Then
                                                        YukaJuhukuUMU = True
                                                        GoTo Lp14
                                                    Else
                                                        GoTo Lp10
                                                    End If
                                                Else
                                                    If (VWxx4 < (H1(0) - JuhukuGosa) And VWxx4 > (H1(1) + JuhukuGosa)) Then
                                                        YukaJuhukuUMU = True
                                                        GoTo Lp14
                                                    End If
                                                End If
                                            End If
' Whether the span test missed in ascending or descending order, the edge loop ends here and the
' next test line is tried.
Lp10:
                                            Exit For
                                        End If
Lp13:
                                    Next i3
                                Next i2
                            End If
                            ' Leaves the row scan once the third point has been handled, whichever
                            ' mode branch ran or none, so later rows of the same group never take
                            ' part.
                            Exit For
                        End If
                    End If
                Next i1
            Next j1
        End If
' Common exit for the first detected hit.
Lp14:
    End Sub
End Class
