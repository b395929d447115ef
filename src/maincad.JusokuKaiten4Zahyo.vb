' Finds the two points where a vertical or horizontal reference line crosses a four-vertex outline
' held in aaaX(0..3)/aaaY(0..3), and stores them in slots 0 and 1 of JusokuKotenX/JusokuKotenY.
' JLNumber picks the line: x = Jusoku1 for codes 1-3, x = jusoku2 for 11-13, y = Jusoku1 for 21-23
' and y = jusoku2 for 31-33. It also picks a family of vertex-order tests, and the first test in
' the chain that holds names the two edges the line crosses. Each of two passes either copies a
' vertex the line runs through exactly, or solves the two line equations and truncates the result
' to one decimal. aaaX(5)/aaaY(5) serve as the scratch slot for each result and are overwritten,
' and when no test holds nothing is written, so the outputs keep their earlier values.
Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Reads JLNumber, Jusoku1, jusoku2 and vertices 0 to 3 of aaaX/aaaY, and writes aaaX(5),
    ''' aaaY(5) and entries 0 and 1 of JusokuKotenX/JusokuKotenY, so the vertex arrays need at least
    ''' six entries and the output arrays at least two. Vertices form the closed loop 0-1-2-3-0, and
    ''' every edge chosen below joins two neighbours in that loop.
    ''' </summary>
    Private Sub JusokuKaiten4Zahyo()
        Dim c(1), dd(1) As Double
        Dim a As Double
        Dim b As Double
        Dim c1 As Double
        Dim d As Double
        Dim e1 As Double
        Dim f As Double
        Dim i As Double
        Dim j As Double
        Dim k As Double
        Dim l As Double
        Dim m As Double
        Dim n As Double
        Dim p As Integer
        Dim h As Integer

        ' The zero start matters: if JLNumber is none of the twelve codes, both line points stay
        ' zero, a and c1 become zero, the determinant i is zero and both passes skip to tsugi;
        ' likewise jx3..jy4 stay zero when no vertex test holds, giving the same skip.
        Dim jx1 As Double = 0
        Dim jy1 As Double = 0
        Dim jx2 As Double = 0
        Dim jy2 As Double = 0
        Dim jx3 As Double = 0
        Dim jy3 As Double = 0
        Dim jx4 As Double = 0
        Dim jy4 As Double = 0


        '**（直線）
        If JLNumber = 1 Or JLNumber = 2 Or JLNumber = 3 Then
            ' The reference line is held as two far points; only its position and direction
            ' matter, because the crossing below is solved on the unbounded line, not on this
            ' segment.
            jx1 = Jusoku1
            jy1 = -100000
            jx2 = Jusoku1
            jy2 = 100000
            '**(直線)
        ElseIf JLNumber = 11 Or JLNumber = 12 Or JLNumber = 13 Then
            ' Same vertical line shape as codes 1 to 3, but placed at x = jusoku2.
            jx1 = jusoku2
            jy1 = -100000
            jx2 = jusoku2
            jy2 = 100000
            '**（水平線）
        ElseIf JLNumber = 21 Or JLNumber = 22 Or JLNumber = 23 Then
            ' Codes 21 to 23 use the horizontal line y = Jusoku1; codes 31 to 33 below use y =
            ' jusoku2.
            jx1 = -100000
            jy1 = Jusoku1
            jx2 = 100000
            jy2 = Jusoku1
            '**(水平線)
        ElseIf JLNumber = 31 Or JLNumber = 32 Or JLNumber = 33 Then
            jx1 = -100000
            jy1 = jusoku2
            jx2 = 100000
            jy2 = jusoku2
        End If

        ' Writes the reference line as a*x + c1*y + e1 = 0. For x = 5: k = 0, m = 200000, so a =
        ' -200000, c1 = 0, e1 = 5*100000 - 5*(-100000) = 1000000, and -200000*x + 1000000 = 0
        ' gives x = 5. A horizontal line gives a = 0 and c1 = 200000 instead.
        k = jx2 - jx1
        m = jy2 - jy1
        a = -m
        c1 = k
        e1 = jx1 * jy2 - jx2 * jy1

        p = 0
        '**交点の数だけ計算
        For h = 0 To 1

            '**
            If JLNumber = 1 Then
                ' Code 1, case 1: vertex 0 alone lies strictly left of x = Jusoku1, vertices 1 and
                ' 3 on or right of it, vertex 2 strictly right; e.g. aaaX = 0, 10, 10, 10 with
                ' Jusoku1 = 5. The line then crosses the two edges meeting at vertex 0: pass 0
                ' uses edge 0-1, pass 1 edge 3-0.
                If (aaaX(0) < Jusoku1 And Jusoku1 <= aaaX(1) And Jusoku1 < aaaX(2) And Jusoku1 <= aaaX(3)) Then ' 1
                    If h = 0 Then
                        ' When the line runs exactly through the far end of the chosen edge, that
                        ' vertex is itself the crossing; it is copied unrounded and the equation
                        ' solve is skipped by jumping to tano.
                        If Jusoku1 = aaaX(1) Then
                            aaaX(5) = aaaX(1)
                            aaaY(5) = aaaY(1)
                            GoTo tano
                        End If
                        jx3 = aaaX(0)
                        jy3 = aaaY(0)
                        jx4 = aaaX(1)
                        jy4 = aaaY(1)
                    ElseIf h = 1 Then
                        If Jusoku1 = aaaX(3) Then
                            aaaX(5) = aaaX(3)
                            aaaY(5) = aaaY(3)
                            GoTo tano
                        End If
                        jx3 = aaaX(3)
                        jy3 = aaaY(3)
                        jx4 = aaaX(0)
                        jy4 = aaaY(0)
                    End If
                ElseIf (aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(0) And _
                        Jusoku1 < aaaX(1) And Jusoku1 <= aaaX(2)) Then ' 2
                    ' Same pattern with vertex 3 alone on the left: pass 0 uses edge 3-0 (or
                    ' vertex 0 when Jusoku1 equals its x), pass 1 edge 2-3 (or vertex 2).
                    If h = 0 Then
                        If Jusoku1 = aaaX(0) Then
                            aaaX(5) = aaaX(0)
                            aaaY(5) = aaaY(0)
                            GoTo tano
                        End If
                        jx3 = aaaX(3)
                        jy3 = aaaY(3)
                        jx4 = aaaX(0)
                        jy4 = aaaY(0)
                    ElseIf h = 1 Then
                        If Jusoku1 = aaaX(2) Then
                            aaaX(5) = aaaX(2)
                            aaaY(5) = aaaY(2)
                            GoTo tano
                        End If
                        jx3 = aaaX(2)
                        jy3 = aaaY(2)
                        jx4 = aaaX(3)
                        jy4 = aaaY(3)
                    End If
                End If
                '**
            ElseIf JLNumber = 2 Then
                ' Code 2 covers one vertex alone strictly right of the line, with every comparison
                ' strict and no vertex shortcut: vertex 1 alone gives edges 0-1 and 1-2, vertex 2
                ' alone (next test) gives edges 1-2 and 2-3. If Jusoku1 equals any vertex x,
                ' neither test holds and nothing is written.
                If (aaaX(0) < Jusoku1 And aaaX(2) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 < aaaX(1)) Then '3
                    If h = 0 Then
                        jx3 = aaaX(0)
                        jy3 = aaaY(0)
                        jx4 = aaaX(1)
                        jy4 = aaaY(1)
                    ElseIf h = 1 Then
                        jx3 = aaaX(1)
                        jy3 = aaaY(1)
                        jx4 = aaaX(2)
                        jy4 = aaaY(2)
                    End If
                ElseIf (aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1 And _
                        aaaX(3) < Jusoku1 And Jusoku1 < aaaX(2)) Then ' 4
                    If h = 0 Then
                        jx3 = aaaX(1)
                        jy3 = aaaY(1)
                        jx4 = aaaX(2)
                        jy4 = aaaY(2)
                    ElseIf h = 1 Then
                        jx3 = aaaX(2)
                        jy3 = aaaY(2)
                        jx4 = aaaX(3)
                        jy4 = aaaY(3)
                    End If
                End If
                '**'1
            ElseIf JLNumber = 3 Then
                ' Code 3 splits the vertices two and two: here 0 and 3 are strictly left and 1 and
                ' 2 on or right, so the crossed edges are 0-1 and 2-3, with vertices 1 and 2 taken
                ' directly when the line hits them.
                If (aaaX(0) < Jusoku1 And aaaX(3) < Jusoku1 And _
                        Jusoku1 <= aaaX(1) And Jusoku1 <= aaaX(2)) Then ' 1
                    If h = 0 Then
                        If Jusoku1 = aaaX(1) Then
                            aaaX(5) = aaaX(1)
                            aaaY(5) = aaaY(1)
                            GoTo tano
                        End If
                        jx3 = aaaX(0)
                        jy3 = aaaY(0)
                        jx4 = aaaX(1)
                        jy4 = aaaY(1)
                    ElseIf h = 1 Then
                        If Jusoku1 = aaaX(2) Then
                            aaaX(5) = aaaX(2)
                            aaaY(5) = aaaY(2)
                            GoTo tano
                        End If
                        jx3 = aaaX(2)
                        jy3 = aaaY(2)
                        jx4 = aaaX(3)
                        jy4 = aaaY(3)
                    End If
                ElseIf (aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1 And _
                        Jusoku1 <= aaaX(2) And Jusoku1 <= aaaX(3)) Then ' 2
                    ' Second split: 0 and 1 left, 2 and 3 on or right; edges 1-2 and 3-0, with
                    ' shortcuts to vertices 2 and 3.
                    If h = 0 Then
                        If Jusoku1 = aaaX(2) Then
                            aaaX(5) = aaaX(2)
                            aaaY(5) = aaaY(2)
                            GoTo tano
                        End If
                        jx3 = aaaX(1)
                        jy3 = aaaY(1)
                        jx4 = aaaX(2)
                        jy4 = aaaY(2)
                    ElseIf h = 1 Then
                        If Jusoku1 = aaaX(3) Then
                            aaaX(5) = aaaX(3)
                            aaaY(5) = aaaY(3)
                            GoTo tano
                        End If
                        jx3 = aaaX(3)
                        jy3 = aaaY(3)
                        jx4 = aaaX(0)
                        jy4 = aaaY(0)
                    End If
                ElseIf (aaaX(2) < Jusoku1 And aaaX(3) < Jusoku1 And _
                        Jusoku1 <= aaaX(0) And Jusoku1 <= aaaX(1)) Then ' 3
                    ' Third split: 2 and 3 left, 0 and 1 on or right; edges 3-0 and 1-2, with
                    ' shortcuts to vertices 0 and 1.
                    If h = 0 Then
                        If Jusoku1 = aaaX(0) Then
                            aaaX(5) = aaaX(0)
                            aaaY(5) = aaaY(0)
                            GoTo tano
                        End If
                        jx3 = aaaX(3)
                        jy3 = aaaY(3)
                        jx4 = aaaX(0)
                        jy4 = aaaY(0)
                    ElseIf h = 1 Then
                        If Jusoku1 = aaaX(1) Then
                            aaaX(5) = aaaX(1)
                            aaaY(5) = aaaY(1)
                            GoTo tano
                        End If
                        jx3 = aaaX(1)
                        jy3 = aaaY(1)
                        jx4 = aaaX(2)
                        jy4 = aaaY(2)
                    End If
                End If
                '**'11
            ElseIf JLNumber = 11 Then
                ' Codes 11 to 13 test x = jusoku2 with the equality on the low side: vertices left
                ' of the line may sit exactly on it. Here vertex 1 alone is strictly right, giving
                ' edges 0-1 and 1-2, and vertices 0 and 2 are taken directly when their x equals
                ' jusoku2; vertex 3 must be strictly left.
                If (aaaX(0) <= jusoku2 And aaaX(2) <= jusoku2 And _
                        aaaX(3) < jusoku2 And jusoku2 < aaaX(1)) Then ' 1
                    If h = 0 Then
                        If jusoku2 = aaaX(0) Then
                            aaaX(5) = aaaX(0)
                            aaaY(5) = aaaY(0)
                            GoTo tano
                        End If
                        jx3 = aaaX(0)
                        jy3 = aaaY(0)
                        jx4 = aaaX(1)
                        jy4 = aaaY(1)
                    ElseIf h = 1 Then
                        If jusoku2 = aaaX(2) Then
                            aaaX(5) = aaaX(2)
                            aaaY(5) = aaaY(2)
                            GoTo tano
                        End If
                        jx3 = aaaX(1)
                        jy3 = aaaY(1)
                        jx4 = aaaX(2)
                        jy4 = aaaY(2)
                    End If
                ElseIf (aaaX(0) < jusoku2 _
                       And aaaX(1) <= jusoku2 And aaaX(3) <= jusoku2 _
                       And jusoku2 < aaaX(2)) Then ' 2
                    ' Vertex 2 alone strictly right: edges 1-2 and 2-3, with shortcuts to vertices
                    ' 1 and 3.
                    If h = 0 Then
                        If jusoku2 = aaaX(1) Then
                            aaaX(5) = aaaX(1)
                            aaaY(5) = aaaY(1)
                            GoTo tano
                        End If
                        jx3 = aaaX(1)
                        jy3 = aaaY(1)
                        jx4 = aaaX(2)
                        jy4 = aaaY(2)
                    ElseIf h = 1 Then
                        If jusoku2 = aaaX(3) Then
                            aaaX(5) = aaaX(3)
                            aaaY(5) = aaaY(3)
                            GoTo tano
                        End If
                        jx3 = aaaX(2)
                        jy3 = aaaY(2)
                        jx4 = aaaX(3)
                        jy4 = aaaY(3)
                    End If
                End If
                '**'1
            ElseIf JLNumber = 12 Then
                ' Code 12 has the same geometry as code 1 but with strict comparisons and no
                ' shortcut: vertex 0 alone left gives edges 0-1 and 3-0, and vertex 3 alone left
                ' (next test) gives edges 3-0 and 2-3.
                If (aaaX(0) < jusoku2 And jusoku2 < aaaX(1) And _
                        jusoku2 < aaaX(2) And jusoku2 < aaaX(3)) Then ' 1
                    If h = 0 Then
                        jx3 = aaaX(0)
                        jy3 = aaaY(0)
                        jx4 = aaaX(1)
                        jy4 = aaaY(1)
                    ElseIf h = 1 Then
                        jx3 = aaaX(3)
                        jy3 = aaaY(3)
                        jx4 = aaaX(0)
                        jy4 = aaaY(0)
                    End If
                ElseIf (aaaX(3) < jusoku2 And jusoku2 < aaaX(0) And _
                        jusoku2 < aaaX(1) And jusoku2 < aaaX(2)) Then ' 2
                    If h = 0 Then
                        jx3 = aaaX(3)
                        jy3 = aaaY(3)
                        jx4 = aaaX(0)
                        jy4 = aaaY(0)
                    ElseIf h = 1 Then
                        jx3 = aaaX(2)
                        jy3 = aaaY(2)
                        jx4 = aaaX(3)
                        jy4 = aaaY(3)
                    End If
                End If
                '**'1
            ElseIf JLNumber = 13 Then
                ' Code 13 is the two-and-two split with the left pair allowed on the line: 0 and 3
                ' on or left give edges 0-1 and 2-3, with shortcuts to vertices 0 and 3.
                If (aaaX(0) <= jusoku2 And aaaX(3) <= jusoku2 _
                        And jusoku2 < aaaX(1) And jusoku2 < aaaX(2)) Then ' 1
                    If h = 0 Then
                        If jusoku2 = aaaX(0) Then
                            aaaX(5) = aaaX(0)
                            aaaY(5) = aaaY(0)
                            GoTo tano
                        End If
                        jx3 = aaaX(0)
                        jy3 = aaaY(0)
                        jx4 = aaaX(1)
                        jy4 = aaaY(1)
                    ElseIf h = 1 Then
                        If jusoku2 = aaaX(3) Then
                            aaaX(5) = aaaX(3)
                            aaaY(5) = aaaY(3)
                            GoTo tano
                        End If
                        jx3 = aaaX(2)
                        jy3 = aaaY(2)
                        jx4 = aaaX(3)
                        jy4 = aaaY(3)
                    End If
                ElseIf (aaaX(0) <= jusoku2 _
                       And aaaX(1) <= jusoku2 And jusoku2 < aaaX(2) _
                       And jusoku2 < aaaX(3)) Then ' 2
                    ' 0 and 1 on or left: edges 1-2 and 3-0; pass 0 may take vertex 1 and pass 1
                    ' vertex 0.
                    If h = 0 Then
                        If jusoku2 = aaaX(1) Then
                            aaaX(5) = aaaX(1)
                            aaaY(5) = aaaY(1)
                            GoTo tano
                        End If
                        jx3 = aaaX(1)
                        jy3 = aaaY(1)
                        jx4 = aaaX(2)
                        jy4 = aaaY(2)
                    ElseIf h = 1 Then
                        If jusoku2 = aaaX(0) Then
                            aaaX(5) = aaaX(0)
                            aaaY(5) = aaaY(0)
                            GoTo tano
                        End If
                        jx3 = aaaX(3)
                        jy3 = aaaY(3)
                        jx4 = aaaX(0)
                        jy4 = aaaY(0)
                    End If
                ElseIf (aaaX(2) <= jusoku2 And aaaX(3) <= jusoku2 _
                       And jusoku2 < aaaX(0) And jusoku2 < aaaX(1)) Then ' 3
                    ' 2 and 3 on or left: edges 3-0 and 1-2, with shortcuts to vertices 3 and 2.
                    If h = 0 Then
                        If jusoku2 = aaaX(3) Then
                            aaaX(5) = aaaX(3)
                            aaaY(5) = aaaY(3)
                            GoTo tano
                        End If
                        jx3 = aaaX(3)
                        jy3 = aaaY(3)
                        jx4 = aaaX(0)
                        jy4 = aaaY(0)
                    ElseIf h = 1 Then
                        If jusoku2 = aaaX(2) Then
                            aaaX(5) = aaaX(2)
                            aaaY(5) = aaaY(2)
                            GoTo tano
                        End If
                        jx3 = aaaX(1)
                        jy3 = aaaY(1)
                        jx4 = aaaX(2)
                        jy4 = aaaY(2)
                    End If
                End If
                '**'21
            ElseIf JLNumber = 21 Then
                ' From here the same kind of tests run on aaaY against a horizontal line, so left
                ' becomes below. Code 21, case 1: vertex 2 alone strictly below y = Jusoku1,
                ' vertex 0 strictly above; edges 2-3 and 1-2, with vertices 3 and 1 taken directly
                ' when their y equals Jusoku1.
                If (aaaY(2) < Jusoku1 And Jusoku1 < aaaY(0) And _
                        Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(3)) Then '1
                    If h = 0 Then
                        If Jusoku1 = aaaY(3) Then
                            aaaX(5) = aaaX(3)
                            aaaY(5) = aaaY(3)
                            GoTo tano
                        End If
                        jx3 = aaaX(2)
                        jy3 = aaaY(2)
                        jx4 = aaaX(3)
                        jy4 = aaaY(3)
                    ElseIf h = 1 Then
                        If Jusoku1 = aaaY(1) Then
                            aaaX(5) = aaaX(1)
                            aaaY(5) = aaaY(1)
                            GoTo tano
                        End If
                        jx3 = aaaX(1)
                        jy3 = aaaY(1)
                        jx4 = aaaX(2)
                        jy4 = aaaY(2)
                    End If
                ElseIf (aaaY(3) < Jusoku1 And _
                        Jusoku1 <= aaaY(0) And Jusoku1 < aaaY(1) And Jusoku1 <= aaaY(2)) Then '2
                    ' Vertex 3 alone below: edges 3-0 and 2-3, with shortcuts to vertices 0 and 2.
                    If h = 0 Then
                        If Jusoku1 = aaaY(0) Then
                            aaaX(5) = aaaX(0)
                            aaaY(5) = aaaY(0)
                            GoTo tano
                        End If
                        jx3 = aaaX(3)
                        jy3 = aaaY(3)
                        jx4 = aaaX(0)
                        jy4 = aaaY(0)
                    ElseIf h = 1 Then
                        If Jusoku1 = aaaY(2) Then
                            aaaX(5) = aaaX(2)
                            aaaY(5) = aaaY(2)
                            GoTo tano
                        End If
                        jx3 = aaaX(2)
                        jy3 = aaaY(2)
                        jx4 = aaaX(3)
                        jy4 = aaaY(3)
                    End If
                End If
                '**'22
            ElseIf JLNumber = 22 Then
                ' Code 22 has strict tests and no shortcut: vertex 0 alone above gives edges 3-0
                ' and 0-1; vertex 1 alone above (next test) gives edges 0-1 and 1-2.
                If (aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1 And _
                        aaaY(3) < Jusoku1 And Jusoku1 < aaaY(0)) Then 'l
                    If h = 0 Then
                        jx3 = aaaX(3)
                        jy3 = aaaY(3)
                        jx4 = aaaX(0)
                        jy4 = aaaY(0)
                    ElseIf h = 1 Then
                        jx3 = aaaX(0)
                        jy3 = aaaY(0)
                        jx4 = aaaX(1)
                        jy4 = aaaY(1)
                    End If
                ElseIf (aaaY(0) < Jusoku1 And aaaY(2) < Jusoku1 And _
                        aaaY(3) < Jusoku1 And Jusoku1 < aaaY(1)) Then  ' 2
                    If h = 0 Then
                        jx3 = aaaX(0)
                        jy3 = aaaY(0)
                        jx4 = aaaX(1)
                        jy4 = aaaY(1)
                    ElseIf h = 1 Then
                        jx3 = aaaX(1)
                        jy3 = aaaY(1)
                        jx4 = aaaX(2)
                        jy4 = aaaY(2)
                    End If
                End If
                '**'1
            ElseIf JLNumber = 23 Then
                ' Code 23 is the two-and-two split against y = Jusoku1 with the upper pair allowed
                ' on the line: 1 and 2 below give edges 2-3 and 0-1, with shortcuts to vertices 3
                ' and 0.
                If (aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1 And _
                        Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(3)) Then '1
                    If h = 0 Then
                        If Jusoku1 = aaaY(3) Then
                            aaaX(5) = aaaX(3)
                            aaaY(5) = aaaY(3)
                            GoTo tano
                        End If
                        jx3 = aaaX(2)
                        jy3 = aaaY(2)
                        jx4 = aaaX(3)
                        jy4 = aaaY(3)
                    ElseIf h = 1 Then
                        If Jusoku1 = aaaY(0) Then
                            aaaX(5) = aaaX(0)
                            aaaY(5) = aaaY(0)
                            GoTo tano
                        End If
                        jx3 = aaaX(0)
                        jy3 = aaaY(0)
                        jx4 = aaaX(1)
                        jy4 = aaaY(1)
                    End If
                ElseIf (aaaY(0) < Jusoku1 And aaaY(3) < Jusoku1 And _
                        Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(2)) Then ' 2
                    ' 0 and 3 below: edges 0-1 and 2-3, with shortcuts to vertices 1 and 2.
                    If h = 0 Then
                        If Jusoku1 = aaaY(1) Then
                            aaaX(5) = aaaX(1)
                            aaaY(5) = aaaY(1)
                            GoTo tano
                        End If
                        jx3 = aaaX(0)
                        jy3 = aaaY(0)
                        jx4 = aaaX(1)
                        jy4 = aaaY(1)
                    ElseIf h = 1 Then
                        If Jusoku1 = aaaY(2) Then
                            aaaX(5) = aaaX(2)
                            aaaY(5) = aaaY(2)
                            GoTo tano
                        End If
                        jx3 = aaaX(2)
                        jy3 = aaaY(2)
                        jx4 = aaaX(3)
                        jy4 = aaaY(3)
                    End If
                ElseIf (aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And _
                        Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(1)) Then ' 3
                    ' 2 and 3 below: edges 3-0 and 1-2, with shortcuts to vertices 0 and 1.
                    If h = 0 Then
                        If Jusoku1 = aaaY(0) Then
                            aaaX(5) = aaaX(0)
                            aaaY(5) = aaaY(0)
                            GoTo tano
                        End If
                        jx3 = aaaX(3)
                        jy3 = aaaY(3)
                        jx4 = aaaX(0)
                        jy4 = aaaY(0)
                    ElseIf h = 1 Then
                        If Jusoku1 = aaaY(1) Then
                            aaaX(5) = aaaX(1)
                            aaaY(5) = aaaY(1)
                            GoTo tano
                        End If
                        jx3 = aaaX(1)
                        jy3 = aaaY(1)
                        jx4 = aaaX(2)
                        jy4 = aaaY(2)
                    End If
                End If
                '**'31
            ElseIf JLNumber = 31 Then
                ' Code 31 uses y = jusoku2 with shortcuts on the lower vertices: vertex 0 alone
                ' strictly above gives edges 3-0 and 0-1, with vertices 3 and 1 taken directly
                ' when they lie on the line; vertex 2 must be strictly below.
                If (aaaY(1) <= jusoku2 And aaaY(2) < jusoku2 And _
                        aaaY(3) <= jusoku2 And jusoku2 < aaaY(0)) Then ' 1
                    If h = 0 Then
                        If jusoku2 = aaaY(3) Then
                            aaaX(5) = aaaX(3)
                            aaaY(5) = aaaY(3)
                            GoTo tano
                        End If
                        jx3 = aaaX(3)
                        jy3 = aaaY(3)
                        jx4 = aaaX(0)
                        jy4 = aaaY(0)
                    ElseIf h = 1 Then
                        If jusoku2 = aaaY(1) Then
                            aaaX(5) = aaaX(1)
                            aaaY(5) = aaaY(1)
                            GoTo tano
                        End If
                        jx3 = aaaX(0)
                        jy3 = aaaY(0)
                        jx4 = aaaX(1)
                        jy4 = aaaY(1)
                    End If
                ElseIf (aaaY(0) <= jusoku2 And aaaY(2) <= jusoku2 And _
                        aaaY(3) < jusoku2 And jusoku2 < aaaY(1)) Then ' 2
                    ' Vertex 1 alone strictly above: edges 0-1 and 1-2, with shortcuts to vertices
                    ' 0 and 2.
                    If h = 0 Then
                        If jusoku2 = aaaY(0) Then
                            aaaX(5) = aaaX(0)
                            aaaY(5) = aaaY(0)
                            GoTo tano
                        End If
                        jx3 = aaaX(0)
                        jy3 = aaaY(0)
                        jx4 = aaaX(1)
                        jy4 = aaaY(1)
                    ElseIf h = 1 Then
                        If jusoku2 = aaaY(2) Then
                            aaaX(5) = aaaX(2)
                            aaaY(5) = aaaY(2)
                            GoTo tano
                        End If
                        jx3 = aaaX(1)
                        jy3 = aaaY(1)
                        jx4 = aaaX(2)
                        jy4 = aaaY(2)
                    End If
                End If
                '**'32
            ElseIf JLNumber = 32 Then
                ' Code 32 has strict tests and no shortcut: vertex 2 alone below gives edges 2-3
                ' and 1-2; vertex 3 alone below (next test) gives edges 3-0 and 2-3.
                If (aaaY(2) < jusoku2 And jusoku2 < aaaY(0) And _
                        jusoku2 < aaaY(1) And jusoku2 < aaaY(3)) Then '1
                    If h = 0 Then
                        jx3 = aaaX(2)
                        jy3 = aaaY(2)
                        jx4 = aaaX(3)
                        jy4 = aaaY(3)
                    ElseIf h = 1 Then
                        jx3 = aaaX(1)
                        jy3 = aaaY(1)
                        jx4 = aaaX(2)
                        jy4 = aaaY(2)
                    End If
                ElseIf (aaaY(3) < jusoku2 And jusoku2 < aaaY(0) And _
                        jusoku2 < aaaY(1) And jusoku2 < aaaY(2)) Then ' 2
                    If h = 0 Then
                        jx3 = aaaX(3)
                        jy3 = aaaY(3)
                        jx4 = aaaX(0)
                        jy4 = aaaY(0)
                    ElseIf h = 1 Then
                        jx3 = aaaX(2)
                        jy3 = aaaY(2)
                        jx4 = aaaX(3)
                        jy4 = aaaY(3)
                    End If
                End If
                '**'33
            ElseIf JLNumber = 33 Then
                ' Code 33 splits two and two with the lower pair allowed on the line: 1 and 2 on
                ' or below give edges 2-3 and 0-1, with shortcuts to vertices 2 and 1.
                If (aaaY(1) <= jusoku2 And aaaY(2) <= jusoku2 And _
                        jusoku2 < aaaY(0) And jusoku2 < aaaY(3)) Then ' 1
                    If h = 0 Then
                        If jusoku2 = aaaY(2) Then
                            aaaX(5) = aaaX(2)
                            aaaY(5) = aaaY(2)
                            GoTo tano
                        End If
                        jx3 = aaaX(2)
                        jy3 = aaaY(2)
                        jx4 = aaaX(3)
                        jy4 = aaaY(3)
                    ElseIf h = 1 Then
                        If jusoku2 = aaaY(1) Then
                            aaaX(5) = aaaX(1)
                            aaaY(5) = aaaY(1)
                            GoTo tano
                        End If
                        jx3 = aaaX(0)
                        jy3 = aaaY(0)
                        jx4 = aaaX(1)
                        jy4 = aaaY(1)
                    End If
                ElseIf (aaaY(0) <= jusoku2 And aaaY(3) <= jusoku2 And _
                        jusoku2 < aaaY(1) And jusoku2 < aaaY(2)) Then ' 2
                    ' 0 and 3 on or below: edges 0-1 and 2-3, with shortcuts to vertices 0 and 3.
                    If h = 0 Then
                        If jusoku2 = aaaY(0) Then
                            aaaX(5) = aaaX(0)
                            aaaY(5) = aaaY(0)
                            GoTo tano
                        End If
                        jx3 = aaaX(0)
                        jy3 = aaaY(0)
                        jx4 = aaaX(1)
                        jy4 = aaaY(1)
                    ElseIf h = 1 Then
                        If jusoku2 = aaaY(3) Then
                            aaaX(5) = aaaX(3)
                            aaaY(5) = aaaY(3)
                            GoTo tano
                        End If
                        jx3 = aaaX(2)
                        jy3 = aaaY(2)
                        jx4 = aaaX(3)
                        jy4 = aaaY(3)
                    End If
                ElseIf (aaaY(2) <= jusoku2 And aaaY(3) <= jusoku2 And _
                        jusoku2 < aaaY(0) And jusoku2 < aaaY(1)) Then ' 3
                    ' 2 and 3 on or below: edges 3-0 and 1-2, with shortcuts to vertices 3 and 2.
                    If h = 0 Then
                        If jusoku2 = aaaY(3) Then
                            aaaX(5) = aaaX(3)
                            aaaY(5) = aaaY(3)
                            GoTo tano
                        End If
                        jx3 = aaaX(3)
                        jy3 = aaaY(3)
                        jx4 = aaaX(0)
                        jy4 = aaaY(0)
                    ElseIf h = 1 Then
                        If jusoku2 = aaaY(2) Then
                            aaaX(5) = aaaX(2)
                            aaaY(5) = aaaY(2)
                            GoTo tano
                        End If
                        jx3 = aaaX(1)
                        jy3 = aaaY(1)
                        jx4 = aaaX(2)
                        jy4 = aaaY(2)
                    End If
                End If
            End If
            '**
            '**   ２線交点の自動計算

            l = jx4 - jx3
            ' The chosen edge is written the same way as the reference line, b*x + d*y + f = 0, so
            ' the crossing is the solution of two linear equations.
            n = jy4 - jy3
            b = -n
            d = l
            f = jx3 * jy4 - jx4 * jy3
            ' i is the determinant of that 2x2 system. Against a vertical reference line it
            ' reduces to -200000*(jx4 - jx3), against a horizontal one to 200000*(jy4 - jy3), so
            ' it is zero exactly when the edge runs parallel to the line or is still all zeros;
            ' the 1.0E-06 bound below is tiny beside that 200000 factor.
            i = a * d - b * c1
            j = 1.0E-06

            ' With no single crossing the pass jumps to tsugi, leaving JusokuKotenX(h) and
            ' JusokuKotenY(h) holding whatever they held before.
            If Math.Abs(i) < j Then
                GoTo tsugi
            Else
                ' Cramer's rule, then truncation toward zero to one decimal. Example: line x = 1
                ' and edge (0,0)-(3,1): e1 = 200000, b = -1, d = 3, f = 0, i = -600000, so x =
                ' 600000/600000 = 1 and y = 200000/600000 = 0.333..., which becomes Fix(3.33)/10 =
                ' 0.3; a value of -0.37 becomes -0.3, not -0.4.
                aaaX(5) = Fix((c1 * f - d * e1) / i * 10) / 10
                aaaY(5) = Fix((b * e1 - a * f) / i * 10) / 10
                '**
            End If
' Both routes meet here with the point in aaaX(5)/aaaY(5); the direct-vertex route carries the
' vertex coordinates unrounded. Pass h stores into slot h, so when a test holds, slot 0 comes from
' the first edge or vertex it names and slot 1 from the second.
tano:
            '**
            JusokuKotenX(h) = aaaX(5)
            JusokuKotenY(h) = aaaY(5)
            '**
tsugi:
        Next
    End Sub
End Class
