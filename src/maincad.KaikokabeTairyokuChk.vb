' Decides whether the reference segment held in RenkabeDATAChk joins end to end with any line
' stored in the CadData table, and records the answer in the shared flag KaikokabeKeisanChk. Each
' row is first filtered by type codes, a matching column 8 value and a minimum length. It is then
' compared with the reference by the direction codes in RenkabeDATAChk(6) and CadData(i, 12).
' Horizontal and vertical codes are matched by a shared coordinate. Sloped codes are matched by
' slope or angle, and then both segments' endpoints are sorted and compared within the SakuzuGosa
' tolerance. Callers must fill RenkabeDATAChk, CadData, LineCount, SakuzuGosa and Miman900Chk
' before calling, then read KaikokabeKeisanChk afterwards.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns nothing; the result is only the flag, which becomes True at the first qualifying row
    ''' and stays False otherwise. Reference coordinates are read through Val as x1, y1, x2, y2 in
    ''' slots 1 to 4, while CadData columns 1 to 4 hold the row's x1, y1, x2, y2.
    ''' </summary>
    Private Sub KaikokabeTairyokuChk()

        Dim i As Object
        Dim A1 As Object
        Dim B1 As Object
        ' Row 0 holds the reference segment and row 1 the current CadData line, each as two x
        ' values in columns 0 and 1 and the matching y values in columns 2 and 3, after sorting so
        ' that the endpoints can be compared by position.
        Dim SakizuAngle(1, 3) As Object

        ' Cleared before the scan because only the label at the end sets it True, so an empty
        ' table, or a LineCount below 1, leaves it False.
        KaikokabeKeisanChk = False
        ' Rows run from 1 to LineCount, so row 0 of CadData is never examined.
        For i = 1 To LineCount Step 1

            ' Every branch below writes all eight cells before comparing them, so this reset only
            ' clears the previous row's values.
            SakizuAngle(0, 0) = 0
            SakizuAngle(0, 1) = 0
            SakizuAngle(0, 2) = 0
            SakizuAngle(0, 3) = 0
            SakizuAngle(1, 0) = 0
            SakizuAngle(1, 1) = 0
            SakizuAngle(1, 2) = 0
            SakizuAngle(1, 3) = 0

            ' Both the reference and the row must carry type code 4, Val(RenkabeDATAChk(7)) must
            ' be positive, column 20 must be zero and column 8 must equal RenkabeDATAChk(5). And
            ' does not short-circuit, so every term is evaluated even after one fails.
            If RenkabeDATAChk(0) = 4 And CadData(i, 0) = 4 And Val(RenkabeDATAChk(7)) > 0 And CadData(i, 20) = 0 And RenkabeDATAChk(5) = CadData(i, 8) Then

                ' Length of the row's segment, truncated toward zero; for example (0,0) to
                ' (300,400) gives Fix(500.0) = 500.
                SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))

                ' The length limit depends on Miman900Chk: 899 when it is False and 599 when it is
                ' True. Only rows shorter than that limit whose column 33 is 5 are skipped.
                If Miman900Chk = False Then

                    ' With the example length of 500 and column 33 equal to 5, this row is
                    ' skipped; the same row is kept when column 33 holds any other value.
                    If SumSyahen < 899 And Val(CadData(i, 33)) = 5 Then

                        GoTo RenyotairyokuchkNext

                    Else

                        ' Any row that is not skipped reaches the label below, which is also the
                        ' very next statement.
                        GoTo Kaikokaise

                    End If
                Else

                    If SumSyahen < 599 And Val(CadData(i, 33)) = 5 Then
                        GoTo RenyotairyokuchkNext
                    Else
                        GoTo Kaikokaise

                    End If
                End If

' Three cases follow. The first is when both direction codes are equal. The second is when they
' differ and the row's code is not 2. The third is when the row's code is 2 and the reference's
' code is 3 or 4.
Kaikokaise:

                If RenkabeDATAChk(6) = CadData(i, 12) Then
                    ' Code 1 needs the reference's first y value to lie within SakuzuGosa of the
                    ' row's first y value. Any pairing of the two reference x values with the two
                    ' row x values then counts as a shared endpoint.
                    If RenkabeDATAChk(6) = 1 And RenkabeDATAChk(2) >= CadData(i, 2) - SakuzuGosa And RenkabeDATAChk(2) <= CadData(i, 2) + SakuzuGosa Then
                        ' The tolerance tests are inclusive on both sides, so with SakuzuGosa at 2
                        ' a value of 102 still matches 100.
                        If Val(RenkabeDATAChk(1)) >= CadData(i, 1) - SakuzuGosa And Val(RenkabeDATAChk(1)) <= CadData(i, 1) + SakuzuGosa Then
                            GoTo Kaikokabedekita
                        ElseIf Val(RenkabeDATAChk(3)) >= CadData(i, 1) - SakuzuGosa And Val(RenkabeDATAChk(3)) <= CadData(i, 1) + SakuzuGosa Then
                            GoTo Kaikokabedekita
                        ElseIf Val(RenkabeDATAChk(1)) >= CadData(i, 3) - SakuzuGosa And Val(RenkabeDATAChk(1)) <= CadData(i, 3) + SakuzuGosa Then
                            GoTo Kaikokabedekita
                        ElseIf Val(RenkabeDATAChk(3)) >= CadData(i, 3) - SakuzuGosa And Val(RenkabeDATAChk(3)) <= CadData(i, 3) + SakuzuGosa Then
                            GoTo Kaikokabedekita
                        End If

                    ElseIf RenkabeDATAChk(6) = 2 And RenkabeDATAChk(1) >= CadData(i, 1) - SakuzuGosa And RenkabeDATAChk(1) <= CadData(i, 1) + SakuzuGosa Then

                        ' Code 2 mirrors code 1 with the axes swapped. The reference's first x has
                        ' already matched the row's first x, so any pairing of y values completes
                        ' the match.
                        If Val(RenkabeDATAChk(2)) >= CadData(i, 2) - SakuzuGosa And Val(RenkabeDATAChk(2)) <= CadData(i, 2) + SakuzuGosa Then
                            GoTo Kaikokabedekita
                        ElseIf Val(RenkabeDATAChk(4)) >= CadData(i, 2) - SakuzuGosa And Val(RenkabeDATAChk(4)) <= CadData(i, 2) + SakuzuGosa Then
                            GoTo Kaikokabedekita
                        ElseIf Val(RenkabeDATAChk(2)) >= CadData(i, 4) - SakuzuGosa And Val(RenkabeDATAChk(2)) <= CadData(i, 4) + SakuzuGosa Then
                            GoTo Kaikokabedekita
                        ElseIf Val(RenkabeDATAChk(4)) >= CadData(i, 4) - SakuzuGosa And Val(RenkabeDATAChk(4)) <= CadData(i, 4) + SakuzuGosa Then
                            GoTo Kaikokabedekita
                        End If

                    ElseIf RenkabeDATAChk(6) = 3 Or RenkabeDATAChk(6) = 4 Then

                        ' A1 is the reference slope and B1 the row slope, both taken left to
                        ' right. A segment whose x values are equal keeps slope 0, which avoids
                        ' dividing by zero.
                        A1 = 0

                        B1 = 0

                        If Val(RenkabeDATAChk(1)) < Val(RenkabeDATAChk(3)) Then

                            ' Example: a reference from (10,0) to (0,10) has x1 greater than x3
                            ' and takes the next branch, giving A1 = (0 - 10) / (10 - 0) = -1.
                            A1 = (Val(RenkabeDATAChk(4)) - Val(RenkabeDATAChk(2))) / (Val(RenkabeDATAChk(3)) - Val(RenkabeDATAChk(1)))
                        ElseIf Val(RenkabeDATAChk(1)) > Val(RenkabeDATAChk(3)) Then
                            A1 = (Val(RenkabeDATAChk(2)) - Val(RenkabeDATAChk(4))) / (Val(RenkabeDATAChk(1)) - Val(RenkabeDATAChk(3)))

                        End If

                        If CadData(i, 1) < CadData(i, 3) Then

                            B1 = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))

                        ElseIf CadData(i, 1) > CadData(i, 3) Then
                            B1 = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))

                        End If

                        ' Slopes count as equal when they differ by at most 0.001; only then are
                        ' the endpoints compared.
                        If A1 >= B1 - 0.001 And A1 <= B1 + 0.001 Then

                            ' The endpoints are sorted by x, so column 0 is the left x, column 1
                            ' the right x, column 2 the left y and column 3 the right y.
                            If Val(RenkabeDATAChk(1)) < Val(RenkabeDATAChk(3)) Then

                                SakizuAngle(0, 0) = Val(RenkabeDATAChk(1))
                                SakizuAngle(0, 1) = Val(RenkabeDATAChk(3))
                                SakizuAngle(0, 2) = Val(RenkabeDATAChk(2))
                                SakizuAngle(0, 3) = Val(RenkabeDATAChk(4))

                            Else

                                SakizuAngle(0, 0) = Val(RenkabeDATAChk(3))
                                SakizuAngle(0, 1) = Val(RenkabeDATAChk(1))
                                SakizuAngle(0, 2) = Val(RenkabeDATAChk(4))
                                SakizuAngle(0, 3) = Val(RenkabeDATAChk(2))

                            End If

                            If CadData(i, 1) < CadData(i, 3) Then

                                SakizuAngle(1, 0) = CadData(i, 1)
                                SakizuAngle(1, 1) = CadData(i, 3)
                                SakizuAngle(1, 2) = CadData(i, 2)
                                SakizuAngle(1, 3) = CadData(i, 4)

                            Else

                                SakizuAngle(1, 0) = CadData(i, 3)
                                SakizuAngle(1, 1) = CadData(i, 1)
                                SakizuAngle(1, 2) = CadData(i, 4)
                                SakizuAngle(1, 3) = CadData(i, 2)

                            End If

                            ' The match is end to end. Either the reference's left end sits on the
                            ' row's right end, or (next line) the reference's right end sits on
                            ' the row's left end. Overlapping segments, or collinear segments with
                            ' a gap between them, do not match.
                            If SakizuAngle(0, 0) >= SakizuAngle(1, 1) - SakuzuGosa And SakizuAngle(0, 0) <= SakizuAngle(1, 1) + SakuzuGosa And SakizuAngle(0, 2) >= SakizuAngle(1, 3) - SakuzuGosa And SakizuAngle(0, 2) <= SakizuAngle(1, 3) + SakuzuGosa Then GoTo Kaikokabedekita
                            If SakizuAngle(0, 1) >= SakizuAngle(1, 0) - SakuzuGosa And SakizuAngle(0, 1) <= SakizuAngle(1, 0) + SakuzuGosa And SakizuAngle(0, 3) >= SakizuAngle(1, 2) - SakuzuGosa And SakizuAngle(0, 3) <= SakizuAngle(1, 2) + SakuzuGosa Then GoTo Kaikokabedekita

                        End If

                    End If

                ElseIf CadData(i, 12) <> 2 Then


                    ' The direction codes differ here and the row's code is not 2. A code 1
                    ' reference accepts a row whose rise over run is at most 1.01; for example dy
                    ' 5 and dx 10 give 0.5, which passes.
                    If RenkabeDATAChk(6) = 1 And Math.Abs(CadData(i, 2) - CadData(i, 4)) / Math.Abs(CadData(i, 1) - CadData(i, 3)) <= 1.01 Then
                        If Val(RenkabeDATAChk(1)) < Val(RenkabeDATAChk(3)) Then

                            SakizuAngle(0, 0) = Val(RenkabeDATAChk(1))
                            SakizuAngle(0, 1) = Val(RenkabeDATAChk(3))
                            SakizuAngle(0, 2) = Val(RenkabeDATAChk(2))
                            SakizuAngle(0, 3) = Val(RenkabeDATAChk(4))

                        Else

                            SakizuAngle(0, 0) = Val(RenkabeDATAChk(3))
                            SakizuAngle(0, 1) = Val(RenkabeDATAChk(1))
                            SakizuAngle(0, 2) = Val(RenkabeDATAChk(4))
                            SakizuAngle(0, 3) = Val(RenkabeDATAChk(2))

                        End If

                        If CadData(i, 1) < CadData(i, 3) Then

                            SakizuAngle(1, 0) = CadData(i, 1)
                            SakizuAngle(1, 1) = CadData(i, 3)
                            SakizuAngle(1, 2) = CadData(i, 2)
                            SakizuAngle(1, 3) = CadData(i, 4)

                        Else

                            SakizuAngle(1, 0) = CadData(i, 3)
                            SakizuAngle(1, 1) = CadData(i, 1)
                            SakizuAngle(1, 2) = CadData(i, 4)
                            SakizuAngle(1, 3) = CadData(i, 2)

                        End If

                        If SakizuAngle(0, 0) >= SakizuAngle(1, 1) - SakuzuGosa And SakizuAngle(0, 0) <= SakizuAngle(1, 1) + SakuzuGosa And SakizuAngle(0, 2) >= SakizuAngle(1, 3) - SakuzuGosa And SakizuAngle(0, 2) <= SakizuAngle(1, 3) + SakuzuGosa Then GoTo Kaikokabedekita
                        If SakizuAngle(0, 1) >= SakizuAngle(1, 0) - SakuzuGosa And SakizuAngle(0, 1) <= SakizuAngle(1, 0) + SakuzuGosa And SakizuAngle(0, 3) >= SakizuAngle(1, 2) - SakuzuGosa And SakizuAngle(0, 3) <= SakizuAngle(1, 2) + SakuzuGosa Then GoTo Kaikokabedekita
                        ' Once this ratio test passes, no other case is tried for the row, whether
                        ' or not its ends met.
                        GoTo RenyotairyokuchkNext
                    End If

                    ' A code 2 reference accepts a row whose rise over run is at least 0.99; for
                    ' example dy 10 and dx 5 give 2, which passes.
                    If RenkabeDATAChk(6) = 2 And Math.Abs(CadData(i, 2) - CadData(i, 4)) / Math.Abs(CadData(i, 1) - CadData(i, 3)) >= 0.99 Then

                        ' In this case both segments are sorted by y instead of x: column 2 holds
                        ' the lower y, column 0 its x, and column 3 with column 1 hold the upper
                        ' endpoint.
                        If Val(RenkabeDATAChk(2)) < Val(RenkabeDATAChk(4)) Then

                            SakizuAngle(0, 0) = Val(RenkabeDATAChk(1))
                            SakizuAngle(0, 1) = Val(RenkabeDATAChk(3))
                            SakizuAngle(0, 2) = Val(RenkabeDATAChk(2))
                            SakizuAngle(0, 3) = Val(RenkabeDATAChk(4))

                        Else

                            SakizuAngle(0, 0) = Val(RenkabeDATAChk(3))
                            SakizuAngle(0, 1) = Val(RenkabeDATAChk(1))
                            SakizuAngle(0, 2) = Val(RenkabeDATAChk(4))
                            SakizuAngle(0, 3) = Val(RenkabeDATAChk(2))

                        End If

                        ' The row is sorted by y in the same way, so the checks below join the
                        ' reference's lower end to the row's upper end, or the reference's upper
                        ' end to the row's lower end.
                        If CadData(i, 2) < CadData(i, 4) Then

                            SakizuAngle(1, 0) = CadData(i, 1)
                            SakizuAngle(1, 1) = CadData(i, 3)
                            SakizuAngle(1, 2) = CadData(i, 2)
                            SakizuAngle(1, 3) = CadData(i, 4)

                        Else

                            SakizuAngle(1, 0) = CadData(i, 3)
                            SakizuAngle(1, 1) = CadData(i, 1)
                            SakizuAngle(1, 2) = CadData(i, 4)
                            SakizuAngle(1, 3) = CadData(i, 2)

                        End If

                        If SakizuAngle(0, 0) >= SakizuAngle(1, 1) - SakuzuGosa And SakizuAngle(0, 0) <= SakizuAngle(1, 1) + SakuzuGosa And SakizuAngle(0, 2) >= SakizuAngle(1, 3) - SakuzuGosa And SakizuAngle(0, 2) <= SakizuAngle(1, 3) + SakuzuGosa Then GoTo Kaikokabedekita
                        If SakizuAngle(0, 1) >= SakizuAngle(1, 0) - SakuzuGosa And SakizuAngle(0, 1) <= SakizuAngle(1, 0) + SakuzuGosa And SakizuAngle(0, 3) >= SakizuAngle(1, 2) - SakuzuGosa And SakizuAngle(0, 3) <= SakizuAngle(1, 2) + SakuzuGosa Then GoTo Kaikokabedekita
                        GoTo RenyotairyokuchkNext

                    End If

                    ' Because the codes differ, the row here is not code 3. The two directions
                    ' must be within 0.79 radians of each other. For example A1 = 1 (atan 0.785)
                    ' against B1 = 0 (atan 0) differ by 0.785, which passes.
                    If RenkabeDATAChk(6) = 3 Then

                        A1 = 0

                        B1 = 0

                        If Val(RenkabeDATAChk(1)) < Val(RenkabeDATAChk(3)) Then

                            A1 = (Val(RenkabeDATAChk(4)) - Val(RenkabeDATAChk(2))) / (Val(RenkabeDATAChk(3)) - Val(RenkabeDATAChk(1)))
                        ElseIf Val(RenkabeDATAChk(1)) > Val(RenkabeDATAChk(3)) Then
                            A1 = (Val(RenkabeDATAChk(2)) - Val(RenkabeDATAChk(4))) / (Val(RenkabeDATAChk(1)) - Val(RenkabeDATAChk(3)))

                        End If

                        If CadData(i, 1) < CadData(i, 3) Then

                            B1 = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))

                        ElseIf CadData(i, 1) > CadData(i, 3) Then
                            B1 = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))

                        End If

                        ' The same sorted end to end comparison as in the equal-code case follows,
                        ' but it is gated by angle rather than by near-identical slope.
                        If Math.Atan(B1) - Math.Atan(A1) < 0.79 And Math.Atan(B1) - Math.Atan(A1) > -0.79 Then

                            If Val(RenkabeDATAChk(1)) < Val(RenkabeDATAChk(3)) Then

                                SakizuAngle(0, 0) = Val(RenkabeDATAChk(1))
                                SakizuAngle(0, 1) = Val(RenkabeDATAChk(3))
                                SakizuAngle(0, 2) = Val(RenkabeDATAChk(2))
                                SakizuAngle(0, 3) = Val(RenkabeDATAChk(4))

                            Else

                                SakizuAngle(0, 0) = Val(RenkabeDATAChk(3))
                                SakizuAngle(0, 1) = Val(RenkabeDATAChk(1))
                                SakizuAngle(0, 2) = Val(RenkabeDATAChk(4))
                                SakizuAngle(0, 3) = Val(RenkabeDATAChk(2))
                            End If

                            If CadData(i, 1) < CadData(i, 3) Then

                                SakizuAngle(1, 0) = CadData(i, 1)
                                SakizuAngle(1, 1) = CadData(i, 3)
                                SakizuAngle(1, 2) = CadData(i, 2)
                                SakizuAngle(1, 3) = CadData(i, 4)

                            Else

                                SakizuAngle(1, 0) = CadData(i, 3)
                                SakizuAngle(1, 1) = CadData(i, 1)
                                SakizuAngle(1, 2) = CadData(i, 4)
                                SakizuAngle(1, 3) = CadData(i, 2)

                            End If

                            If SakizuAngle(0, 0) >= SakizuAngle(1, 1) - SakuzuGosa And SakizuAngle(0, 0) <= SakizuAngle(1, 1) + SakuzuGosa And SakizuAngle(0, 2) >= SakizuAngle(1, 3) - SakuzuGosa And SakizuAngle(0, 2) <= SakizuAngle(1, 3) + SakuzuGosa Then GoTo Kaikokabedekita
                            If SakizuAngle(0, 1) >= SakizuAngle(1, 0) - SakuzuGosa And SakizuAngle(0, 1) <= SakizuAngle(1, 0) + SakuzuGosa And SakizuAngle(0, 3) >= SakizuAngle(1, 2) - SakuzuGosa And SakizuAngle(0, 3) <= SakizuAngle(1, 2) + SakuzuGosa Then GoTo Kaikokabedekita
                        End If

                    ElseIf RenkabeDATAChk(6) = 4 Then

                        A1 = 0

                        B1 = 0

                        If Val(RenkabeDATAChk(1)) < Val(RenkabeDATAChk(3)) Then

                            A1 = (Val(RenkabeDATAChk(4)) - Val(RenkabeDATAChk(2))) / (Val(RenkabeDATAChk(3)) - Val(RenkabeDATAChk(1)))
                        ElseIf Val(RenkabeDATAChk(1)) > Val(RenkabeDATAChk(3)) Then
                            A1 = (Val(RenkabeDATAChk(2)) - Val(RenkabeDATAChk(4))) / (Val(RenkabeDATAChk(1)) - Val(RenkabeDATAChk(3)))

                        End If

                        ' A code 4 reference only considers rows coded 3 or 4, and since the codes
                        ' differ that means code 3; B1 is only computed for such rows.
                        If CadData(i, 12) = 3 Or CadData(i, 12) = 4 Then

                            If CadData(i, 1) < CadData(i, 3) Then

                                B1 = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))

                            ElseIf CadData(i, 1) > CadData(i, 3) Then

                                B1 = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))

                            End If

                            ' The rule is the same as for the code 3 reference: directions within
                            ' 0.79 radians, followed by the end to end endpoint comparison.
                            If Math.Atan(A1) - Math.Atan(B1) < 0.79 And Math.Atan(A1) - Math.Atan(B1) > -0.79 Then

                                If Val(RenkabeDATAChk(1)) < Val(RenkabeDATAChk(3)) Then

                                    SakizuAngle(0, 0) = Val(RenkabeDATAChk(1))
                                    SakizuAngle(0, 1) = Val(RenkabeDATAChk(3))
                                    SakizuAngle(0, 2) = Val(RenkabeDATAChk(2))
                                    SakizuAngle(0, 3) = Val(RenkabeDATAChk(4))

                                Else

                                    SakizuAngle(0, 0) = Val(RenkabeDATAChk(3))
                                    SakizuAngle(0, 1) = Val(RenkabeDATAChk(1))
                                    SakizuAngle(0, 2) = Val(RenkabeDATAChk(4))
                                    SakizuAngle(0, 3) = Val(RenkabeDATAChk(2))

                                End If

                                If CadData(i, 1) < CadData(i, 3) Then

                                    SakizuAngle(1, 0) = CadData(i, 1)
                                    SakizuAngle(1, 1) = CadData(i, 3)
                                    SakizuAngle(1, 2) = CadData(i, 2)
                                    SakizuAngle(1, 3) = CadData(i, 4)

                                Else

                                    SakizuAngle(1, 0) = CadData(i, 3)
                                    SakizuAngle(1, 1) = CadData(i, 1)
                                    SakizuAngle(1, 2) = CadData(i, 4)
                                    SakizuAngle(1, 3) = CadData(i, 2)

                                End If

                                If SakizuAngle(0, 0) >= SakizuAngle(1, 1) - SakuzuGosa And SakizuAngle(0, 0) <= SakizuAngle(1, 1) + SakuzuGosa And SakizuAngle(0, 2) >= SakizuAngle(1, 3) - SakuzuGosa And SakizuAngle(0, 2) <= SakizuAngle(1, 3) + SakuzuGosa Then GoTo Kaikokabedekita
                                If SakizuAngle(0, 1) >= SakizuAngle(1, 0) - SakuzuGosa And SakizuAngle(0, 1) <= SakizuAngle(1, 0) + SakuzuGosa And SakizuAngle(0, 3) >= SakizuAngle(1, 2) - SakuzuGosa And SakizuAngle(0, 3) <= SakizuAngle(1, 2) + SakuzuGosa Then GoTo Kaikokabedekita

                            End If

                        End If

                    End If

                ElseIf RenkabeDATAChk(6) = 3 Or RenkabeDATAChk(6) = 4 Then

                    ' Reached when the row's code is 2 and the reference's code is 3 or 4; only
                    ' the reference slope is needed.
                    A1 = 0

                    B1 = 0

                    If Val(RenkabeDATAChk(1)) < Val(RenkabeDATAChk(3)) Then

                        A1 = (Val(RenkabeDATAChk(4)) - Val(RenkabeDATAChk(2))) / (Val(RenkabeDATAChk(3)) - Val(RenkabeDATAChk(1)))
                    ElseIf Val(RenkabeDATAChk(1)) > Val(RenkabeDATAChk(3)) Then
                        A1 = (Val(RenkabeDATAChk(2)) - Val(RenkabeDATAChk(4))) / (Val(RenkabeDATAChk(1)) - Val(RenkabeDATAChk(3)))

                    End If

                    ' Only a steep reference is considered, with a direction beyond 0.78 radians
                    ' either way. A reference from (0,0) to (10,10) has atan(1) = 0.785 and
                    ' passes. A reference with equal x values keeps A1 at 0, so it never passes.
                    If Math.Atan(A1) > 0.78 Or Math.Atan(A1) < -0.78 Then

                        If Val(RenkabeDATAChk(1)) < Val(RenkabeDATAChk(3)) Then

                            SakizuAngle(0, 0) = Val(RenkabeDATAChk(1))
                            SakizuAngle(0, 1) = Val(RenkabeDATAChk(3))
                            SakizuAngle(0, 2) = Val(RenkabeDATAChk(2))
                            SakizuAngle(0, 3) = Val(RenkabeDATAChk(4))

                        Else

                            SakizuAngle(0, 0) = Val(RenkabeDATAChk(3))
                            SakizuAngle(0, 1) = Val(RenkabeDATAChk(1))
                            SakizuAngle(0, 2) = Val(RenkabeDATAChk(4))
                            SakizuAngle(0, 3) = Val(RenkabeDATAChk(2))
                        End If

                        ' The row is sorted by y while the reference stays sorted by x, so the
                        ' branches below choose the pairing according to the sign of the reference
                        ' slope.
                        If CadData(i, 2) < CadData(i, 4) Then

                            SakizuAngle(1, 0) = CadData(i, 1)
                            SakizuAngle(1, 1) = CadData(i, 3)
                            SakizuAngle(1, 2) = CadData(i, 2)
                            SakizuAngle(1, 3) = CadData(i, 4)

                        Else

                            SakizuAngle(1, 0) = CadData(i, 3)
                            SakizuAngle(1, 1) = CadData(i, 1)
                            SakizuAngle(1, 2) = CadData(i, 4)
                            SakizuAngle(1, 3) = CadData(i, 2)
                        End If

                        ' With a positive slope the reference's left end is also its lower end. It
                        ' matches either by its lower end meeting the row's top or by its upper
                        ' end meeting the row's bottom.
                        If Math.Atan(A1) > 0.77 Then

                            If SakizuAngle(0, 0) >= SakizuAngle(1, 1) - SakuzuGosa And SakizuAngle(0, 0) <= SakizuAngle(1, 1) + SakuzuGosa And SakizuAngle(0, 2) >= SakizuAngle(1, 3) - SakuzuGosa And SakizuAngle(0, 2) <= SakizuAngle(1, 3) + SakuzuGosa Then GoTo Kaikokabedekita

                            If SakizuAngle(0, 1) >= SakizuAngle(1, 0) - SakuzuGosa And SakizuAngle(0, 1) <= SakizuAngle(1, 0) + SakuzuGosa And SakizuAngle(0, 3) >= SakizuAngle(1, 2) - SakuzuGosa And SakizuAngle(0, 3) <= SakizuAngle(1, 2) + SakuzuGosa Then GoTo Kaikokabedekita
                        ElseIf Math.Atan(A1) < -0.77 Then

                            ' With a negative slope the reference's left end is its upper end. Its
                            ' left end must meet the row's bottom, or its right end must meet the
                            ' row's top.
                            If SakizuAngle(0, 0) >= SakizuAngle(1, 0) - SakuzuGosa And SakizuAngle(0, 0) <= SakizuAngle(1, 0) + SakuzuGosa And SakizuAngle(0, 2) >= SakizuAngle(1, 2) - SakuzuGosa And SakizuAngle(0, 2) <= SakizuAngle(1, 2) + SakuzuGosa Then GoTo Kaikokabedekita

                            If SakizuAngle(0, 1) >= SakizuAngle(1, 1) - SakuzuGosa And SakizuAngle(0, 1) <= SakizuAngle(1, 1) + SakuzuGosa And SakizuAngle(0, 3) >= SakizuAngle(1, 3) - SakuzuGosa And SakizuAngle(0, 3) <= SakizuAngle(1, 3) + SakuzuGosa Then GoTo Kaikokabedekita

                        End If
                    End If

                End If

            End If

' Rows that fail the filter, are skipped as short, or match no case continue the loop from here.
RenyotairyokuchkNext:

        Next

        ' The loop has finished without a match, so the flag keeps the False set at the start.
        Exit Sub

' Any match jumps here from inside the loop, so the scan stops at the first qualifying row.
Kaikokabedekita:

        KaikokabeKeisanChk = True

    End Sub
End Class
