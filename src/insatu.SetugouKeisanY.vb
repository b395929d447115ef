Partial Public Class insatu
    Inherits Form

    ''' <summary>
    ''' Fills KenkokuSetugo1 and KenkokuSetugo2 for the grid line or lines matching XTori. Row kk+1
    ''' holds the result for ListBox2 item kk, so row 0 is never written here. Rows are not cleared
    ''' first, so values from an earlier run stay where nothing matches now.
    ''' </summary>
    Private Sub SetugouKeisanY()
        '設定No→高さ設定(X座標)
        Dim jj, pSinData, kk, p As Integer
        ' MaxKensu is declared as Object and holds the capped item count, so the bound MaxKensu -
        ' 1 in the kk loop below is worked out from it at run time; kk + 1 then stays within 1 to
        ' 50.
        Dim MaxKensu As Object
        ' The loop bound and KenkokuSetugoCount at the end are both capped at 50, so only rows 1
        ' to 50 are used. An empty list gives a loop of 0 To -1, which runs zero times.
        If ListBox2.Items.Count > 50 Then
            ' With 73 list items the cap gives 50, so kk runs 0 to 49 and items 50 to 72 are never
            ' read by this routine.
            MaxKensu = 50
        Else
            ' With 12 items kk runs 0 to 11 and rows 1 to 12 of both tables are the only ones this
            ' call can touch.
            MaxKensu = ListBox2.Items.Count
        End If
        ' Every grid line with column 0 equal to 1 and column 9 equal to XTori is worked against
        ' the same rows. If several match, the later one overwrites what the earlier one wrote.
        For pSinData = 1 To SinCount
            ' JikuHyoji does not depend on pSinData, so when it is not 2 the loop still walks
            ' every grid line but writes nothing. And, unlike AndAlso, evaluates all three
            ' comparisons. SinData(pSinData, 1) is the X value that every tolerance test below is
            ' measured against.
            If JikuHyoji = 2 _
                    And SinData(pSinData, 0) = 1 _
                    And SinData(pSinData, 9) = XTori Then
                ' Each list item encodes a Y position as (value - 500000) / 10, so "512345" gives
                ' 1234.5. Val returns 0 for text that is not numeric, which decodes to -50000.
                For kk = 0 To (MaxKensu - 1) '抽出した座標分繰り返し
                    ' Later items in CadData overwrite earlier ones in the same row, so the last
                    ' match in CadData order wins for every column.
                    For jj = 1 To LineCount  '全てのデータ分繰り返し
                        ' Only type codes 4, 41 and 6 get past this test. A type 4 item can reach
                        ' any of the first three branches below, a type 41 item only the third,
                        ' and a type 6 item only the fourth.
                        If CadData(jj, 0) = 4 Or _
                            CadData(jj, 0) = 41 Or _
                            CadData(jj, 0) = 6 Then       '処理対象が線分か寸法線か文字列
                            ' Column 8 only picks the target table: 1 writes to KenkokuSetugo1 and
                            ' 2 to KenkokuSetugo2. The tests inside both parts are the same. An
                            ' item with any other value in column 8 touches neither table.
                            If CadData(jj, 8) = 1 Then  'Ｘ方向寸法線(棟間)
                                ' This takes a type 4 item whose two X ends both lie within
                                ' SakuzuGosa of the grid line, bounds inclusive, and whose start
                                ' point sits on this Y. Its data goes to columns 2, 3 and 28. An
                                ' item that ends on this Y goes to the next branch and fills
                                ' columns 4, 5 and 29 instead. Because these are ElseIf, an item
                                ' that matches at both ends counts only as a start.
                                If CadData(jj, 0) = 4 _
                                        And (CadData(jj, 1) >= (SinData(pSinData, 1) - SakuzuGosa) _
                                            And CadData(jj, 1) <= (SinData(pSinData, 1) + SakuzuGosa)) _
                                        And (CadData(jj, 3) >= (SinData(pSinData, 1) - SakuzuGosa) _
                                            And CadData(jj, 3) <= (SinData(pSinData, 1) + SakuzuGosa)) _
                                        And (CadData(jj, 2) >= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) - SakuzuGosa) _
                                            And CadData(jj, 2) <= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) + SakuzuGosa)) Then
                                    ' Looks up the type 2 grid lines whose column 2 lies within
                                    ' SakuzuGosa of the decoded Y. If none lies there, columns 0
                                    ' and 20 of the row keep whatever they held before.
                                    For p = 1 To SinCount
                                        ' The loop does not exit on a match. If several type 2
                                        ' grid lines lie within tolerance of Y, the last one's
                                        ' columns 9 and 18 are kept.
                                        If SinData(p, 0) = 2 _
                                                And (SinData(p, 2) >= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) - SakuzuGosa) _
                                                    And SinData(p, 2) <= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) + SakuzuGosa)) Then
                                            ' Column 9 of the matching type 2 grid line goes into
                                            ' column 0 of the row, the same column the outer test
                                            ' compares against XTori on the type 1 line.
                                            KenkokuSetugo1(kk + 1, 0) = SinData(p, 9)
                                            ' Column 18 of that same type 2 grid line goes into
                                            ' column 20, so columns 0 and 20 always come from one
                                            ' line together.
                                            KenkokuSetugo1(kk + 1, 20) = SinData(p, 18)
                                        End If
                                    Next p
                                    ' The decoded Y is written after the grid search whether or
                                    ' not any type 2 line matched, so column 1 is set for every
                                    ' item this branch accepts.
                                    KenkokuSetugo1(kk + 1, 1) = ((Val(ListBox2.Items(kk).ToString)) - 500000) / 10
                                    ' Fix truncates the length before the threshold test. From
                                    ' (0,0) to (300,400) gives 500. A length of 898.9 becomes 898
                                    ' and counts as short, while 899.2 becomes 899 and does not.
                                    SumSyahen = Fix(Math.Sqrt((CadData(jj, 3) - CadData(jj, 1)) ^ 2 _
                                                          + (CadData(jj, 4) - CadData(jj, 2)) ^ 2))
                                    ' With Miman900Chk off, walls shorter than 899 are skipped
                                    ' unless DFRenkabe is on and column 33 is not 5. With it on,
                                    ' the limit drops to 599.
                                    If Miman900Chk = False Then
                                        ' The test uses the truncated value, so a wall measured at
                                        ' 898 is short here, while one at 899 or more goes on to
                                        ' write its data.
                                        If SumSyahen < 899 Then
                                            ' With DFRenkabe off, every short wall is skipped,
                                            ' whatever column 33 holds.
                                            If DFRenkabe = False Then
                                                ' The jump skips only the writes to columns 2, 3 and
                                                ' 28; the grid name and Y set above stay in the row.
                                                GoTo SkipX1
                                            ElseIf Val(CadData(jj, 33)) = 5 Then
                                                ' Val reads the leading number of column 33, so text
                                                ' such as "5" or "5.0" gives 5 and skips the wall,
                                                ' while other values let the short wall through.
                                                GoTo SkipX1
                                            End If
                                        End If
                                    Else
                                        ' With the lower limit, a wall of length 650 is no longer
                                        ' short and is written, although it would have been
                                        ' skipped with Miman900Chk off.
                                        If SumSyahen < 599 Then
                                            ' As in the other branch, DFRenkabe off makes every
                                            ' wall below the limit skip its wall data.
                                            If DFRenkabe = False Then
                                                GoTo SkipX1
                                            End If
                                            ' In this block only, column 33 holding the text
                                            ' "False" also skips the wall. The end-point block and
                                            ' the KenkokuSetugo2 blocks do not make this test.
                                            W = CadData(jj, 33)
                                            ' W receives column 33 and is compared as text, so
                                            ' only the exact string "False" takes this jump; a
                                            ' value such as 0 falls through to the Val test.
                                            If W = "False" Then
                                                GoTo SkipX1
                                            ElseIf Val(CadData(jj, 33)) = 5 Then
                                                ' Val of column 33 equal to 5 skips the wall here as
                                                ' well, matching the Miman900Chk off branch.
                                                GoTo SkipX1
                                            End If
                                        End If
                                    End If
                                    ' Columns 2 and 3 are written only when column 20 is 0, while
                                    ' column 28 is written either way. Column 3 stores 30 plus
                                    ' column 13, so 5 in column 13 gives 35.
                                    If CadData(jj, 20) = 0 Then
                                        ' Column 10 of the accepted start item is stored in column
                                        ' 2 of the row; a later matching item in CadData replaces
                                        ' it.
                                        KenkokuSetugo1(kk + 1, 2) = CadData(jj, 10)
                                        ' Addition here is numeric, so if column 13 holds 0 the
                                        ' row gets 30.
                                        KenkokuSetugo1(kk + 1, 3) = 30 + CadData(jj, 13)
                                    End If
                                    ' Column 16 is copied even when column 20 is not 0, so column
                                    ' 28 can hold data from an item whose columns 2 and 3 were not
                                    ' written.
                                    KenkokuSetugo1(kk + 1, 28) = CadData(jj, 16)
' The skip label sits before the presence mark. A skipped short wall therefore still sets column
' 15 to "有" and keeps the grid names in columns 0, 1 and 20; only its wall data is left out.
SkipX1:
                                    ' Reached both after the writes above and through the SkipX1
                                    ' jump, so every item this branch accepts marks the row.
                                    KenkokuSetugo1(kk + 1, 15) = "有"
                                ElseIf CadData(jj, 0) = 4 _
                                        And (CadData(jj, 1) >= (SinData(pSinData, 1) - SakuzuGosa) _
                                            And CadData(jj, 1) <= (SinData(pSinData, 1) + SakuzuGosa)) _
                                        And (CadData(jj, 3) >= (SinData(pSinData, 1) - SakuzuGosa) _
                                            And CadData(jj, 3) <= (SinData(pSinData, 1) + SakuzuGosa)) _
                                        And (CadData(jj, 4) >= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) - SakuzuGosa) _
                                            And CadData(jj, 4) <= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) + SakuzuGosa)) Then
                                    ' Same type 2 grid search as the start branch. The only
                                    ' difference in this branch is that the item's column 4 end,
                                    ' not column 2, must lie on this Y.
                                    For p = 1 To SinCount
                                        If SinData(p, 0) = 2 _
                                                And (SinData(p, 2) >= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) - SakuzuGosa) _
                                                    And SinData(p, 2) <= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) + SakuzuGosa)) Then
                                            ' Copies column 9 of the type 2 line into column 0 of
                                            ' the row, exactly as the start branch does.
                                            KenkokuSetugo1(kk + 1, 0) = SinData(p, 9)
                                            ' Column 18 of the same type 2 line fills column 20;
                                            ' both values can be overwritten by a later matching
                                            ' item.
                                            KenkokuSetugo1(kk + 1, 20) = SinData(p, 18)
                                        End If
                                    Next p
                                    ' The row's Y is the decoded list value, not the item's own
                                    ' column 4, so it stays the same for all items matched within
                                    ' tolerance.
                                    KenkokuSetugo1(kk + 1, 1) = ((Val(ListBox2.Items(kk).ToString)) - 500000) / 10
                                    ' The length uses both ends of the item, so it is the same
                                    ' whichever end matched; from (0,0) to (0,600) gives 600.
                                    SumSyahen = Fix(Math.Sqrt((CadData(jj, 3) - CadData(jj, 1)) ^ 2 _
                                                          + (CadData(jj, 4) - CadData(jj, 2)) ^ 2))
                                    ' Same length rules as the start branch, with 899 as the limit
                                    ' when Miman900Chk is off and 599 when it is on.
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                ' Jumps past the end-point writes to columns 4, 5
                                                ' and 29 only.
                                                GoTo SkipX2
                                            ElseIf Val(CadData(jj, 33)) = 5 Then
                                                ' With DFRenkabe on, only a Val of 5 in column 33
                                                ' makes a short wall skip.
                                                GoTo SkipX2
                                            End If
                                        End If
                                    Else
                                        ' A length of 598 falls below this limit; 599 or more goes
                                        ' on to write.
                                        If SumSyahen < 599 Then
                                            If DFRenkabe = False Then
                                                GoTo SkipX2
                                            ElseIf Val(CadData(jj, 33)) = 5 Then
                                                ' The 599 branch here has no DFRenkabe-on case that
                                                ' writes a short wall with column 33 at 5.
                                                GoTo SkipX2
                                            End If
                                        End If
                                    End If
                                    ' Column 20 of the item gates columns 4 and 5 the same way it
                                    ' gates columns 2 and 3 for a start match.
                                    If CadData(jj, 20) = 0 Then
                                        ' Column 10 of the end-matched item goes into column 4,
                                        ' keeping start and end data in separate columns of one
                                        ' row.
                                        KenkokuSetugo1(kk + 1, 4) = CadData(jj, 10)
                                        ' As for column 3, 30 is added to column 13, so 8 there
                                        ' stores 38.
                                        KenkokuSetugo1(kk + 1, 5) = 30 + CadData(jj, 13)
                                    End If
                                    ' Written even when column 20 is not 0, like column 28 for the
                                    ' start match.
                                    KenkokuSetugo1(kk + 1, 29) = CadData(jj, 16)
' Both the jumps above and the normal path arrive here, so an end-matched item marks the row
' either way.
SkipX2:
                                    KenkokuSetugo1(kk + 1, 15) = "有"
                                ElseIf (CadData(jj, 0) = 4 _
                                            Or CadData(jj, 0) = 41) _
                                                And ((CadData(jj, 1) >= (SinData(pSinData, 1) - SakuzuGosa) _
                                                    And CadData(jj, 1) <= (SinData(pSinData, 1) + SakuzuGosa)) _
                                                        And (CadData(jj, 2) >= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) - SakuzuGosa) _
                                                            And CadData(jj, 2) <= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) + SakuzuGosa)) _
                                                      Or (CadData(jj, 3) >= (SinData(pSinData, 1) - SakuzuGosa) _
                                                            And CadData(jj, 3) <= (SinData(pSinData, 1) + SakuzuGosa)) _
                                                        And (CadData(jj, 4) >= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) - SakuzuGosa) _
                                                            And CadData(jj, 4) <= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) + SakuzuGosa))) Then
                                    ' A type 4 item gets here only when one end sits on the grid X
                                    ' with its own Y on this Y but the other end's X is off the
                                    ' grid line, since the first two branches need both X ends in
                                    ' range. This branch checks no length and writes no wall data.
                                    For p = 1 To SinCount
                                        ' Same type 2 grid search as the branches above, so the
                                        ' row's grid name comes from the last type 2 line within
                                        ' tolerance.
                                        If SinData(p, 0) = 2 _
                                                And (SinData(p, 2) >= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) - SakuzuGosa) _
                                                    And SinData(p, 2) <= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) + SakuzuGosa)) Then
                                            KenkokuSetugo1(kk + 1, 0) = SinData(p, 9)
                                            KenkokuSetugo1(kk + 1, 20) = SinData(p, 18)
                                        End If
                                    Next p
                                    ' Only columns 0, 1, 20 and 15 are written for this kind of
                                    ' match; columns 2 to 5, 28 and 29 keep earlier values.
                                    KenkokuSetugo1(kk + 1, 1) = ((Val(ListBox2.Items(kk).ToString)) - 500000) / 10
                                    ' The row is marked even though no wall data was stored for
                                    ' this item.
                                    KenkokuSetugo1(kk + 1, 15) = "有"
                                ElseIf CadData(jj, 0) = 6 _
                                        And (CadData(jj, 1) >= (SinData(pSinData, 1) - SakuzuGosa) _
                                            And CadData(jj, 1) <= (SinData(pSinData, 1) + SakuzuGosa)) _
                                        And (CadData(jj, 2) >= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) - SakuzuGosa) _
                                            And CadData(jj, 2) <= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) + SakuzuGosa)) Then
                                    ' A type 6 item is tested on its column 1 and 2 point only;
                                    ' columns 3 and 4 play no part in its match.
                                    For p = 1 To SinCount
                                        ' Same type 2 grid search, so a type 6 item sets the grid
                                        ' name and Y exactly as a line would.
                                        If SinData(p, 0) = 2 _
                                                And (SinData(p, 2) >= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) - SakuzuGosa) _
                                                    And SinData(p, 2) <= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) + SakuzuGosa)) Then
                                            KenkokuSetugo1(kk + 1, 0) = SinData(p, 9)
                                            KenkokuSetugo1(kk + 1, 20) = SinData(p, 18)
                                        End If
                                    Next p
                                    ' For type 6 items the row gets only the grid name, the Y and
                                    ' the presence mark.
                                    KenkokuSetugo1(kk + 1, 1) = ((Val(ListBox2.Items(kk).ToString)) - 500000) / 10
                                    KenkokuSetugo1(kk + 1, 15) = "有"
                                End If
                            ElseIf CadData(jj, 8) = 2 Then  'Ｘ方向寸法線(棟間)
                                ' Same start-point test as the KenkokuSetugo1 start branch; only
                                ' the target table differs.
                                If CadData(jj, 0) = 4 _
                                        And (CadData(jj, 1) >= (SinData(pSinData, 1) - SakuzuGosa) _
                                            And CadData(jj, 1) <= (SinData(pSinData, 1) + SakuzuGosa)) _
                                        And (CadData(jj, 3) >= (SinData(pSinData, 1) - SakuzuGosa) _
                                            And CadData(jj, 3) <= (SinData(pSinData, 1) + SakuzuGosa)) _
                                        And (CadData(jj, 2) >= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) - SakuzuGosa) _
                                            And CadData(jj, 2) <= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) + SakuzuGosa)) Then
                                    ' Same type 2 grid search as before, but its results go into
                                    ' the second table.
                                    For p = 1 To SinCount
                                        If SinData(p, 0) = 2 _
                                                And (SinData(p, 2) >= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) - SakuzuGosa) _
                                                    And SinData(p, 2) <= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) + SakuzuGosa)) Then
                                            ' Column 9 of the type 2 line fills column 0 of
                                            ' KenkokuSetugo2, not of the first table.
                                            KenkokuSetugo2(kk + 1, 0) = SinData(p, 9)
                                            KenkokuSetugo2(kk + 1, 20) = SinData(p, 18)
                                        End If
                                    Next p
                                    ' The second table keeps its own Y in column 1; a row can be
                                    ' set in one table and not in the other.
                                    KenkokuSetugo2(kk + 1, 1) = ((Val(ListBox2.Items(kk).ToString)) - 500000) / 10
                                    ' Length worked out the same way, with Fix applied before the
                                    ' limits.
                                    SumSyahen = Fix(Math.Sqrt((CadData(jj, 3) - CadData(jj, 1)) ^ 2 _
                                                          + (CadData(jj, 4) - CadData(jj, 2)) ^ 2))
                                    ' Same 899 and 599 limits as the first table's start branch,
                                    ' without the "False" test on column 33.
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                ' Skips only the writes to columns 2, 3 and 28 of
                                                ' the second table.
                                                GoTo SkipY1
                                            ElseIf Val(CadData(jj, 33)) = 5 Then
                                                GoTo SkipY1
                                            End If
                                        End If
                                    Else
                                        ' With Miman900Chk on, a length of 598 counts as short
                                        ' here too.
                                        If SumSyahen < 599 Then
                                            If DFRenkabe = False Then
                                                GoTo SkipY1
                                            ElseIf Val(CadData(jj, 33)) = 5 Then
                                                GoTo SkipY1
                                            End If
                                        End If
                                    End If
                                    ' Column 20 of the item again gates the two columns that
                                    ' follow.
                                    If CadData(jj, 20) = 0 Then
                                        ' Column 10 goes into column 2 of the second table.
                                        KenkokuSetugo2(kk + 1, 2) = CadData(jj, 10)
                                        ' 30 plus column 13, so 2 there stores 32.
                                        KenkokuSetugo2(kk + 1, 3) = 30 + CadData(jj, 13)
                                    End If
                                    ' Column 28 is written whatever column 20 holds.
                                    KenkokuSetugo2(kk + 1, 28) = CadData(jj, 16)
' Both the jumps and the normal path reach the presence mark below.
SkipY1:
                                    ' Marks the row in the second table only; the first table's
                                    ' column 15 is left as it was.
                                    KenkokuSetugo2(kk + 1, 15) = "有"
                                ElseIf CadData(jj, 0) = 4 _
                                        And (CadData(jj, 1) >= (SinData(pSinData, 1) - SakuzuGosa) _
                                            And CadData(jj, 1) <= (SinData(pSinData, 1) + SakuzuGosa)) _
                                        And (CadData(jj, 3) >= (SinData(pSinData, 1) - SakuzuGosa) _
                                            And CadData(jj, 3) <= (SinData(pSinData, 1) + SakuzuGosa)) _
                                        And (CadData(jj, 4) >= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) - SakuzuGosa) _
                                            And CadData(jj, 4) <= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) + SakuzuGosa)) Then
                                    ' End-point branch for the second table: the item's column 4
                                    ' must lie on this Y.
                                    For p = 1 To SinCount
                                        If SinData(p, 0) = 2 _
                                                And (SinData(p, 2) >= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) - SakuzuGosa) _
                                                    And SinData(p, 2) <= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) + SakuzuGosa)) Then
                                            ' Copies the type 2 line's column 9 into column 0 of
                                            ' the second table.
                                            KenkokuSetugo2(kk + 1, 0) = SinData(p, 9)
                                            KenkokuSetugo2(kk + 1, 20) = SinData(p, 18)
                                        End If
                                    Next p
                                    ' Column 1 holds the decoded list Y, not the item's own end
                                    ' coordinate.
                                    KenkokuSetugo2(kk + 1, 1) = ((Val(ListBox2.Items(kk).ToString)) - 500000) / 10
                                    ' Same length as the start branch would compute for this item,
                                    ' since both ends are used.
                                    SumSyahen = Fix(Math.Sqrt((CadData(jj, 3) - CadData(jj, 1)) ^ 2 _
                                                          + (CadData(jj, 4) - CadData(jj, 2)) ^ 2))
                                    ' Same two limits; with Miman900Chk off a length of 898 counts
                                    ' as short.
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                ' Skips the writes to columns 4, 5 and 29 only.
                                                GoTo SkipY2
                                            ElseIf Val(CadData(jj, 33)) = 5 Then
                                                GoTo SkipY2
                                            End If
                                        End If
                                    Else
                                        ' 599 limit for the end-point case of the second table.
                                        If SumSyahen < 599 Then
                                            If DFRenkabe = False Then
                                                GoTo SkipY2
                                            ElseIf Val(CadData(jj, 33)) = 5 Then
                                                GoTo SkipY2
                                            End If
                                        End If
                                    End If
                                    ' Columns 4 and 5 are written only when column 20 is 0.
                                    If CadData(jj, 20) = 0 Then
                                        ' Column 10 of the end-matched item goes into column 4 of
                                        ' the second table.
                                        KenkokuSetugo2(kk + 1, 4) = CadData(jj, 10)
                                        ' 30 is added to column 13, as for the other end.
                                        KenkokuSetugo2(kk + 1, 5) = 30 + CadData(jj, 13)
                                    End If
                                    ' Column 29 is written whatever column 20 holds.
                                    KenkokuSetugo2(kk + 1, 29) = CadData(jj, 16)
SkipY2:
                                    ' The second table's row is marked after any end-matched item,
                                    ' skipped or not.
                                    KenkokuSetugo2(kk + 1, 15) = "有"
                                ElseIf (CadData(jj, 0) = 4 _
                                            Or CadData(jj, 0) = 41) _
                                                And ((CadData(jj, 1) >= (SinData(pSinData, 1) - SakuzuGosa) _
                                                    And CadData(jj, 1) <= (SinData(pSinData, 1) + SakuzuGosa)) _
                                                        And (CadData(jj, 2) >= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) - SakuzuGosa) _
                                                            And CadData(jj, 2) <= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) + SakuzuGosa)) _
                                                      Or (CadData(jj, 3) >= (SinData(pSinData, 1) - SakuzuGosa) _
                                                            And CadData(jj, 3) <= (SinData(pSinData, 1) + SakuzuGosa)) _
                                                        And (CadData(jj, 4) >= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) - SakuzuGosa) _
                                                            And CadData(jj, 4) <= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) + SakuzuGosa))) Then
                                    ' One end on the grid X with its own Y on this Y, other end's
                                    ' X off the line. Like the first table, nothing but names, Y
                                    ' and the mark is written.
                                    For p = 1 To SinCount
                                        If SinData(p, 0) = 2 _
                                                And (SinData(p, 2) >= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) - SakuzuGosa) _
                                                    And SinData(p, 2) <= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) + SakuzuGosa)) Then
                                            ' Grid name columns come from the last type 2 line
                                            ' within tolerance of the decoded Y.
                                            KenkokuSetugo2(kk + 1, 0) = SinData(p, 9)
                                            KenkokuSetugo2(kk + 1, 20) = SinData(p, 18)
                                        End If
                                    Next p
                                    ' The Y goes into column 1 of the second table; no length test
                                    ' is made in this branch.
                                    KenkokuSetugo2(kk + 1, 1) = ((Val(ListBox2.Items(kk).ToString)) - 500000) / 10
                                    ' Marks the row without touching columns 2 to 5, 28 or 29.
                                    KenkokuSetugo2(kk + 1, 15) = "有"
                                ElseIf CadData(jj, 0) = 6 _
                                        And (CadData(jj, 1) >= (SinData(pSinData, 1) - SakuzuGosa) _
                                            And CadData(jj, 1) <= (SinData(pSinData, 1) + SakuzuGosa)) _
                                        And (CadData(jj, 2) >= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) - SakuzuGosa) _
                                            And CadData(jj, 2) <= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) + SakuzuGosa)) Then
                                    ' Type 6 match for the second table, tested on the column 1
                                    ' and 2 point only.
                                    For p = 1 To SinCount
                                        If SinData(p, 0) = 2 _
                                                And (SinData(p, 2) >= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) - SakuzuGosa) _
                                                    And SinData(p, 2) <= ((((Val(ListBox2.Items(kk).ToString)) - 500000) / 10) + SakuzuGosa)) Then
                                            ' Column 9 of the matching type 2 line becomes the
                                            ' second table's column 0.
                                            KenkokuSetugo2(kk + 1, 0) = SinData(p, 9)
                                            KenkokuSetugo2(kk + 1, 20) = SinData(p, 18)
                                        End If
                                    Next p
                                    ' Stores the decoded Y for the type 6 match.
                                    KenkokuSetugo2(kk + 1, 1) = ((Val(ListBox2.Items(kk).ToString)) - 500000) / 10
                                    ' The presence mark is the only wall-related column a type 6
                                    ' item sets.
                                    KenkokuSetugo2(kk + 1, 15) = "有"
                                End If
                            End If
                        End If
                    Next jj
                Next kk
            End If
        Next pSinData
        ' The count comes from the list even when JikuHyoji is not 2 or no grid line matched.
        ' Callers can then see up to 50 rows that this call did not fill.
        KenkokuSetugoCount = ListBox2.Items.Count              'Y方向件数取得
        ' A list of 73 items gives 50 here, the same cap applied to the loop bound, so the count
        ' matches the rows the loop could reach.
        If KenkokuSetugoCount > 50 Then
            KenkokuSetugoCount = 50
        End If

    End Sub
End Class
