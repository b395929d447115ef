Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form
#Region "縦配筋と主筋の接合部詳細"
    ''' <summary>
    ''' Fills KenkokuSetugo1 and KenkokuSetugo2 row by row, one row per height in ListBox2. This
    ''' routine never clears the rows. A later CAD line that matches the same row replaces what an
    ''' earlier one wrote, and columns that nothing matches keep their old contents.
    ''' </summary>
    Private Sub SetugouKeisanY()
        ' s walks the type 1 rows of SinData, d2 the heights in ListBox2, and d the CAD entries.
        ' s2 starts a fresh scan of all of SinData for type 2 rows, and every branch below reuses
        ' it from 1.
        Dim s, d2, d, s2 As Integer
        ' SinData and CadData are read from index 1 upward, so row 0 of either is never examined.
        ' With SinCount at 0 or below, no loop runs and only the count at the end is stored. The
        ' JikuHyoji test inside does not depend on s, so when it is not 2 the loop still visits
        ' every row without acting.
        For s = 1 To Module1.SinCount
            ' Only SinData rows of type 1 whose column 9 equals XTori are used, and only when
            ' JikuHyoji is 2. Otherwise nothing is recorded, but the count below is still stored.
            If Module1.JikuHyoji = 2 And Module1.SinData(s, 0) = 1 And ((Module1.SinData(s, 9) = Module1.XTori)) Then
                ' Each matching grid line restarts at item 0, so two grid lines that both meet the
                ' same height write into the same row number. The later grid line in SinData then
                ' overwrites the columns it reaches. An empty ListBox2 writes nothing for any grid
                ' line.
                For d2 = 0 To ListBox2.Items.Count - 1
                    ' Only the first fifty heights are checked. On the 51st item the jump leaves
                    ' every loop, including the grid lines still left in s, and goes straight to
                    ' storing the count.
                    If d2 = 50 Then GoTo SetugoEnd
                    ' The CAD entries are tried in their stored order for every height, so within
                    ' one row the last matching entry decides the shared columns 0, 1 and 20. VB's
                    ' And and Or do not short-circuit, so every comparison in each long test is
                    ' evaluated even after one has already failed.
                    For d = 1 To Module1.LineCount
                        ' Only CAD entries of type 4, 41 or 6 take part.
                        If Module1.CadData(d, 0) = 4 Or Module1.CadData(d, 0) = 41 Or Module1.CadData(d, 0) = 6 Then
                            ' Column 8 chooses the result table: 1 writes KenkokuSetugo1, 2 writes
                            ' KenkokuSetugo2, and any other value is ignored. The second table
                            ' repeats the same four tests column for column.
                            If Module1.CadData(d, 8) = 1 Then
                                ' A height is (Val(item) - 500000) / 10, so an item of "512000"
                                ' gives 1200. Text that Val cannot read gives 0 and a height of
                                ' -50000. This branch takes a type 4 line whose two X ends both
                                ' lie on the grid line within SakuzuGosa, bounds included, and
                                ' whose start Y is at the height.
                                If Module1.CadData(d, 0) = 4 And ((Module1.CadData(d, 1) >= Module1.SinData(s, 1) - Module1.SakuzuGosa And Module1.CadData(d, 1) <= Module1.SinData(s, 1) + Module1.SakuzuGosa) And (Module1.CadData(d, 3) >= Module1.SinData(s, 1) - Module1.SakuzuGosa And Module1.CadData(d, 3) <= Module1.SinData(s, 1) + Module1.SakuzuGosa)) And (Module1.CadData(d, 2) >= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 - Module1.SakuzuGosa And Module1.CadData(d, 2) <= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 + Module1.SakuzuGosa) Then
                                    ' Type 1 rows are compared through column 1 with the X ends of
                                    ' a CAD line, while type 2 rows are compared through column 2
                                    ' with the height. This scan covers all of SinData, not only
                                    ' rows near s.
                                    For s2 = 1 To Module1.SinCount
                                        ' If several type 2 rows fall within the tolerance, the
                                        ' last one in SinData wins. If none does, columns 0 and 20
                                        ' keep whatever the row held before.
                                        If Module1.SinData(s2, 0) = 2 And ((Module1.SinData(s2, 2) >= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 - Module1.SakuzuGosa And Module1.SinData(s2, 2) <= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 + Module1.SakuzuGosa)) Then
                                            ' The row is d2 + 1, so list item 0 fills row 1 and
                                            ' rows run from 1 to 50.
                                            Module1.KenkokuSetugo1(d2 + 1, 0) = Module1.SinData(s2, 9)
                                            ' Columns 0 and 20 are always written together from
                                            ' one SinData row, so they stay paired even when
                                            ' several rows match.
                                            Module1.KenkokuSetugo1(d2 + 1, 20) = Module1.SinData(s2, 18)
                                        End If
                                    Next s2
                                    ' Column 1 holds the list height, not the CAD Y, so a line
                                    ' whose start lies up to SakuzuGosa away still records the
                                    ' exact list value. The division is not rounded: an item of
                                    ' "512345" stores 1234.5. This is written whether or not a
                                    ' type 2 row was found.
                                    Module1.KenkokuSetugo1(d2 + 1, 1) = (Val(ListBox2.Items(d2).ToString) - 500000) / 10
                                    ' This is the straight length between the two end points,
                                    ' truncated toward zero. Ends at (0,0) and (300,400) give 500.
                                    Module1.SumSyahen = Fix(Math.Sqrt((Module1.CadData(d, 3) - Module1.CadData(d, 1)) ^ 2 + (Module1.CadData(d, 4) - Module1.CadData(d, 2)) ^ 2))
                                    ' With Miman900Chk off, segments shorter than 899 are skipped;
                                    ' with it on, the limit drops to 599. SumSyahen is truncated
                                    ' first, so a length of 898.7 becomes 898 and is skipped,
                                    ' while exactly 599 is kept under the lower limit.
                                    If Module1.Miman900Chk = False Then
                                        ' SumSyahen is a Module1 member rather than a local, so
                                        ' after this routine it keeps the length of the last type
                                        ' 4 line measured here, in either table.
                                        If Module1.SumSyahen < 899 Then
                                            ' When DFRenkabe is on, a short segment is skipped
                                            ' only if its column 33 reads as 5; other short
                                            ' segments are recorded. When it is off, every short
                                            ' segment is skipped.
                                            If Module1.DFRenkabe = True Then
                                                ' Val turns the column into a number, so a stored 5
                                                ' and text that reads as 5 both count. Any other
                                                ' value, including text Val cannot read (which gives
                                                ' 0), lets the short segment through to be recorded.
                                                If Val(Module1.CadData(d, 33)) = 5 Then
                                                    GoTo Renkabe1
                                                End If
                                            Else
                                                ' With DFRenkabe off, column 33 is not read at all,
                                                ' so its contents cannot change the outcome.
                                                GoTo Renkabe1
                                            End If
                                        End If
                                    Else
                                        ' This is the same test as above with the limit at 599. A
                                        ' length of 600 is kept here. With Miman900Chk off, the
                                        ' same length would be skipped unless DFRenkabe lets it
                                        ' through.
                                        If Module1.SumSyahen < 599 Then
                                            If Module1.DFRenkabe = True Then
                                                If Val(Module1.CadData(d, 33)) = 5 Then
                                                    GoTo Renkabe1
                                                End If
                                            Else
                                                GoTo Renkabe1
                                            End If
                                        End If
                                    End If
                                    ' Bar details are copied only when column 20 is 0, but column
                                    ' 28 is written either way.
                                    If Module1.CadData(d, 20) = 0 Then
                                        ' Column 10 is copied unchanged. Unlike column 3, it gets
                                        ' no offset.
                                        Module1.KenkokuSetugo1(d2 + 1, 2) = Module1.CadData(d, 10)
                                        ' Column 13 is stored offset by 30, so a value of 13
                                        ' becomes 43.
                                        Module1.KenkokuSetugo1(d2 + 1, 3) = 30 + Module1.CadData(d, 13)
                                    End If
                                    ' Column 28 is written even when column 20 blocks columns 2
                                    ' and 3. A row met by several start lines can therefore hold
                                    ' column 28 from one CAD line and columns 2 and 3 from an
                                    ' earlier one.
                                    Module1.KenkokuSetugo1(d2 + 1, 28) = Module1.CadData(d, 16)
' A short segment that is skipped jumps here, so the joint is still marked as present. Only the
' bar columns 2, 3 and 28 are left unwritten; columns 0, 1 and 20 were already filled above.
Renkabe1:
                                    ' Column 15 is the one column written on every path through
                                    ' this branch. This routine never writes anything else into
                                    ' it, so once a row is marked it stays marked.
                                    Module1.KenkokuSetugo1(d2 + 1, 15) = "有"
                                ElseIf Module1.CadData(d, 0) = 4 And ((Module1.CadData(d, 1) >= Module1.SinData(s, 1) - Module1.SakuzuGosa And Module1.CadData(d, 1) <= Module1.SinData(s, 1) + Module1.SakuzuGosa) And (Module1.CadData(d, 3) >= Module1.SinData(s, 1) - Module1.SakuzuGosa And Module1.CadData(d, 3) <= Module1.SinData(s, 1) + Module1.SakuzuGosa)) And (Module1.CadData(d, 4) >= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 - Module1.SakuzuGosa And Module1.CadData(d, 4) <= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 + Module1.SakuzuGosa) Then
                                    ' This branch is reached only when the first one failed. Both
                                    ' share the same X test, so it takes a type 4 line on the grid
                                    ' line that ends at the height but does not start there. A
                                    ' line whose start and end both lie within tolerance of the
                                    ' same height is handled by the first branch alone.
                                    For s2 = 1 To Module1.SinCount
                                        If Module1.SinData(s2, 0) = 2 And (Module1.SinData(s2, 2) >= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 - Module1.SakuzuGosa And Module1.SinData(s2, 2) <= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 + Module1.SakuzuGosa) Then
                                            Module1.KenkokuSetugo1(d2 + 1, 0) = Module1.SinData(s2, 9)
                                            Module1.KenkokuSetugo1(d2 + 1, 20) = Module1.SinData(s2, 18)
                                        End If
                                    Next s2
                                    ' Columns 0, 1 and 20 are filled exactly as for a line that
                                    ' starts at the height, so the two branches agree on the
                                    ' shared columns.
                                    Module1.KenkokuSetugo1(d2 + 1, 1) = (Val(ListBox2.Items(d2).ToString) - 500000) / 10
                                    ' The length uses both ends as before. Which end met the
                                    ' height makes no difference to it.
                                    Module1.SumSyahen = Fix(Math.Sqrt((Module1.CadData(d, 3) - Module1.CadData(d, 1)) ^ 2 + (Module1.CadData(d, 4) - Module1.CadData(d, 2)) ^ 2))
                                    If Module1.Miman900Chk = False Then
                                        ' The same limits and the same column 33 test apply as for
                                        ' a start line, but a skip lands on Renkabe2 instead.
                                        If Module1.SumSyahen < 899 Then
                                            If Module1.DFRenkabe = True Then
                                                If Val(Module1.CadData(d, 33)) = 5 Then
                                                    GoTo Renkabe2
                                                End If
                                            Else
                                                GoTo Renkabe2
                                            End If
                                        End If
                                    Else
                                        If Module1.SumSyahen < 599 Then
                                            If Module1.DFRenkabe = True Then
                                                If Val(Module1.CadData(d, 33)) = 5 Then
                                                    GoTo Renkabe2
                                                End If
                                            Else
                                                GoTo Renkabe2
                                            End If
                                        End If
                                    End If
                                    ' A line ending at the height fills columns 4 and 5 instead of
                                    ' 2 and 3. One row can therefore hold both a line that starts
                                    ' and a line that ends at that height without one overwriting
                                    ' the other.
                                    If Module1.CadData(d, 20) = 0 Then
                                        Module1.KenkokuSetugo1(d2 + 1, 4) = Module1.CadData(d, 10)
                                        Module1.KenkokuSetugo1(d2 + 1, 5) = 30 + Module1.CadData(d, 13)
                                    End If
                                    ' Column 29 pairs with columns 4 and 5 the way column 28 pairs
                                    ' with 2 and 3. Like 28, it is written even when column 20 is
                                    ' not 0.
                                    Module1.KenkokuSetugo1(d2 + 1, 29) = Module1.CadData(d, 16)
Renkabe2:
                                    ' A skipped end-at-height line arrives here with columns 4, 5
                                    ' and 29 untouched but the row still marked.
                                    Module1.KenkokuSetugo1(d2 + 1, 15) = "有"
                                ElseIf (Module1.CadData(d, 0) = 4 Or Module1.CadData(d, 0) = 41) And (((Module1.CadData(d, 1) >= Module1.SinData(s, 1) - Module1.SakuzuGosa And Module1.CadData(d, 1) <= Module1.SinData(s, 1) + Module1.SakuzuGosa) And (Module1.CadData(d, 2) >= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 - Module1.SakuzuGosa And Module1.CadData(d, 2) <= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 + Module1.SakuzuGosa)) Or ((Module1.CadData(d, 3) >= Module1.SinData(s, 1) - Module1.SakuzuGosa And Module1.CadData(d, 3) <= Module1.SinData(s, 1) + Module1.SakuzuGosa) And (Module1.CadData(d, 4) >= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 - Module1.SakuzuGosa And Module1.CadData(d, 4) <= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 + Module1.SakuzuGosa))) Then
                                    ' This test pairs X and Y per end: either the start point or
                                    ' the end point must lie at both the grid line and the height.
                                    ' Type 41 lines can only match here, since the first two
                                    ' branches need type 4. A type 4 line matches here only when
                                    ' one of its X ends lies off the grid line.
                                    For s2 = 1 To Module1.SinCount
                                        If Module1.SinData(s2, 0) = 2 And (Module1.SinData(s2, 2) >= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 - Module1.SakuzuGosa And Module1.SinData(s2, 2) <= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 + Module1.SakuzuGosa) Then
                                            Module1.KenkokuSetugo1(d2 + 1, 0) = Module1.SinData(s2, 9)
                                            Module1.KenkokuSetugo1(d2 + 1, 20) = Module1.SinData(s2, 18)
                                        End If
                                    Next s2
                                    Module1.KenkokuSetugo1(d2 + 1, 1) = (Val(ListBox2.Items(d2).ToString) - 500000) / 10
                                    ' No length is measured and no bar columns are touched in this
                                    ' branch. The limits, column 33 and column 20 therefore play
                                    ' no part for these lines.
                                    Module1.KenkokuSetugo1(d2 + 1, 15) = "有"
                                ElseIf Module1.CadData(d, 0) = 6 And (Module1.CadData(d, 1) >= Module1.SinData(s, 1) - Module1.SakuzuGosa And Module1.CadData(d, 1) <= Module1.SinData(s, 1) + Module1.SakuzuGosa) And (Module1.CadData(d, 2) >= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 - Module1.SakuzuGosa And Module1.CadData(d, 2) <= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 + Module1.SakuzuGosa) Then
                                    ' A type 6 entry is placed by its start point alone. Its
                                    ' columns 3 and 4 are not consulted, so its other end may lie
                                    ' anywhere.
                                    For s2 = 1 To Module1.SinCount
                                        If Module1.SinData(s2, 0) = 2 And (Module1.SinData(s2, 2) >= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 - Module1.SakuzuGosa And Module1.SinData(s2, 2) <= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 + Module1.SakuzuGosa) Then
                                            Module1.KenkokuSetugo1(d2 + 1, 0) = Module1.SinData(s2, 9)
                                            Module1.KenkokuSetugo1(d2 + 1, 20) = Module1.SinData(s2, 18)
                                        End If
                                    Next s2
                                    Module1.KenkokuSetugo1(d2 + 1, 1) = (Val(ListBox2.Items(d2).ToString) - 500000) / 10
                                    ' As in the other branches, only the marker and columns 0, 1
                                    ' and 20 change here.
                                    Module1.KenkokuSetugo1(d2 + 1, 15) = "有"
                                End If
                            ElseIf Module1.CadData(d, 8) = 2 Then
                                ' KenkokuSetugo2 has its own rows. The same row number can be
                                ' filled in both tables at one height by different CAD lines, and
                                ' neither table affects the other.
                                If Module1.CadData(d, 0) = 4 And ((Module1.CadData(d, 1) >= Module1.SinData(s, 1) - Module1.SakuzuGosa And Module1.CadData(d, 1) <= Module1.SinData(s, 1) + Module1.SakuzuGosa) And (Module1.CadData(d, 3) >= Module1.SinData(s, 1) - Module1.SakuzuGosa And Module1.CadData(d, 3) <= Module1.SinData(s, 1) + Module1.SakuzuGosa)) And (Module1.CadData(d, 2) >= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 - Module1.SakuzuGosa And Module1.CadData(d, 2) <= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 + Module1.SakuzuGosa) Then
                                    For s2 = 1 To Module1.SinCount
                                        If Module1.SinData(s2, 0) = 2 And ((Module1.SinData(s2, 2) >= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 - Module1.SakuzuGosa And Module1.SinData(s2, 2) <= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 + Module1.SakuzuGosa)) Then
                                            Module1.KenkokuSetugo2(d2 + 1, 0) = Module1.SinData(s2, 9)
                                            Module1.KenkokuSetugo2(d2 + 1, 20) = Module1.SinData(s2, 18)
                                        End If
                                    Next s2
                                    Module1.KenkokuSetugo2(d2 + 1, 1) = (Val(ListBox2.Items(d2).ToString) - 500000) / 10
                                    ' This reassigns the shared SumSyahen, so the value left there
                                    ' comes from whichever table's branch ran last.
                                    Module1.SumSyahen = Fix(Math.Sqrt((Module1.CadData(d, 3) - Module1.CadData(d, 1)) ^ 2 + (Module1.CadData(d, 4) - Module1.CadData(d, 2)) ^ 2))
                                    If Module1.Miman900Chk = False Then
                                        If Module1.SumSyahen < 899 Then
                                            If Module1.DFRenkabe = True Then
                                                If Val(Module1.CadData(d, 33)) = 5 Then
                                                    GoTo Renkabe3
                                                End If
                                            Else
                                                GoTo Renkabe3
                                            End If
                                        End If
                                    Else
                                        If Module1.SumSyahen < 599 Then
                                            If Module1.DFRenkabe = True Then
                                                If Val(Module1.CadData(d, 33)) = 5 Then
                                                    GoTo Renkabe3
                                                End If
                                            Else
                                                GoTo Renkabe3
                                            End If
                                        End If
                                    End If
                                    ' Columns 2, 3 and 28 of this table mirror the start-line
                                    ' columns of the first table. The offset of 30 and the column
                                    ' 20 rule are the same.
                                    If Module1.CadData(d, 20) = 0 Then
                                        Module1.KenkokuSetugo2(d2 + 1, 2) = Module1.CadData(d, 10)
                                        Module1.KenkokuSetugo2(d2 + 1, 3) = 30 + Module1.CadData(d, 13)
                                    End If
                                    Module1.KenkokuSetugo2(d2 + 1, 28) = Module1.CadData(d, 16)
Renkabe3:
                                    Module1.KenkokuSetugo2(d2 + 1, 15) = "有"
                                ElseIf Module1.CadData(d, 0) = 4 And ((Module1.CadData(d, 1) >= Module1.SinData(s, 1) - Module1.SakuzuGosa And Module1.CadData(d, 1) <= Module1.SinData(s, 1) + Module1.SakuzuGosa) And (Module1.CadData(d, 3) >= Module1.SinData(s, 1) - Module1.SakuzuGosa And Module1.CadData(d, 3) <= Module1.SinData(s, 1) + Module1.SakuzuGosa)) And (Module1.CadData(d, 4) >= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 - Module1.SakuzuGosa And Module1.CadData(d, 4) <= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 + Module1.SakuzuGosa) Then
                                    ' This is the end-at-height case for the second table. As
                                    ' before, it is reached only when the start did not match the
                                    ' height.
                                    For s2 = 1 To Module1.SinCount
                                        If Module1.SinData(s2, 0) = 2 And (Module1.SinData(s2, 2) >= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 - Module1.SakuzuGosa And Module1.SinData(s2, 2) <= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 + Module1.SakuzuGosa) Then
                                            Module1.KenkokuSetugo2(d2 + 1, 0) = Module1.SinData(s2, 9)
                                            Module1.KenkokuSetugo2(d2 + 1, 20) = Module1.SinData(s2, 18)
                                        End If
                                    Next s2
                                    Module1.KenkokuSetugo2(d2 + 1, 1) = (Val(ListBox2.Items(d2).ToString) - 500000) / 10
                                    Module1.SumSyahen = Fix(Math.Sqrt((Module1.CadData(d, 3) - Module1.CadData(d, 1)) ^ 2 + (Module1.CadData(d, 4) - Module1.CadData(d, 2)) ^ 2))
                                    If Module1.Miman900Chk = False Then
                                        If Module1.SumSyahen < 899 Then
                                            If Module1.DFRenkabe = True Then
                                                If Val(Module1.CadData(d, 33)) = 5 Then
                                                    GoTo Renkabe4
                                                End If
                                            Else
                                                GoTo Renkabe4
                                            End If

                                        End If
                                    Else
                                        If Module1.SumSyahen < 599 Then
                                            If Module1.DFRenkabe = True Then
                                                If Val(Module1.CadData(d, 33)) = 5 Then
                                                    GoTo Renkabe4
                                                End If
                                            Else
                                                GoTo Renkabe4
                                            End If
                                        End If
                                    End If
                                    ' Columns 4, 5 and 29 of this table mirror the end-line
                                    ' columns of the first table.
                                    If Module1.CadData(d, 20) = 0 Then
                                        Module1.KenkokuSetugo2(d2 + 1, 4) = Module1.CadData(d, 10)
                                        Module1.KenkokuSetugo2(d2 + 1, 5) = 30 + Module1.CadData(d, 13)
                                    End If
                                    Module1.KenkokuSetugo2(d2 + 1, 29) = Module1.CadData(d, 16)
Renkabe4:
                                    Module1.KenkokuSetugo2(d2 + 1, 15) = "有"
                                ElseIf (Module1.CadData(d, 0) = 4 Or Module1.CadData(d, 0) = 41) And (((Module1.CadData(d, 1) >= Module1.SinData(s, 1) - Module1.SakuzuGosa And Module1.CadData(d, 1) <= Module1.SinData(s, 1) + Module1.SakuzuGosa) And (Module1.CadData(d, 2) >= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 - Module1.SakuzuGosa And Module1.CadData(d, 2) <= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 + Module1.SakuzuGosa)) Or ((Module1.CadData(d, 3) >= Module1.SinData(s, 1) - Module1.SakuzuGosa And Module1.CadData(d, 3) <= Module1.SinData(s, 1) + Module1.SakuzuGosa) And (Module1.CadData(d, 4) >= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 - Module1.SakuzuGosa And Module1.CadData(d, 4) <= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 + Module1.SakuzuGosa))) Then
                                    ' This is the one-end test for types 4 and 41 in the second
                                    ' table, with no length check and no bar columns.
                                    For s2 = 1 To Module1.SinCount
                                        If Module1.SinData(s2, 0) = 2 And (Module1.SinData(s2, 2) >= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 - Module1.SakuzuGosa And Module1.SinData(s2, 2) <= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 + Module1.SakuzuGosa) Then
                                            Module1.KenkokuSetugo2(d2 + 1, 0) = Module1.SinData(s2, 9)
                                            Module1.KenkokuSetugo2(d2 + 1, 20) = Module1.SinData(s2, 18)
                                        End If
                                    Next s2
                                    Module1.KenkokuSetugo2(d2 + 1, 1) = (Val(ListBox2.Items(d2).ToString) - 500000) / 10
                                    Module1.KenkokuSetugo2(d2 + 1, 15) = "有"
                                ElseIf Module1.CadData(d, 0) = 6 And (Module1.CadData(d, 1) >= Module1.SinData(s, 1) - Module1.SakuzuGosa And Module1.CadData(d, 1) <= Module1.SinData(s, 1) + Module1.SakuzuGosa) And (Module1.CadData(d, 2) >= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 - Module1.SakuzuGosa And Module1.CadData(d, 2) <= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 + Module1.SakuzuGosa) Then
                                    ' This is the start-point test for type 6 in the second table,
                                    ' identical to the one for the first.
                                    For s2 = 1 To Module1.SinCount
                                        If Module1.SinData(s2, 0) = 2 And (Module1.SinData(s2, 2) >= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 - Module1.SakuzuGosa And Module1.SinData(s2, 2) <= (Val(ListBox2.Items(d2).ToString) - 500000) / 10 + Module1.SakuzuGosa) Then
                                            Module1.KenkokuSetugo2(d2 + 1, 0) = Module1.SinData(s2, 9)
                                            Module1.KenkokuSetugo2(d2 + 1, 20) = Module1.SinData(s2, 18)
                                        End If
                                    Next s2
                                    Module1.KenkokuSetugo2(d2 + 1, 1) = (Val(ListBox2.Items(d2).ToString) - 500000) / 10
                                    ' Both tables end each branch by marking column 15, so the
                                    ' marker alone shows that some line met the height.
                                    Module1.KenkokuSetugo2(d2 + 1, 15) = "有"
                                End If
                            End If
                        End If
                    Next d
                Next d2
            End If
        Next s
' GoTo may leave nested For loops. The counters keep whatever values they held when the jump was
' taken, and none of them is used after this point.
SetugoEnd:
        ' The count is copied from SetugoTenY and is not derived from the rows written here. Both
        ' the normal end and the fifty-item exit arrive here.
        Module1.KenkokuSetugoCount = Module1.SetugoTenY
    End Sub
#End Region
End Class
