Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '隣り合う柱の情報を表示するルーチン
    Private Sub SetugouKeisan()

        ' Builds the joint tables for the chosen line in three steps. First it collects the
        ' distinct positions where members meet the line into ListBox2. Then it fills one row per
        ' position in KenkokuSetugo1 or KenkokuSetugo2. Finally it caps the count at 50 and runs
        ' the calculation.
        Dim i, j, k As Integer
        ' BandeiFlag holds the result of one duplicate scan. It is 0 while no ListBox2 entry lies
        ' within SakuzuGosa of the candidate, and 1 once any entry does. The scan never stops
        ' early, and nothing sets the flag back to 0 during it, so a later entry that does not
        ' match cannot undo a match found earlier in the list.
        Dim BandeiFlag As Integer
        ' ew1 to ew4 each drive a full pass over SinData to find the crossing axis at one
        ' position. Each pass finishes before its branch writes anything else. Sharing ew3 between
        ' the wall and beam branches, or ew4 across all four KenkokuSetugo2 branches, therefore
        ' never mixes two searches.
        Dim ew1, ew2, ew3, ew4 As Integer

        ' Clears rows 0 to 53 and columns 0 to 29 of both tables. This routine writes only rows 1
        ' to 50 and columns up to 29, so nothing from a previous line survives. Row 0 is cleared
        ' but never written here.
        For i = 0 To 53
            ' The column range covers every column written below: 0 to 5, 15, 16, 20, 28 and 29.
            ' This routine leaves columns 6 to 14, 17 to 19 and 21 to 27 at zero.
            For j = 0 To 29
                ' Column 15 is later set to the text "有". After this routine, a cell in that
                ' column holds either the 0 written here or "有".
                KenkokuSetugo1(i, j) = 0
                ' KenkokuSetugo2 is cleared over the same rows and columns. A position matched
                ' only by members bound for KenkokuSetugo1 therefore shows zeros in the same row
                ' of KenkokuSetugo2.
                KenkokuSetugo2(i, j) = 0
            Next j
        Next i

        ' ListBox2 serves as the list of positions on the line. Entry j becomes row j + 1 of the
        ' tables.
        ListBox2.Items.Clear()
        '接する柱を探す

        For i = 1 To SinCount
            ' With JikuHyoji 1, the line is the axis with SinData(i, 0) = 2 whose symbol is YTori.
            ' Members whose column 2 lies within SakuzuGosa of its coordinate SinData(i, 2)
            ' contribute their column 1 as a position.
            If JikuHyoji = 1 And SinData(i, 0) = 2 And SinData(i, 9) = YTori Then
                ' CadData is read from row 1 to LineCount, so row 0 is never examined, and the
                ' table pass below uses the same range. If several axis records match the line,
                ' each one adds its members' positions to the same list. The duplicate check keeps
                ' one entry per position across all of them.
                For k = 1 To LineCount
                    ' Members of any other kind add no position here. The table pass filters on
                    ' the same three kinds, so they never fill a row either.
                    If CadData(k, 0) = 4 Or CadData(k, 0) = 41 Or CadData(k, 0) = 6 Then
                        ' The tolerance test includes both bounds. With SinData(i, 2) = 3000 and
                        ' SakuzuGosa = 5, start coordinates from 2995 to 3005 pass, and 3005.5
                        ' fails.
                        If CadData(k, 2) >= SinData(i, 2) - SakuzuGosa And CadData(k, 2) <= SinData(i, 2) + SakuzuGosa Then
                            ' Reset for each candidate, so one match anywhere in the list is
                            ' enough to skip adding it.
                            BandeiFlag = 0
                            ' The end value Count - 1 is evaluated once, when the loop starts.
                            ' While ListBox2 is still empty the range is 0 To -1, so no entry is
                            ' checked, BandeiFlag stays 0 and the first candidate is always added.
                            For j = 0 To ListBox2.Items.Count - 1
                                ' An entry within SakuzuGosa either side of this coordinate
                                ' (bounds included) already stands for it. The first coordinate
                                ' found keeps the entry, and near-equal ones are dropped.
                                If (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 >= CadData(k, 1) - SakuzuGosa And (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 <= CadData(k, 1) + SakuzuGosa Then
                                    ' Example with SakuzuGosa 5: an entry of 530000 decodes to
                                    ' 3000. Candidates from 2995 to 3005 are then treated as
                                    ' already present, and a candidate of 3006 is added as a new
                                    ' position.
                                    BandeiFlag = 1
                                End If
                            Next j
                            ' In the table pass, the index an entry has in ListBox2.Items decides
                            ' its row: index j fills row j + 1. The row a position gets therefore
                            ' depends on where it sits in the list when the tables are filled.
                            If BandeiFlag = 0 Then
                                ' Positions are stored as value * 10 + 500000 and decoded as
                                ' (Val(text) - 500000) / 10. For example, 1234.5 is stored as
                                ' 512345, and -3000 is stored as 470000.
                                ListBox2.Items.Add(CadData(k, 1) * 10 + 500000)
                            End If
                        End If
                        ' Only kinds 4 and 41 also contribute their end point. Kind 6 contributes
                        ' its start point alone.
                        If (CadData(k, 0) = 4 Or CadData(k, 0) = 41) And CadData(k, 4) >= SinData(i, 2) - SakuzuGosa And CadData(k, 4) <= SinData(i, 2) + SakuzuGosa Then
                            ' The end point gets its own flag reset and its own scan, so the start
                            ' and end of one member are judged separately. A member lying along
                            ' the line from 1000 to 4000 can add two entries, 510000 and 540000.
                            BandeiFlag = 0
                            For j = 0 To ListBox2.Items.Count - 1
                                ' Example: after a start at 1000 has added 510000, an end at 1003
                                ' with SakuzuGosa 5 is compared with the decoded 1000. Since 1000
                                ' lies within 998 to 1008, the end adds nothing. Any end within
                                ' tolerance of its own start is absorbed this way.
                                If (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 >= CadData(k, 3) - SakuzuGosa And (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 <= CadData(k, 3) + SakuzuGosa Then
                                    BandeiFlag = 1
                                End If
                            Next j
                            ' This test needs only the end's column 4 to lie on the line, not the
                            ' start's column 2. A kind 4 or 41 member that touches the line only
                            ' at its end still contributes that end.
                            If BandeiFlag = 0 Then
                                ListBox2.Items.Add(CadData(k, 3) * 10 + 500000)
                            End If
                        End If
                    End If
                Next k
            ElseIf JikuHyoji = 2 And SinData(i, 0) = 1 And SinData(i, 9) = XTori Then
                ' Mirror of the branch above. The line is the axis with SinData(i, 0) = 1 and
                ' symbol XTori. Members match on columns 1 and 3 and contribute positions from
                ' columns 2 and 4.
                For k = 1 To LineCount
                    If CadData(k, 0) = 4 Or CadData(k, 0) = 41 Or CadData(k, 0) = 6 Then
                        If CadData(k, 1) >= SinData(i, 1) - SakuzuGosa And CadData(k, 1) <= SinData(i, 1) + SakuzuGosa Then
                            BandeiFlag = 0
                            For j = 0 To ListBox2.Items.Count - 1
                                If (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 >= CadData(k, 2) - SakuzuGosa And (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 <= CadData(k, 2) + SakuzuGosa Then
                                    BandeiFlag = 1
                                End If
                            Next j
                            If BandeiFlag = 0 Then
                                ' Example: on an axis with SinData(i, 1) = 3000, a kind 4 member
                                ' from (3000, 0) to (3000, 6000) adds 500000 for its start here,
                                ' and 560000 for its end in the test below.
                                ListBox2.Items.Add(CadData(k, 2) * 10 + 500000)
                            End If
                        End If
                        ' As in the other mode, this end test does not depend on the start test
                        ' above. A member whose start misses the axis can still add its end.
                        If (CadData(k, 0) = 4 Or CadData(k, 0) = 41) And CadData(k, 3) >= SinData(i, 1) - SakuzuGosa And CadData(k, 3) <= SinData(i, 1) + SakuzuGosa Then
                            BandeiFlag = 0
                            For j = 0 To ListBox2.Items.Count - 1
                                If (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 >= CadData(k, 4) - SakuzuGosa And (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 <= CadData(k, 4) + SakuzuGosa Then
                                    BandeiFlag = 1
                                End If
                            Next j
                            If BandeiFlag = 0 Then
                                ListBox2.Items.Add(CadData(k, 4) * 10 + 500000)
                            End If
                        End If
                    End If
                Next k
            End If
        Next i
        ' +ListBox2.ListIndex 座標位置

        For i = 1 To SinCount
            ' Uses the same axis test as the first pass, so the rows filled here correspond to the
            ' positions already in ListBox2. If several axis records match, each one fills the
            ' same rows again.
            If JikuHyoji = 1 And SinData(i, 0) = 2 And SinData(i, 9) = YTori Then
                'X通り(縦通り)で柱が見つかった場合
                For j = 0 To ListBox2.Items.Count - 1
                    ' Every member is tested against every position. When several members match
                    ' the same position at the same end, the later one in CadData overwrites the
                    ' earlier one's values in the row.
                    For k = 1 To LineCount
                        ' The member loop sits inside the position loop, so each position reads
                        ' every member again. Each matching member also runs its own full pass
                        ' over SinData, so the work grows as positions times members times axis
                        ' records.
                        If CadData(k, 0) = 4 Or CadData(k, 0) = 41 Or CadData(k, 0) = 6 Then
                            ' CadData(k, 8) chooses the table: 1 fills KenkokuSetugo1 and 2 fills
                            ' KenkokuSetugo2. Members with any other value are ignored. Both
                            ' tables use row j + 1 for position j, so their rows line up by
                            ' position.
                            If CadData(k, 8) = 1 Then
                                '始点と終点で見る
                                '両端とも条件を満たしていれば柱部材は排除しない
                                If CadData(k, 0) = 4 And (CadData(k, 2) >= SinData(i, 2) - SakuzuGosa And CadData(k, 2) <= SinData(i, 2) + SakuzuGosa) And (CadData(k, 4) >= SinData(i, 2) - SakuzuGosa And CadData(k, 4) <= SinData(i, 2) + SakuzuGosa) And CadData(k, 1) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 1) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' This branch takes a kind 4 member whose two ends both lie on
                                    ' the line and whose start sits on the position. The next
                                    ' branch takes the same case with the end on the position, and
                                    ' writes columns 4, 5 and 29 instead of 2, 3 and 28. A
                                    ' position where one member starts and another ends therefore
                                    ' gets both sides filled.
                                    For ew1 = 1 To SinCount
                                        ' In this mode the line is a kind 2 axis measured on
                                        ' SinData column 2. The crossing axes are therefore the
                                        ' kind 1 records, and their column 1 is compared with the
                                        ' position.
                                        If SinData(ew1, 0) = 1 And (SinData(ew1, 1) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And SinData(ew1, 1) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            ' Finds the crossing axis at this position. If several
                                            ' axes fall within tolerance, the last one in SinData
                                            ' wins. If none does, columns 0 and 20 keep the zero
                                            ' from the clear.
                                            KenkokuSetugo1(j + 1, 0) = SinData(ew1, 9) '通り符号
                                            ' Column 0 receives SinData column 9, the same column
                                            ' matched against YTori and XTori above. It holds the
                                            ' crossing axis's symbol in that same form.
                                            KenkokuSetugo1(j + 1, 20) = SinData(ew1, 18) '柱番号
                                        End If
                                    Next ew1
                                    ' Column 1 holds the decoded position, and column 16 holds the
                                    ' line's own coordinate.
                                    KenkokuSetugo1(j + 1, 1) = (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10
                                    ' SinData(i, 2) does not change during the whole j loop. Every
                                    ' row written for this line gets the same column 16, and later
                                    ' members writing it again leave it unchanged.
                                    KenkokuSetugo1(j + 1, 16) = SinData(i, 2) '柱がX通りならば直交座標は固定
                                    ' Member length from start to end, truncated by Fix. Example:
                                    ' start (0, 0) and end (600, 800) give Sqrt(360000 + 640000) =
                                    ' 1000. A length of 898.7 becomes 898.
                                    SumSyahen = Fix(Math.Sqrt(CDbl((CadData(k, 3) - CadData(k, 1)) ^ 2 + (CadData(k, 4) - CadData(k, 2)) ^ 2))) '耐震壁の斜長を求める
                                    ' Miman900Chk chooses the short-member limit. False treats
                                    ' lengths below 899 as short, True treats lengths below 599 as
                                    ' short. A member at or above the limit goes straight on to
                                    ' store its data.
                                    If Miman900Chk = False Then
                                        ' Lengths 0 to 898 count as short here. Because of Fix,
                                        ' 898.9 is short and 899.2 is not.
                                        If SumSyahen < 899 Then
                                            '再描画データがあって、再描画がチェックが入っていなければループを抜ける
                                            If DFRenkabe = True Then
                                                ' All seven slots, 0 to 6, are written again before
                                                ' each call. None of them still holds values from
                                                ' the member checked before.
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                ' Slot 5 always holds 1 in this block, because the
                                                ' block runs only when CadData(k, 8) = 1. The
                                                ' KenkokuSetugo2 blocks pass 2 in the same slot.
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                ' Slot 6 carries CadData column 12. This routine
                                                ' reads that column nowhere else, so RenkabeChk is
                                                ' the only place it is handed to.
                                                RenkabeDATAChk(6) = CadData(k, 12)
                                                ' RenkabeChk gets the member only through the shared
                                                ' RenkabeDATAChk array. The slot order is kind,
                                                ' columns 1 to 4, then columns 8 and 12.
                                                Call RenkabeChk()
                                                ' The outcome is read from the Renkabe field right
                                                ' after the call. A short member keeps its data only
                                                ' when DFRenkabe is True and Renkabe comes back
                                                ' True.
                                                If Renkabe = False Then
                                                    ' Renkabe is read only right after RenkabeChk
                                                    ' returns. The decision for one member is never
                                                    ' taken from an earlier call.
                                                    GoTo jout1
                                                End If
                                            Else
                                                ' With DFRenkabe False, every short member is
                                                ' skipped without calling RenkabeChk.
                                                GoTo jout1
                                            End If
                                        End If
                                    Else
                                        ' Same handling with the lower limit: lengths 0 to 598
                                        ' count as short.
                                        If SumSyahen < 599 Then
                                            '再描画データがあって、再描画がチェックが入っていなければループを抜ける
                                            If DFRenkabe = True Then
                                                ' This copy of the slot filling is reached only when
                                                ' Miman900Chk is True and the truncated length is
                                                ' 598 or less.
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12)
                                                Call RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jout1
                                                End If
                                            Else
                                                GoTo jout1
                                            End If
                                        End If
                                    End If

                                    ' Columns 2 and 3 are filled only when CadData(k, 20) is 0.
                                    ' Column 28 is written for any member that passed the length
                                    ' check, whatever column 20 holds.
                                    If CadData(k, 20) = 0 Then
                                        '柱部材ならば
                                        KenkokuSetugo1(j + 1, 2) = CadData(k, 10)
                                        ' Stored as 30 plus column 13. For example, 5 in column 13
                                        ' gives 35.
                                        KenkokuSetugo1(j + 1, 3) = 30 + CadData(k, 13)
                                    End If
                                    ' Column 28 is written after the column 20 test, not inside
                                    ' it. A later member with a nonzero column 20 therefore
                                    ' replaces an earlier member's column 28, while columns 2 and
                                    ' 3 keep the earlier member's values.
                                    KenkokuSetugo1(j + 1, 28) = CadData(k, 16) '要素の種類
' Every skip lands here. A short member still marks the position with "有" in column 15. It leaves
' columns 2, 3 and 28 as they were: zero from the clear, unless an earlier member already filled
' them.
jout1:
                                    ' A row of KenkokuSetugo1 stays without "有" when no member
                                    ' with CadData(k, 8) = 1 reaches its position. The same
                                    ' position can then be marked in KenkokuSetugo2 alone.
                                    KenkokuSetugo1(j + 1, 15) = "有"
                                ElseIf CadData(k, 0) = 4 And (CadData(k, 2) >= SinData(i, 2) - SakuzuGosa And CadData(k, 2) <= SinData(i, 2) + SakuzuGosa) And (CadData(k, 4) >= SinData(i, 2) - SakuzuGosa And CadData(k, 4) <= SinData(i, 2) + SakuzuGosa) And CadData(k, 3) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 3) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' The crossing-axis search is the same as in the start branch.
                                    ' Both sides of one position therefore record the same symbol
                                    ' and number in columns 0 and 20.
                                    For ew2 = 1 To SinCount
                                        If SinData(ew2, 0) = 1 And (SinData(ew2, 1) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And SinData(ew2, 1) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(j + 1, 0) = SinData(ew2, 9) '通り符号
                                            KenkokuSetugo1(j + 1, 20) = SinData(ew2, 18) '柱番号
                                        End If
                                    Next ew2
                                    ' The symbol, number, position and column 16 are written
                                    ' before the length check. A member later skipped as short has
                                    ' still set them for its row.
                                    KenkokuSetugo1(j + 1, 1) = (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10
                                    KenkokuSetugo1(j + 1, 16) = SinData(i, 2) '柱がX通りならば直交座標は固定
                                    ' The length is that of the whole member, from columns 1 and 2
                                    ' to columns 3 and 4, not only the part that lies on the line.
                                    SumSyahen = Fix(Math.Sqrt(CDbl((CadData(k, 3) - CadData(k, 1)) ^ 2 + (CadData(k, 4) - CadData(k, 2)) ^ 2))) '耐震壁の斜長を求める
                                    ' Example: a member 700 long counts as short when Miman900Chk
                                    ' is False, because 700 < 899, and goes through the Renkabe
                                    ' check. When Miman900Chk is True it is stored directly,
                                    ' because 700 is not below 599.
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            '再描画データがあって、再描画がチェックが入っていなければループを抜ける
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12)
                                                Call RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jout2
                                                End If
                                            Else
                                                GoTo jout2
                                            End If
                                        End If
                                    Else
                                        ' At the lower limit, a member of length 599 is not short
                                        ' and is stored with its data. One of length 598 is short.
                                        If SumSyahen < 599 Then
                                            '再描画データがあって、再描画がチェックが入っていなければループを抜ける
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12)
                                                Call RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jout2
                                                End If
                                            Else
                                                GoTo jout2
                                            End If
                                        End If
                                    End If
                                    ' Same rules as the start-point case above, but the data goes
                                    ' to columns 4, 5 and 29.
                                    If CadData(k, 20) = 0 Then
                                        '柱部材ならば
                                        KenkokuSetugo1(j + 1, 4) = CadData(k, 10)
                                        KenkokuSetugo1(j + 1, 5) = 30 + CadData(k, 13)
                                    End If
                                    ' Column 29 follows the same rule as column 28. Any later
                                    ' end-side member that passes the length check replaces it,
                                    ' whatever that member's column 20 holds.
                                    KenkokuSetugo1(j + 1, 29) = CadData(k, 16) '要素の種類
' Each branch jumps only to its own label, from jout1 to jout8. A skip always lands on the "有"
' line of the branch that started it.
jout2:
                                    ' Column 15 reads the same whichever branch marked the row. It
                                    ' shows that some member reached the position, not which side
                                    ' or kind matched.
                                    KenkokuSetugo1(j + 1, 15) = "有"
                                ElseIf (CadData(k, 0) = 4 Or CadData(k, 0) = 41) And (CadData(k, 2) >= SinData(i, 2) - SakuzuGosa And CadData(k, 2) <= SinData(i, 2) + SakuzuGosa And CadData(k, 1) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 1) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa Or CadData(k, 4) >= SinData(i, 2) - SakuzuGosa And CadData(k, 4) <= SinData(i, 2) + SakuzuGosa And CadData(k, 3) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 3) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                    '壁部材で判定
                                    For ew3 = 1 To SinCount
                                        ' Reached by kind 41 members, and by kind 4 members that
                                        ' the two branches above did not take. Either end may
                                        ' match when it lies on both the line and the position.
                                        ' Only the symbol, number, position and "有" are recorded,
                                        ' with no length check and no member data.
                                        If SinData(ew3, 0) = 1 And (SinData(ew3, 1) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And SinData(ew3, 1) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            ' Example: on a line at 4000, a kind 4 member from
                                            ' (1000, 4000) to (1000, 7000) has only its start on
                                            ' the line. The two branches above fail, and this one
                                            ' records the row at position 1000 without member
                                            ' data.
                                            KenkokuSetugo1(j + 1, 0) = SinData(ew3, 9) '通り符号
                                            KenkokuSetugo1(j + 1, 20) = SinData(ew3, 18) '柱番号
                                        End If
                                    Next ew3
                                    ' This branch leaves columns 2 to 5, 28 and 29 as they are.
                                    ' Member data written earlier for the same row by a start or
                                    ' end branch stays in place.
                                    KenkokuSetugo1(j + 1, 1) = (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10
                                    KenkokuSetugo1(j + 1, 16) = SinData(i, 2) '柱がX通りならば直交座標は固定
                                    KenkokuSetugo1(j + 1, 15) = "有"
                                ElseIf CadData(k, 0) = 6 And (CadData(k, 2) >= SinData(i, 2) - SakuzuGosa And CadData(k, 2) <= SinData(i, 2) + SakuzuGosa) And CadData(k, 1) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 1) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa Then
                                    '梁部材で判定
                                    For ew3 = 1 To SinCount
                                        ' Kind 6 members match only by their start point, as in
                                        ' the collection pass. Like the branch above, they record
                                        ' no member data.
                                        If SinData(ew3, 0) = 1 And (SinData(ew3, 1) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And SinData(ew3, 1) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(j + 1, 0) = SinData(ew3, 9) '通り符号
                                            KenkokuSetugo1(j + 1, 20) = SinData(ew3, 18) '柱番号
                                        End If
                                    Next ew3
                                    ' Kind 6 members never get a length check or a RenkabeChk
                                    ' call, in either table or either mode.
                                    KenkokuSetugo1(j + 1, 1) = (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10
                                    KenkokuSetugo1(j + 1, 16) = SinData(i, 2) '柱がX通りならば直交座標は固定
                                    KenkokuSetugo1(j + 1, 15) = "有"
                                End If
                            ElseIf CadData(k, 8) = 2 Then
                                ' Same tests as the CadData(k, 8) = 1 block, written into
                                ' KenkokuSetugo2 instead.
                                If CadData(k, 0) = 4 And (CadData(k, 2) >= SinData(i, 2) - SakuzuGosa And CadData(k, 2) <= SinData(i, 2) + SakuzuGosa) And (CadData(k, 4) >= SinData(i, 2) - SakuzuGosa And CadData(k, 4) <= SinData(i, 2) + SakuzuGosa) And CadData(k, 1) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 1) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' Row j + 1 here stands for the same position as row j + 1 of
                                    ' KenkokuSetugo1. One position can carry data in both tables
                                    ' when members with column 8 = 1 and column 8 = 2 both reach
                                    ' it.
                                    For ew4 = 1 To SinCount
                                        ' This search uses the same criteria as the KenkokuSetugo1
                                        ' branches. A position present in both tables gets the
                                        ' same symbol and number in columns 0 and 20 of each.
                                        If SinData(ew4, 0) = 1 And (SinData(ew4, 1) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And SinData(ew4, 1) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(j + 1, 0) = SinData(ew4, 9) '通り符号
                                            KenkokuSetugo2(j + 1, 20) = SinData(ew4, 18) '柱番号
                                        End If
                                    Next ew4
                                    KenkokuSetugo2(j + 1, 1) = (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10
                                    KenkokuSetugo2(j + 1, 16) = SinData(i, 2) '柱がX通りならば直交座標は固定
                                    ' Example: a member from (0, 0) to (0, 600) has length 600.
                                    ' With Miman900Chk False it is short, because 600 < 899. With
                                    ' Miman900Chk True it is not, because 600 is not below 599.
                                    SumSyahen = Fix(Math.Sqrt(CDbl((CadData(k, 3) - CadData(k, 1)) ^ 2 + (CadData(k, 4) - CadData(k, 2)) ^ 2))) '耐震壁の斜長を求める
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            '再描画データがあって、再描画がチェックが入っていなければループを抜ける
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12)
                                                Call RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jout3
                                                End If
                                            Else
                                                GoTo jout3
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            '再描画データがあって、再描画がチェックが入っていなければループを抜ける
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12)
                                                Call RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jout3
                                                End If
                                            Else
                                                GoTo jout3
                                            End If
                                        End If
                                    End If
                                    ' The column 20 rule is the same as in KenkokuSetugo1. A zero
                                    ' copies the member's columns 10 and 13 into columns 2 and 3
                                    ' of this table, and any other value leaves them.
                                    If CadData(k, 20) = 0 Then
                                        '柱部材ならば
                                        KenkokuSetugo2(j + 1, 2) = CadData(k, 10)
                                        KenkokuSetugo2(j + 1, 3) = 30 + CadData(k, 13)
                                    End If
                                    KenkokuSetugo2(j + 1, 28) = CadData(k, 16) '要素の種類
jout3:
                                    KenkokuSetugo2(j + 1, 15) = "有"
                                ElseIf CadData(k, 0) = 4 And (CadData(k, 2) >= SinData(i, 2) - SakuzuGosa And CadData(k, 2) <= SinData(i, 2) + SakuzuGosa) And (CadData(k, 4) >= SinData(i, 2) - SakuzuGosa And CadData(k, 4) <= SinData(i, 2) + SakuzuGosa) And CadData(k, 3) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 3) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa Then
                                    For ew4 = 1 To SinCount
                                        If SinData(ew4, 0) = 1 And (SinData(ew4, 1) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And SinData(ew4, 1) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(j + 1, 0) = SinData(ew4, 9) '通り符号
                                            KenkokuSetugo2(j + 1, 20) = SinData(ew4, 18) '柱番号
                                        End If
                                    Next ew4
                                    KenkokuSetugo2(j + 1, 1) = (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10
                                    KenkokuSetugo2(j + 1, 16) = SinData(i, 2) '柱がX通りならば直交座標は固定
                                    SumSyahen = Fix(Math.Sqrt(CDbl((CadData(k, 3) - CadData(k, 1)) ^ 2 + (CadData(k, 4) - CadData(k, 2)) ^ 2))) '耐震壁の斜長を求める
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            '再描画データがあって、再描画がチェックが入っていなければループを抜ける
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12)
                                                Call RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jout4
                                                End If
                                            Else
                                                GoTo jout4
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            '再描画データがあって、再描画がチェックが入っていなければループを抜ける
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12)
                                                Call RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jout4
                                                End If
                                            Else
                                                GoTo jout4
                                            End If
                                        End If
                                    End If
                                    If CadData(k, 20) = 0 Then
                                        '柱部材ならば
                                        KenkokuSetugo2(j + 1, 4) = CadData(k, 10)
                                        KenkokuSetugo2(j + 1, 5) = 30 + CadData(k, 13)
                                    End If
                                    ' Only KenkokuSetugo2 is written here. Column 29 of
                                    ' KenkokuSetugo1 in the same row is untouched, even when the
                                    ' same position holds members bound for both tables.
                                    KenkokuSetugo2(j + 1, 29) = CadData(k, 16) '要素の種類
jout4:
                                    KenkokuSetugo2(j + 1, 15) = "有"
                                ElseIf (CadData(k, 0) = 4 Or CadData(k, 0) = 41) And (CadData(k, 2) >= SinData(i, 2) - SakuzuGosa And CadData(k, 2) <= SinData(i, 2) + SakuzuGosa And CadData(k, 1) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 1) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa Or CadData(k, 4) >= SinData(i, 2) - SakuzuGosa And CadData(k, 4) <= SinData(i, 2) + SakuzuGosa And CadData(k, 3) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 3) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                    '壁部材で判定
                                    For ew4 = 1 To SinCount
                                        If SinData(ew4, 0) = 1 And (SinData(ew4, 1) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And SinData(ew4, 1) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(j + 1, 0) = SinData(ew4, 9) '通り符号
                                            KenkokuSetugo2(j + 1, 20) = SinData(ew4, 18) '柱番号
                                        End If
                                    Next ew4
                                    KenkokuSetugo2(j + 1, 1) = (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10
                                    KenkokuSetugo2(j + 1, 16) = SinData(i, 2) '柱がX通りならば直交座標は固定
                                    KenkokuSetugo2(j + 1, 15) = "有"
                                ElseIf CadData(k, 0) = 6 And (CadData(k, 2) >= SinData(i, 2) - SakuzuGosa And CadData(k, 2) <= SinData(i, 2) + SakuzuGosa) And CadData(k, 1) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 1) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa Then
                                    '梁部材で判定
                                    For ew4 = 1 To SinCount
                                        If SinData(ew4, 0) = 1 And (SinData(ew4, 1) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And SinData(ew4, 1) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(j + 1, 0) = SinData(ew4, 9) '通り符号
                                            KenkokuSetugo2(j + 1, 20) = SinData(ew4, 18) '柱番号
                                        End If
                                    Next ew4
                                    KenkokuSetugo2(j + 1, 1) = (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10
                                    KenkokuSetugo2(j + 1, 16) = SinData(i, 2) '柱がX通りならば直交座標は固定
                                    KenkokuSetugo2(j + 1, 15) = "有"
                                End If
                            End If
                        End If
                    Next k
                    ' After the 50th position (j = 49), both the position loop and the axis loop
                    ' are left at once. Rows past 50 are never filled, and any further matching
                    ' axis record is not processed.
                    If j = 49 Then
                        ' With exactly 50 positions, j = 49 is also the last pass of the loop, so
                        ' the jump only skips any later matching axis records. With 49 positions
                        ' or fewer it is never taken.
                        GoTo jout9
                    End If
                Next j
            ElseIf JikuHyoji = 2 And SinData(i, 0) = 1 And SinData(i, 9) = XTori Then

                ' Same as the JikuHyoji 1 block with the roles swapped. Member columns 1 and 3
                ' must match SinData(i, 1). Positions are compared with member columns 2 and 4.
                ' Crossing axes are those with SinData(ew, 0) = 2, matched on SinData(ew, 2).
                For j = 0 To ListBox2.Items.Count - 1
                    For k = 1 To LineCount
                        If CadData(k, 0) = 4 Or CadData(k, 0) = 41 Or CadData(k, 0) = 6 Then
                            If CadData(k, 8) = 1 Then
                                '始点と終点で見る
                                '両端とも条件を満たしていれば柱部材は排除しない
                                If CadData(k, 0) = 4 And (CadData(k, 1) >= SinData(i, 1) - SakuzuGosa And CadData(k, 1) <= SinData(i, 1) + SakuzuGosa) And (CadData(k, 3) >= SinData(i, 1) - SakuzuGosa And CadData(k, 3) <= SinData(i, 1) + SakuzuGosa) And CadData(k, 2) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 2) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' Example: on a line at SinData(i, 1) = 3000 with SakuzuGosa
                                    ' 5, a kind 4 member from (3000, 0) to (3002, 6000) has both
                                    ' ends on the line. This branch fills columns 2, 3 and 28 at
                                    ' position 0, and the end branch fills columns 4, 5 and 29 at
                                    ' position 6000.
                                    For ew1 = 1 To SinCount
                                        ' The crossing axes here are kind 2 records, and their
                                        ' column 2 is compared with the position. Their columns 9
                                        ' and 18 go to table columns 0 and 20, as in the other
                                        ' mode.
                                        If SinData(ew1, 0) = 2 And (SinData(ew1, 2) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And SinData(ew1, 2) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(j + 1, 0) = SinData(ew1, 9) '通り符号
                                            KenkokuSetugo1(j + 1, 20) = SinData(ew1, 18) '柱番号
                                        End If
                                    Next ew1
                                    KenkokuSetugo1(j + 1, 1) = (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10
                                    ' Here column 16 takes SinData(i, 1), the coordinate of this
                                    ' axis.
                                    KenkokuSetugo1(j + 1, 16) = SinData(i, 1) '柱がX通りならば直交座標は固定
                                    ' The length formula is the same in both modes, so the 899 and
                                    ' 599 limits apply alike to both line directions.
                                    SumSyahen = Fix(Math.Sqrt(CDbl((CadData(k, 3) - CadData(k, 1)) ^ 2 + (CadData(k, 4) - CadData(k, 2)) ^ 2))) '耐震壁の斜長を求める
                                    ' For the member in the example above, the length is Sqrt(2 ^
                                    ' 2 + 6000 ^ 2), about 6000.0003, which truncates to 6000. It
                                    ' is stored directly under either limit.
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            '再描画データがあって、再描画がチェックが入っていなければループを抜ける
                                            If DFRenkabe = True Then
                                                ' Columns 1 to 4 go into slots 1 to 4 in the same
                                                ' order in both modes. RenkabeChk receives the start
                                                ' and end as stored, not rearranged for the
                                                ' direction of the line.
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12)
                                                Call RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jout5
                                                End If
                                            Else
                                                GoTo jout5
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            '再描画データがあって、再描画がチェックが入っていなければループを抜ける
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12)
                                                Call RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jout5
                                                End If
                                            Else
                                                GoTo jout5
                                            End If
                                        End If
                                    End If
                                    ' Only a zero in CadData(k, 20) writes columns 2 and 3. Any
                                    ' other value, positive or negative, leaves them as they were.
                                    If CadData(k, 20) = 0 Then
                                        '柱部材ならば
                                        KenkokuSetugo1(j + 1, 2) = CadData(k, 10)
                                        KenkokuSetugo1(j + 1, 3) = 30 + CadData(k, 13)
                                    End If
                                    KenkokuSetugo1(j + 1, 28) = CadData(k, 16) '要素の種類
jout5:
                                    KenkokuSetugo1(j + 1, 15) = "有"
                                ElseIf CadData(k, 0) = 4 And (CadData(k, 1) >= SinData(i, 1) - SakuzuGosa And CadData(k, 1) <= SinData(i, 1) + SakuzuGosa) And (CadData(k, 3) >= SinData(i, 1) - SakuzuGosa And CadData(k, 3) <= SinData(i, 1) + SakuzuGosa) And CadData(k, 4) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 4) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa Then
                                    For ew2 = 1 To SinCount
                                        If SinData(ew2, 0) = 2 And (SinData(ew2, 2) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And SinData(ew2, 2) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(j + 1, 0) = SinData(ew2, 9) '通り符号
                                            KenkokuSetugo1(j + 1, 20) = SinData(ew2, 18) '柱番号
                                        End If
                                    Next ew2
                                    KenkokuSetugo1(j + 1, 1) = (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10
                                    KenkokuSetugo1(j + 1, 16) = SinData(i, 1) '柱がX通りならば直交座標は固定
                                    SumSyahen = Fix(Math.Sqrt(CDbl((CadData(k, 3) - CadData(k, 1)) ^ 2 + (CadData(k, 4) - CadData(k, 2)) ^ 2))) '耐震壁の斜長を求める
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            '再描画データがあって、再描画がチェックが入っていなければループを抜ける
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12)
                                                Call RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jout6
                                                End If
                                            Else
                                                GoTo jout6
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            '再描画データがあって、再描画がチェックが入っていなければループを抜ける
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12)
                                                Call RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jout6
                                                End If
                                            Else
                                                GoTo jout6
                                            End If
                                        End If
                                    End If
                                    If CadData(k, 20) = 0 Then
                                        '柱部材ならば
                                        KenkokuSetugo1(j + 1, 4) = CadData(k, 10)
                                        KenkokuSetugo1(j + 1, 5) = 30 + CadData(k, 13)
                                    End If
                                    KenkokuSetugo1(j + 1, 29) = CadData(k, 16) '要素の種類
jout6:
                                    KenkokuSetugo1(j + 1, 15) = "有"
                                ElseIf (CadData(k, 0) = 4 Or CadData(k, 0) = 41) And (CadData(k, 1) >= SinData(i, 1) - SakuzuGosa And CadData(k, 1) <= SinData(i, 1) + SakuzuGosa And CadData(k, 2) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 2) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa Or CadData(k, 3) >= SinData(i, 1) - SakuzuGosa And CadData(k, 3) <= SinData(i, 1) + SakuzuGosa And CadData(k, 4) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 4) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                    '壁部材で判定
                                    For ew3 = 1 To SinCount
                                        ' In this mode the wall branch takes a member when its
                                        ' start has column 1 on the line and column 2 at the
                                        ' position, or when its end has column 3 on the line and
                                        ' column 4 at the position.
                                        If SinData(ew3, 0) = 2 And (SinData(ew3, 2) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And SinData(ew3, 2) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(j + 1, 0) = SinData(ew3, 9) '通り符号
                                            KenkokuSetugo1(j + 1, 20) = SinData(ew3, 18) '柱番号
                                        End If
                                    Next ew3
                                    KenkokuSetugo1(j + 1, 1) = (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10
                                    KenkokuSetugo1(j + 1, 16) = SinData(i, 1) '柱がX通りならば直交座標は固定
                                    KenkokuSetugo1(j + 1, 15) = "有"
                                ElseIf CadData(k, 0) = 6 And (CadData(k, 1) >= SinData(i, 1) - SakuzuGosa And CadData(k, 1) <= SinData(i, 1) + SakuzuGosa) And CadData(k, 2) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 2) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa Then
                                    '梁部材で判定
                                    For ew3 = 1 To SinCount
                                        ' Kind 6 members match here only by their start: column 1
                                        ' on the line and column 2 at the position.
                                        If SinData(ew3, 0) = 2 And (SinData(ew3, 2) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And SinData(ew3, 2) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(j + 1, 0) = SinData(ew3, 9) '通り符号
                                            KenkokuSetugo1(j + 1, 20) = SinData(ew3, 18) '柱番号
                                        End If
                                    Next ew3
                                    KenkokuSetugo1(j + 1, 1) = (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10
                                    KenkokuSetugo1(j + 1, 16) = SinData(i, 1) '柱がX通りならば直交座標は固定
                                    KenkokuSetugo1(j + 1, 15) = "有"
                                End If
                            ElseIf CadData(k, 8) = 2 Then
                                ' Only CadData(k, 8) decides between this block and the
                                ' KenkokuSetugo1 block above. One member reaches at most one of
                                ' the two tables.
                                If CadData(k, 0) = 4 And (CadData(k, 1) >= SinData(i, 1) - SakuzuGosa And CadData(k, 1) <= SinData(i, 1) + SakuzuGosa) And (CadData(k, 3) >= SinData(i, 1) - SakuzuGosa And CadData(k, 3) <= SinData(i, 1) + SakuzuGosa) And CadData(k, 2) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 2) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa Then
                                    For ew4 = 1 To SinCount
                                        If SinData(ew4, 0) = 2 And (SinData(ew4, 2) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And SinData(ew4, 2) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(j + 1, 0) = SinData(ew4, 9) '通り符号
                                            KenkokuSetugo2(j + 1, 20) = SinData(ew4, 18) '柱番号
                                        End If
                                    Next ew4
                                    KenkokuSetugo2(j + 1, 1) = (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10
                                    KenkokuSetugo2(j + 1, 16) = SinData(i, 1) '柱がX通りならば直交座標は固定
                                    SumSyahen = Fix(Math.Sqrt(CDbl((CadData(k, 3) - CadData(k, 1)) ^ 2 + (CadData(k, 4) - CadData(k, 2)) ^ 2))) '耐震壁の斜長を求める
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            '再描画データがあって、再描画がチェックが入っていなければループを抜ける
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12)
                                                Call RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jout7
                                                End If
                                            Else
                                                GoTo jout7
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            '再描画データがあって、再描画がチェックが入っていなければループを抜ける
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12)
                                                Call RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jout7
                                                End If
                                            Else
                                                GoTo jout7
                                            End If
                                        End If
                                    End If
                                    If CadData(k, 20) = 0 Then
                                        '柱部材ならば
                                        KenkokuSetugo2(j + 1, 2) = CadData(k, 10)
                                        KenkokuSetugo2(j + 1, 3) = 30 + CadData(k, 13)
                                    End If
                                    KenkokuSetugo2(j + 1, 28) = CadData(k, 16) '要素の種類
jout7:
                                    KenkokuSetugo2(j + 1, 15) = "有"
                                ElseIf CadData(k, 0) = 4 And (CadData(k, 1) >= SinData(i, 1) - SakuzuGosa And CadData(k, 1) <= SinData(i, 1) + SakuzuGosa) And (CadData(k, 3) >= SinData(i, 1) - SakuzuGosa And CadData(k, 3) <= SinData(i, 1) + SakuzuGosa) And CadData(k, 4) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 4) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa Then
                                    For ew4 = 1 To SinCount
                                        If SinData(ew4, 0) = 2 And (SinData(ew4, 2) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And SinData(ew4, 2) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(j + 1, 0) = SinData(ew4, 9) '通り符号
                                            KenkokuSetugo2(j + 1, 20) = SinData(ew4, 18) '柱番号
                                        End If
                                    Next ew4
                                    KenkokuSetugo2(j + 1, 1) = (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10
                                    KenkokuSetugo2(j + 1, 16) = SinData(i, 1) '柱がX通りならば直交座標は固定
                                    SumSyahen = Fix(Math.Sqrt(CDbl((CadData(k, 3) - CadData(k, 1)) ^ 2 + (CadData(k, 4) - CadData(k, 2)) ^ 2))) '耐震壁の斜長を求める
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            '再描画データがあって、再描画がチェックが入っていなければループを抜ける
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12)
                                                Call RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jout8
                                                End If
                                            Else
                                                GoTo jout8
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            '再描画データがあって、再描画がチェックが入っていなければループを抜ける
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12)
                                                Call RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jout8
                                                End If
                                            Else
                                                GoTo jout8
                                            End If
                                        End If
                                    End If
                                    If CadData(k, 20) = 0 Then
                                        '柱部材ならば
                                        KenkokuSetugo2(j + 1, 4) = CadData(k, 10)
                                        KenkokuSetugo2(j + 1, 5) = 30 + CadData(k, 13)
                                    End If
                                    KenkokuSetugo2(j + 1, 29) = CadData(k, 16) '要素の種類
jout8:
                                    KenkokuSetugo2(j + 1, 15) = "有"
                                ElseIf (CadData(k, 0) = 4 Or CadData(k, 0) = 41) And (CadData(k, 1) >= SinData(i, 1) - SakuzuGosa And CadData(k, 1) <= SinData(i, 1) + SakuzuGosa And CadData(k, 2) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 2) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa Or CadData(k, 3) >= SinData(i, 1) - SakuzuGosa And CadData(k, 3) <= SinData(i, 1) + SakuzuGosa And CadData(k, 4) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 4) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                    '壁部材で判定
                                    For ew4 = 1 To SinCount
                                        If SinData(ew4, 0) = 2 And (SinData(ew4, 2) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And SinData(ew4, 2) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(j + 1, 0) = SinData(ew4, 9) '通り符号
                                            KenkokuSetugo2(j + 1, 20) = SinData(ew4, 18) '柱番号
                                        End If
                                    Next ew4
                                    KenkokuSetugo2(j + 1, 1) = (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10
                                    KenkokuSetugo2(j + 1, 16) = SinData(i, 1) '柱がX通りならば直交座標は固定
                                    KenkokuSetugo2(j + 1, 15) = "有"
                                ElseIf CadData(k, 0) = 6 And (CadData(k, 1) >= SinData(i, 1) - SakuzuGosa And CadData(k, 1) <= SinData(i, 1) + SakuzuGosa) And CadData(k, 2) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 2) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa Then
                                    '梁部材で判定
                                    For ew4 = 1 To SinCount
                                        If SinData(ew4, 0) = 2 And (SinData(ew4, 2) >= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 - SakuzuGosa And SinData(ew4, 2) <= (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(j + 1, 0) = SinData(ew4, 9) '通り符号
                                            KenkokuSetugo2(j + 1, 20) = SinData(ew4, 18) '柱番号
                                        End If
                                    Next ew4
                                    KenkokuSetugo2(j + 1, 1) = (Val(ListBox2.Items.Item(j).ToString) - 500000) / 10
                                    KenkokuSetugo2(j + 1, 16) = SinData(i, 1) '柱がX通りならば直交座標は固定
                                    KenkokuSetugo2(j + 1, 15) = "有"
                                End If
                            End If
                        End If
                    Next k
                    If j = 49 Then
                        GoTo jout9
                    End If
                Next j

            End If

        Next i

' KenkokuSetugoCount is taken from ListBox2, not from the rows marked with "有". It also counts
' positions whose rows stayed empty in both tables, for example when every member at a position
' has a column 8 other than 1 or 2.
jout9:
        ' Reached either from the cap jump or from the end of the loops. If JikuHyoji is neither 1
        ' nor 2, or no axis matches, the list is empty and the count is 0. The calculation and
        ' table display still run in that case.
        KenkokuSetugoCount = ListBox2.Items.Count
        '柱の数は５０本以下です
        If KenkokuSetugoCount > 50 Then
            ' Example: 57 positions give a count of 57, which is cut to 50. Rows 1 to 50 are
            ' filled, and positions 51 to 57 stay in ListBox2 with no row. Str puts a leading
            ' space before the positive count in the message text.
            KenkokuSetugoCount = 50
            ' The message reports the full number of positions, while only the first 50 rows are
            ' filled and counted.
            MessageBox.Show("この通りの柱位置数は、" + Str(ListBox2.Items.Count) + " です。" & Chr(13) & Chr(13) & "許容の 50 まで計算をします。", "柱位置数オーバー", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Both tables and KenkokuSetugoCount are complete at this point. The calculation runs
        ' before the table is shown.
        Call SetugoKeisanAll()
        ' Neither call receives arguments from this routine. KenkokuSetugo1, KenkokuSetugo2,
        ' KenkokuSetugoCount and ListBox2 are left exactly as filled above when they run.
        Call SubBordHyo()

    End Sub

End Class
