' Finds type 4 wall records in CadData that duplicate or overlap another wall with the same column
' 8 and column 12 values, then clears the later record and counts it. Columns 1 to 4 are read as
' the end points x1, y1, x2, y2. Column 12 picks the geometry test: 1 for walls along x, 2 for
' walls along y, and 3 or 4 for sloped walls. Positions are compared with a tolerance of one
' coordinate unit and slopes with a tolerance of 0.1. Cleared rows stay in place as all-zero rows,
' and LineCount is left unchanged.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works only on the shared CadData, LineCount and the three JuhukukabeMaisu counters, with no
    ''' parameters or return value. Rows from 1 to LineCount take part, so row 0 is never compared
    ''' or cleared here.
    ''' </summary>
    Private Sub KabeSeiri2()
        Dim i, j, k As Integer
        Dim a, b As Object
        ' Tolerance in coordinate units. The containment tests widen the other wall by this amount
        ' at each end, and the partial-overlap tests shrink it by the same amount.
        Dim over As Integer
        over = 1


        ' The counters are reset on every call, so afterwards they hold only the rows cleared by
        ' this pass, split by column 8 value 1, 2 or 3.
        JuhukukabeMaisu1 = 0
        JuhukukabeMaisu2 = 0
        JuhukukabeMaisu3 = 0
        ' With fewer than two rows there is no pair to compare, so only the counter reset above
        ' takes effect.
        If LineCount >= 2 Then

            ' Rows are visited from the last down to the second. Each row is compared only with
            ' rows of lower index, so of a matching pair the higher-indexed row is cleared and the
            ' lower one is kept. A cleared row can never come up later as j, because every later i
            ' is below it.
            For i = LineCount To 2 Step -1
                For j = i - 1 To 1 Step -1
                    ' Both rows must be type 4 and must agree on column 8 and column 12. Walls
                    ' with a different column 8 value or direction kind are never treated as
                    ' duplicates, even when they lie on top of each other.
                    If CadData(i, 0) = 4 And CadData(j, 0) = 4 And _
CadData(i, 8) = CadData(j, 8) AndAlso _
CadData(i, 12) = CadData(j, 12) Then
                        '向きがXのとき
                        If CadData(i, 12) = 1 And _
CadData(i, 2) >= CadData(j, 2) - over And _
CadData(i, 2) <= CadData(j, 2) + over Then
                            ' For direction 1 the y values in column 2 already agree within one
                            ' unit. This test reads j's columns 1 and 3 as its low and high x and
                            ' checks whether both ends of i fall inside j widened by one unit.
                            ' Example: j runs x 0 to 100 at y 50 and i runs 20 to 80 at y 50.5;
                            ' both 20 and 80 lie in -1..101, so i is cleared.
                            If CadData(i, 1) >= CadData(j, 1) - over And _
CadData(i, 1) <= CadData(j, 3) + over And _
CadData(i, 3) >= CadData(j, 1) - over And _
CadData(i, 3) <= CadData(j, 3) + over Then
                                GoTo jm1
                            End If
                            ' Reverse containment, where j lies inside i widened by one unit. A
                            ' longer later wall that covers an earlier short one is cleared, and
                            ' the short earlier one is kept.
                            If CadData(j, 1) >= CadData(i, 1) - over And _
CadData(j, 1) <= CadData(i, 3) + over And _
CadData(j, 3) >= CadData(i, 1) - over And _
CadData(j, 3) <= CadData(i, 3) + over Then
                                GoTo jm1
                            End If
                            ' Partial overlap, where i's first end lies inside j shrunk by one
                            ' unit at each end. Example: j is 0..100 and i is 90..150; the
                            ' containment tests fail because 150 > 101, but 90 lies in 1..99, so i
                            ' is cleared. If i ran 100..150, touching j only at its end, every
                            ' test fails and both rows are kept.
                            If CadData(i, 1) >= CadData(j, 1) + over And _
CadData(i, 1) <= CadData(j, 3) - over Then
                                GoTo jm1
                            End If
                            ' Same partial-overlap test for i's second end, which catches a later
                            ' wall that starts before j and ends inside it.
                            If CadData(i, 3) >= CadData(j, 1) + over And _
CadData(i, 3) <= CadData(j, 3) - over Then
                                GoTo jm1
                            End If
                            'このジャンプは注意が必要


                            '向きがYのとき
                        ElseIf CadData(i, 12) = 2 And _
CadData(i, 1) >= CadData(j, 1) - over And _
CadData(i, 1) <= CadData(j, 1) + over Then
                            ' Direction 2 mirrors direction 1 with the axes swapped. Column 1 (x)
                            ' already agrees within one unit, and columns 2 and 4 form the y
                            ' range, with j's column 2 read as its low end.
                            If CadData(i, 2) >= CadData(j, 2) - over And _
CadData(i, 2) <= CadData(j, 4) + over And _
CadData(i, 4) >= CadData(j, 2) - over And _
CadData(i, 4) <= CadData(j, 4) + over Then
                                GoTo jm1
                            End If
                            ' j lies inside i widened by one unit.
                            If CadData(j, 2) >= CadData(i, 2) - over And _
CadData(j, 2) <= CadData(i, 4) + over And _
CadData(j, 4) >= CadData(i, 2) - over And _
CadData(j, 4) <= CadData(i, 4) + over Then
                                GoTo jm1
                            End If
                            ' This test and the next are partial overlaps: one end of i lies
                            ' strictly inside j's y range shrunk by one unit.
                            If CadData(i, 2) >= CadData(j, 2) + over And _
CadData(i, 2) <= CadData(j, 4) - over Then
                                GoTo jm1
                            End If
                            If CadData(i, 4) >= CadData(j, 2) + over And _
CadData(i, 4) <= CadData(j, 4) - over Then
                                GoTo jm1
                            End If
                            'このジャンプは注意が必要
                        ElseIf CadData(i, 12) = 3 Then
                            ' a and b are declared as Object, so the slope arithmetic and every
                            ' comparison against them below are resolved at run time.
                            a = 0
                            b = 0
                            ' Slope is rise over run between the row's two end points. Swapping a
                            ' row's ends gives the same value, so the order of a row's ends does
                            ' not change a or b.
                            a = (CadData(i, 4) - CadData(i, 2)) / _
                                (CadData(i, 3) - CadData(i, 1))
                            ' Both slopes must agree within 0.1 before any position test runs.
                            ' Example: j (0,0)-(10,10) gives b = 1, and i (2,2.5)-(8,8) gives a =
                            ' 5.5/6 ≈ 0.917, which is within 0.1 of 1.
                            b = (CadData(j, 4) - CadData(j, 2)) / _
                                (CadData(j, 3) - CadData(j, 1))
                            '傾き同じ？
                            If (a >= b - 0.1 And a <= b + 0.1) Or _
                               (a <= b - 0.1 And a >= b + 0.1) Then
                                'x座標同じ？
                                If (CadData(i, 1) >= CadData(j, 1) - over And _
                                    CadData(i, 1) <= CadData(j, 3) + over) And _
                            (CadData(i, 3) >= CadData(j, 1) - over And _
                             CadData(i, 3) <= CadData(j, 3) + over) Then
                                    'y座標同じ？
                                    If (CadData(i, 2) >= ((CadData(i, 1) - _
                                                           CadData(j, 1)) * b + _
                                                           CadData(j, 2)) - over And _
                                        CadData(i, 2) <= ((CadData(i, 1) - _
                                                           CadData(j, 1)) * b + _
                                                           CadData(j, 2)) + over) And _
                                      (CadData(i, 4) >= ((CadData(i, 3) - _
                                                           CadData(j, 1)) * b + _
                                                           CadData(j, 2)) - over And _
                                       CadData(i, 4) <= ((CadData(i, 3) - _
                                                          CadData(j, 1)) * b + _
                                                          CadData(j, 2)) + over) Then
                                        ' Reached when both x ends of i lie in j's x range widened
                                        ' by one unit, and each end's y lies within one unit of
                                        ' j's line (x - j's x1) * b + j's y1. In the example, i's
                                        ' x values 2 and 8 lie in -1..11, and the line gives y 2
                                        ' and 8 there. Since 2.5 and 8 are within one unit of
                                        ' those, i is cleared.
                                        GoTo jm1
                                    End If
                                End If

                                ' j lies strictly inside i's x range shrunk by one unit, with j's
                                ' ends within one unit of a line through i's first point using j's
                                ' slope b. The slopes were already matched, so b stands in for i's
                                ' own slope.
                                If (CadData(j, 1) >= CadData(i, 1) + over And _
                                   CadData(j, 1) <= CadData(i, 3) - over) And _
                       (CadData(j, 3) >= CadData(i, 1) + over And _
                        CadData(j, 3) <= CadData(i, 3) - over) Then
                                    'y座標同じ？
                                    If (CadData(j, 2) >= ((CadData(j, 1) - _
                                                           CadData(i, 1)) * b + _
                                                           CadData(i, 2)) - over And _
                                        CadData(j, 2) <= ((CadData(j, 1) - _
                                                           CadData(i, 1)) * b + _
                                                           CadData(i, 2)) + over) And _
                                      (CadData(j, 4) >= ((CadData(j, 3) - _
                                                           CadData(i, 1)) * b + _
                                                           CadData(i, 2)) - over And _
                                       CadData(j, 4) <= ((CadData(j, 3) - _
                                                          CadData(i, 1)) * b + _
                                                          CadData(i, 2)) + over) Then
                                        GoTo jm1
                                    End If
                                End If


                                ' Partial overlap: only i's first end lies strictly inside j's x
                                ' range, and that single point must also lie within one unit of
                                ' j's line.
                                If (CadData(i, 1) >= CadData(j, 1) + over And _
                                   CadData(i, 1) <= CadData(j, 3) - over) Then
                                    'y座標同じ？
                                    If (CadData(i, 2) >= ((CadData(i, 1) - _
                                                           CadData(j, 1)) * b + _
                                                           CadData(j, 2)) - over And _
                                    CadData(i, 2) <= ((CadData(i, 1) - _
                                                       CadData(j, 1)) * b + _
                                                       CadData(j, 2)) + over) Then
                                        GoTo jm1
                                    End If
                                End If
                                ' The same partial-overlap test for i's second end.
                                If (CadData(i, 3) >= CadData(j, 1) + over And _
                                   CadData(i, 3) <= CadData(j, 3) - over) Then
                                    'y座標同じ？
                                    If (CadData(i, 4) >= ((CadData(i, 3) - _
                                                           CadData(j, 1)) * b + _
                                                           CadData(j, 2)) - over And _
                                    CadData(i, 4) <= ((CadData(i, 3) - _
                                                       CadData(j, 1)) * b + _
                                                       CadData(j, 2)) + over) Then
                                        GoTo jm1
                                    End If
                                End If

                            End If
                        ElseIf CadData(i, 12) = 4 Then
                            ' For direction 4, a and b hold whichever pair of slopes the last
                            ' block to run computed.
                            a = 0
                            b = 0
                            ' The first tests read column 1 as the low x end, as direction 3
                            ' does, and run when either wall runs toward increasing x. The second
                            ' run when either does not, so walls stored opposite ways run both.
                            If CadData(i, 1) < CadData(i, 3) Or _
                               CadData(j, 1) < CadData(j, 3) Then
                                ' This block repeats the direction 3 tests exactly, treating
                                ' column 1 as the low x end of both rows.
                                a = (CadData(i, 4) - CadData(i, 2)) / _
                                    (CadData(i, 3) - CadData(i, 1))
                                b = (CadData(j, 4) - CadData(j, 2)) / _
                                    (CadData(j, 3) - CadData(j, 1))
                                '傾き同じ？
                                If (a >= b - 0.1 And a <= b + 0.1) Or _
                                   (a <= b - 0.1 And a >= b + 0.1) Then
                                    'x座標同じ？
                                    If (CadData(i, 1) >= CadData(j, 1) - over And _
                                        CadData(i, 1) <= CadData(j, 3) + over) And _
                                (CadData(i, 3) >= CadData(j, 1) - over And _
                                 CadData(i, 3) <= CadData(j, 3) + over) Then
                                        'y座標同じ？
                                        If (CadData(i, 2) >= ((CadData(i, 1) - _
                                                               CadData(j, 1)) * b + _
                                                               CadData(j, 2)) - over And _
                                            CadData(i, 2) <= ((CadData(i, 1) - _
                                                               CadData(j, 1)) * b + _
                                                               CadData(j, 2)) + over) And _
                                          (CadData(i, 4) >= ((CadData(i, 3) - _
                                                               CadData(j, 1)) * b + _
                                                               CadData(j, 2)) - over And _
                                           CadData(i, 4) <= ((CadData(i, 3) - _
                                                              CadData(j, 1)) * b + _
                                                              CadData(j, 2)) + over) Then
                                            GoTo jm1
                                        End If
                                    End If

                                    If (CadData(j, 1) >= CadData(i, 1) + over And _
                                       CadData(j, 1) <= CadData(i, 3) - over) And _
                           (CadData(j, 3) >= CadData(i, 1) + over And _
                            CadData(j, 3) <= CadData(i, 3) - over) Then
                                        'y座標同じ？
                                        If (CadData(j, 2) >= ((CadData(j, 1) - _
                                                               CadData(i, 1)) * b + _
                                                               CadData(i, 2)) - over And _
                                            CadData(j, 2) <= ((CadData(j, 1) - _
                                                               CadData(i, 1)) * b + _
                                                               CadData(i, 2)) + over) And _
                                          (CadData(j, 4) >= ((CadData(j, 3) - _
                                                               CadData(i, 1)) * b + _
                                                               CadData(i, 2)) - over And _
                                           CadData(j, 4) <= ((CadData(j, 3) - _
                                                              CadData(i, 1)) * b + _
                                                              CadData(i, 2)) + over) Then
                                            GoTo jm1
                                        End If
                                    End If


                                    If (CadData(i, 1) >= CadData(j, 1) + over And _
                                       CadData(i, 1) <= CadData(j, 3) - over) Then
                                        'y座標同じ？
                                        If (CadData(i, 2) >= ((CadData(i, 1) - _
                                                               CadData(j, 1)) * b + _
                                                               CadData(j, 2)) - over And _
                                        CadData(i, 2) <= ((CadData(i, 1) - _
                                                           CadData(j, 1)) * b + _
                                                           CadData(j, 2)) + over) Then
                                            GoTo jm1
                                        End If
                                    End If
                                    If (CadData(i, 3) >= CadData(j, 1) + over And _
                                       CadData(i, 3) <= CadData(j, 3) - over) Then
                                        'y座標同じ？
                                        If (CadData(i, 4) >= ((CadData(i, 3) - _
                                                               CadData(j, 1)) * b + _
                                                               CadData(j, 2)) - over And _
                                        CadData(i, 4) <= ((CadData(i, 3) - _
                                                           CadData(j, 1)) * b + _
                                                           CadData(j, 2)) + over) Then
                                            GoTo jm1
                                        End If
                                    End If

                                End If
                            End If
                            ' Here column 3 is read as the low x end and column 1 as the high end,
                            ' and j's line is anchored at its column 3/4 point. Example: j
                            ' (10,0)-(0,10) gives b = -1 and i (8,2)-(2,8) gives a = -1. Both of
                            ' i's x values, 2 and 8, lie in -1..11. The line (x - 0) * -1 + 10
                            ' gives y 8 at x 2 and y 2 at x 8, matching i exactly, so i is
                            ' cleared.
                            If Not (CadData(i, 1) < CadData(i, 3) And _
                                    CadData(j, 1) < CadData(j, 3)) Then
                                ' (y1 - y2)/(x1 - x2) is the same value as the first form, so only
                                ' the anchor point and the range reading differ from the first
                                ' block.
                                a = (CadData(i, 2) - CadData(i, 4)) / _
                                    (CadData(i, 1) - CadData(i, 3))
                                b = (CadData(j, 2) - CadData(j, 4)) / _
                                    (CadData(j, 1) - CadData(j, 3))
                                '傾き同じ？
                                If (a >= b - 0.1 And a <= b + 0.1) Or _
                                   (a <= b - 0.1 And a >= b + 0.1) Then
                                    'x座標同じ？
                                    If (CadData(i, 3) >= CadData(j, 3) - over And _
                                        CadData(i, 3) <= CadData(j, 1) + over) And _
                                (CadData(i, 1) >= CadData(j, 3) - over And _
                                 CadData(i, 1) <= CadData(j, 1) + over) Then
                                        'y座標同じ？
                                        If (CadData(i, 4) >= ((CadData(i, 3) - _
                                                               CadData(j, 3)) * b + _
                                                               CadData(j, 4)) - over And _
                                            CadData(i, 4) <= ((CadData(i, 3) - _
                                                               CadData(j, 3)) * b + _
                                                               CadData(j, 4)) + over) And _
                                          (CadData(i, 2) >= ((CadData(i, 1) - _
                                                               CadData(j, 3)) * b + _
                                                               CadData(j, 4)) - over And _
                                           CadData(i, 2) <= ((CadData(i, 1) - _
                                                              CadData(j, 3)) * b + _
                                                              CadData(j, 4)) + over) Then
                                            ' Reached when both ends of i fall inside j's reversed
                                            ' x range widened by one unit and lie within one unit
                                            ' of j's line.
                                            GoTo jm1
                                        End If
                                    End If

                                    ' j lies strictly inside i's reversed x range shrunk by one
                                    ' unit, with j's ends near a line through i's column 3/4
                                    ' point.
                                    If (CadData(j, 3) >= CadData(i, 3) + over And _
                                       CadData(j, 3) <= CadData(i, 1) - over) And _
                           (CadData(j, 1) >= CadData(i, 3) + over And _
                            CadData(j, 1) <= CadData(i, 1) - over) Then
                                        'y座標同じ？
                                        If (CadData(j, 4) >= ((CadData(j, 3) - _
                                                               CadData(i, 3)) * b + _
                                                               CadData(i, 4)) - over And _
                                            CadData(j, 4) <= ((CadData(j, 3) - _
                                                               CadData(i, 3)) * b + _
                                                               CadData(i, 4)) + over) And _
                                          (CadData(j, 2) >= ((CadData(j, 1) - _
                                                               CadData(i, 3)) * b + _
                                                               CadData(i, 4)) - over And _
                                           CadData(j, 2) <= ((CadData(j, 1) - _
                                                              CadData(i, 3)) * b + _
                                                              CadData(i, 4)) + over) Then
                                            GoTo jm1
                                        End If
                                    End If


                                    ' Partial overlap under the reversed reading: i's column 3 end
                                    ' lies strictly inside j's range and near j's line.
                                    If (CadData(i, 3) >= CadData(j, 3) + over And _
                                       CadData(i, 3) <= CadData(j, 1) - over) Then
                                        'y座標同じ？
                                        If (CadData(i, 4) >= ((CadData(i, 3) - _
                                                               CadData(j, 3)) * b + _
                                                               CadData(j, 4)) - over And _
                                        CadData(i, 4) <= ((CadData(i, 3) - _
                                                           CadData(j, 3)) * b + _
                                                           CadData(j, 4)) + over) Then
                                            GoTo jm1
                                        End If
                                    End If
                                    ' The same test for i's column 1 end.
                                    If (CadData(i, 1) >= CadData(j, 3) + over And _
                                       CadData(i, 1) <= CadData(j, 1) - over) Then
                                        'y座標同じ？
                                        If (CadData(i, 2) >= ((CadData(i, 1) - _
                                                               CadData(j, 3)) * b + _
                                                               CadData(j, 4)) - over And _
                                        CadData(i, 2) <= ((CadData(i, 1) - _
                                                           CadData(j, 3)) * b + _
                                                           CadData(j, 4)) + over) Then
                                            GoTo jm1
                                        End If
                                    End If

                                End If

                            End If
                        End If


                    End If
                Next j
                ' Reached only when the j loop ends without a match; it skips the clearing step,
                ' so row i is kept.
                GoTo afkbs
' Every match jumps here from inside the j loop. Row i's comparisons therefore stop at its first
' match, and no later j is tested.
jm1:
                ' Only column 8 values 1, 2 and 3 are counted. A matched row with any other column
                ' 8 value is still cleared below but adds to no counter.
                If CadData(i, 8) = 1 Then
                    JuhukukabeMaisu1 = JuhukukabeMaisu1 + 1
                End If
                If CadData(i, 8) = 2 Then
                    JuhukukabeMaisu2 = JuhukukabeMaisu2 + 1
                End If
                If CadData(i, 8) = 3 Then
                    JuhukukabeMaisu3 = JuhukukabeMaisu3 + 1
                End If

                ' Zeroing columns 0 to 38 sets column 0 to 0, so the row no longer passes the type
                ' 4 test. The row keeps its index in the array, and later rows are not shifted
                ' down.
                For k = 0 To 38
                    CadData(i, k) = 0
                Next k
' Both the kept and the cleared paths meet here and move on to the next lower i.
afkbs:
            Next i
        End If
    End Sub
End Class
