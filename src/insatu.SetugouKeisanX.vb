Option Strict Off
Option Explicit On
Partial Public Class insatu
	Inherits System.Windows.Forms.Form
    '健全性表１・２設定

    Private Sub SetugouKeisanX()


        ' Fills KenkokuSetugo1 and KenkokuSetugo2 for each selected list coordinate from the
        ' drawing lines lying on the grid row picked by YTori. Only the first 50 list items are
        ' used, and an empty list writes nothing.
        Dim kaisuu As Object
        ' kaisuu is declared As Object, so the loop bound kaisuu - 1 is worked out late-bound at
        ' run time. With 0 items the bound is -1 and the j2 loop body never runs; with 73 items
        ' the cap makes it 49.
        If ListBox1.Items.Count > 50 Then
            kaisuu = 50
        Else
            ' Because the count is capped here and not per item, ListBox1.Items(j2) below is
            ' always a valid index, from 0 to kaisuu - 1.
            kaisuu = ListBox1.Items.Count
        End If

        ' myC2 walks SinData looking for the grid row, j2 walks the list items, i2 walks CadData
        ' lines, and i rescans SinData for the column-position row each time a line matches.
        Dim myC2, i2, i, j2 As Integer
        '構造系設定
        '対象座標抽出
        For myC2 = 1 To SinCount
            ' Runs only when JikuHyoji is 1, and only for kind-2 rows of SinData whose column 9
            ' equals YTori. Nothing here clears the tables, so rows with no match keep whatever
            ' they held before.
            If JikuHyoji = 1 And SinData(myC2, 0) = 2 And SinData(myC2, 9) = YTori Then
                ' Row j2 + 1 of each table belongs to list item j2, so the tables are used from
                ' row 1 up to row 50. Every grid row and drawing line is visited in order, so a
                ' later match overwrites what an earlier one wrote.
                For j2 = 0 To kaisuu - 1
                    ' Every line is tested against every selected item on every qualifying grid
                    ' row. For each match, the inner rescan of SinData adds another SinCount
                    ' steps. VB And and Or do not short-circuit, so every Val call in a condition
                    ' runs even when the kind test has already failed.
                    For i2 = 1 To LineCount

                        '対象線分
                        If CadData(i2, 0) = 4 Or CadData(i2, 0) = 41 Or CadData(i2, 0) = 6 Then

                            '開口部の始点が一致するか？
                            If CadData(i2, 8) = 1 Then
                                ' Both Y ends must lie within SakuzuGosa of this grid row's Y, and
                                ' the start X must match the selected coordinate. A match fills
                                ' the start-side columns 2, 3 and 28.
                                If CadData(i2, 0) = 4 And (CadData(i2, 2) >= SinData(myC2, 2) - SakuzuGosa And CadData(i2, 2) <= SinData(myC2, 2) + SakuzuGosa) And (CadData(i2, 4) >= SinData(myC2, 2) - SakuzuGosa And CadData(i2, 4) <= SinData(myC2, 2) + SakuzuGosa) And CadData(i2, 1) >= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 - SakuzuGosa And CadData(i2, 1) <= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' When several kind-1 rows of SinData sit at this X, the last
                                    ' one wins. If none matches, columns 0 and 20 keep their
                                    ' earlier values.
                                    For i = 1 To SinCount
                                        ' The X test is a closed interval. With a selected X of
                                        ' 1234.5 and SakuzuGosa 2, SinData(i, 1) from 1232.5 to
                                        ' 1236.5 inclusive is accepted, and the same tolerance is
                                        ' used for the CadData end tests.
                                        If SinData(i, 0) = 1 And (SinData(i, 1) >= ((Val(ListBox1.Items(j2).ToString) - 500000) / 10) - SakuzuGosa And SinData(i, 1) <= ((Val(ListBox1.Items(j2).ToString) - 500000) / 10) + SakuzuGosa) Then
                                            ' Column 0 takes SinData column 9, the same column
                                            ' that the outer test compares with YTori, but here it
                                            ' is read from a kind-1 row and not the kind-2 grid
                                            ' row.
                                            KenkokuSetugo1(j2 + 1, 0) = SinData(i, 9)
                                            KenkokuSetugo1(j2 + 1, 20) = SinData(i, 18)
                                        End If
                                    Next
                                    ' The item text is decoded as (value - 500000) / 10, so
                                    ' "512345" gives 1234.5. Val reads text that is not a number
                                    ' as 0, which gives -50000 and matches no line in a normal
                                    ' drawing.
                                    KenkokuSetugo1(j2 + 1, 1) = (Val(ListBox1.Items(j2).ToString) - 500000) / 10
                                    ' Line length, cut down by Fix. From (0,0) to (600,800) gives
                                    ' 1000. Because Fix truncates, 898.9 becomes 898 and counts as
                                    ' short.
                                    SumSyahen = Fix(Math.Sqrt((CadData(i2, 3) - CadData(i2, 1)) ^ 2 + (CadData(i2, 4) - CadData(i2, 2)) ^ 2))
                                    ' Short means under 899 when Miman900Chk is False and under
                                    ' 599 when it is True. A short line is skipped when DFRenkabe
                                    ' is False, or when it is True and column 33 reads 5.
                                    ' Otherwise the line is kept at any length.
                                    If Miman900Chk = False Then
                                        ' At exactly 899 after truncation the line is long and
                                        ' falls through to the column writes. 898 and below jump
                                        ' to 400, subject to the DFRenkabe test.
                                        If SumSyahen < 899 Then
                                            ' When DFRenkabe is True, only column 33 decides. Val
                                            ' reads the leading number of its text, so "5" and "
                                            ' 5" both skip the line, while "6" or an empty value
                                            ' keeps it.
                                            If DFRenkabe = False Then
                                                ' The skip passes over columns 2, 3 and 28 only.
                                                ' Columns 0, 1 and 20 and the mark in column 15 are
                                                ' still set for this row.
                                                GoTo 400
                                            ElseIf Val(CadData(i2, 33)) = 5 Then
                                                ' Jumping to 400 leaves columns 2, 3 and 28 as
                                                ' earlier lines or passes left them, because nothing
                                                ' resets them for a skipped line.
                                                GoTo 400
                                            End If
                                        End If
                                    Else
                                        ' In the True case the cut-off is 599. A truncated length
                                        ' of 598 skips the line and 599 keeps it, and the column
                                        ' 33 rule is the same as above.
                                        If SumSyahen < 599 Then
                                            If DFRenkabe = False Then
                                                GoTo 400
                                            ElseIf Val(CadData(i2, 33)) = 5 Then
                                                GoTo 400
                                            End If
                                        End If
                                    End If
                                    If CadData(i2, 20) = 0 Then
                                        ' Column 2 copies CadData column 10 of the matched line
                                        ' unchanged.
                                        KenkokuSetugo1(j2 + 1, 2) = CadData(i2, 10)
                                        ' Column 3 is stored as 30 plus column 13, so 2 becomes
                                        ' 32. Columns 2 and 3 are set only when column 20 of the
                                        ' line is 0, but column 28 is set either way.
                                        KenkokuSetugo1(j2 + 1, 3) = 30 + CadData(i2, 13)
                                    End If
                                    ' Column 28 copies column 16 from a start-point match. It is
                                    ' written even when column 20 of the line is not 0, so it can
                                    ' belong to a different line than columns 2 and 3.
                                    KenkokuSetugo1(j2 + 1, 28) = CadData(i2, 16)
400:
                                    ' Every matching branch sets the mark, including the kind-41
                                    ' and kind-6 branches that write no length-dependent columns,
                                    ' so it shows that some line met this item on this row.
                                    KenkokuSetugo1(j2 + 1, 15) = "有"
                                ElseIf CadData(i2, 0) = 4 And (CadData(i2, 2) >= SinData(myC2, 2) - SakuzuGosa And CadData(i2, 2) <= SinData(myC2, 2) + SakuzuGosa) And (CadData(i2, 4) >= SinData(myC2, 2) - SakuzuGosa And CadData(i2, 4) <= SinData(myC2, 2) + SakuzuGosa) And CadData(i2, 3) >= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 - SakuzuGosa And CadData(i2, 3) <= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' This is the same lookup as on the start side. An end match
                                    ' for the same item overwrites columns 0 and 20 that a start
                                    ' match already wrote.
                                    For i = 1 To SinCount
                                        If SinData(i, 0) = 1 And (SinData(i, 1) >= ((Val(ListBox1.Items(j2).ToString) - 500000) / 10) - SakuzuGosa And SinData(i, 1) <= ((Val(ListBox1.Items(j2).ToString) - 500000) / 10) + SakuzuGosa) Then
                                            KenkokuSetugo1(j2 + 1, 0) = SinData(i, 9)
                                            KenkokuSetugo1(j2 + 1, 20) = SinData(i, 18)
                                        End If
                                    Next
                                    KenkokuSetugo1(j2 + 1, 1) = (Val(ListBox1.Items(j2).ToString) - 500000) / 10
                                    ' The length rule is the same as on the start side. Its skips
                                    ' go to 401, which passes over columns 4, 5 and 29 only.
                                    SumSyahen = Fix(Math.Sqrt((CadData(i2, 3) - CadData(i2, 1)) ^ 2 + (CadData(i2, 4) - CadData(i2, 2)) ^ 2))
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo 401
                                            ElseIf Val(CadData(i2, 33)) = 5 Then
                                                GoTo 401
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            If DFRenkabe = False Then
                                                GoTo 401
                                            ElseIf Val(CadData(i2, 33)) = 5 Then
                                                GoTo 401
                                            End If
                                        End If
                                    End If
                                    ' Columns 4 and 5 are written only when column 20 of the line
                                    ' is 0, so a line with any other value there leaves them
                                    ' unchanged.
                                    If CadData(i2, 20) = 0 Then
                                        KenkokuSetugo1(j2 + 1, 4) = CadData(i2, 10)
                                        ' End-side counterpart of columns 2 and 3, with the same
                                        ' offset of 30 and the same column 20 gate.
                                        KenkokuSetugo1(j2 + 1, 5) = 30 + CadData(i2, 13)
                                    End If
                                    ' Column 29 is the end-side counterpart of column 28. It comes
                                    ' from column 16 of the line that matched at its end point.
                                    KenkokuSetugo1(j2 + 1, 29) = CadData(i2, 16)
401:
                                    KenkokuSetugo1(j2 + 1, 15) = "有"
                                ElseIf (CadData(i2, 0) = 4 Or CadData(i2, 0) = 41) And ((CadData(i2, 2) >= SinData(myC2, 2) - SakuzuGosa And CadData(i2, 2) <= SinData(myC2, 2) + SakuzuGosa And CadData(i2, 1) >= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 - SakuzuGosa And CadData(i2, 1) <= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 + SakuzuGosa) Or (CadData(i2, 4) >= SinData(myC2, 2) - SakuzuGosa And CadData(i2, 4) <= SinData(myC2, 2) + SakuzuGosa And CadData(i2, 3) >= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 - SakuzuGosa And CadData(i2, 3) <= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                    For i = 1 To SinCount
                                        If SinData(i, 0) = 1 And (SinData(i, 1) >= ((Val(ListBox1.Items(j2).ToString) - 500000) / 10) - SakuzuGosa And SinData(i, 1) <= ((Val(ListBox1.Items(j2).ToString) - 500000) / 10) + SakuzuGosa) Then
                                            KenkokuSetugo1(j2 + 1, 0) = SinData(i, 9)
                                            KenkokuSetugo1(j2 + 1, 20) = SinData(i, 18)
                                        End If
                                    Next
                                    ' This branch has no length check and writes no line
                                    ' attributes, so columns 2 to 5, 28 and 29 keep their earlier
                                    ' values.
                                    KenkokuSetugo1(j2 + 1, 1) = (Val(ListBox1.Items(j2).ToString) - 500000) / 10
                                    KenkokuSetugo1(j2 + 1, 15) = "有"
                                ElseIf CadData(i2, 0) = 6 And (CadData(i2, 2) >= SinData(myC2, 2) - SakuzuGosa And CadData(i2, 2) <= SinData(myC2, 2) + SakuzuGosa) And CadData(i2, 1) >= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 - SakuzuGosa And CadData(i2, 1) <= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 + SakuzuGosa Then
                                    For i = 1 To SinCount
                                        If SinData(i, 0) = 1 And (SinData(i, 1) >= ((Val(ListBox1.Items(j2).ToString) - 500000) / 10) - SakuzuGosa And SinData(i, 1) <= ((Val(ListBox1.Items(j2).ToString) - 500000) / 10) + SakuzuGosa) Then
                                            KenkokuSetugo1(j2 + 1, 0) = SinData(i, 9)
                                            KenkokuSetugo1(j2 + 1, 20) = SinData(i, 18)
                                        End If
                                    Next
                                    ' As in the kind-41 branch, only the position columns and the
                                    ' mark are set for a kind-6 match.
                                    KenkokuSetugo1(j2 + 1, 1) = (Val(ListBox1.Items(j2).ToString) - 500000) / 10
                                    KenkokuSetugo1(j2 + 1, 15) = "有"
                                End If
                            ElseIf CadData(i2, 8) = 2 Then
                                ' This mirrors the start-point test for column 8 value 1, using
                                ' labels 500 and 501 so its skips stay inside the KenkokuSetugo2
                                ' writes.
                                If CadData(i2, 0) = 4 And (CadData(i2, 2) >= SinData(myC2, 2) - SakuzuGosa And CadData(i2, 2) <= SinData(myC2, 2) + SakuzuGosa) And (CadData(i2, 4) >= SinData(myC2, 2) - SakuzuGosa And CadData(i2, 4) <= SinData(myC2, 2) + SakuzuGosa) And CadData(i2, 1) >= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 - SakuzuGosa And CadData(i2, 1) <= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 + SakuzuGosa Then
                                    For i = 1 To SinCount
                                        If SinData(i, 0) = 1 And (SinData(i, 1) >= ((Val(ListBox1.Items(j2).ToString) - 500000) / 10) - SakuzuGosa And SinData(i, 1) <= ((Val(ListBox1.Items(j2).ToString) - 500000) / 10) + SakuzuGosa) Then
                                            KenkokuSetugo2(j2 + 1, 0) = SinData(i, 9)
                                            KenkokuSetugo2(j2 + 1, 20) = SinData(i, 18)
                                        End If
                                    Next
                                    ' The row index j2 + 1 is the same as in KenkokuSetugo1. So
                                    ' one list item can have rows in both tables when lines of
                                    ' both column 8 values pass through it.
                                    KenkokuSetugo2(j2 + 1, 1) = (Val(ListBox1.Items(j2).ToString) - 500000) / 10
                                    ' The length formula and thresholds are the same as for
                                    ' KenkokuSetugo1. For example, a line from (0,0) to (300,400)
                                    ' gives 500, which is short under either cut-off.
                                    SumSyahen = Fix(Math.Sqrt((CadData(i2, 3) - CadData(i2, 1)) ^ 2 + (CadData(i2, 4) - CadData(i2, 2)) ^ 2))
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo 500
                                            ElseIf Val(CadData(i2, 33)) = 5 Then
                                                GoTo 500
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            If DFRenkabe = False Then
                                                GoTo 500
                                            ElseIf Val(CadData(i2, 33)) = 5 Then
                                                GoTo 500
                                            End If
                                        End If
                                    End If
                                    ' As in KenkokuSetugo1, column 20 of the line gates columns 2
                                    ' and 3 here. Column 28 below is written regardless.
                                    If CadData(i2, 20) = 0 Then
                                        KenkokuSetugo2(j2 + 1, 2) = CadData(i2, 10)
                                        KenkokuSetugo2(j2 + 1, 3) = 30 + CadData(i2, 13)
                                    End If
                                    KenkokuSetugo2(j2 + 1, 28) = CadData(i2, 16)
500:
                                    ' After label 500 the mark is set whether or not the length
                                    ' test skipped the writes above.
                                    KenkokuSetugo2(j2 + 1, 15) = "有"
                                ElseIf CadData(i2, 0) = 4 And (CadData(i2, 2) >= SinData(myC2, 2) - SakuzuGosa And CadData(i2, 2) <= SinData(myC2, 2) + SakuzuGosa) And (CadData(i2, 4) >= SinData(myC2, 2) - SakuzuGosa And CadData(i2, 4) <= SinData(myC2, 2) + SakuzuGosa) And CadData(i2, 3) >= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 - SakuzuGosa And CadData(i2, 3) <= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 + SakuzuGosa Then
                                    For i = 1 To SinCount
                                        If SinData(i, 0) = 1 And (SinData(i, 1) >= ((Val(ListBox1.Items(j2).ToString) - 500000) / 10) - SakuzuGosa And SinData(i, 1) <= ((Val(ListBox1.Items(j2).ToString) - 500000) / 10) + SakuzuGosa) Then
                                            KenkokuSetugo2(j2 + 1, 0) = SinData(i, 9)
                                            KenkokuSetugo2(j2 + 1, 20) = SinData(i, 18)
                                        End If
                                    Next
                                    KenkokuSetugo2(j2 + 1, 1) = (Val(ListBox1.Items(j2).ToString) - 500000) / 10
                                    ' The end-side length check mirrors the one on the start side,
                                    ' with skips going to 501.
                                    SumSyahen = Fix(Math.Sqrt((CadData(i2, 3) - CadData(i2, 1)) ^ 2 + (CadData(i2, 4) - CadData(i2, 2)) ^ 2))
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo 501
                                            ElseIf Val(CadData(i2, 33)) = 5 Then
                                                GoTo 501
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            If DFRenkabe = False Then
                                                GoTo 501
                                            ElseIf Val(CadData(i2, 33)) = 5 Then
                                                GoTo 501
                                            End If
                                        End If
                                    End If
                                    ' These are the end-side columns 4 and 5 for KenkokuSetugo2,
                                    ' with the offset of 30 applied to column 13 as before.
                                    If CadData(i2, 20) = 0 Then
                                        KenkokuSetugo2(j2 + 1, 4) = CadData(i2, 10)
                                        KenkokuSetugo2(j2 + 1, 5) = 30 + CadData(i2, 13)
                                    End If
                                    ' Column 29 in KenkokuSetugo2 is filled from an end-point
                                    ' match only.
                                    KenkokuSetugo2(j2 + 1, 29) = CadData(i2, 16)
501:
                                    KenkokuSetugo2(j2 + 1, 15) = "有"
                                ElseIf (CadData(i2, 0) = 4 Or CadData(i2, 0) = 41) And ((CadData(i2, 2) >= SinData(myC2, 2) - SakuzuGosa And CadData(i2, 2) <= SinData(myC2, 2) + SakuzuGosa And CadData(i2, 1) >= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 - SakuzuGosa And CadData(i2, 1) <= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 + SakuzuGosa) Or (CadData(i2, 4) >= SinData(myC2, 2) - SakuzuGosa And CadData(i2, 4) <= SinData(myC2, 2) + SakuzuGosa And CadData(i2, 3) >= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 - SakuzuGosa And CadData(i2, 3) <= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                    For i = 1 To SinCount
                                        If SinData(i, 0) = 1 And (SinData(i, 1) >= ((Val(ListBox1.Items(j2).ToString) - 500000) / 10) - SakuzuGosa And SinData(i, 1) <= ((Val(ListBox1.Items(j2).ToString) - 500000) / 10) + SakuzuGosa) Then
                                            KenkokuSetugo2(j2 + 1, 0) = SinData(i, 9)
                                            KenkokuSetugo2(j2 + 1, 20) = SinData(i, 18)
                                        End If
                                    Next
                                    ' Only the decoded X and the mark are written after the
                                    ' lookup, so no line attributes reach KenkokuSetugo2 from this
                                    ' branch.
                                    KenkokuSetugo2(j2 + 1, 1) = (Val(ListBox1.Items(j2).ToString) - 500000) / 10
                                    KenkokuSetugo2(j2 + 1, 15) = "有"
                                ElseIf CadData(i2, 0) = 6 And (CadData(i2, 2) >= SinData(myC2, 2) - SakuzuGosa And CadData(i2, 2) <= SinData(myC2, 2) + SakuzuGosa) And CadData(i2, 1) >= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 - SakuzuGosa And CadData(i2, 1) <= (Val(ListBox1.Items(j2).ToString) - 500000) / 10 + SakuzuGosa Then
                                    For i = 1 To SinCount
                                        If SinData(i, 0) = 1 And (SinData(i, 1) >= ((Val(ListBox1.Items(j2).ToString) - 500000) / 10) - SakuzuGosa And SinData(i, 1) <= ((Val(ListBox1.Items(j2).ToString) - 500000) / 10) + SakuzuGosa) Then
                                            KenkokuSetugo2(j2 + 1, 0) = SinData(i, 9)
                                            KenkokuSetugo2(j2 + 1, 20) = SinData(i, 18)
                                        End If
                                    Next
                                    ' This is the last write of the item loop. Control then moves
                                    ' on to the next line, and after all lines to the next list
                                    ' item.
                                    KenkokuSetugo2(j2 + 1, 1) = (Val(ListBox1.Items(j2).ToString) - 500000) / 10
                                    KenkokuSetugo2(j2 + 1, 15) = "有"
                                End If
                            End If
                        End If
                    Next
                Next
            End If
        Next

        ' Set to the list size capped at 50 even when no row was filled, so it can count rows that
        ' received nothing in this pass.
        KenkokuSetugoCount = ListBox1.Items.Count

        ' After the cap the count equals kaisuu, so both stand for rows 1 to kaisuu of the two
        ' tables. For example, 73 items gives 73 here and then 50.
        If KenkokuSetugoCount > 50 Then KenkokuSetugoCount = 50


    End Sub
End Class
