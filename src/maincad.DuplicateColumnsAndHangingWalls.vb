' Rejects or clears overlapping column and hanging-wall records in the shared CadData table, where
' each row is one entry and LineCount is the last used row. HasiraSeiri and TareKabeSeiri test
' only the newest row, LineCount, against the earlier rows on floor Kaisu. On a match they warn
' the user, zero that row's 39 columns and shrink LineCount, so they must run right after a row is
' appended. HasiraSeiri2 instead sweeps the whole table and blanks later duplicates in place.
Imports jwcad
Imports System.Math
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Column 1 is read as X and column 2 as Y, each matched within ±SakuzuGosa. For example, with
    ''' a tolerance of 5, a new point at (100, 203) duplicates a type-6 row at (100, 200) on the
    ''' current floor.
    ''' </summary>
    Private Sub HasiraSeiri()
        Dim i As Integer
        ' Needs at least one earlier row to compare with, since the newest row is never compared
        ' against itself.
        If LineCount >= 2 Then

            For i = 1 To LineCount - 1
                ' Only the earlier row is checked for type 6 and for column 8 equal to Kaisu; the
                ' newest row's type is not checked here.
                If CadData(i, 0) = 6 And CadData(i, 8) = Kaisu Then
                    If CadData(LineCount, 2) >= CadData(i, 2) - SakuzuGosa And CadData(LineCount, 2) <= CadData(i, 2) + SakuzuGosa Then
                        If CadData(LineCount, 1) >= CadData(i, 1) - SakuzuGosa And CadData(LineCount, 1) <= CadData(i, 1) + SakuzuGosa Then
                            MessageBox.Show("既入力柱と重複するので、無視します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            ' Clearing every column 0 to 38 and then decrementing LineCount lets
                            ' the next entry overwrite this row.
                            For j = 0 To 38
                                CadData(LineCount, j) = 0
                            Next
                            LineCount = LineCount - 1
                            ' Stops at the first match, because LineCount has just changed and the
                            ' newest row is now empty.
                            Exit For
                        End If
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Every row is checked against every earlier row on the same floor (column 8), regardless of
    ''' Kaisu. When two type-6 rows match, the later one is zeroed.
    ''' </summary>
    Private Sub HasiraSeiri2()
        Dim i As Integer
        Dim j As Integer
        If LineCount >= 2 Then
            ' Walking down from the end compares each row only with lower rows, so the
            ' lowest-numbered copy of a duplicate group survives.
            For i = LineCount To 2 Step -1

                For j = i - 1 To 1 Step -1
                    If CadData(i, 0) = 6 And CadData(j, 0) = 6 And CadData(i, 8) = CadData(j, 8) Then
                        If CadData(i, 2) >= CadData(j, 2) - SakuzuGosa And CadData(i, 2) <= CadData(j, 2) + SakuzuGosa Then
                            If CadData(i, 1) >= CadData(j, 1) - SakuzuGosa And CadData(i, 1) <= CadData(j, 1) + SakuzuGosa Then
                                ' The row is blanked but LineCount is not reduced. Its type
                                ' becomes 0, so later comparisons skip it.
                                For k = 0 To 38
                                    CadData(i, k) = 0
                                Next
                                Exit For
                            End If
                        End If
                    End If
                Next
            Next
        End If

    End Sub


    ''' <summary>
    ''' Columns 1 to 4 are read as start X, start Y, end X and end Y. The interval tests treat
    ''' column 1 (or 2) as the lower end and column 3 (or 4) as the upper end. Two segments only
    ''' count as overlapping when they lie on the same horizontal, vertical or sloped line.
    ''' </summary>
    Private Sub TareKabeSeiri()
        Dim Kata1 As Object
        Dim Kata2 As Object
        Dim i As Integer
        If LineCount >= 2 Then
            For i = 1 To LineCount - 1
                If (CadData(i, 0) = 74 Or CadData(i, 0) = 75) And CadData(i, 8) = Kaisu Then
                    ' Horizontal case: both segments have equal Y ends and lie at the same Y
                    ' within tolerance.
                    If CadData(LineCount, 2) = CadData(LineCount, 4) And CadData(i, 2) = CadData(i, 4) And CadData(LineCount, 2) >= CadData(i, 2) - SakuzuGosa And CadData(LineCount, 2) <= CadData(i, 2) + SakuzuGosa Then
                        ' Shrinking the existing span by the tolerance lets segments that merely
                        ' touch pass. With a tolerance of 5, an existing span of 0 to 100 rejects
                        ' a new span of 90 to 150, because 90 lies in 5 to 95. A new span of 100
                        ' to 150 passes all four tests.
                        If CadData(LineCount, 1) >= CadData(i, 1) + SakuzuGosa And CadData(LineCount, 1) <= CadData(i, 3) - SakuzuGosa Then
                            '既入力垂れ壁と重複する
                            GoTo TR1
                        End If
                        If CadData(LineCount, 3) >= CadData(i, 1) + SakuzuGosa And CadData(LineCount, 3) <= CadData(i, 3) - SakuzuGosa Then
                            '既入力垂れ壁と重複する
                            GoTo TR1
                        End If
                        ' The new segment lies entirely within the existing span, widened by the
                        ' tolerance.
                        If (CadData(LineCount, 1) >= CadData(i, 1) - SakuzuGosa And CadData(LineCount, 1) <= CadData(i, 3) + SakuzuGosa) And (CadData(LineCount, 3) >= CadData(i, 1) - SakuzuGosa And CadData(LineCount, 3) <= CadData(i, 3) + SakuzuGosa) Then
                            '既入力垂れ壁と重複する
                            GoTo TR1
                        End If
                        ' The existing segment lies entirely within the new one.
                        If (CadData(i, 1) >= CadData(LineCount, 1) - SakuzuGosa And CadData(i, 1) <= CadData(LineCount, 3) + SakuzuGosa) And (CadData(i, 3) >= CadData(LineCount, 1) - SakuzuGosa And CadData(i, 3) <= CadData(LineCount, 3) + SakuzuGosa) Then
                            '既入力垂れ壁と重複する
                            GoTo TR1
                        End If
                    ElseIf CadData(LineCount, 1) = CadData(LineCount, 3) And CadData(i, 1) = CadData(i, 3) And CadData(LineCount, 1) >= CadData(i, 1) - SakuzuGosa And CadData(LineCount, 1) <= CadData(i, 1) + SakuzuGosa Then
                        ' Vertical case: the same four tests, applied to the Y ends of segments
                        ' that share an X.
                        If CadData(LineCount, 2) >= CadData(i, 2) + SakuzuGosa And CadData(LineCount, 2) <= CadData(i, 4) - SakuzuGosa Then
                            '既入力垂れ壁と重複する
                            GoTo TR1
                        End If
                        If CadData(LineCount, 4) >= CadData(i, 2) + SakuzuGosa And CadData(LineCount, 4) <= CadData(i, 4) - SakuzuGosa Then
                            '既入力垂れ壁と重複する
                            GoTo TR1
                        End If
                        If (CadData(LineCount, 2) >= CadData(i, 2) - SakuzuGosa And CadData(LineCount, 2) <= CadData(i, 4) + SakuzuGosa) And (CadData(LineCount, 4) >= CadData(i, 2) - SakuzuGosa And CadData(LineCount, 4) <= CadData(i, 4) + SakuzuGosa) Then
                            '既入力垂れ壁と重複する
                            GoTo TR1
                        End If
                        If (CadData(i, 2) >= CadData(LineCount, 2) - SakuzuGosa And CadData(i, 2) <= CadData(LineCount, 4) + SakuzuGosa) And (CadData(i, 4) >= CadData(LineCount, 2) - SakuzuGosa And CadData(i, 4) <= CadData(LineCount, 4) + SakuzuGosa) Then
                            '既入力垂れ壁と重複する
                            GoTo TR1
                        End If
                    ElseIf CadData(LineCount, 1) <> CadData(LineCount, 3) And CadData(LineCount, 2) <> CadData(LineCount, 4) And CadData(i, 1) <> CadData(i, 3) And CadData(i, 2) <> CadData(i, 4) Then
                        '既入力斜めの壁と重複する
                        If CadData(LineCount, 1) < CadData(LineCount, 3) Then
                            ' Both branches yield the same slope, dy/dx. Reaching this branch
                            ' means neither segment is horizontal or vertical, so the divisor is
                            ' never zero.
                            Kata1 = (CadData(LineCount, 4) - CadData(LineCount, 2)) / (CadData(LineCount, 3) - CadData(LineCount, 1))
                        Else
                            Kata1 = (CadData(LineCount, 2) - CadData(LineCount, 4)) / (CadData(LineCount, 1) - CadData(LineCount, 3))
                        End If
                        If CadData(i, 1) < CadData(i, 3) Then
                            Kata2 = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                        Else
                            Kata2 = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))
                        End If
                        ' Slopes count as equal within 0.001. Only parallel segments go on to the
                        ' collinearity test.
                        If Kata1 >= Kata2 - 0.001 And Kata1 <= Kata2 + 0.001 Then
                            If CadData(LineCount, 1) >= CadData(i, 1) + SakuzuGosa And CadData(LineCount, 1) <= CadData(i, 3) - SakuzuGosa Then
                                ' The existing line is evaluated at the new start X. For example,
                                ' an existing segment (0,0)-(100,50) gives Kata2 = 0.5, so a new
                                ' start at X = 40 must have Y within tolerance of 20.
                                If CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 1)) * Kata2 + CadData(i, 2) - SakuzuGosa And CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 1)) * Kata2 + CadData(i, 2) + SakuzuGosa Then
                                    '既入力垂れ壁と重複する
                                    GoTo TR1
                                End If
                            ElseIf CadData(LineCount, 3) >= CadData(i, 1) + SakuzuGosa And CadData(LineCount, 3) <= CadData(i, 3) - SakuzuGosa Then
                                If CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 1)) * Kata2 + CadData(i, 2) - SakuzuGosa And CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 1)) * Kata2 + CadData(i, 2) + SakuzuGosa Then
                                    '既入力垂れ壁と重複する
                                    GoTo TR1
                                End If
                            ElseIf CadData(i, 1) >= CadData(LineCount, 1) - SakuzuGosa And CadData(i, 1) <= CadData(LineCount, 3) + SakuzuGosa And CadData(i, 3) >= CadData(LineCount, 1) - SakuzuGosa And CadData(i, 3) <= CadData(LineCount, 3) + SakuzuGosa Then
                                ' The test is reversed: the existing start point is checked
                                ' against the new line, using Kata1.
                                If CadData(i, 2) >= (CadData(i, 1) - CadData(LineCount, 1)) * Kata1 + CadData(LineCount, 2) - SakuzuGosa And CadData(i, 2) <= (CadData(i, 1) - CadData(LineCount, 1)) * Kata1 + CadData(LineCount, 2) + SakuzuGosa Then
                                    '既入力垂れ壁と重複する
                                    GoTo TR1
                                End If
                            End If
                        End If
                    End If
                End If

                ' A row that passes every test skips the rejection block below. Every overlap
                ' reaches that block through GoTo TR1.
                Continue For
TR1:
                ' Rejection mirrors HasiraSeiri: warn, zero the newest row and drop LineCount.
                MessageBox.Show("既入力垂れ壁と重複するので、無視します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                For j = 0 To 38
                    CadData(LineCount, j) = 0
                Next
                LineCount = LineCount - 1
                ' Leaves the loop, since the row being compared was just cleared.
                Exit For
            Next
        End If

    End Sub

End Class
