' Decides whether the wall (type 4) or grating (type 201) element at row KabeNumber of CadData has
' both of its endpoints inside shapes whose column 8 value is greater than the element's, and sets
' JokaiChk2 to False and returns when it does. Rectangle groups (type 2 lines) are tested first as
' boxes, and cntY records which endpoint, if either, has been placed. Triangle groups (type 5
' lines) are then tested by crossing a horizontal scan line with their edges: the start point
' first, then the end point from the shutenChk label. Every containment test widens its bounds by
' SakuzuGosa. The method never sets JokaiChk2 to True, so its earlier value stands when the
' element is not covered.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '     内壁検索処理
    Private Sub JokaiEriaSerch()
        ' k and l hold an edge's y and x deltas, and m and n hold the scan line's x and y deltas.
        ' The a* and b* values are the coefficients of the scan line and the edge in the form A·x
        ' + B·y = −C, which Cramer's rule solves with det.
        Dim k As Double
        Dim l As Double
        Dim m As Double
        Dim n As Double
        Dim ax1 As Double
        Dim ay1 As Double
        Dim ax2 As Double
        Dim bx1 As Double
        Dim bx2 As Double
        Dim by1 As Double
        Dim det As Double
        ' These hold up to two scan-line crossings with the current triangle, indexed by kgo.
        Dim sxx(1) As Double
        Dim syy(1) As Double
        ' These hold the bounding box of the current rectangle, sorted so that x1 <= x2 and y1 <=
        ' y2. These and the counters below are Object, so their comparisons and arithmetic are
        ' late-bound.
        Dim x1 As Object
        Dim x2 As Object
        Dim y1 As Object
        Dim y2 As Object
        ' cntY is 1 while no rectangle holds either endpoint. It becomes 2 once a rectangle holds
        ' only the start point, or 3 once one holds only the end point. It never goes back to 1,
        ' and it decides which endpoint the later tests still look for.
        Dim cntY As Object
        Dim cnt As Object
        Dim cnt3 As Object
        Dim cnt2 As Object
        ' kgo counts the crossings stored in sxx for the current triangle and is reset before each
        ' triangle's edges are scanned.
        Dim kgo As Integer
        Dim kakud As Double
        Dim kakuk As Double
        Dim GainX As Double
        Dim GainY As Double
        Dim xx1 As Double
        Dim yy1 As Double
        Dim xx2 As Double
        Dim yy2 As Double
        ' These are the x ends of the horizontal scan line, set from the board width below.
        Dim loopMAx As Integer
        Dim loopMIn As Integer
        ' c is the threshold below which det counts as zero, meaning the edge is parallel to the
        ' scan line.
        Dim c As Double
        x1 = 0
        x2 = 0
        y1 = 0
        y2 = 0
        cntY = 1
        ' A rectangle group is the set of rows with the group number in column 9. Only its first
        ' two qualifying type 2 lines are read, and a group with fewer than two such lines is
        ' skipped.
        For cnt = 1 To kaku4Count
            cnt2 = 0
            For cnt3 = 1 To LineCount
                If CadData(cnt3, 9) = cnt And CadData(cnt3, 8) > CadData(KabeNumber, 8) And CadData(cnt3, 0) = 2 Then
                    If cnt2 = 0 Then
                        ' The first line gives its start x, start y and end y, and the second line
                        ' gives only its end x. These go into the class-level fields wxx1, wyy1,
                        ' wyy2 and wxx2, which this method overwrites.
                        wxx1 = CadData(cnt3, 1)
                        wyy1 = CadData(cnt3, 2)
                        wyy2 = CadData(cnt3, 4)
                        cnt2 = 1
                    ElseIf cnt2 = 1 Then
                        cnt2 = 2
                        wxx2 = CadData(cnt3, 3)
                        ' Exit For stops at the second line, so any further lines in the group are
                        ' ignored.
                        Exit For
                    End If
                End If
            Next cnt3
            ' Sorting makes the box independent of line direction. For example, wxx1 = 30 and wxx2
            ' = 10 give x1 = 10 and x2 = 30.
            If cnt2 = 2 Then
                'X座標最大、最小取得
                If wxx1 < wxx2 Then
                    x1 = wxx1 : x2 = wxx2
                Else
                    x2 = wxx1 : x1 = wxx2
                End If
                'Y座標最大、最小取得
                If wyy1 < wyy2 Then
                    y1 = wyy1 : y2 = wyy2
                Else
                    y2 = wyy1 : y1 = wyy2
                End If
                ' While neither endpoint is placed, both are tested; a type 4 element has its
                ' start in columns 1,2 and its end in columns 3,4. Both inside one box means the
                ' element is covered, and one inside is recorded in cntY. Bounds are strict: with
                ' x1 = 10, x2 = 30 and SakuzuGosa = 0.5, x = 30.4 is inside but 30.5 is not.
                If cntY = 1 Then
                    If CadData(KabeNumber, 0) = 4 And x1 - SakuzuGosa < CadData(KabeNumber, 1) And CadData(KabeNumber, 1) < x2 + SakuzuGosa And y1 - SakuzuGosa < CadData(KabeNumber, 2) And CadData(KabeNumber, 2) < y2 + SakuzuGosa And x1 - SakuzuGosa < CadData(KabeNumber, 3) And CadData(KabeNumber, 3) < x2 + SakuzuGosa And y1 - SakuzuGosa < CadData(KabeNumber, 4) And CadData(KabeNumber, 4) < y2 + SakuzuGosa Then
                        JokaiChk2 = False
                        Exit Sub
                    ElseIf CadData(KabeNumber, 0) = 4 And x1 - SakuzuGosa < CadData(KabeNumber, 1) And CadData(KabeNumber, 1) < x2 + SakuzuGosa And y1 - SakuzuGosa < CadData(KabeNumber, 2) And CadData(KabeNumber, 2) < y2 + SakuzuGosa Then
                        cntY = 2
                    ElseIf CadData(KabeNumber, 0) = 4 And x1 - SakuzuGosa < CadData(KabeNumber, 3) And CadData(KabeNumber, 3) < x2 + SakuzuGosa And y1 - SakuzuGosa < CadData(KabeNumber, 4) And CadData(KabeNumber, 4) < y2 + SakuzuGosa Then
                        cntY = 3
                    End If

                    'グレーチング
                    If CadData(KabeNumber, 0) = 201 And x1 - SakuzuGosa < CadData(KabeNumber, 26) And CadData(KabeNumber, 26) < x2 + SakuzuGosa And y1 - SakuzuGosa < CadData(KabeNumber, 27) And CadData(KabeNumber, 27) < y2 + SakuzuGosa And x1 - SakuzuGosa < CadData(KabeNumber, 28) And CadData(KabeNumber, 28) < x2 + SakuzuGosa And y1 - SakuzuGosa < CadData(KabeNumber, 29) And CadData(KabeNumber, 29) < y2 + SakuzuGosa Then
                        JokaiChk2 = False
                        Exit Sub
                    ElseIf CadData(KabeNumber, 0) = 201 And x1 - SakuzuGosa < CadData(KabeNumber, 26) And CadData(KabeNumber, 26) < x2 + SakuzuGosa And y1 - SakuzuGosa < CadData(KabeNumber, 27) And CadData(KabeNumber, 27) < y2 + SakuzuGosa Then
                        cntY = 2
                    ElseIf CadData(KabeNumber, 0) = 201 And x1 - SakuzuGosa < CadData(KabeNumber, 28) And CadData(KabeNumber, 28) < x2 + SakuzuGosa And y1 - SakuzuGosa < CadData(KabeNumber, 29) And CadData(KabeNumber, 29) < y2 + SakuzuGosa Then
                        cntY = 3
                    End If
                ElseIf cntY = 2 Then
                    ' The start point is already in an earlier box, so the element is covered as
                    ' soon as any later box holds the end point.
                    If CadData(KabeNumber, 0) = 4 And x1 - SakuzuGosa < CadData(KabeNumber, 3) And CadData(KabeNumber, 3) < x2 + SakuzuGosa And y1 - SakuzuGosa < CadData(KabeNumber, 4) And CadData(KabeNumber, 4) < y2 + SakuzuGosa Then
                        JokaiChk2 = False
                        Exit Sub
                    'グレーチング
                    ElseIf CadData(KabeNumber, 0) = 201 And x1 - SakuzuGosa < CadData(KabeNumber, 28) And CadData(KabeNumber, 28) < x2 + SakuzuGosa And y1 - SakuzuGosa < CadData(KabeNumber, 29) And CadData(KabeNumber, 29) < y2 + SakuzuGosa Then
                        JokaiChk2 = False
                        Exit Sub
                    End If
                ElseIf cntY = 3 Then
                    ' The end point is already in an earlier box, so the element is covered as
                    ' soon as any later box holds the start point.
                    If CadData(KabeNumber, 0) = 4 And x1 - SakuzuGosa < CadData(KabeNumber, 1) And CadData(KabeNumber, 1) < x2 + SakuzuGosa And y1 - SakuzuGosa < CadData(KabeNumber, 2) And CadData(KabeNumber, 2) < y2 + SakuzuGosa Then
                        JokaiChk2 = False
                        Exit Sub
                    'グレーチング
                    ElseIf CadData(KabeNumber, 0) = 201 And x1 - SakuzuGosa < CadData(KabeNumber, 26) And CadData(KabeNumber, 26) < x2 + SakuzuGosa And y1 - SakuzuGosa < CadData(KabeNumber, 27) And CadData(KabeNumber, 27) < y2 + SakuzuGosa Then
                        JokaiChk2 = False
                        Exit Sub
                    End If
                End If
            End If
        Next

        '  0以外で誤差を付ける
        c = 0.000001
        Dim loopcount As Integer

        ' loopcount is the board width divided by scaleFactor, and Int floors it. loopMIn and
        ' loopMAx span that width, centred on −loopcount·GentenX. For example, width 800,
        ' scaleFactor 2 and GentenX 0.25 give loopcount = 400, loopMIn = −300 and loopMAx = 100.
        loopcount = Int(main_bord.Width / scaleFactor)
        loopMIn = Int(((0 - loopcount) / 2) - (loopcount * GentenX))
        loopMAx = Int((loopcount / 2) - (loopcount * GentenX))

        ' The triangle tests run only when there are lines and triangle groups; otherwise only the
        ' rectangle results above apply. kaku3Count and Kaku3Count are the same identifier,
        ' because VB names are case-insensitive.
        If LineCount <> 0 And Kaku3Count <> 0 Then
            ' When the start point is already in a rectangle, its triangle test is skipped and the
            ' code goes straight to the end-point test at shutenChk.
            If cntY = 2 Then
            Else
                '３角形
                For cnt = 1 To kaku3Count
                    cnt2 = 0
                    For cnt3 = 1 To LineCount
                        If CadData(cnt3, 9) = cnt And CadData(cnt3, 8) > CadData(KabeNumber, 8) And CadData(cnt3, 0) = 5 Then
                            cnt2 = cnt2 + 1
                            ' The start points of the group's first three type 5 lines become
                            ' vertices 0 to 2. Vertex 3 repeats vertex 0, so the edges cnt4 →
                            ' cnt4+1 for cnt4 = 0 to 2 close the triangle.
                            If cnt2 = 1 Then
                                aaaX(0) = CadData(cnt3, 1) : aaaY(0) = CadData(cnt3, 2)
                                aaaX(3) = CadData(cnt3, 1) : aaaY(3) = CadData(cnt3, 2)
                            ElseIf cnt2 = 2 Then
                                aaaX(1) = CadData(cnt3, 1) : aaaY(1) = CadData(cnt3, 2)
                            Else
                                ' The test runs when the third line arrives. It runs again for
                                ' each further matching line in the group, with vertices 0 to 2
                                ' unchanged.
                                If cnt2 = 3 Then
                                    aaaX(2) = CadData(cnt3, 1) : aaaY(2) = CadData(cnt3, 2)
                                End If
                                ' Both ends of the scan line take the start point's y, so the line
                                ' runs horizontally from (loopMIn, y) to (loopMAx, y).
                                If CadData(KabeNumber, 0) = 4 Then
                                    kakuk = loopMIn
                                    GainY = CadData(KabeNumber, 2)
                                    kakud = loopMAx
                                    GainX = CadData(KabeNumber, 2)
                                ElseIf CadData(KabeNumber, 0) = 201 Then
                                    kakuk = loopMIn
                                    GainY = CadData(KabeNumber, 27)
                                    kakud = loopMAx
                                    GainX = CadData(KabeNumber, 27)
                                End If

                                '内壁とカーテンの当たり判定
                                m = kakud - kakuk
                                n = GainX - GainY
                                ax1 = -n
                                ax2 = m
                                ay1 = (kakuk * GainX) - (kakud * GainY)
                                kgo = 0

                                For cnt4 As Integer = 0 To 2
                                    xx1 = aaaX(cnt4)
                                    yy1 = aaaY(cnt4)
                                    xx2 = aaaX(cnt4 + 1)
                                    yy2 = aaaY(cnt4 + 1)
                                    ' The edge becomes bx1·x + bx2·y = −by1, built from its deltas
                                    ' and the cross product of its end vertices.
                                    l = xx2 - xx1
                                    k = yy2 - yy1
                                    bx1 = -k
                                    bx2 = l
                                    by1 = (xx1 * yy2) - (xx2 * yy1)
                                    ' With ax1 = 0, det reduces to k·m, so it falls below c only
                                    ' for a horizontal edge or a zero-width scan line.
                                    det = (ax1 * bx2) - (bx1 * ax2)
                                    If CadData(KabeNumber, 0) = 4 Then
                                        ' A start point within SakuzuGosa of this vertex in both x
                                        ' and y counts as inside the triangle.
                                        If aaaX(cnt4) - SakuzuGosa < CadData(KabeNumber, 1) And CadData(KabeNumber, 1) < aaaX(cnt4) + SakuzuGosa And aaaY(cnt4) - SakuzuGosa < CadData(KabeNumber, 2) And CadData(KabeNumber, 2) < aaaY(cnt4) + SakuzuGosa Then
                                            ' If the end point is already in a rectangle (cntY =
                                            ' 3), the element is covered. Otherwise control jumps
                                            ' out of all loops to test the end point.
                                            If cntY = 3 Then
                                                JokaiChk2 = False
                                                Exit Sub
                                            End If
                                            GoTo shutenChk
                                        End If
                                    End If
                                    If CadData(KabeNumber, 0) = 201 Then
                                        If aaaX(cnt4) - SakuzuGosa < CadData(KabeNumber, 26) And CadData(KabeNumber, 26) < aaaX(cnt4) + SakuzuGosa And aaaY(cnt4) - SakuzuGosa < CadData(KabeNumber, 27) And CadData(KabeNumber, 27) < aaaY(cnt4) + SakuzuGosa Then
                                            If cntY = 3 Then
                                                JokaiChk2 = False
                                                Exit Sub
                                            End If
                                            GoTo shutenChk
                                        End If
                                    End If
                                    ' For a parallel edge, the point counts as inside only if it
                                    ' lies on the edge: x between the edge's ends and y within
                                    ' SakuzuGosa of the first vertex. Both edge directions are
                                    ' handled.
                                    If Math.Abs(det) < (c) Then
                                        If CadData(KabeNumber, 0) = 4 Then
                                            If aaaX(cnt4) < aaaX(cnt4 + 1) And aaaX(cnt4) - SakuzuGosa < CadData(KabeNumber, 1) And CadData(KabeNumber, 1) < aaaX(cnt4 + 1) + SakuzuGosa And aaaY(cnt4) - SakuzuGosa < CadData(KabeNumber, 2) And CadData(KabeNumber, 2) < aaaY(cnt4) + SakuzuGosa Then
                                                If cntY = 3 Then
                                                    JokaiChk2 = False
                                                    Exit Sub
                                                End If
                                                GoTo shutenChk
                                            ElseIf aaaX(cnt4) > aaaX(cnt4 + 1) And aaaX(cnt4) + SakuzuGosa > CadData(KabeNumber, 1) And CadData(KabeNumber, 1) > aaaX(cnt4 + 1) - SakuzuGosa And aaaY(cnt4) - SakuzuGosa < CadData(KabeNumber, 2) And CadData(KabeNumber, 2) < aaaY(cnt4) + SakuzuGosa Then
                                                If cntY = 3 Then
                                                    JokaiChk2 = False
                                                    Exit Sub
                                                End If
                                                GoTo shutenChk
                                            End If
                                        End If

                                        If CadData(KabeNumber, 0) = 201 Then
                                            If aaaX(cnt4) < aaaX(cnt4 + 1) And aaaX(cnt4) - SakuzuGosa < CadData(KabeNumber, 26) And CadData(KabeNumber, 26) < aaaX(cnt4 + 1) + SakuzuGosa And aaaY(cnt4) - SakuzuGosa < CadData(KabeNumber, 27) And CadData(KabeNumber, 27) < aaaY(cnt4) + SakuzuGosa Then
                                                If cntY = 3 Then
                                                    JokaiChk2 = False
                                                    Exit Sub
                                                End If
                                                GoTo shutenChk
                                            ElseIf aaaX(cnt4) > aaaX(cnt4 + 1) And aaaX(cnt4) + SakuzuGosa > CadData(KabeNumber, 26) And CadData(KabeNumber, 26) > aaaX(cnt4 + 1) - SakuzuGosa And aaaY(cnt4) - SakuzuGosa < CadData(KabeNumber, 27) And CadData(KabeNumber, 27) < aaaY(cnt4) + SakuzuGosa Then
                                                If cntY = 3 Then
                                                    JokaiChk2 = False
                                                    Exit Sub
                                                End If
                                                GoTo shutenChk
                                            End If
                                        End If

                                    Else
                                        ' Cramer's rule gives the crossing, truncated toward zero
                                        ' to one decimal by Fix, so 12.37 becomes 12.3 and −12.37
                                        ' becomes −12.3. Example: a scan at y = 5 from −200 to 200
                                        ' and an edge (0,0)–(10,10) give m = 400, ay1 = −2000, bx1
                                        ' = −10, bx2 = 10, by1 = 0 and det = 4000. That makes x =
                                        ' 20000/4000 = 5 and y = 5.
                                        aaaX(4) = Fix(((ax2 * by1) - (bx2 * ay1)) / det * 10) / 10
                                        aaaY(4) = Fix(((bx1 * ay1) - (ax1 * by1)) / det * 10) / 10

                                        ' The crossing is kept only if it lies within the edge's
                                        ' extent; for a vertical edge only y is checked. Ascending
                                        ' ranges include their ends and descending ranges exclude
                                        ' them. A crossing outside the range skips to the next
                                        ' edge.
                                        If aaaX(cnt4) = aaaX(cnt4 + 1) Then
                                            If aaaY(cnt4) <= aaaY(cnt4 + 1) And aaaY(cnt4) <= aaaY(4) And aaaY(4) <= aaaY(cnt4 + 1) Then

                                            ElseIf aaaY(cnt4) > aaaY(cnt4 + 1) And aaaY(cnt4) > aaaY(4) And aaaY(4) > aaaY(cnt4 + 1) Then

                                            Else
                                                GoTo kkktaitt
                                            End If
                                        ElseIf aaaX(cnt4) <= aaaX(cnt4 + 1) And aaaX(cnt4) <= aaaX(4) And aaaX(4) <= aaaX(cnt4 + 1) Then
                                            If aaaY(cnt4) <= aaaY(cnt4 + 1) And aaaY(cnt4) <= aaaY(4) And aaaY(4) <= aaaY(cnt4 + 1) Then

                                            ElseIf aaaY(cnt4) > aaaY(cnt4 + 1) And aaaY(cnt4) > aaaY(4) And aaaY(4) > aaaY(cnt4 + 1) Then

                                            Else
                                                GoTo kkktaitt
                                            End If
                                        Else
                                            If aaaX(cnt4) > aaaX(cnt4 + 1) And aaaX(cnt4) > aaaX(4) And aaaX(4) > aaaX(cnt4 + 1) Then
                                                If aaaY(cnt4) <= aaaY(cnt4 + 1) And aaaY(cnt4) <= aaaY(4) And aaaY(4) <= aaaY(cnt4 + 1) Then

                                                ElseIf aaaY(cnt4) > aaaY(cnt4 + 1) And aaaY(cnt4) > aaaY(4) And aaaY(4) > aaaY(cnt4 + 1) Then

                                                Else
                                                    GoTo kkktaitt
                                                End If
                                            Else
                                                GoTo kkktaitt
                                            End If
                                        End If
                                        ' The first two valid crossings bound the triangle along
                                        ' the scan line. The start point is inside when its x lies
                                        ' between them, widened by SakuzuGosa on each side. A vertex
                                        ' met by both of its edges counts once.
                                        If kgo = 2 Or kgo = 1 And sxx(0) = aaaX(4) Then GoTo kkktaitt
                                        sxx(kgo) = aaaX(4)
                                        syy(kgo) = aaaY(4)
                                        kgo = kgo + 1
                                        If kgo = 2 Then
                                            If CadData(KabeNumber, 0) = 4 Then
                                                ' The two crossings may come in either order, so
                                                ' both orders are tested. For example, crossings at
                                                ' x = 2 and 8 with SakuzuGosa = 0.5 accept a start x
                                                ' of 8.4.
                                                If sxx(0) <= sxx(1) And sxx(0) - SakuzuGosa < CadData(KabeNumber, 1) And CadData(KabeNumber, 1) < sxx(1) + SakuzuGosa Then
                                                    If cntY = 3 Then
                                                        JokaiChk2 = False
                                                        Exit Sub
                                                    End If
                                                    GoTo shutenChk
                                                ElseIf sxx(0) > sxx(1) And sxx(0) + SakuzuGosa > CadData(KabeNumber, 1) And CadData(KabeNumber, 1) > sxx(1) - SakuzuGosa Then
                                                    If cntY = 3 Then
                                                        JokaiChk2 = False
                                                        Exit Sub
                                                    End If
                                                    GoTo shutenChk
                                                End If
                                            ElseIf CadData(KabeNumber, 0) = 201 Then
                                                If sxx(0) <= sxx(1) And sxx(0) - SakuzuGosa < CadData(KabeNumber, 26) And CadData(KabeNumber, 26) < sxx(1) + SakuzuGosa Then
                                                    If cntY = 3 Then
                                                        JokaiChk2 = False
                                                        Exit Sub
                                                    End If
                                                    GoTo shutenChk
                                                ElseIf sxx(0) > sxx(1) And sxx(0) + SakuzuGosa > CadData(KabeNumber, 26) And CadData(KabeNumber, 26) > sxx(1) - SakuzuGosa Then
                                                    If cntY = 3 Then
                                                        JokaiChk2 = False
                                                        Exit Sub
                                                    End If
                                                    GoTo shutenChk
                                                End If
                                            End If
                                        End If
                                    End If
' This label ends the edge loop body, so a GoTo here moves on to the next edge.
kkktaitt:
                                Next cnt4
                            End If
                        End If
                    Next cnt3
                Next cnt
                ' No triangle holds the start point, so the method returns with JokaiChk2
                ' unchanged and does not test the end point against triangles.
                Exit Sub
            End If
' This point is reached by falling through when cntY = 2, or by GoTo after a triangle held the
' start point. It repeats the triangle test for the end point, and any containment here means both
' endpoints are covered.
shutenChk:
            For cnt = 1 To kaku3Count
                cnt2 = 0
                For cnt3 = 1 To LineCount
                    If CadData(cnt3, 9) = cnt And CadData(cnt3, 8) > CadData(KabeNumber, 8) And CadData(cnt3, 0) = 5 Then
                        cnt2 = cnt2 + 1
                        If cnt2 = 1 Then
                            aaaX(0) = CadData(cnt3, 1) : aaaY(0) = CadData(cnt3, 2)
                            aaaX(3) = CadData(cnt3, 1) : aaaY(3) = CadData(cnt3, 2)
                        ElseIf cnt2 = 2 Then
                            aaaX(1) = CadData(cnt3, 1) : aaaY(1) = CadData(cnt3, 2)
                        Else
                            If cnt2 = 3 Then
                                aaaX(2) = CadData(cnt3, 1) : aaaY(2) = CadData(cnt3, 2)
                            End If
                            ' The scan line now runs at the end point's y: column 4 for type 4, or
                            ' column 29 for type 201.
                            If CadData(KabeNumber, 0) = 4 Then
                                kakuk = loopMIn
                                GainY = CadData(KabeNumber, 4)
                                kakud = loopMAx
                                GainX = CadData(KabeNumber, 4)
                            ElseIf CadData(KabeNumber, 0) = 201 Then
                                kakuk = loopMIn
                                GainY = CadData(KabeNumber, 29)
                                kakud = loopMAx
                                GainX = CadData(KabeNumber, 29)
                            End If

                            '内壁とカーテンの当たり判定
                            m = kakud - kakuk
                            n = GainX - GainY
                            ax1 = -n
                            ax2 = m
                            ay1 = (kakuk * GainX) - (kakud * GainY)
                            kgo = 0

                            For cnt4 As Integer = 0 To 2
                                xx1 = aaaX(cnt4)
                                yy1 = aaaY(cnt4)
                                xx2 = aaaX(cnt4 + 1)
                                yy2 = aaaY(cnt4 + 1)
                                l = xx2 - xx1
                                k = yy2 - yy1
                                bx1 = -k
                                bx2 = l
                                by1 = (xx1 * yy2) - (xx2 * yy1)
                                det = (ax1 * bx2) - (bx1 * ax2)
                                ' A hit here sets JokaiChk2 to False at once, because every path
                                ' into this section has already placed the start point.
                                If CadData(KabeNumber, 0) = 4 Then
                                    If aaaX(cnt4) - SakuzuGosa < CadData(KabeNumber, 3) And CadData(KabeNumber, 3) < aaaX(cnt4) + SakuzuGosa And aaaY(cnt4) - SakuzuGosa < CadData(KabeNumber, 4) And CadData(KabeNumber, 4) < aaaY(cnt4) + SakuzuGosa Then
                                        JokaiChk2 = False
                                        Exit Sub
                                    End If
                                End If

                                ' グレーチング
                                If CadData(KabeNumber, 0) = 201 Then
                                    If aaaX(cnt4) - SakuzuGosa < CadData(KabeNumber, 28) And CadData(KabeNumber, 28) < aaaX(cnt4) + SakuzuGosa And aaaY(cnt4) - SakuzuGosa < CadData(KabeNumber, 29) And CadData(KabeNumber, 29) < aaaY(cnt4) + SakuzuGosa Then
                                        JokaiChk2 = False
                                        Exit Sub
                                    End If
                                End If

                                If Math.Abs(det) < (c) Then
                                    If CadData(KabeNumber, 0) = 4 Then
                                        If aaaX(cnt4) < aaaX(cnt4 + 1) And aaaX(cnt4) - SakuzuGosa < CadData(KabeNumber, 3) And CadData(KabeNumber, 3) < aaaX(cnt4 + 1) + SakuzuGosa And aaaY(cnt4) - SakuzuGosa < CadData(KabeNumber, 4) And CadData(KabeNumber, 4) < aaaY(cnt4) + SakuzuGosa Then
                                            JokaiChk2 = False
                                            Exit Sub
                                        ElseIf aaaX(cnt4) > aaaX(cnt4 + 1) And aaaX(cnt4) + SakuzuGosa > CadData(KabeNumber, 3) And CadData(KabeNumber, 3) > aaaX(cnt4 + 1) - SakuzuGosa And aaaY(cnt4) - SakuzuGosa < CadData(KabeNumber, 4) And CadData(KabeNumber, 4) < aaaY(cnt4) + SakuzuGosa Then
                                            JokaiChk2 = False
                                            Exit Sub
                                        End If
                                    End If

                                    ' グレーチング
                                    If CadData(KabeNumber, 0) = 201 Then
                                        If aaaX(cnt4) < aaaX(cnt4 + 1) And aaaX(cnt4) - SakuzuGosa < CadData(KabeNumber, 28) And CadData(KabeNumber, 28) < aaaX(cnt4 + 1) + SakuzuGosa And aaaY(cnt4) - SakuzuGosa < CadData(KabeNumber, 29) And CadData(KabeNumber, 29) < aaaY(cnt4) + SakuzuGosa Then
                                            JokaiChk2 = False
                                            Exit Sub
                                        ElseIf aaaX(cnt4) > aaaX(cnt4 + 1) And aaaX(cnt4) + SakuzuGosa > CadData(KabeNumber, 28) And CadData(KabeNumber, 28) > aaaX(cnt4 + 1) - SakuzuGosa And aaaY(cnt4) - SakuzuGosa < CadData(KabeNumber, 29) And CadData(KabeNumber, 29) < aaaY(cnt4) + SakuzuGosa Then
                                            JokaiChk2 = False
                                            Exit Sub
                                        End If
                                    End If

                                Else
                                    ' The crossing and range logic is the same as in the
                                    ' start-point pass; a crossing outside the edge's extent jumps
                                    ' to gtaigtaigtai.
                                    aaaX(4) = Fix(((ax2 * by1) - (bx2 * ay1)) / det * 10) / 10
                                    aaaY(4) = Fix(((bx1 * ay1) - (ax1 * by1)) / det * 10) / 10
                                    If aaaX(cnt4) = aaaX(cnt4 + 1) Then
                                        If aaaY(cnt4) <= aaaY(cnt4 + 1) And aaaY(cnt4) <= aaaY(4) And aaaY(4) <= aaaY(cnt4 + 1) Then

                                        ElseIf aaaY(cnt4) > aaaY(cnt4 + 1) And aaaY(cnt4) > aaaY(4) And aaaY(4) > aaaY(cnt4 + 1) Then

                                        Else
                                            GoTo gtaigtaigtai
                                        End If
                                    ElseIf aaaX(cnt4) <= aaaX(cnt4 + 1) And aaaX(cnt4) <= aaaX(4) And aaaX(4) <= aaaX(cnt4 + 1) Then
                                        If aaaY(cnt4) <= aaaY(cnt4 + 1) And aaaY(cnt4) <= aaaY(4) And aaaY(4) <= aaaY(cnt4 + 1) Then

                                        ElseIf aaaY(cnt4) > aaaY(cnt4 + 1) And aaaY(cnt4) > aaaY(4) And aaaY(4) > aaaY(cnt4 + 1) Then

                                        Else
                                            GoTo gtaigtaigtai
                                        End If
                                    Else
                                        If aaaX(cnt4) > aaaX(cnt4 + 1) And aaaX(cnt4) > aaaX(4) And aaaX(4) > aaaX(cnt4 + 1) Then
                                            If aaaY(cnt4) <= aaaY(cnt4 + 1) And aaaY(cnt4) <= aaaY(4) And aaaY(4) <= aaaY(cnt4 + 1) Then

                                            ElseIf aaaY(cnt4) > aaaY(cnt4 + 1) And aaaY(cnt4) > aaaY(4) And aaaY(4) > aaaY(cnt4 + 1) Then

                                            Else
                                                GoTo gtaigtaigtai
                                            End If
                                        Else
                                            GoTo gtaigtaigtai
                                        End If
                                    End If
                                    ' As in the start-point pass, collection stops at two
                                    ' crossings and ignores a second crossing whose x equals the
                                    ' first.
                                    If kgo = 2 Or kgo = 1 And sxx(0) = aaaX(4) Then GoTo gtaigtaigtai
                                    sxx(kgo) = aaaX(4)
                                    syy(kgo) = aaaY(4)
                                    kgo = kgo + 1
                                    If kgo = 2 Then
                                        If CadData(KabeNumber, 0) = 4 Then
                                            ' An end x (column 3, or column 28 for type 201)
                                            ' between the two crossings, widened by SakuzuGosa,
                                            ' means the end point is inside.
                                            If sxx(0) <= sxx(1) And sxx(0) - SakuzuGosa < CadData(KabeNumber, 3) And CadData(KabeNumber, 3) < sxx(1) + SakuzuGosa Then
                                                JokaiChk2 = False
                                                Exit Sub
                                            ElseIf sxx(0) > sxx(1) And sxx(0) + SakuzuGosa > CadData(KabeNumber, 3) And CadData(KabeNumber, 3) > sxx(1) - SakuzuGosa Then
                                                JokaiChk2 = False
                                                Exit Sub
                                            End If
                                        ElseIf CadData(KabeNumber, 0) = 201 Then
                                            If sxx(0) <= sxx(1) And sxx(0) - SakuzuGosa < CadData(KabeNumber, 28) And CadData(KabeNumber, 28) < sxx(1) + SakuzuGosa Then
                                                JokaiChk2 = False
                                                Exit Sub
                                            ElseIf sxx(0) > sxx(1) And sxx(0) + SakuzuGosa > CadData(KabeNumber, 28) And CadData(KabeNumber, 28) > sxx(1) - SakuzuGosa Then
                                                JokaiChk2 = False
                                                Exit Sub
                                            End If
                                        End If
                                    End If

                                End If
' This label ends the edge loop body of the end-point pass, so a GoTo here moves on to the next
' edge.
gtaigtaigtai:
                            Next cnt4
                        End If
                    End If

                Next cnt3

            Next cnt
        End If
    End Sub
End Class
