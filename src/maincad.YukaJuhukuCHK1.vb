' Decides whether the point (J_ZahyoX, J_ZahyoY) lies inside any of the three-cornered shapes
' stored in CadData, and sets the shared flag YukaJuhukuUMU to True when it does. YukaJuhukuCHK1
' collects each shape's corner rows, lays a horizontal line through J_ZahyoY, and keeps where it
' crosses the shape's edges. The point counts as inside when its X lies between the two crossings
' by more than JuhukuGosa. In WorkStyle 3, a corner inside the box VWxx1..VWxx3, VWyy1..VWyy3 also
' counts. The flag is never set back to False here, so any value it had before the call is kept
' unless a hit is found.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Margin kept on both sides of the crossing range, so a point closer than this to a shape's
    ''' side is not reported as overlapping.
    ''' </summary>
    Dim JuhukuGosa As Object

#Region "床 重複チェック"

    '----------------------------------------------------------------------
    '   床重複チェック処理
    '　床 　Module1.YukaJuhukuUMU     =TRUE :重複あり   FALSE:重複なし　 Public変数Module1.vb
    '#######################################################################
    Private Sub YukaJuhukuCHK1()
        '正当性　テストOK=01.02..15 ' 線分の交点 
        '線分 s1(x1,y1)-e1(x2,y2)と s2(x3,y3)-e2(x4,y4) の交点を求める。 
        Dim i As Integer
        Dim jj As Integer
        Dim Flg As Integer
        Dim zz As Integer
        Dim kaisu01 As Integer
        Dim Kaku3Rosuu As Integer
        Dim EizoX(1) As Double
        Dim EizoY(1) As Double
        Dim zz01 As Integer
        Dim zz02 As Object
        Dim zz03 As Integer
        Dim zz04 As Object
        Dim x1, y1, x2, y2, x3, y3, x4, y4 As Double
        Dim dx12, dy12, dx34, dy34 As Double
        Dim a, b, c, d, e, f As Double
        Dim det As Double
        ' Compared against det, which works out to 200000 times the edge's y change, so any edge
        ' with a y change below 5e-12 is treated as parallel to the scan line.
        Dim EPS As Double
        '初期設定
        x3 = 0#
        y3 = 0#
        x4 = 0#
        y4 = 0#
        x1 = 0#
        y1 = 0#
        x2 = 0#
        y2 = 0#
        kaisu01 = 0
        Kaku3Rosuu = 0
        '-------------------
        '交点が無い場合の判定に使う
        '判定に使用する定数
        EPS = 0.000001
        '------------------
        If Not LineCount = 0 And Not Kaku3Count = 0 Then  '補助線あり・壁さし線あり
            '-----------------------------------------------------
            w = CInt(Int(main_bord.Width / scaleFactor))
            ' These two values only fix a horizontal line through J_ZahyoY. Crossings are never
            ' checked against them, because the intersection uses the infinite line.
            zz01 = -100000
            zz03 = 100000
            ' Any mode not listed leaves Kaku3Rosuu at 0, so the shape loop does not run.
            ' WorkStyle 7, and WorkStyle 35 with SutiNyurokuData(16) above 0, leave the last shape
            ' out of the check.
            If (JuhukuYukaSeiri = 0 And WorkStyle = 3) Or JuhukuYukaSeiri = 41 Or JuhukuYukaSeiri = 42 Or JuhukuYukaSeiri = 30 Then
                Kaku3Rosuu = Kaku3Count
            ElseIf JuhukuYukaSeiri = 0 And WorkStyle = 7 Then
                Kaku3Rosuu = Kaku3Count - 1
            ElseIf JuhukuYukaSeiri = 0 And WorkStyle = 35 And SutiNyurokuData(16) = 0 Then
                Kaku3Rosuu = Kaku3Count
            ElseIf JuhukuYukaSeiri = 0 And WorkStyle = 35 And SutiNyurokuData(16) > 0 Then
                Kaku3Rosuu = Kaku3Count - 1
            End If
            For i = 1 To Kaku3Rosuu
                Flg = 0
                For jj = 1 To LineCount
                    ' Column 9 holds the shape number, column 8 must match Kaisu, and column 0
                    ' must be 5 or 51. The shape's corners are the matching rows, in row order.
                    If CadData(jj, 9) = i And CadData(jj, 8) = Kaisu And (CadData(jj, 0) = 5 Or CadData(jj, 0) = 51) Then
                        ' In mode 30, shape number JuhukuKobetuNo is left out. The jump ends its
                        ' row scan and goes on to the next shape.
                        If JuhukuYukaSeiri = 30 And JuhukuKobetuNo = i Then
                            GoTo sakuzuskip20
                        End If
                        Flg = Flg + 1
                        If Flg = 1 Then
                            aaaX(0) = CadData(jj, 1)
                            aaaY(0) = CadData(jj, 2)
                            ' The first corner is copied into slot 3 as well, so edge 2 runs from
                            ' corner 2 back to corner 0 and closes the outline.
                            aaaX(3) = CadData(jj, 1)
                            aaaY(3) = CadData(jj, 2)
                        ElseIf Flg = 2 Then
                            aaaX(1) = CadData(jj, 1)
                            aaaY(1) = CadData(jj, 2)
                        Else
                            ' Only the third row fills slot 2. A fourth or later matching row
                            ' repeats the same test on the same three corners.
                            If Flg = 3 Then
                                aaaX(2) = CadData(jj, 1)
                                aaaY(2) = CadData(jj, 2)
                            End If
                            zz02 = aaaY(0)
                            If zz02 < aaaY(1) Then zz02 = aaaY(1)
                            If zz02 < aaaY(2) Then zz02 = aaaY(2)
                            zz04 = aaaY(0)
                            If zz04 > aaaY(1) Then zz04 = aaaY(1)
                            If zz04 > aaaY(2) Then zz04 = aaaY(2)

                            x3 = zz01
                            y3 = J_ZahyoY
                            x4 = zz03
                            y4 = J_ZahyoY
                            '-----------------------
                            dx34 = x4 - x3
                            dy34 = y4 - y3
                            a = -dy34
                            c = dx34
                            e = x3 * y4 - x4 * y3
                            '-----------------------
                            kaisu01 = 0
                            For zz = 0 To 2
                                x1 = aaaX(zz)
                                y1 = aaaY(zz)
                                x2 = aaaX(zz + 1)
                                y2 = aaaY(zz + 1)
                                If WorkStyle = 3 Then
                                    ' The test uses open bounds, so a corner lying exactly on the
                                    ' box edge does not count.
                                    If x1 > VWxx1 And x1 < VWxx3 And y1 > VWyy1 And y1 < VWyy3 Then
                                        YukaJuhukuUMU = True
                                        GoTo kaiuchi01
                                    End If

                                End If
                                '------------------------
                                dx12 = x2 - x1
                                dy12 = y2 - y1
                                b = -dy12
                                d = dx12
                                f = x1 * y2 - x2 * y1

                                det = a * d - b * c
                                ' Edges parallel to the scan line are skipped. For example, with Y
                                ' = 3, the edge (0,0)-(10,0) gives det = 0.
                                If Math.Abs(det) < EPS Then
                                    GoTo kaiuchi08
                                End If
                                ' The crossing is used unrounded. Example: corners
                                ' (0,0),(10,0),(0,10) and Y = 3 give det = 2,000,000 on edge
                                ' (10,0)-(0,10) and a crossing at x = 7, while the vertical edge
                                ' gives x = 0.
                                aaaX(4) = (c * f - d * e) / det
                                aaaY(4) = (b * e - a * f) / det
                                ' The crossing is kept only if it lies within the edge's x and y
                                ' range. A crossing at the edge's end point counts and one at its
                                ' start point does not, so a shared corner is counted once.
                                If aaaX(zz) = aaaX(zz + 1) Then
                                    If aaaY(zz) <= aaaY(zz + 1) And aaaY(zz) < aaaY(4) And aaaY(4) <= aaaY(zz + 1) Then
                                        GoTo kaiuchi03
                                    ElseIf aaaY(zz) > aaaY(zz + 1) And aaaY(zz) > aaaY(4) And aaaY(4) >= aaaY(zz + 1) Then
                                        GoTo kaiuchi03
                                    End If
                                    GoTo kaiuchi08
                                ElseIf aaaX(zz) <= aaaX(zz + 1) And aaaX(zz) <= aaaX(4) And aaaX(4) <= aaaX(zz + 1) Then
                                    If aaaY(zz) <= aaaY(zz + 1) And aaaY(zz) < aaaY(4) And aaaY(4) <= aaaY(zz + 1) Then
                                        GoTo kaiuchi03
                                    ElseIf aaaY(zz) > aaaY(zz + 1) And aaaY(zz) > aaaY(4) And aaaY(4) >= aaaY(zz + 1) Then
                                        GoTo kaiuchi03
                                    End If
                                    GoTo kaiuchi08
                                Else
                                    If aaaX(zz) > aaaX(zz + 1) And aaaX(zz) >= aaaX(4) And aaaX(4) >= aaaX(zz + 1) Then
                                        If aaaY(zz) <= aaaY(zz + 1) And aaaY(zz) < aaaY(4) And aaaY(4) <= aaaY(zz + 1) Then
                                        ElseIf aaaY(zz) > aaaY(zz + 1) And aaaY(zz) > aaaY(4) And aaaY(4) >= aaaY(zz + 1) Then
                                        Else
                                            GoTo kaiuchi08
                                        End If
                                    Else
                                        GoTo kaiuchi08
                                    End If
                                End If
' Crossings arrive in edge order, so the two X values may come in either order. Both orders are
' tested below.
kaiuchi03:
                                EizoX(kaisu01) = aaaX(4)
                                EizoY(kaisu01) = aaaY(4)
                                kaisu01 = kaisu01 + 1
                                If kaisu01 = 2 Then
                                    ' Continuing the example, the crossings come as 7 then 0. With
                                    ' JuhukuGosa 0.5, a point at X = 4 satisfies 4 < 6.5 and 4 >
                                    ' 0.5, so it is marked as an overlap.
                                    If EizoX(0) < EizoX(1) Then
                                        If J_ZahyoX > EizoX(0) + JuhukuGosa And J_ZahyoX < EizoX(1) - JuhukuGosa Then
                                            YukaJuhukuUMU = True
                                            GoTo kaiuchi01
                                        Else
                                            ' Exit For leaves only the edge loop. The row scan
                                            ' then continues, and a later matching row for the
                                            ' same shape runs the test again.
                                            Exit For
                                        End If
                                    ElseIf J_ZahyoX < EizoX(0) - JuhukuGosa And J_ZahyoX > EizoX(1) + JuhukuGosa Then
                                        YukaJuhukuUMU = True
                                        GoTo kaiuchi01
                                    Else
                                        '重複があって　途中で処理を終ることを防止
                                        Exit For
                                    End If
                                End If
kaiuchi08:
                            Next zz
                        End If
                    End If
                Next jj
sakuzuskip20:
            Next i
        End If
' Every hit jumps here and ends the routine at once, so any remaining shapes are not checked.
kaiuchi01:
    End Sub
#End Region

End Class
