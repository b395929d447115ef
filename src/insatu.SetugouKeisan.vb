' Builds two tables of positions where CadData entries meet one selected SinData entry, and leaves
' them in the shared fields KenkokuSetugo1, KenkokuSetugo2 and KenkokuSetugoCount for the form's
' other code. SetugouKeisan does this in two passes. The first pass gathers distinct positions
' along the selected entry into ListBox1, stored as encoded numbers. The second pass walks that
' list in order and fills row n+1 of a table for list item n, using every CadData entry that
' touches that position; column 8 of the entry picks the table. JikuHyoji decides which coordinate
' columns are compared, and the two halves of each pass mirror each other.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Results go only into class fields. Both tables are zeroed first, so a row for a position
    ''' that no CadData entry matches keeps 0 in every column, including the marker column 15. A
    ''' CadData entry is treated as a segment from (column 1, column 2) to (column 3, column 4), as
    ''' the length formula below shows. Type-6 entries are matched by their first pair only. Every
    ''' coordinate comparison is a closed range of ±SakuzuGosa, so a SakuzuGosa of 0 demands exact
    ''' equality.
    ''' </summary>
    Private Sub SetugouKeisan()

        ' Index of the SinData entry examined in both passes; only entries that pass the JikuHyoji
        ' test take part.
        Dim sinn As Integer
        ' Holds a CadData index in the first pass but a ListBox1 index in the second pass, where
        ' kenn1 + 1 becomes the table row.
        Dim kenn1 As Integer
        ' Index into CadData during the second pass.
        Dim kenn2 As Integer
        ' Scans SinData for the entry of the other type that lies at the current list position.
        Dim kenn3 As Integer
        ' Walks the list during the duplicate check in the first pass.
        Dim kenn16 As Integer
        ' Duplicate flag: 1 once a listed position within SakuzuGosa of the candidate has been
        ' seen.
        Dim kenn17 As Integer


        ' Clears rows 0 to 53 and columns 0 to 29 of both tables. This range covers every cell the
        ' second pass can write, since rows stop at 50 and columns at 29.
        For kenn1 = 0 To 53

            For kenn2 = 0 To 29

                KenkokuSetugo1(kenn1, kenn2) = 0
                KenkokuSetugo2(kenn1, kenn2) = 0

            Next kenn2

        Next kenn1

        ' The list box serves as the working list of positions. Leftover items from an earlier
        ' call would shift row numbers and leak old positions, so it is emptied first.
        ListBox1.Items.Clear()

        ' First pass: collect positions. More than one SinData entry may pass the test, and the
        ' positions of all of them go into the same list.
        For sinn = 1 To SinCount

            ' With JikuHyoji 1, only a type-2 entry whose column 9 equals YTori is used, and its
            ' column 2 is the selected coordinate. The ElseIf branch switches to type 1, XTori and
            ' column 1.
            If JikuHyoji = 1 And SinData(sinn, 0) = 2 And SinData(sinn, 9) = YTori Then

                ' Every CadData entry from 1 to LineCount is tested against the selected
                ' coordinate.
                For kenn1 = 1 To LineCount

                    ' Only CadData types 4, 41 and 6 are considered, here and in the second pass.
                    If CadData(kenn1, 0) = 4 Or CadData(kenn1, 0) = 41 Or CadData(kenn1, 0) = 6 Then

                        ' The first endpoint lies on the selected entry when its column 2 is
                        ' within SakuzuGosa of the selected coordinate. For example, a coordinate
                        ' of 3000 with a tolerance of 5 accepts 2995 to 3005. The endpoint's
                        ' column 1 is then the position to record.
                        If CadData(kenn1, 2) >= SinData(sinn, 2) - SakuzuGosa And CadData(kenn1, 2) <= SinData(sinn, 2) + SakuzuGosa Then
                            ' Reset before each scan: 0 means no listed position is near the
                            ' candidate yet.
                            kenn17 = 0
                            For kenn16 = 0 To ListBox1.Items.Count - 1
                                ' Decodes each stored item back to a coordinate and compares it
                                ' with the candidate using the same tolerance. A position closer
                                ' than SakuzuGosa to one already listed is therefore dropped. The
                                ' scan does not stop at the first hit.
                                If (Val(ListBox1.Items(kenn16).ToString) - 500000) / 10 >= CadData(kenn1, 1) - SakuzuGosa And (Val(ListBox1.Items(kenn16).ToString) - 500000) / 10 <= CadData(kenn1, 1) + SakuzuGosa Then
                                    kenn17 = 1
                                End If
                            Next kenn16
                            If kenn17 = 0 Then
                                ' Stored as position × 10 + 500000 and decoded everywhere else by
                                ' (Val − 500000) / 10. For example, 1234.5 becomes 512345 and
                                ' decodes back to 1234.5, and any position above −50000 encodes to
                                ' a positive number.
                                ListBox1.Items.Add(CadData(kenn1, 1) * 10 + 500000)
                            End If
                        End If

                        ' The second endpoint is checked only for types 4 and 41; a type-6 entry
                        ' contributes just its first pair.
                        If (CadData(kenn1, 0) = 4 Or CadData(kenn1, 0) = 41) And CadData(kenn1, 4) >= SinData(sinn, 2) - SakuzuGosa And CadData(kenn1, 4) <= SinData(sinn, 2) + SakuzuGosa Then
                            ' Same duplicate scan as above, now for the second endpoint's column
                            ' 3.
                            kenn17 = 0
                            For kenn16 = 0 To ListBox1.Items.Count - 1
                                If (Val(ListBox1.Items(kenn16).ToString) - 500000) / 10 >= CadData(kenn1, 3) - SakuzuGosa And (Val(ListBox1.Items(kenn16).ToString) - 500000) / 10 <= CadData(kenn1, 3) + SakuzuGosa Then
                                    kenn17 = 1
                                End If
                            Next kenn16
                            If kenn17 = 0 Then
                                ListBox1.Items.Add(CadData(kenn1, 3) * 10 + 500000)
                            End If
                        End If

                    End If

                Next kenn1

            ElseIf JikuHyoji = 2 And SinData(sinn, 0) = 1 And SinData(sinn, 9) = XTori Then

                ' Mirror of the block above for JikuHyoji 2. The endpoint's column 1 or 3 is
                ' matched against the selected coordinate from SinData column 1, and column 2 or 4
                ' is recorded as the position.
                For kenn1 = 1 To LineCount

                    If CadData(kenn1, 0) = 4 Or CadData(kenn1, 0) = 41 Or CadData(kenn1, 0) = 6 Then

                        ' When column 1 lies on the selected entry, column 2 is the candidate
                        ' position, inserted only if no listed item is within SakuzuGosa of it.
                        If CadData(kenn1, 1) >= SinData(sinn, 1) - SakuzuGosa And CadData(kenn1, 1) <= SinData(sinn, 1) + SakuzuGosa Then
                            kenn17 = 0
                            For kenn16 = 0 To ListBox1.Items.Count - 1
                                If (Val(ListBox1.Items(kenn16).ToString) - 500000) / 10 >= CadData(kenn1, 2) - SakuzuGosa And (Val(ListBox1.Items(kenn16).ToString) - 500000) / 10 <= CadData(kenn1, 2) + SakuzuGosa Then
                                    kenn17 = 1
                                End If
                            Next kenn16
                            If kenn17 = 0 Then
                                ' Same encoding as in the first branch, applied to column 2.
                                ListBox1.Items.Add(CadData(kenn1, 2) * 10 + 500000)
                            End If
                        End If

                        ' For types 4 and 41, column 4 is recorded when column 3 lies on the
                        ' selected entry.
                        If (CadData(kenn1, 0) = 4 Or CadData(kenn1, 0) = 41) And CadData(kenn1, 3) >= SinData(sinn, 1) - SakuzuGosa And CadData(kenn1, 3) <= SinData(sinn, 1) + SakuzuGosa Then
                            kenn17 = 0
                            For kenn16 = 0 To ListBox1.Items.Count - 1
                                If (Val(ListBox1.Items(kenn16).ToString) - 500000) / 10 >= CadData(kenn1, 4) - SakuzuGosa And (Val(ListBox1.Items(kenn16).ToString) - 500000) / 10 <= CadData(kenn1, 4) + SakuzuGosa Then
                                    kenn17 = 1
                                End If
                            Next kenn16
                            If kenn17 = 0 Then
                                ListBox1.Items.Add(CadData(kenn1, 4) * 10 + 500000)
                            End If
                        End If

                    End If

                Next kenn1

            End If

        Next sinn

        ' Second pass: for the same selected entries, fill one table row per list item. If several
        ' SinData entries pass the test, later ones overwrite cells that earlier ones wrote in the
        ' same rows.
        For sinn = 1 To SinCount

            ' Uses the same test as the first pass, so the rows line up with the positions that
            ' pass collected.
            If JikuHyoji = 1 And SinData(sinn, 0) = 2 And SinData(sinn, 9) = YTori Then

                ' List index n fills row n + 1, so this method leaves row 0 of each table at 0.
                For kenn1 = 0 To ListBox1.Items.Count - 1

                    ' When the 51st item is reached, the jump to KUTI9 leaves every loop at once
                    ' and skips any remaining SinData entries too. Rows therefore stop at 50,
                    ' matching the cap on KenkokuSetugoCount.
                    If kenn1 = 50 Then
                        GoTo KUTI9
                    End If

                    ' Each CadData entry is tested against this one position. Several entries can
                    ' match it, and later ones overwrite earlier writes.
                    For kenn2 = 1 To LineCount

                        If CadData(kenn2, 0) = 4 Or CadData(kenn2, 0) = 41 Or CadData(kenn2, 0) = 6 Then

                            ' Column 8 routes the entry: 1 writes to KenkokuSetugo1, 2 writes to
                            ' KenkokuSetugo2, and any other value is ignored.
                            If CadData(kenn2, 8) = 1 Then

                                ' First case: a type-4 entry with both endpoints on the selected
                                ' entry whose first endpoint (column 1) sits at the position.
                                ' Because the cases form an ElseIf chain, an entry with both ends
                                ' at the position is handled only here.
                                If CadData(kenn2, 0) = 4 And (CadData(kenn2, 2) >= SinData(sinn, 2) - SakuzuGosa And CadData(kenn2, 2) <= SinData(sinn, 2) + SakuzuGosa) And (CadData(kenn2, 4) >= SinData(sinn, 2) - SakuzuGosa And CadData(kenn2, 4) <= SinData(sinn, 2) + SakuzuGosa) And CadData(kenn2, 1) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 1) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa Then

                                    ' Looks for a type-1 SinData entry whose column 1 matches the
                                    ' position. The last match wins; with no match, columns 0 and
                                    ' 20 keep their earlier values, which are 0 after the reset.
                                    For kenn3 = 1 To SinCount

                                        If SinData(kenn3, 0) = 1 And (SinData(kenn3, 1) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And SinData(kenn3, 1) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Then

                                            KenkokuSetugo1(kenn1 + 1, 0) = SinData(kenn3, 9)
                                            KenkokuSetugo1(kenn1 + 1, 20) = SinData(kenn3, 18)

                                        End If

                                    Next kenn3

                                    ' Column 1 stores the decoded position and column 16 the
                                    ' selected coordinate.
                                    KenkokuSetugo1(kenn1 + 1, 1) = (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10
                                    KenkokuSetugo1(kenn1 + 1, 16) = SinData(sinn, 2)
                                    ' Segment length, truncated toward zero by Fix. Endpoints (0,
                                    ' 0) and (600, 800) give 1000, while (0, 0) and (500, 600)
                                    ' give 781.02, stored as 781. The value is also left in the
                                    ' shared field SumSyahen.
                                    SumSyahen = Fix(Math.Sqrt((CadData(kenn2, 3) - CadData(kenn2, 1)) ^ 2 + (CadData(kenn2, 4) - CadData(kenn2, 2)) ^ 2))
                                    ' Short segments may skip the detail columns. The limit is 899
                                    ' when Miman900Chk is False and 599 otherwise.
                                    If Miman900Chk = False Then
                                        ' Below the limit, the segment is skipped if DFRenkabe is
                                        ' False or if column 33 parses by Val to 5. With DFRenkabe
                                        ' True and column 33 of "3", an 850-long segment under the
                                        ' 899 limit still writes its details. Segments at or above
                                        ' the limit are never skipped.
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo KUTI1
                                            End If
                                            If Val(CadData(kenn2, 33)) = 5 Then
                                                GoTo KUTI1
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            If DFRenkabe = False Then
                                                GoTo KUTI1
                                            End If
                                            If Val(CadData(kenn2, 33)) = 5 Then
                                                GoTo KUTI1
                                            End If
                                        End If
                                    End If

                                    ' Columns 2 and 3 are filled only when CadData column 20 is 0;
                                    ' column 28 below is written either way. Column 3 adds 30, so
                                    ' a column 13 value of 12 gives 42.
                                    If CadData(kenn2, 20) = 0 Then
                                        KenkokuSetugo1(kenn1 + 1, 2) = CadData(kenn2, 10)
                                        KenkokuSetugo1(kenn1 + 1, 3) = 30 + CadData(kenn2, 13)
                                    End If
                                    KenkokuSetugo1(kenn1 + 1, 28) = CadData(kenn2, 16)
' Skipped segments land here, so they still set the marker while columns 2, 3 and 28 keep whatever
' they held.
KUTI1:
                                    KenkokuSetugo1(kenn1 + 1, 15) = "有"

                                ElseIf CadData(kenn2, 0) = 4 And (CadData(kenn2, 2) >= SinData(sinn, 2) - SakuzuGosa And CadData(kenn2, 2) <= SinData(sinn, 2) + SakuzuGosa) And (CadData(kenn2, 4) >= SinData(sinn, 2) - SakuzuGosa And CadData(kenn2, 4) <= SinData(sinn, 2) + SakuzuGosa) And CadData(kenn2, 3) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 3) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa Then

                                    ' Second case: the same both-ends type-4 entry, matched
                                    ' instead by its second endpoint (column 3). Its details go to
                                    ' columns 4, 5 and 29 instead of 2, 3 and 28, so one row can
                                    ' hold details from one entry matched at its first end and
                                    ' another matched at its second.
                                    For kenn3 = 1 To SinCount

                                        If SinData(kenn3, 0) = 1 And (SinData(kenn3, 1) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And SinData(kenn3, 1) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Then

                                            KenkokuSetugo1(kenn1 + 1, 0) = SinData(kenn3, 9)
                                            KenkokuSetugo1(kenn1 + 1, 20) = SinData(kenn3, 18)

                                        End If

                                    Next kenn3

                                    KenkokuSetugo1(kenn1 + 1, 1) = (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10
                                    KenkokuSetugo1(kenn1 + 1, 16) = SinData(sinn, 2)
                                    ' Same length and skip test as the first case; the length does
                                    ' not depend on which endpoint matched.
                                    SumSyahen = Fix(Math.Sqrt((CadData(kenn2, 3) - CadData(kenn2, 1)) ^ 2 + (CadData(kenn2, 4) - CadData(kenn2, 2)) ^ 2))
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo KUTI2
                                            End If
                                            If Val(CadData(kenn2, 33)) = 5 Then
                                                GoTo KUTI2
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            If DFRenkabe = False Then
                                                GoTo KUTI2
                                            End If
                                            If Val(CadData(kenn2, 33)) = 5 Then
                                                GoTo KUTI2
                                            End If
                                        End If
                                    End If

                                    ' Column 20 gates columns 4 and 5 just as it gates columns 2
                                    ' and 3 in the first case.
                                    If CadData(kenn2, 20) = 0 Then
                                        KenkokuSetugo1(kenn1 + 1, 4) = CadData(kenn2, 10)
                                        KenkokuSetugo1(kenn1 + 1, 5) = 30 + CadData(kenn2, 13)
                                    End If
                                    KenkokuSetugo1(kenn1 + 1, 29) = CadData(kenn2, 16)
' Skipped entries still set the marker here.
KUTI2:
                                    KenkokuSetugo1(kenn1 + 1, 15) = "有"

                                ElseIf (CadData(kenn2, 0) = 4 Or CadData(kenn2, 0) = 41) And ((CadData(kenn2, 2) >= SinData(sinn, 2) - SakuzuGosa And CadData(kenn2, 2) <= SinData(sinn, 2) + SakuzuGosa) Or (CadData(kenn2, 4) >= SinData(sinn, 2) - SakuzuGosa And CadData(kenn2, 4) <= SinData(sinn, 2) + SakuzuGosa)) And ((CadData(kenn2, 1) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 1) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Or (CadData(kenn2, 3) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 3) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                    ' Third case, reached only when the first two fail: a type-4
                                    ' or type-41 entry with either endpoint on the selected entry
                                    ' and either endpoint at the position, not necessarily the
                                    ' same endpoint. A type-4 entry arrives here only when not
                                    ' both ends lie on the selected entry. No length test or
                                    ' detail columns apply.
                                    For kenn3 = 1 To SinCount

                                        If SinData(kenn3, 0) = 1 And (SinData(kenn3, 1) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And SinData(kenn3, 1) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Then

                                            KenkokuSetugo1(kenn1 + 1, 0) = SinData(kenn3, 9)
                                            KenkokuSetugo1(kenn1 + 1, 20) = SinData(kenn3, 18)

                                        End If

                                    Next kenn3

                                    KenkokuSetugo1(kenn1 + 1, 1) = (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10
                                    KenkokuSetugo1(kenn1 + 1, 16) = SinData(sinn, 2)
                                    ' Only the position, the selected coordinate, the matched
                                    ' SinData columns and the marker are set.
                                    KenkokuSetugo1(kenn1 + 1, 15) = "有"

                                ElseIf CadData(kenn2, 0) = 6 And (CadData(kenn2, 2) >= SinData(sinn, 2) - SakuzuGosa And CadData(kenn2, 2) <= SinData(sinn, 2) + SakuzuGosa) And CadData(kenn2, 1) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 1) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa Then

                                    ' Fourth case: a type-6 entry whose first pair lies on the
                                    ' selected entry and at the position gets the same marker-only
                                    ' row.
                                    For kenn3 = 1 To SinCount

                                        If SinData(kenn3, 0) = 1 And (SinData(kenn3, 1) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And SinData(kenn3, 1) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Then

                                            KenkokuSetugo1(kenn1 + 1, 0) = SinData(kenn3, 9)
                                            KenkokuSetugo1(kenn1 + 1, 20) = SinData(kenn3, 18)

                                        End If

                                    Next kenn3

                                    KenkokuSetugo1(kenn1 + 1, 1) = (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10
                                    KenkokuSetugo1(kenn1 + 1, 16) = SinData(sinn, 2)
                                    KenkokuSetugo1(kenn1 + 1, 15) = "有"

                                End If

                            ElseIf CadData(kenn2, 8) = 2 Then

                                ' Column 8 value 2: the same four cases, written to KenkokuSetugo2
                                ' using the same column layout.
                                If CadData(kenn2, 0) = 4 And (CadData(kenn2, 2) >= SinData(sinn, 2) - SakuzuGosa And CadData(kenn2, 2) <= SinData(sinn, 2) + SakuzuGosa) And (CadData(kenn2, 4) >= SinData(sinn, 2) - SakuzuGosa And CadData(kenn2, 4) <= SinData(sinn, 2) + SakuzuGosa) And CadData(kenn2, 1) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 1) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa Then

                                    For kenn3 = 1 To SinCount

                                        If SinData(kenn3, 0) = 1 And (SinData(kenn3, 1) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And SinData(kenn3, 1) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Then

                                            KenkokuSetugo2(kenn1 + 1, 0) = SinData(kenn3, 9)
                                            KenkokuSetugo2(kenn1 + 1, 20) = SinData(kenn3, 18)

                                        End If

                                    Next kenn3

                                    KenkokuSetugo2(kenn1 + 1, 1) = (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10
                                    KenkokuSetugo2(kenn1 + 1, 16) = SinData(sinn, 2)
                                    ' Same truncated length and the same thresholds as for
                                    ' KenkokuSetugo1.
                                    SumSyahen = Fix(Math.Sqrt((CadData(kenn2, 3) - CadData(kenn2, 1)) ^ 2 + (CadData(kenn2, 4) - CadData(kenn2, 2)) ^ 2))
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo KUTI3
                                            End If
                                            If Val(CadData(kenn2, 33)) = 5 Then
                                                GoTo KUTI3
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            If DFRenkabe = False Then
                                                GoTo KUTI3
                                            End If
                                            If Val(CadData(kenn2, 33)) = 5 Then
                                                GoTo KUTI3
                                            End If
                                        End If
                                    End If

                                    ' Detail columns 2 and 3 of KenkokuSetugo2 follow the same
                                    ' column-20 rule.
                                    If CadData(kenn2, 20) = 0 Then
                                        KenkokuSetugo2(kenn1 + 1, 2) = CadData(kenn2, 10)
                                        KenkokuSetugo2(kenn1 + 1, 3) = 30 + CadData(kenn2, 13)
                                    End If
                                    KenkokuSetugo2(kenn1 + 1, 28) = CadData(kenn2, 16)
' Skipped entries still set the marker in KenkokuSetugo2.
KUTI3:
                                    KenkokuSetugo2(kenn1 + 1, 15) = "有"

                                ElseIf CadData(kenn2, 0) = 4 And (CadData(kenn2, 2) >= SinData(sinn, 2) - SakuzuGosa And CadData(kenn2, 2) <= SinData(sinn, 2) + SakuzuGosa) And (CadData(kenn2, 4) >= SinData(sinn, 2) - SakuzuGosa And CadData(kenn2, 4) <= SinData(sinn, 2) + SakuzuGosa) And CadData(kenn2, 3) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 3) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa Then

                                    ' Second case for KenkokuSetugo2: matched by column 3, with
                                    ' details in columns 4, 5 and 29.
                                    For kenn3 = 1 To SinCount

                                        If SinData(kenn3, 0) = 1 And (SinData(kenn3, 1) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And SinData(kenn3, 1) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Then

                                            KenkokuSetugo2(kenn1 + 1, 0) = SinData(kenn3, 9)
                                            KenkokuSetugo2(kenn1 + 1, 20) = SinData(kenn3, 18)

                                        End If

                                    Next kenn3

                                    KenkokuSetugo2(kenn1 + 1, 1) = (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10
                                    KenkokuSetugo2(kenn1 + 1, 16) = SinData(sinn, 2)
                                    SumSyahen = Fix(Math.Sqrt((CadData(kenn2, 3) - CadData(kenn2, 1)) ^ 2 + (CadData(kenn2, 4) - CadData(kenn2, 2)) ^ 2))
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo KUTI4
                                            End If
                                            If Val(CadData(kenn2, 33)) = 5 Then
                                                GoTo KUTI4
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            If DFRenkabe = False Then
                                                GoTo KUTI4
                                            End If
                                            If Val(CadData(kenn2, 33)) = 5 Then
                                                GoTo KUTI4
                                            End If
                                        End If
                                    End If

                                    If CadData(kenn2, 20) = 0 Then
                                        KenkokuSetugo2(kenn1 + 1, 4) = CadData(kenn2, 10)
                                        KenkokuSetugo2(kenn1 + 1, 5) = 30 + CadData(kenn2, 13)
                                    End If
                                    KenkokuSetugo2(kenn1 + 1, 29) = CadData(kenn2, 16)
' Skipped entries still set the marker here.
KUTI4:
                                    KenkokuSetugo2(kenn1 + 1, 15) = "有"

                                ElseIf (CadData(kenn2, 0) = 4 Or CadData(kenn2, 0) = 41) And ((CadData(kenn2, 2) >= SinData(sinn, 2) - SakuzuGosa And CadData(kenn2, 2) <= SinData(sinn, 2) + SakuzuGosa) Or (CadData(kenn2, 4) >= SinData(sinn, 2) - SakuzuGosa And CadData(kenn2, 4) <= SinData(sinn, 2) + SakuzuGosa)) And ((CadData(kenn2, 1) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 1) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Or (CadData(kenn2, 3) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 3) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                    ' Third case for KenkokuSetugo2: one end on the selected entry
                                    ' and one end at the position, marker only.
                                    For kenn3 = 1 To SinCount

                                        If SinData(kenn3, 0) = 1 And (SinData(kenn3, 1) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And SinData(kenn3, 1) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Then

                                            KenkokuSetugo2(kenn1 + 1, 0) = SinData(kenn3, 9)
                                            KenkokuSetugo2(kenn1 + 1, 20) = SinData(kenn3, 18)

                                        End If

                                    Next kenn3

                                    KenkokuSetugo2(kenn1 + 1, 1) = (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10
                                    KenkokuSetugo2(kenn1 + 1, 16) = SinData(sinn, 2)
                                    KenkokuSetugo2(kenn1 + 1, 15) = "有"

                                ElseIf CadData(kenn2, 0) = 6 And (CadData(kenn2, 2) >= SinData(sinn, 2) - SakuzuGosa And CadData(kenn2, 2) <= SinData(sinn, 2) + SakuzuGosa) And CadData(kenn2, 1) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 1) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa Then

                                    ' Fourth case for KenkokuSetugo2: a type-6 entry, marker only.
                                    For kenn3 = 1 To SinCount

                                        If SinData(kenn3, 0) = 1 And (SinData(kenn3, 1) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And SinData(kenn3, 1) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Then

                                            KenkokuSetugo2(kenn1 + 1, 0) = SinData(kenn3, 9)
                                            KenkokuSetugo2(kenn1 + 1, 20) = SinData(kenn3, 18)

                                        End If

                                    Next kenn3

                                    KenkokuSetugo2(kenn1 + 1, 1) = (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10
                                    KenkokuSetugo2(kenn1 + 1, 16) = SinData(sinn, 2)
                                    KenkokuSetugo2(kenn1 + 1, 15) = "有"

                                End If

                            End If

                        End If

                    Next kenn2

                Next kenn1

            ElseIf JikuHyoji = 2 And SinData(sinn, 0) = 1 And SinData(sinn, 9) = XTori Then

                ' Mirror of the second pass for JikuHyoji 2. Columns 1 and 3 are matched against
                ' the selected coordinate, columns 2 and 4 against the position, and the SinData
                ' lookup uses type 2 through column 2.
                For kenn1 = 0 To ListBox1.Items.Count - 1

                    ' Same 50-row limit and immediate exit as in the JikuHyoji 1 branch.
                    If kenn1 = 50 Then
                        GoTo KUTI9
                    End If

                    For kenn2 = 1 To LineCount

                        If CadData(kenn2, 0) = 4 Or CadData(kenn2, 0) = 41 Or CadData(kenn2, 0) = 6 Then

                            ' Column 8 routes to KenkokuSetugo1 or KenkokuSetugo2, as in the other
                            ' branch.
                            If CadData(kenn2, 8) = 1 Then

                                ' First case mirrored: both endpoints' columns 1 and 3 lie on the
                                ' selected entry, and column 2 sits at the position.
                                If CadData(kenn2, 0) = 4 And (CadData(kenn2, 1) >= SinData(sinn, 1) - SakuzuGosa And CadData(kenn2, 1) <= SinData(sinn, 1) + SakuzuGosa) And (CadData(kenn2, 3) >= SinData(sinn, 1) - SakuzuGosa And CadData(kenn2, 3) <= SinData(sinn, 1) + SakuzuGosa) And CadData(kenn2, 2) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 2) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa Then

                                    For kenn3 = 1 To SinCount

                                        ' Here the matching SinData entry is of type 2, compared
                                        ' through its column 2.
                                        If SinData(kenn3, 0) = 2 And (SinData(kenn3, 2) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And SinData(kenn3, 2) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Then

                                            KenkokuSetugo1(kenn1 + 1, 0) = SinData(kenn3, 9)
                                            KenkokuSetugo1(kenn1 + 1, 20) = SinData(kenn3, 18)

                                        End If

                                    Next kenn3

                                    KenkokuSetugo1(kenn1 + 1, 1) = (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10
                                    ' In this branch, column 16 takes the selected coordinate from
                                    ' SinData column 1.
                                    KenkokuSetugo1(kenn1 + 1, 16) = SinData(sinn, 1)
                                    ' The length formula uses all four coordinate columns, so it
                                    ' gives the same value in either orientation.
                                    SumSyahen = Fix(Math.Sqrt((CadData(kenn2, 3) - CadData(kenn2, 1)) ^ 2 + (CadData(kenn2, 4) - CadData(kenn2, 2)) ^ 2))
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo KUTI5
                                            End If
                                            If Val(CadData(kenn2, 33)) = 5 Then
                                                GoTo KUTI5
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            If DFRenkabe = False Then
                                                GoTo KUTI5
                                            End If
                                            If Val(CadData(kenn2, 33)) = 5 Then
                                                GoTo KUTI5
                                            End If
                                        End If
                                    End If

                                    ' Details go to columns 2, 3 and 28, as in the first branch.
                                    If CadData(kenn2, 20) = 0 Then
                                        KenkokuSetugo1(kenn1 + 1, 2) = CadData(kenn2, 10)
                                        KenkokuSetugo1(kenn1 + 1, 3) = 30 + CadData(kenn2, 13)
                                    End If
                                    KenkokuSetugo1(kenn1 + 1, 28) = CadData(kenn2, 16)
KUTI5:
                                    KenkokuSetugo1(kenn1 + 1, 15) = "有"

                                ElseIf CadData(kenn2, 0) = 4 And (CadData(kenn2, 1) >= SinData(sinn, 1) - SakuzuGosa And CadData(kenn2, 1) <= SinData(sinn, 1) + SakuzuGosa) And (CadData(kenn2, 3) >= SinData(sinn, 1) - SakuzuGosa And CadData(kenn2, 3) <= SinData(sinn, 1) + SakuzuGosa) And CadData(kenn2, 4) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 4) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa Then

                                    ' Second case mirrored: matched by column 4, with details in
                                    ' columns 4, 5 and 29.
                                    For kenn3 = 1 To SinCount

                                        If SinData(kenn3, 0) = 2 And (SinData(kenn3, 2) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And SinData(kenn3, 2) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Then

                                            KenkokuSetugo1(kenn1 + 1, 0) = SinData(kenn3, 9)
                                            KenkokuSetugo1(kenn1 + 1, 20) = SinData(kenn3, 18)

                                        End If

                                    Next kenn3

                                    KenkokuSetugo1(kenn1 + 1, 1) = (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10
                                    KenkokuSetugo1(kenn1 + 1, 16) = SinData(sinn, 1)
                                    SumSyahen = Fix(Math.Sqrt((CadData(kenn2, 3) - CadData(kenn2, 1)) ^ 2 + (CadData(kenn2, 4) - CadData(kenn2, 2)) ^ 2))
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo KUTI6
                                            End If
                                            If Val(CadData(kenn2, 33)) = 5 Then
                                                GoTo KUTI6
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            If DFRenkabe = False Then
                                                GoTo KUTI6
                                            End If
                                            If Val(CadData(kenn2, 33)) = 5 Then
                                                GoTo KUTI6
                                            End If
                                        End If
                                    End If

                                    If CadData(kenn2, 20) = 0 Then
                                        KenkokuSetugo1(kenn1 + 1, 4) = CadData(kenn2, 10)
                                        KenkokuSetugo1(kenn1 + 1, 5) = 30 + CadData(kenn2, 13)
                                    End If
                                    KenkokuSetugo1(kenn1 + 1, 29) = CadData(kenn2, 16)
KUTI6:
                                    KenkokuSetugo1(kenn1 + 1, 15) = "有"

                                ElseIf (CadData(kenn2, 0) = 4 Or CadData(kenn2, 0) = 41) And ((CadData(kenn2, 1) >= SinData(sinn, 1) - SakuzuGosa And CadData(kenn2, 1) <= SinData(sinn, 1) + SakuzuGosa) Or (CadData(kenn2, 3) >= SinData(sinn, 1) - SakuzuGosa And CadData(kenn2, 3) <= SinData(sinn, 1) + SakuzuGosa)) And ((CadData(kenn2, 2) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 2) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Or (CadData(kenn2, 4) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 4) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                    ' Third case mirrored: either of columns 1 or 3 lies on the
                                    ' selected entry, and either of columns 2 or 4 sits at the
                                    ' position; marker only.
                                    For kenn3 = 1 To SinCount

                                        If SinData(kenn3, 0) = 2 And (SinData(kenn3, 2) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And SinData(kenn3, 2) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Then

                                            KenkokuSetugo1(kenn1 + 1, 0) = SinData(kenn3, 9)
                                            KenkokuSetugo1(kenn1 + 1, 20) = SinData(kenn3, 18)

                                        End If

                                    Next kenn3

                                    KenkokuSetugo1(kenn1 + 1, 1) = (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10
                                    KenkokuSetugo1(kenn1 + 1, 16) = SinData(sinn, 1)
                                    KenkokuSetugo1(kenn1 + 1, 15) = "有"

                                ElseIf CadData(kenn2, 0) = 6 And (CadData(kenn2, 1) >= SinData(sinn, 1) - SakuzuGosa And CadData(kenn2, 1) <= SinData(sinn, 1) + SakuzuGosa) And CadData(kenn2, 2) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 2) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa Then

                                    ' Fourth case mirrored: a type-6 entry with column 1 on the
                                    ' selected entry and column 2 at the position.
                                    For kenn3 = 1 To SinCount

                                        If SinData(kenn3, 0) = 2 And (SinData(kenn3, 2) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And SinData(kenn3, 2) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Then

                                            KenkokuSetugo1(kenn1 + 1, 0) = SinData(kenn3, 9)
                                            KenkokuSetugo1(kenn1 + 1, 20) = SinData(kenn3, 18)

                                        End If

                                    Next kenn3

                                    KenkokuSetugo1(kenn1 + 1, 1) = (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10
                                    KenkokuSetugo1(kenn1 + 1, 16) = SinData(sinn, 1)
                                    KenkokuSetugo1(kenn1 + 1, 15) = "有"

                                End If

                            ElseIf CadData(kenn2, 8) = 2 Then

                                ' Column 8 value 2 in this orientation: the same cases, written to
                                ' KenkokuSetugo2.
                                If CadData(kenn2, 0) = 4 And (CadData(kenn2, 1) >= SinData(sinn, 1) - SakuzuGosa And CadData(kenn2, 1) <= SinData(sinn, 1) + SakuzuGosa) And (CadData(kenn2, 3) >= SinData(sinn, 1) - SakuzuGosa And CadData(kenn2, 3) <= SinData(sinn, 1) + SakuzuGosa) And CadData(kenn2, 2) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 2) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa Then

                                    For kenn3 = 1 To SinCount

                                        If SinData(kenn3, 0) = 2 And (SinData(kenn3, 2) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And SinData(kenn3, 2) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Then

                                            KenkokuSetugo2(kenn1 + 1, 0) = SinData(kenn3, 9)
                                            KenkokuSetugo2(kenn1 + 1, 20) = SinData(kenn3, 18)

                                        End If

                                    Next kenn3

                                    KenkokuSetugo2(kenn1 + 1, 1) = (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10
                                    KenkokuSetugo2(kenn1 + 1, 16) = SinData(sinn, 1)
                                    ' Same truncated length and limits as everywhere else in this
                                    ' method.
                                    SumSyahen = Fix(Math.Sqrt((CadData(kenn2, 3) - CadData(kenn2, 1)) ^ 2 + (CadData(kenn2, 4) - CadData(kenn2, 2)) ^ 2))
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo KUTI7
                                            End If
                                            If Val(CadData(kenn2, 33)) = 5 Then
                                                GoTo KUTI7
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            If DFRenkabe = False Then
                                                GoTo KUTI7
                                            End If
                                            If Val(CadData(kenn2, 33)) = 5 Then
                                                GoTo KUTI7
                                            End If
                                        End If
                                    End If

                                    If CadData(kenn2, 20) = 0 Then
                                        KenkokuSetugo2(kenn1 + 1, 2) = CadData(kenn2, 10)
                                        KenkokuSetugo2(kenn1 + 1, 3) = 30 + CadData(kenn2, 13)
                                    End If
                                    KenkokuSetugo2(kenn1 + 1, 28) = CadData(kenn2, 16)
KUTI7:
                                    KenkokuSetugo2(kenn1 + 1, 15) = "有"

                                ElseIf CadData(kenn2, 0) = 4 And (CadData(kenn2, 1) >= SinData(sinn, 1) - SakuzuGosa And CadData(kenn2, 1) <= SinData(sinn, 1) + SakuzuGosa) And (CadData(kenn2, 3) >= SinData(sinn, 1) - SakuzuGosa And CadData(kenn2, 3) <= SinData(sinn, 1) + SakuzuGosa) And CadData(kenn2, 4) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 4) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa Then

                                    ' Second case for KenkokuSetugo2 in this orientation, with
                                    ' details in columns 4, 5 and 29.
                                    For kenn3 = 1 To SinCount

                                        If SinData(kenn3, 0) = 2 And (SinData(kenn3, 2) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And SinData(kenn3, 2) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Then

                                            KenkokuSetugo2(kenn1 + 1, 0) = SinData(kenn3, 9)
                                            KenkokuSetugo2(kenn1 + 1, 20) = SinData(kenn3, 18)

                                        End If

                                    Next kenn3

                                    KenkokuSetugo2(kenn1 + 1, 1) = (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10
                                    KenkokuSetugo2(kenn1 + 1, 16) = SinData(sinn, 1)
                                    SumSyahen = Fix(Math.Sqrt((CadData(kenn2, 3) - CadData(kenn2, 1)) ^ 2 + (CadData(kenn2, 4) - CadData(kenn2, 2)) ^ 2))
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo KUTI8
                                            End If
                                            If Val(CadData(kenn2, 33)) = 5 Then
                                                GoTo KUTI8
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            If DFRenkabe = False Then
                                                GoTo KUTI8
                                            End If
                                            If Val(CadData(kenn2, 33)) = 5 Then
                                                GoTo KUTI8
                                            End If
                                        End If
                                    End If

                                    If CadData(kenn2, 20) = 0 Then
                                        KenkokuSetugo2(kenn1 + 1, 4) = CadData(kenn2, 10)
                                        KenkokuSetugo2(kenn1 + 1, 5) = 30 + CadData(kenn2, 13)
                                    End If
                                    KenkokuSetugo2(kenn1 + 1, 29) = CadData(kenn2, 16)
KUTI8:
                                    KenkokuSetugo2(kenn1 + 1, 15) = "有"

                                ElseIf (CadData(kenn2, 0) = 4 Or CadData(kenn2, 0) = 41) And ((CadData(kenn2, 1) >= SinData(sinn, 1) - SakuzuGosa And CadData(kenn2, 1) <= SinData(sinn, 1) + SakuzuGosa) Or (CadData(kenn2, 3) >= SinData(sinn, 1) - SakuzuGosa And CadData(kenn2, 3) <= SinData(sinn, 1) + SakuzuGosa)) And ((CadData(kenn2, 2) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 2) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Or (CadData(kenn2, 4) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 4) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                    ' Third case for KenkokuSetugo2 in this orientation, marker
                                    ' only.
                                    For kenn3 = 1 To SinCount

                                        If SinData(kenn3, 0) = 2 And (SinData(kenn3, 2) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And SinData(kenn3, 2) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Then

                                            KenkokuSetugo2(kenn1 + 1, 0) = SinData(kenn3, 9)
                                            KenkokuSetugo2(kenn1 + 1, 20) = SinData(kenn3, 18)

                                        End If

                                    Next kenn3

                                    KenkokuSetugo2(kenn1 + 1, 1) = (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10
                                    KenkokuSetugo2(kenn1 + 1, 16) = SinData(sinn, 1)
                                    KenkokuSetugo2(kenn1 + 1, 15) = "有"

                                ElseIf CadData(kenn2, 0) = 6 And (CadData(kenn2, 1) >= SinData(sinn, 1) - SakuzuGosa And CadData(kenn2, 1) <= SinData(sinn, 1) + SakuzuGosa) And CadData(kenn2, 2) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And CadData(kenn2, 2) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa Then

                                    ' Fourth case for KenkokuSetugo2 in this orientation, for
                                    ' type-6 entries.
                                    For kenn3 = 1 To SinCount

                                        If SinData(kenn3, 0) = 2 And (SinData(kenn3, 2) >= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 - SakuzuGosa And SinData(kenn3, 2) <= (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10 + SakuzuGosa) Then

                                            KenkokuSetugo2(kenn1 + 1, 0) = SinData(kenn3, 9)
                                            KenkokuSetugo2(kenn1 + 1, 20) = SinData(kenn3, 18)

                                        End If

                                    Next kenn3

                                    KenkokuSetugo2(kenn1 + 1, 1) = (Val(ListBox1.Items(kenn1).ToString) - 500000) / 10
                                    KenkokuSetugo2(kenn1 + 1, 16) = SinData(sinn, 1)
                                    KenkokuSetugo2(kenn1 + 1, 15) = "有"

                                End If

                            End If

                        End If

                    Next kenn2

                Next kenn1

            End If

        Next sinn

' Reached both when the passes finish normally and from the 50-item exit.
KUTI9:
        ' Number of rows in use. The count is the full list size, even when some positions matched
        ' no CadData entry and their rows stayed zeroed.
        KenkokuSetugoCount = ListBox1.Items.Count
        ' Capped to the 50 rows the second pass can fill: a list of 57 positions gives 50, and an
        ' empty list gives 0.
        If KenkokuSetugoCount > 50 Then
            KenkokuSetugoCount = 50
        End If

    End Sub

End Class
