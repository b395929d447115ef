Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the joint list for the diagonal centre line NanameSinData(NTori, ...) in two passes.
    ''' The first pass puts one ListBox3 entry for each distinct joint position along the line's
    ''' independent axis, and records the side 1 and side 2 opening extents. The second pass fills
    ''' row k + 1 of KenkokuSetugo1 (side 1) or KenkokuSetugo2 (side 2) for the joint in list entry
    ''' k. Rows and columns that no line reaches are not cleared here and keep what they held
    ''' before.
    ''' </summary>
    Private Sub SetugouKeisanNaname()

        ' Top and Left are locals that shadow the form's own Top and Left properties inside this
        ' method, so writing them does not move the window. Only the mode 3 side 1 wall branches
        ' set them.
        Dim Top As Single = 0
        Dim Left As Single = 0
        Dim TopLins As Integer = 0

        ' i walks CadData rows from 1 to LineCount, k walks ListBox3 entries from 0, and j walks
        ' SinData rows from 1 to SinCount. All three are reused by both passes.
        Dim i As Integer
        Dim k As Integer
        Dim j As Integer
        ' Slope is declared Object, so each product with it below is worked out late-bound at run
        ' time. In both modes it is the change of the dependent coordinate per unit of the
        ' independent one.
        Dim Slope As Object
        ' YnoChk is reset to 0 before each candidate endpoint and becomes 1 once any list entry
        ' lies within SakuzuGosa of it.
        Dim YnoChk As Integer
        ' The start and end tests of every line share ChkCount1 and ChkCount2. So the first
        ' matched side 1 endpoint seeds the extent, whether it is a start or an end.
        Dim ChkCount1 As Object = 0
        Dim ChkCount2 As Object = 0

        '開口幅初期化
        For i = 0 To 1
            ' Both sides' extents are reset to 0 on every call, so a side that finds no endpoint
            ' reports 0 to 0. Mode 3 sets only XWidth1 and XWidth2, leaving YWidth at 0; mode 4
            ' does the reverse.
            XWidth1(i) = 0
            YWidth1(i) = 0
            XWidth2(i) = 0
            YWidth2(i) = 0
        Next i

        ' When the mode is neither 3 nor 4 nothing is added after this, so KenkokuSetugoCount ends
        ' up as 0.
        ListBox3.Items.Clear()

        ' Mode 3 treats x as the independent axis. A point lies on the line when its y is within
        ' SakuzuGosa of (x - x1) * Slope + y1. Its x must also lie between NanameSinData(NTori, 1)
        ' and NanameSinData(NTori, 3), widened by SakuzuGosa. The range test expects column 1 to
        ' hold the smaller x; with the ends stored the other way round, no point passes.
        If NanameSinData(NTori, 0) = 3 Then
            ' Slope is dy/dx. Example: a line from (1000, 2000) to (3000, 3000) gives 1000 / 2000
            ' = 0.5, so a point at x = 2000 is expected at y = 2500.
            Slope = (NanameSinData(NTori, 4) - NanameSinData(NTori, 2)) / (NanameSinData(NTori, 3) - NanameSinData(NTori, 1))
            ' Each row is tested twice, once for its start point and once for its end point. The
            ' band around the centre line is 2 * SakuzuGosa wide. Example: at Slope 0.5 from
            ' (1000, 2000) with SakuzuGosa = 5, the point (2000, 2503) passes and (2000, 2506)
            ' does not.
            For i = 1 To LineCount
                ' The start point, columns 1 and 2, is tested for line kinds 4, 41 and 6. The end
                ' point, columns 3 and 4, is tested below for kinds 4 and 41 only. So a kind 6
                ' line contributes at most its start point as a joint.
                If (CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) And _
                       CadData(i, 1) >= NanameSinData(NTori, 1) - SakuzuGosa And _
                       CadData(i, 1) <= NanameSinData(NTori, 3) + SakuzuGosa AndAlso _
                       CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And _
                       CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa Then
                    ' A joint is added only if no existing entry lies within SakuzuGosa of it
                    ' along x. With SakuzuGosa = 1, two ends 0.5 apart give a single entry, taken
                    ' from the first one met in CadData order. Only x is compared; that is enough
                    ' because both points already lie on the centre line.
                    YnoChk = 0
                    ' The scan does not stop at the first match: it walks every entry, and any
                    ' single match is enough to skip the add.
                    For k = 0 To ListBox3.Items.Count - 1
                        ' List entries are stored as coordinate * 10 + 500000 and decoded as
                        ' (Val(text) - 500000) / 10. Example: x = 1234.5 is stored as 512345 and
                        ' read back as 1234.5. The offset keeps every stored value positive for
                        ' coordinates above -50000.
                        If (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 >= CadData(i, 1) - SakuzuGosa And _
                           (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 <= CadData(i, 1) + SakuzuGosa Then
                            YnoChk = 1
                        End If
                    Next k
                    If YnoChk = 0 Then
                        ' The encoded number itself is added. Later reads turn it back into text
                        ' with ToString before Val parses it.
                        ListBox3.Items.Add(CadData(i, 1) * 10 + 500000)
                    End If
                    ' The extents track the smallest and largest x of all matched endpoints on
                    ' each side, where CadData column 8 is 1 or 2. Lines with any other column 8
                    ' value still add a joint but widen no extent. ChkCount1 and ChkCount2 mark
                    ' the first hit, so the 0 from the reset is never taken as a minimum. Example:
                    ' side 1 endpoints at x = 3000, 1200 and 2500 give XWidth1 = 1200 to 3000.
                    If CadData(i, 8) = 1 Then
                        ' Example: a first side 1 hit at x = 1500 sets XWidth1 to 1500 to 1500.
                        ' Later hits can only widen that zero-width extent.
                        If ChkCount1 = 0 Then
                            XWidth1(0) = CadData(i, 1)
                            XWidth1(1) = CadData(i, 1)
                            ChkCount1 = 1
                        Else
                            If XWidth1(0) > CadData(i, 1) Then XWidth1(0) = CadData(i, 1)
                            If XWidth1(1) < CadData(i, 1) Then XWidth1(1) = CadData(i, 1)
                        End If

                    ElseIf CadData(i, 8) = 2 Then
                        ' Side 2 endpoints keep their own flag and extent, so an endpoint tagged 2
                        ' never moves XWidth1.
                        If ChkCount2 = 0 Then
                            XWidth2(0) = CadData(i, 1)
                            XWidth2(1) = CadData(i, 1)
                            ChkCount2 = 1
                        Else
                            If XWidth2(0) > CadData(i, 1) Then XWidth2(0) = CadData(i, 1)
                            If XWidth2(1) < CadData(i, 1) Then XWidth2(1) = CadData(i, 1)
                        End If
                    End If
                End If

                ' The end point goes through the same tests. A line with both ends on the centre
                ' line can add two joints and widens its side's extent with both.
                If (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                   CadData(i, 3) >= NanameSinData(NTori, 1) - SakuzuGosa And _
                   CadData(i, 3) <= NanameSinData(NTori, 3) + SakuzuGosa AndAlso _
                   CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And _
                   CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa Then
                    ' The end x is compared with every entry made so far in this call, including
                    ' one that this line's own start point may just have added.
                    YnoChk = 0
                    For k = 0 To ListBox3.Items.Count - 1
                        If (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 >= CadData(i, 3) - SakuzuGosa And _
                           (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 <= CadData(i, 3) + SakuzuGosa Then
                            YnoChk = 1
                        End If
                    Next k
                    If YnoChk = 0 Then
                        ' A line whose two ends lie within SakuzuGosa of each other along x adds
                        ' only one entry here.
                        ListBox3.Items.Add(CadData(i, 3) * 10 + 500000)
                    End If
                    ' The end x widens the extent under the same side rule as the start x, so a
                    ' line with both ends on the centre line stretches it to cover both.
                    If CadData(i, 8) = 1 Then
                        If ChkCount1 = 0 Then
                            XWidth1(0) = CadData(i, 3)
                            XWidth1(1) = CadData(i, 3)
                            ChkCount1 = 1
                        Else
                            If XWidth1(0) > CadData(i, 3) Then XWidth1(0) = CadData(i, 3)
                            If XWidth1(1) < CadData(i, 3) Then XWidth1(1) = CadData(i, 3)
                        End If
                    ElseIf CadData(i, 8) = 2 Then
                        If ChkCount2 = 0 Then
                            XWidth2(0) = CadData(i, 3)
                            XWidth2(1) = CadData(i, 3)
                            ChkCount2 = 1
                        Else
                            If XWidth2(0) > CadData(i, 3) Then XWidth2(0) = CadData(i, 3)
                            If XWidth2(1) < CadData(i, 3) Then XWidth2(1) = CadData(i, 3)
                        End If

                    End If
                End If
            Next i
        ElseIf NanameSinData(NTori, 0) = 4 Then
            ' Mode 4 swaps the axes: y is independent and Slope is dx/dy. Points are expected at x
            ' = (y - y2) * Slope + x1, with y between NanameSinData(NTori, 2) and
            ' NanameSinData(NTori, 4). Example: a line from (1000, 2000) to (2000, 4000) gives
            ' 0.5, so at y = 3000 the expected x is 1500. ListBox3 holds y values in this mode,
            ' and YWidth1 and YWidth2 hold the extents.
            Slope = (NanameSinData(NTori, 3) - NanameSinData(NTori, 1)) / (NanameSinData(NTori, 4) - NanameSinData(NTori, 2))

            ' In mode 4 the window test uses y, from columns 2 and 4, against NanameSinData(NTori,
            ' 2) and (NTori, 4). The band test uses x.
            For i = 1 To LineCount
                ' Column 2 of the centre-line data must hold the smaller y; with the larger y
                ' stored there, no point falls inside the window.
                If (CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) And _
                   CadData(i, 2) >= NanameSinData(NTori, 2) - SakuzuGosa And _
                   CadData(i, 2) <= NanameSinData(NTori, 4) + SakuzuGosa AndAlso _
                   CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And _
                   CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa Then
                    ' Duplicates are judged by y alone in this mode, since every accepted point
                    ' already lies on the centre line.
                    YnoChk = 0
                    For k = 0 To ListBox3.Items.Count - 1
                        If (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 >= CadData(i, 2) - SakuzuGosa And _
                           (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 <= CadData(i, 2) + SakuzuGosa Then
                            YnoChk = 1
                        End If
                    Next k
                    If YnoChk = 0 Then
                        ' The value uses the same encoding as mode 3, but it holds a y coordinate.
                        ListBox3.Items.Add(CadData(i, 2) * 10 + 500000)
                    End If
                    ' Example: side 1 starts at y = 4000 and then y = 2500 give YWidth1 = 2500 to
                    ' 4000.
                    If CadData(i, 8) = 1 Then
                        If ChkCount1 = 0 Then
                            YWidth1(0) = CadData(i, 2)
                            YWidth1(1) = CadData(i, 2)
                            ChkCount1 = 1
                        Else
                            If YWidth1(0) > CadData(i, 2) Then YWidth1(0) = CadData(i, 2)
                            If YWidth1(1) < CadData(i, 2) Then YWidth1(1) = CadData(i, 2)
                        End If
                    ElseIf CadData(i, 8) = 2 Then
                        If ChkCount2 = 0 Then
                            YWidth2(0) = CadData(i, 2)
                            YWidth2(1) = CadData(i, 2)
                            ChkCount2 = 1
                        Else
                            If YWidth2(0) > CadData(i, 2) Then YWidth2(0) = CadData(i, 2)
                            If YWidth2(1) < CadData(i, 2) Then YWidth2(1) = CadData(i, 2)
                        End If
                    End If
                End If

                ' For kinds 4 and 41 the end point is tested with its y, column 4, in the window
                ' and its x, column 3, in the band.
                If (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                   CadData(i, 4) >= NanameSinData(NTori, 2) - SakuzuGosa And _
                   CadData(i, 4) <= NanameSinData(NTori, 4) + SakuzuGosa AndAlso _
                   CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And _
                   CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa Then
                    YnoChk = 0
                    For k = 0 To ListBox3.Items.Count - 1
                        If (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 >= CadData(i, 4) - SakuzuGosa And _
                           (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 <= CadData(i, 4) + SakuzuGosa Then
                            YnoChk = 1
                        End If
                    Next k
                    If YnoChk = 0 Then
                        ListBox3.Items.Add(CadData(i, 4) * 10 + 500000)
                    End If
                    ' End points widen YWidth1 or YWidth2 under the same first-hit rule as start
                    ' points.
                    If CadData(i, 8) = 1 Then
                        If ChkCount1 = 0 Then
                            YWidth1(0) = CadData(i, 4)
                            YWidth1(1) = CadData(i, 4)
                            ChkCount1 = 1
                        Else
                            If YWidth1(0) > CadData(i, 4) Then YWidth1(0) = CadData(i, 4)
                            If YWidth1(1) < CadData(i, 4) Then YWidth1(1) = CadData(i, 4)
                        End If
                    ElseIf CadData(i, 8) = 2 Then
                        If ChkCount2 = 0 Then
                            YWidth2(0) = CadData(i, 4)
                            YWidth2(1) = CadData(i, 4)
                            ChkCount2 = 1
                        Else
                            If YWidth2(0) > CadData(i, 4) Then YWidth2(0) = CadData(i, 4)
                            If YWidth2(1) < CadData(i, 4) Then YWidth2(1) = CadData(i, 4)
                        End If
                    End If
                End If
            Next i
        End If
        ' Rows run from 1 to KenkokuSetugoCount. A joint reached only by lines whose column 8 is
        ' neither 1 nor 2 gets no row data in the second pass.
        KenkokuSetugoCount = ListBox3.Items.Count

        ' The second pass checks every joint against every line, and for each match scans all of
        ' SinData. Mode 3 matches a line to joint k by x alone, with y checked against the centre
        ' line.
        If NanameSinData(NTori, 0) = 3 Then
            ' Slope is recomputed from the same four values, so it equals the first-pass value.
            Slope = (NanameSinData(NTori, 4) - NanameSinData(NTori, 2)) / (NanameSinData(NTori, 3) - NanameSinData(NTori, 1))
            ' The table row is k + 1 because list entries start at 0. When several lines match the
            ' same joint and side, each one writes the row in CadData order. For every column, the
            ' last line to write it wins.
            For k = 0 To ListBox3.Items.Count - 1
                ' Every joint is checked against every line, and each matching line also scans all
                ' of SinData. The work grows with the joint count times LineCount, plus SinCount
                ' for each match.
                For i = 1 To LineCount
                    ' Lines of other kinds are ignored, as in the first pass. Accepted lines whose
                    ' column 8 is neither 1 nor 2 fall through both side branches and write
                    ' nothing.
                    If CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6 Then
                        ' The both-ends test uses only the band, not the x window of the first
                        ' pass. So a collinear wall reaching past the centre line's ends still
                        ' counts as running along it. Example: a wall from (1000, 2000) to (3000,
                        ' 3000) takes the first branch at joint x = 1000 and the second at x =
                        ' 3000.
                        If CadData(i, 8) = 1 Then
                            ' Branch order matters. The first two branches take kind 4 lines with
                            ' both ends on the centre line, that is walls running along it, and
                            ' choose by which end sits on the joint. A start end fills columns 2,
                            ' 3 and 28; an end point fills columns 4, 5 and 29. The third branch
                            ' takes kind 41 lines and kind 4 lines with only one end on the line
                            ' at the joint, and records position and presence only. The fourth
                            ' takes kind 6 start points. A kind 4 line with both ends on the line
                            ' never reaches the third branch.
                            If (CadData(i, 0) = 4) And _
                               CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And _
                               CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa And _
                               CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And _
                               CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa And _
                               CadData(i, 1) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                               CadData(i, 1) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' Copies columns 9 and 18 of a kind 1 SinData entry whose x is
                                ' within SakuzuGosa of the joint. If several entries match, the
                                ' last one wins. If none match, columns 0 and 20 of the row keep
                                ' their earlier values.
                                For j = 1 To SinCount
                                    ' Only column 1 of SinData is compared with the joint; the
                                    ' entry's other coordinates play no part in the match.
                                    If SinData(j, 0) = 1 And _
                                            SinData(j, 1) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(j, 1) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo1(k + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo1(k + 1, 20) = SinData(j, 18)

                                    End If
                                Next j
                                ' Column 1 takes the decoded list value. That is the x of
                                ' whichever endpoint first created this joint in the first pass,
                                ' which need not be this line's own x. Column 16 takes this line's
                                ' own y.
                                KenkokuSetugo1(k + 1, 1) = (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10
                                ' Column 16 holds this wall's start y, which lies on the centre
                                ' line within SakuzuGosa.
                                KenkokuSetugo1(k + 1, 16) = CadData(i, 2)
                                ' Top records only the first wall hit. If that joint's x is
                                ' exactly 0, Top stays 0 and the next hit writes all three values
                                ' again.
                                If Top = 0 Then
                                    Top = KenkokuSetugo1(k + 1, 1)
                                    Left = KenkokuSetugo1(k + 1, 16)
                                    TopLins = CadData(i, 16)
                                End If
                                ' Fix truncates the wall length toward zero, so Fix(L) < 899 holds
                                ' exactly when L < 899. Example: ends (0, 0) and (480, 640) give a
                                ' length of 800. That wall is short under the 899 rule, but not
                                ' under the 599 rule used when Miman900Chk is True. A short wall
                                ' skips the panel columns. With DFRenkabe True, only a short wall
                                ' whose column 33 reads as 5 skips; other short walls are written
                                ' like long ones.
                                SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                                ' The length is that of the whole wall, so a short wall is skipped
                                ' the same way at each joint it reaches.
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If (DFRenkabe = True) Then
                                            ' Val reads the leading number of its argument, so
                                            ' both 5 and the text "5" match here.
                                            If Val(CadData(i, 33)) = 5 Then
                                                GoTo SetugoKanri1
                                            End If
                                        Else
                                            GoTo SetugoKanri1
                                        End If
                                    End If
                                Else
                                    ' Example: lengths 598.9 and 599.0 give Fix values 598 and
                                    ' 599. Under the 599 rule the first is short and the second is
                                    ' long.
                                    If SumSyahen < 599 Then
                                        If (DFRenkabe = True) Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                GoTo SetugoKanri1
                                            End If
                                        Else
                                            GoTo SetugoKanri1
                                        End If
                                    End If
                                End If
                                ' Columns 2 and 3 are written only when column 20 of the line is
                                ' 0; otherwise they keep their prior values. Column 28 below is
                                ' written for every long wall, whatever column 20 holds. Example:
                                ' column 13 = 15 gives column 3 = 45.
                                If CadData(i, 20) = 0 Then
                                    KenkokuSetugo1(k + 1, 2) = CadData(i, 10)
                                    KenkokuSetugo1(k + 1, 3) = 30 + CadData(i, 13)
                                End If
                                ' Column 28 takes CadData column 16 of the wall that starts at
                                ' this joint.
                                KenkokuSetugo1(k + 1, 28) = CadData(i, 16)
' The skip jumps and the normal path both land here. So the presence mark "有" is set for short
' walls too, and only the panel columns differ between them.
SetugoKanri1:
                                ' The mark is written even when no SinData entry matched, so a row
                                ' can carry "有" with columns 0 and 20 left as before.
                                KenkokuSetugo1(k + 1, 15) = "有"
                            ElseIf (CadData(i, 0) = 4) And _
                                   CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And _
                                   CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa And _
                                   CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And _
                                   CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa And _
                                   CadData(i, 3) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                   CadData(i, 3) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' This branch is reached only when the wall's start is not near
                                ' joint k. A wall with both ends within SakuzuGosa of the same
                                ' joint is handled once, by the first branch.
                                For j = 1 To SinCount
                                    If SinData(j, 0) = 1 And _
                                            SinData(j, 1) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(j, 1) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo1(k + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo1(k + 1, 20) = SinData(j, 18)

                                    End If
                                Next j
                                KenkokuSetugo1(k + 1, 1) = (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10
                                ' Column 16 takes the wall's end y, the end that sits on this
                                ' joint.
                                KenkokuSetugo1(k + 1, 16) = CadData(i, 4)
                                ' An end-point hit can also be the first wall hit, in which case
                                ' it sets Top, Left and TopLins.
                                If Top = 0 Then
                                    Top = KenkokuSetugo1(k + 1, 1)
                                    Left = KenkokuSetugo1(k + 1, 16)
                                    TopLins = CadData(i, 16)
                                End If
                                ' The same full-length rule as the start branch decides whether
                                ' columns 4, 5 and 29 are written.
                                SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If (DFRenkabe = True) Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                GoTo SetugoKanri2
                                            End If
                                        Else
                                            GoTo SetugoKanri2
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If (DFRenkabe = True) Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                GoTo SetugoKanri2
                                            End If
                                        Else
                                            GoTo SetugoKanri2
                                        End If
                                    End If
                                End If
                                ' The end-point joint follows the same rule but writes columns 4,
                                ' 5 and 29. So a row can hold data both for a wall starting at its
                                ' joint (columns 2, 3, 28) and for a wall ending there (columns 4,
                                ' 5, 29).
                                If CadData(i, 20) = 0 Then
                                    KenkokuSetugo1(k + 1, 4) = CadData(i, 10)
                                    KenkokuSetugo1(k + 1, 5) = 30 + CadData(i, 13)
                                End If
                                KenkokuSetugo1(k + 1, 29) = CadData(i, 16)
SetugoKanri2:
                                KenkokuSetugo1(k + 1, 15) = "有"
                            ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                                   ((CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And _
                                   CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa And _
                                   CadData(i, 1) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                   CadData(i, 1) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa) Or _
                                   (CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And _
                                   CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa And _
                                   CadData(i, 3) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                   CadData(i, 3) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                ' Kind 41 lines, and kind 4 lines with only one end on the centre
                                ' line, mark the joint without any panel data. Their length is
                                ' never checked.
                                For j = 1 To SinCount
                                    ' The same x-only SinData search fills columns 0 and 20 for
                                    ' this joint.
                                    If SinData(j, 0) = 1 And _
                                            SinData(j, 1) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(j, 1) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo1(k + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo1(k + 1, 20) = SinData(j, 18)

                                    End If
                                Next j
                                ' Column 1 again takes the decoded entry rather than the line's
                                ' own endpoint.
                                KenkokuSetugo1(k + 1, 1) = (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10
                                ' Column 16 comes from whichever end sits on the joint, with the
                                ' start end tested first.
                                If CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And _
                                    CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa And _
                                    CadData(i, 1) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                    CadData(i, 1) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' The start end is tested first. If it lies on the line at
                                    ' this joint, its y is used.
                                    KenkokuSetugo1(k + 1, 16) = CadData(i, 2)
                                Else
                                    ' Since the branch condition held and the start end failed,
                                    ' the end point is the one on this joint.
                                    KenkokuSetugo1(k + 1, 16) = CadData(i, 4)
                                End If
                                ' This branch neither checks length nor updates Top, Left or
                                ' TopLins.
                                KenkokuSetugo1(k + 1, 15) = "有"

                            ElseIf (CadData(i, 0) = 6) And _
                                   CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And _
                                   CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa And _
                                   CadData(i, 1) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                   CadData(i, 1) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' Kind 6 lines match only by their start point, in step with the
                                ' first pass.
                                For j = 1 To SinCount
                                    ' For a kind 6 line the same SinData lookup runs as for walls,
                                    ' keyed on the joint's decoded x.
                                    If SinData(j, 0) = 1 And _
                                            SinData(j, 1) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(j, 1) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo1(k + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo1(k + 1, 20) = SinData(j, 18)
                                    End If
                                Next j
                                KenkokuSetugo1(k + 1, 1) = (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10
                                ' A kind 6 line supplies its start y, since its end point is never
                                ' matched.
                                KenkokuSetugo1(k + 1, 16) = CadData(i, 2)
                                KenkokuSetugo1(k + 1, 15) = "有"
                            End If

                        ElseIf CadData(i, 8) = 2 Then

                            ' Side 2 lines follow the same four branches and the same length rule,
                            ' writing to KenkokuSetugo2.
                            If (CadData(i, 0) = 4) And _
                               CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And _
                               CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa And _
                               CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And _
                               CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa And _
                               CadData(i, 1) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                               CadData(i, 1) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' Side 2 walls never set Top, Left or TopLins; only side 1 in mode
                                ' 3 does.
                                For j = 1 To SinCount
                                    If SinData(j, 0) = 1 And _
                                            SinData(j, 1) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(j, 1) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo2(k + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo2(k + 1, 20) = SinData(j, 18)
                                    End If
                                Next j
                                KenkokuSetugo2(k + 1, 1) = (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10
                                KenkokuSetugo2(k + 1, 16) = CadData(i, 2)
                                ' Side 2 uses the same thresholds and the same column 33 exception
                                ' as side 1.
                                SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If (DFRenkabe = True) Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                GoTo SetugoKanri3
                                            End If
                                        Else
                                            GoTo SetugoKanri3
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If (DFRenkabe = True) Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                GoTo SetugoKanri3
                                            End If
                                        Else
                                            GoTo SetugoKanri3
                                        End If
                                    End If
                                End If
                                ' The start columns of KenkokuSetugo2 follow the same column 20
                                ' rule as side 1.
                                If CadData(i, 20) = 0 Then
                                    KenkokuSetugo2(k + 1, 2) = CadData(i, 10)
                                    KenkokuSetugo2(k + 1, 3) = 30 + CadData(i, 13)
                                End If
                                KenkokuSetugo2(k + 1, 28) = CadData(i, 16)
SetugoKanri3:
                                KenkokuSetugo2(k + 1, 15) = "有"

                            ElseIf (CadData(i, 0) = 4) And _
                                   CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And _
                                   CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa And _
                                   CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And _
                                   CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa And _
                                   CadData(i, 3) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                   CadData(i, 3) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' A side 2 wall ending at this joint also looks up columns 0 and
                                ' 20 by the joint's x.
                                For j = 1 To SinCount
                                    If SinData(j, 0) = 1 And _
                                            SinData(j, 1) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(j, 1) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo2(k + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo2(k + 1, 20) = SinData(j, 18)
                                    End If
                                Next j
                                KenkokuSetugo2(k + 1, 1) = (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10
                                KenkokuSetugo2(k + 1, 16) = CadData(i, 4)
                                ' The length is taken over the whole wall, not the part from this
                                ' joint.
                                SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If (DFRenkabe = True) Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                GoTo SetugoKanri4
                                            End If
                                        Else
                                            GoTo SetugoKanri4
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If (DFRenkabe = True) Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                GoTo SetugoKanri4
                                            End If
                                        Else
                                            GoTo SetugoKanri4
                                        End If
                                    End If
                                End If
                                ' A side 2 end-point wall writes columns 4, 5 and 29 of
                                ' KenkokuSetugo2 and leaves KenkokuSetugo1 as it was. So the two
                                ' tables can describe different walls at the same joint.
                                If CadData(i, 20) = 0 Then
                                    KenkokuSetugo2(k + 1, 4) = CadData(i, 10)
                                    KenkokuSetugo2(k + 1, 5) = 30 + CadData(i, 13)
                                End If
                                KenkokuSetugo2(k + 1, 29) = CadData(i, 16)
SetugoKanri4:
                                KenkokuSetugo2(k + 1, 15) = "有"

                            ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                                   ((CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And _
                                   CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa And _
                                   CadData(i, 1) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                   CadData(i, 1) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa) Or _
                                   (CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And _
                                   CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa And _
                                   CadData(i, 3) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                   CadData(i, 3) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                ' Kind 41 lines and one-end kind 4 lines on side 2 take only the
                                ' lookup, the position and the mark.
                                For j = 1 To SinCount
                                    If SinData(j, 0) = 1 And _
                                            SinData(j, 1) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(j, 1) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo2(k + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo2(k + 1, 20) = SinData(j, 18)
                                    End If
                                Next j
                                KenkokuSetugo2(k + 1, 1) = (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10
                                ' The start end is checked first, and the end y is used only when
                                ' the start is not on this joint.
                                If CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And _
                                    CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa And _
                                    CadData(i, 1) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                    CadData(i, 1) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                    KenkokuSetugo2(k + 1, 16) = CadData(i, 2)
                                Else
                                    KenkokuSetugo2(k + 1, 16) = CadData(i, 4)
                                End If
                                KenkokuSetugo2(k + 1, 15) = "有"
                            ElseIf (CadData(i, 0) = 6) And _
                                   CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa And _
                                   CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa And _
                                   CadData(i, 1) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                   CadData(i, 1) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' A side 2 kind 6 line is matched by its start point only.
                                For j = 1 To SinCount
                                    If SinData(j, 0) = 1 And _
                                            SinData(j, 1) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(j, 1) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo2(k + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo2(k + 1, 20) = SinData(j, 18)
                                    End If
                                Next j
                                KenkokuSetugo2(k + 1, 1) = (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10
                                ' Column 16 takes the kind 6 start y.
                                KenkokuSetugo2(k + 1, 16) = CadData(i, 2)
                                KenkokuSetugo2(k + 1, 15) = "有"
                            End If
                        End If
                    End If
                Next i
            Next k

        ElseIf NanameSinData(NTori, 0) = 4 Then
            ' Mode 4 repeats the second pass with the axes swapped. Joints are matched by y, and
            ' SinData entries are taken from kind 2 with their column 2 near the joint.
            Slope = (NanameSinData(NTori, 3) - NanameSinData(NTori, 1)) / (NanameSinData(NTori, 4) - NanameSinData(NTori, 2))
            ' Example: on the line from (1000, 2000) at Slope 0.5, a wall from (1500, 3000) to
            ' (2000, 4000) has both ends on the line. It takes the first branch at joint y = 3000
            ' and the second at y = 4000.
            For k = 0 To ListBox3.Items.Count - 1

                For i = 1 To LineCount
                    If CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6 Then
                        ' Side 1 rows go to KenkokuSetugo1 and side 2 rows to KenkokuSetugo2, as
                        ' in mode 3.
                        If CadData(i, 8) = 1 Then
                            ' Here the band test checks x against y for both ends, and the joint
                            ' test compares the start y, column 2, with the decoded entry.
                            If (CadData(i, 0) = 4) And _
                               CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And _
                               CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa And _
                               CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And _
                               CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa And _
                               CadData(i, 2) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                               CadData(i, 2) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' The SinData match compares only column 2 with the joint's y.
                                For j = 1 To SinCount
                                    If SinData(j, 0) = 2 And _
                                            SinData(j, 2) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(j, 2) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo1(k + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo1(k + 1, 20) = SinData(j, 18)
                                    End If
                                Next j
                                ' In this mode column 1 comes from the line's own x and column 16
                                ' from the decoded list y. So column 1 holds x and column 16 holds
                                ' y in both modes.
                                KenkokuSetugo1(k + 1, 1) = CadData(i, 1)
                                KenkokuSetugo1(k + 1, 16) = (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10
                                ' Example: the wall from (1500, 3000) to (2000, 4000) gives
                                ' Fix(1118.03...) = 1118, which is long under either rule. Mode 4
                                ' never sets Top, Left or TopLins.
                                SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If (DFRenkabe = True) Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                GoTo SetugoKanri5
                                            End If
                                        Else
                                            GoTo SetugoKanri5
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If (DFRenkabe = True) Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                GoTo SetugoKanri5
                                            End If
                                        Else
                                            GoTo SetugoKanri5
                                        End If
                                    End If
                                End If
                                ' The panel columns follow the same column 20 rule as in mode 3.
                                If CadData(i, 20) = 0 Then
                                    KenkokuSetugo1(k + 1, 2) = CadData(i, 10)
                                    KenkokuSetugo1(k + 1, 3) = 30 + CadData(i, 13)
                                End If
                                ' Column 28 records CadData column 16 for a wall starting at this
                                ' joint.
                                KenkokuSetugo1(k + 1, 28) = CadData(i, 16)
SetugoKanri5:
                                KenkokuSetugo1(k + 1, 15) = "有"

                            ElseIf (CadData(i, 0) = 4) And _
                                   CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And _
                                   CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa And _
                                   CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And _
                                   CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa And _
                                   CadData(i, 4) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                   CadData(i, 4) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' This branch is reached only when the wall's start y is not near
                                ' joint k but its end y is.
                                For j = 1 To SinCount
                                    If SinData(j, 0) = 2 And _
                                            SinData(j, 2) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(j, 2) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo1(k + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo1(k + 1, 20) = SinData(j, 18)
                                    End If
                                Next j
                                ' Column 1 takes the end x, the end that sits on this joint.
                                KenkokuSetugo1(k + 1, 1) = CadData(i, 3)
                                KenkokuSetugo1(k + 1, 16) = (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10
                                ' Length and skip rules match the start branch, and they gate
                                ' columns 4, 5 and 29.
                                SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If (DFRenkabe = True) Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                GoTo SetugoKanri6
                                            End If
                                        Else
                                            GoTo SetugoKanri6
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If (DFRenkabe = True) Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                GoTo SetugoKanri6
                                            End If
                                        Else
                                            GoTo SetugoKanri6
                                        End If
                                    End If
                                End If
                                If CadData(i, 20) = 0 Then
                                    KenkokuSetugo1(k + 1, 4) = CadData(i, 10)
                                    KenkokuSetugo1(k + 1, 5) = 30 + CadData(i, 13)
                                End If
                                KenkokuSetugo1(k + 1, 29) = CadData(i, 16)
SetugoKanri6:
                                KenkokuSetugo1(k + 1, 15) = "有"
                            ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                                   ((CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And _
                                   CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa And _
                                   CadData(i, 2) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                   CadData(i, 2) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa) Or _
                                   (CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And _
                                   CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa And _
                                   CadData(i, 4) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                   CadData(i, 4) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                ' Kind 41 lines and one-end kind 4 lines in mode 4 write position
                                ' and mark only.
                                For j = 1 To SinCount
                                    If SinData(j, 0) = 2 And _
                                            SinData(j, 2) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(j, 2) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo1(k + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo1(k + 1, 20) = SinData(j, 18)
                                    End If
                                Next j
                                ' Column 1 comes from whichever end sits on the joint, with the
                                ' start end tested first.
                                If CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And _
                                    CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa And _
                                    CadData(i, 2) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                    CadData(i, 2) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' The start end is tested first, and its x is used when it is
                                    ' the one on this joint.
                                    KenkokuSetugo1(k + 1, 1) = CadData(i, 1)
                                Else
                                    ' Otherwise the end point must be the one on the joint, so its
                                    ' x is used.
                                    KenkokuSetugo1(k + 1, 1) = CadData(i, 3)
                                End If
                                ' Column 16 holds the joint's decoded y, whichever end matched.
                                KenkokuSetugo1(k + 1, 16) = (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10
                                KenkokuSetugo1(k + 1, 15) = "有"
                            ElseIf (CadData(i, 0) = 6) And _
                                   CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And _
                                   CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa And _
                                   CadData(i, 2) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                   CadData(i, 2) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' A kind 6 line in mode 4 is matched by its start y only.
                                For j = 1 To SinCount
                                    If SinData(j, 0) = 2 And _
                                            SinData(j, 2) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(j, 2) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo1(k + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo1(k + 1, 20) = SinData(j, 18)
                                    End If
                                Next j
                                ' Column 1 takes the kind 6 start x.
                                KenkokuSetugo1(k + 1, 1) = CadData(i, 1)
                                KenkokuSetugo1(k + 1, 16) = (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10
                                KenkokuSetugo1(k + 1, 15) = "有"
                            End If
                        ElseIf CadData(i, 8) = 2 Then
                            ' Side 2 in mode 4 mirrors the side 1 branches above, writing to
                            ' KenkokuSetugo2.
                            If (CadData(i, 0) = 4) And _
                               CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And _
                               CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa And _
                               CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And _
                               CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa And _
                               CadData(i, 2) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                               CadData(i, 2) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' Side 2 walls running along the line in mode 4 take the same
                                ' SinData lookup by y.
                                For j = 1 To SinCount
                                    If SinData(j, 0) = 2 And _
                                            SinData(j, 2) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(j, 2) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo2(k + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo2(k + 1, 20) = SinData(j, 18)
                                    End If
                                Next j
                                ' The wall's start x goes to column 1, and the decoded y goes to
                                ' column 16.
                                KenkokuSetugo2(k + 1, 1) = CadData(i, 1)
                                KenkokuSetugo2(k + 1, 16) = (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10
                                ' The side 2 length test is identical to the side 1 test.
                                SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If (DFRenkabe = True) Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                GoTo SetugoKanri7
                                            End If
                                        Else
                                            GoTo SetugoKanri7
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If (DFRenkabe = True) Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                GoTo SetugoKanri7
                                            End If
                                        Else
                                            GoTo SetugoKanri7
                                        End If
                                    End If
                                End If
                                ' The start columns are written only for a long wall, or a skipped
                                ' short one under DFRenkabe, when column 20 of the line is 0.
                                If CadData(i, 20) = 0 Then
                                    KenkokuSetugo2(k + 1, 2) = CadData(i, 10)
                                    KenkokuSetugo2(k + 1, 3) = 30 + CadData(i, 13)
                                End If
                                KenkokuSetugo2(k + 1, 28) = CadData(i, 16)
SetugoKanri7:
                                KenkokuSetugo2(k + 1, 15) = "有"

                            ElseIf (CadData(i, 0) = 4) And _
                                   CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And _
                                   CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa And _
                                   CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And _
                                   CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa And _
                                   CadData(i, 4) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                   CadData(i, 4) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' This branch is reached only when the start y misses joint k and
                                ' the end y hits it.
                                For j = 1 To SinCount
                                    If SinData(j, 0) = 2 And _
                                            SinData(j, 2) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(j, 2) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo2(k + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo2(k + 1, 20) = SinData(j, 18)
                                    End If
                                Next j
                                ' Column 1 takes the end x of the wall.
                                KenkokuSetugo2(k + 1, 1) = CadData(i, 3)
                                KenkokuSetugo2(k + 1, 16) = (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10
                                SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If (DFRenkabe = True) Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                GoTo SetugoKanri8
                                            End If
                                        Else
                                            GoTo SetugoKanri8
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If (DFRenkabe = True) Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                GoTo SetugoKanri8
                                            End If
                                        Else
                                            GoTo SetugoKanri8
                                        End If
                                    End If
                                End If
                                ' The end columns 4 and 5 follow the same column 20 rule, and
                                ' column 29 is always written for a long wall.
                                If CadData(i, 20) = 0 Then
                                    KenkokuSetugo2(k + 1, 4) = CadData(i, 10)
                                    KenkokuSetugo2(k + 1, 5) = 30 + CadData(i, 13)
                                End If
                                KenkokuSetugo2(k + 1, 29) = CadData(i, 16)
SetugoKanri8:
                                KenkokuSetugo2(k + 1, 15) = "有"

                            ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                                   ((CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And _
                                   CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa And _
                                   CadData(i, 2) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                   CadData(i, 2) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa) Or _
                                   (CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And _
                                   CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa And _
                                   CadData(i, 4) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                   CadData(i, 4) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                ' Side 2 kind 41 lines and one-end kind 4 lines look up columns 0
                                ' and 20 by y.
                                For j = 1 To SinCount
                                    If SinData(j, 0) = 2 And _
                                            SinData(j, 2) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(j, 2) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo2(k + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo2(k + 1, 20) = SinData(j, 18)
                                    End If
                                Next j
                                ' The start end is checked first, and the end x is used only when
                                ' the start is not on this joint.
                                If CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And _
                                    CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa And _
                                    CadData(i, 2) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                    CadData(i, 2) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                    KenkokuSetugo2(k + 1, 1) = CadData(i, 1)
                                Else
                                    KenkokuSetugo2(k + 1, 1) = CadData(i, 3)
                                End If
                                KenkokuSetugo2(k + 1, 16) = (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10
                                KenkokuSetugo2(k + 1, 15) = "有"
                            ElseIf (CadData(i, 0) = 6) And _
                                   CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa And _
                                   CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa And _
                                   CadData(i, 2) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                   CadData(i, 2) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' A side 2 kind 6 line is matched by its start point alone.
                                For j = 1 To SinCount
                                    If SinData(j, 0) = 2 And _
                                            SinData(j, 2) >= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(j, 2) <= (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10 + SakuzuGosa Then
                                        KenkokuSetugo2(k + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo2(k + 1, 20) = SinData(j, 18)
                                    End If
                                Next j
                                ' Column 1 takes the kind 6 start x, and column 16 takes the
                                ' joint's decoded y.
                                KenkokuSetugo2(k + 1, 1) = CadData(i, 1)
                                KenkokuSetugo2(k + 1, 16) = (Val(ListBox3.Items.Item(k).ToString) - 500000) / 10
                                KenkokuSetugo2(k + 1, 15) = "有"
                            End If
                        End If
                    End If
                Next i
            Next k
        End If
    End Sub

End Class
