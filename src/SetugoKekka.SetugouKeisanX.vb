' For each SinData row of type 2 whose column 9 equals YTori, and only while JikuHyoji is 1,
' matches CAD line records against X positions listed in ListBox1. It records each match in
' KenkokuSetugo1 or KenkokuSetugo2, chosen by CadData column 8. A CAD record matches when one of
' its endpoints lies within SakuzuGosa of the list item's X and of the row's Y in SinData column
' 2. For each match, data from a type-1 SinData row at the same X is copied in, the X is stored,
' and column 15 is set to "有". For full type-4 lines, further columns are filled only when the
' line is long enough. Row J+1 of the target array belongs to list item J, at most 50 items are
' examined, and the routine ends by copying SetugoTenX into KenkokuSetugoCount.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Results go into shared arrays, not a return value. Nothing here clears KenkokuSetugo1 or
    ''' KenkokuSetugo2, so slots of unmatched rows keep whatever they held before the call, and the
    ''' caller decides whether they start empty.
    ''' </summary>
    Private Sub SetugouKeisanX()
        Dim I As Integer
        Dim J As Integer
        ' Index for the inner scan over every SinData row that looks for a type-1 row at the
        ' current list X.
        Dim hanteiX As Integer
        Dim K As Integer

        For I = 1 To SinCount
            ' The three conditions are joined with And, not AndAlso, so all are evaluated. If
            ' JikuHyoji is not 1, no row qualifies and only the count assignment at the end takes
            ' effect.
            If JikuHyoji = 1 And SinData(I, 0) = 2 And SinData(I, 9) = YTori Then
                ' J is the 0-based list index, while results are written to row J+1, so list item
                ' 0 fills row 1.
                For J = 0 To ListBox1.Items.Count - 1

                    ' The test comes before any work on the item, so items 0 to 49 are processed.
                    ' The jump leaves all three loops at once, so later SinData rows that would
                    ' also qualify are not visited.
                    If J = 50 Then GoTo SetugouKeisanXExit
                    ' Every CAD record is tested against every item. A later matching record
                    ' overwrites the same slots, so the last match in CadData order wins.
                    For K = 1 To LineCount

                        If CadData(K, 0) = 4 Or CadData(K, 0) = 41 Or CadData(K, 0) = 6 Then 'AutoCAD2012 40->41 ‚É‘Î‰‚U‰º‚èŒ³” Ž›‘±’©˜Hload2012
                            ' Column 8 picks the destination: 1 writes KenkokuSetugo1 and 2 writes
                            ' KenkokuSetugo2. Any other value is ignored. The two branches are
                            ' otherwise the same.
                            If CadData(K, 8) = 1 Then
                                ' The list text becomes an X by Val, minus 500000, divided by 10:
                                ' "512345" gives 1234.5. With SakuzuGosa 0.5 the inclusive window
                                ' is 1234.0 to 1235.0. This first case needs type 4, both Y ends
                                ' at SinData(I, 2) and the start X at the item's X. Because the
                                ' cases are tried in order, a line whose start and end both match
                                ' lands here.
                                If CadData(K, 0) = 4 And (CadData(K, 2) >= SinData(I, 2) - SakuzuGosa And CadData(K, 2) <= SinData(I, 2) + SakuzuGosa) And (CadData(K, 4) >= SinData(I, 2) - SakuzuGosa And CadData(K, 4) <= SinData(I, 2) + SakuzuGosa) And CadData(K, 1) >= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 - SakuzuGosa And CadData(K, 1) <= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 + SakuzuGosa Then 'v‚•’(x2)
                                    '90°C‘Ήž
                                    For hanteiX = 1 To SinCount
                                        ' All SinData rows are scanned. If several type-1 rows sit
                                        ' at this X, the last one sets slots 0 and 20; if none do,
                                        ' those slots keep their earlier values.
                                        If SinData(hanteiX, 0) = 1 And (SinData(hanteiX, 1) >= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 - SakuzuGosa And SinData(hanteiX, 1) <= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(J + 1, 0) = SinData(hanteiX, 9)
                                            '×¶²Ä²Ý“Œ
                                            KenkokuSetugo1(J + 1, 20) = SinData(hanteiX, 18) '99.7.17
                                        End If
                                    Next hanteiX
                                    ' Slot 1 holds the decoded X itself and is written in every
                                    ' matching case.
                                    KenkokuSetugo1(J + 1, 1) = (Val(ListBox1.Items(J).ToString()) - 500000) / 10
                                    ' Straight-line length between endpoint (column 1, 2) and
                                    ' endpoint (column 3, 4), truncated by Fix: dx 600 and dy 800
                                    ' give 1000. SumSyahen is class-level, so after the call it
                                    ' holds the length of the last full-line match.
                                    SumSyahen = Fix(Sqrt(((CadData(K, 3) - CadData(K, 1)) ^ 2) + ((CadData(K, 4) - CadData(K, 2)) ^ 2))) ' 99.8.10 ’Ç‰Á
                                    '×¶²ÄÝÎÞÝ
                                    '----99.11.18----
                                    If Miman900Chk = False Then
                                        ' Miman900Chk selects the short-line limit: below 899 when
                                        ' it is False, below 599 when True. A length of 700 counts
                                        ' as short under the first rule and is kept under the
                                        ' second.
                                        If SumSyahen < 899 Then
                                            ' With DFRenkabe set, a short line skips ahead only
                                            ' when CadData(K, 33) evaluates to 5. Short lines with
                                            ' any other value fall through and fill the slots like
                                            ' long ones.
                                            If DFRenkabe Then
                                                '99.10.26 ’Ç‰Á‘¡—ÅŒ§
                                                If Val(CadData(K, 33)) = 5 Then GoTo Kaisu900Name1
                                            Else
                                                ' Without DFRenkabe every short line skips the slot
                                                ' writes below.
                                                GoTo Kaisu900Name1
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            If DFRenkabe Then
                                                '99.10.26 ’Ç‰Á‘¡—ÅŒ§
                                                If Val(CadData(K, 33)) = 5 Then GoTo Kaisu900Name1
                                            Else
                                                GoTo Kaisu900Name1
                                            End If
                                        End If
                                    End If
                                    ' Slots 2 and 3 are written only when column 20 is 0. Slot 3
                                    ' is column 13 plus 30, so a value of 2 stores 32.
                                    If CadData(K, 20) = 0 Then
                                        KenkokuSetugo1(J + 1, 2) = CadData(K, 10) 'Œœ‘Ù
                                        KenkokuSetugo1(J + 1, 3) = 30 + CadData(K, 13)
                                    End If
                                    '99.11.14 ’Ç‰Á
                                    KenkokuSetugo1(J + 1, 28) = CadData(K, 16)
' The label sits before the "有" assignment, so a skipped short line still marks the item as
' matched. Only slots 2, 3 and 28 are left untouched.
Kaisu900Name1:
                                    KenkokuSetugo1(J + 1, 15) = "有"
                                ElseIf CadData(K, 0) = 4 And (CadData(K, 2) >= SinData(I, 2) - SakuzuGosa And CadData(K, 2) <= SinData(I, 2) + SakuzuGosa) And (CadData(K, 4) >= SinData(I, 2) - SakuzuGosa And CadData(K, 4) <= SinData(I, 2) + SakuzuGosa) And CadData(K, 3) >= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 - SakuzuGosa And CadData(K, 3) <= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 + SakuzuGosa Then 'v‚•’(x1)
                                    '90°C‘Ήž
                                    For hanteiX = 1 To SinCount
                                        If SinData(hanteiX, 0) = 1 And (SinData(hanteiX, 1) >= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 - SakuzuGosa And SinData(hanteiX, 1) <= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(J + 1, 0) = SinData(hanteiX, 9)
                                            '×¶²Ä²Ý“Œ
                                            KenkokuSetugo1(J + 1, 20) = SinData(hanteiX, 18) '99.7.17
                                        End If
                                    Next hanteiX
                                    ' The second case mirrors the first but is keyed on the end X
                                    ' in column 3. It writes slots 4, 5 and 29 instead, so a row
                                    ' can hold data for one line starting and another ending at
                                    ' this X.
                                    KenkokuSetugo1(J + 1, 1) = (Val(ListBox1.Items(J).ToString()) - 500000) / 10
                                    ' Same length and threshold logic as the start-X case, giving
                                    ' the same skip decisions for the same line.
                                    SumSyahen = Fix(Sqrt((((CadData(K, 3) - CadData(K, 1)) ^ 2) + ((CadData(K, 4) - CadData(K, 2)) ^ 2)))) ' 99.8.10 ’Ç‰Á
                                    '×¶²ÄÝÎÞÝ
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe Then
                                                '99.10.26 ’Ç‰Á‘¡—ÅŒ§
                                                If Val(CadData(K, 33)) = 5 Then GoTo Kaisu900Name2
                                            Else
                                                GoTo Kaisu900Name2
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            If DFRenkabe Then
                                                '99.10.26 ’Ç‰Á‘¡—ÅŒ§
                                                If Val(CadData(K, 33)) = 5 Then GoTo Kaisu900Name2
                                            Else
                                                GoTo Kaisu900Name2
                                            End If
                                        End If
                                    End If
                                    ' Same column 20 guard as the start-X case. Here the values go
                                    ' to slots 4 and 5.
                                    If CadData(K, 20) = 0 Then
                                        KenkokuSetugo1(J + 1, 4) = CadData(K, 10) 'Œœ‘Ù
                                        KenkokuSetugo1(J + 1, 5) = 30 + CadData(K, 13)
                                    End If
                                    '99.11.14 ’Ç‰Á
                                    KenkokuSetugo1(J + 1, 29) = CadData(K, 16)
' As with the first label, a skipped short line still gets slot 15 set.
Kaisu900Name2:
                                    KenkokuSetugo1(J + 1, 15) = "有"
                                ElseIf (CadData(K, 0) = 4 Or CadData(K, 0) = 41) _
                                And ((CadData(K, 2) >= SinData(I, 2) - SakuzuGosa And CadData(K, 2) <= SinData(I, 2) + SakuzuGosa And CadData(K, 1) >= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 - SakuzuGosa And CadData(K, 1) <= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 + SakuzuGosa) _
                                Or (CadData(K, 4) >= SinData(I, 2) - SakuzuGosa And CadData(K, 4) <= SinData(I, 2) + SakuzuGosa And CadData(K, 3) >= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 - SakuzuGosa And CadData(K, 3) <= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 + SakuzuGosa)) Then 'ˆ—‘ÎŽ®(x1,2)
                                    '90°C‘Ήž
                                    For hanteiX = 1 To SinCount
                                        If SinData(hanteiX, 0) = 1 And (SinData(hanteiX, 1) >= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 - SakuzuGosa And SinData(hanteiX, 1) <= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(J + 1, 0) = SinData(hanteiX, 9)
                                            '×¶²Ä²Ý“Œ
                                            KenkokuSetugo1(J + 1, 20) = SinData(hanteiX, 18) '99.7.17
                                        End If
                                    Next hanteiX
                                    ' The third case is reached only when the first two fail. It
                                    ' takes type 4 or 41 with either endpoint, its own X together
                                    ' with its own Y, at the position. That covers type-4 lines
                                    ' with just one end at the row's Y and all type-41 records. It
                                    ' applies no length test and leaves slots 2 to 5, 28 and 29
                                    ' alone.
                                    KenkokuSetugo1(J + 1, 1) = (Val(ListBox1.Items(J).ToString()) - 500000) / 10
                                    KenkokuSetugo1(J + 1, 15) = "有"
                                ElseIf CadData(K, 0) = 6 And (CadData(K, 2) >= SinData(I, 2) - SakuzuGosa And CadData(K, 2) <= SinData(I, 2) + SakuzuGosa) And CadData(K, 1) >= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 - SakuzuGosa And CadData(K, 1) <= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 + SakuzuGosa Then 'ˆÚ“®’Ç‰Á
                                    '90°C‘Ήž
                                    For hanteiX = 1 To SinCount
                                        If SinData(hanteiX, 0) = 1 And (SinData(hanteiX, 1) >= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 - SakuzuGosa And SinData(hanteiX, 1) <= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(J + 1, 0) = SinData(hanteiX, 9)
                                            '×¶²Ä²Ý“Œ
                                            KenkokuSetugo1(J + 1, 20) = SinData(hanteiX, 18) '99.7.17
                                        End If
                                    Next hanteiX
                                    ' The fourth case takes type-6 records matched on their first
                                    ' point (columns 1 and 2) only, and fills the same slots as
                                    ' the third case.
                                    KenkokuSetugo1(J + 1, 1) = (Val(ListBox1.Items(J).ToString()) - 500000) / 10
                                    KenkokuSetugo1(J + 1, 15) = "有"
                                End If
                            ElseIf CadData(K, 8) = 2 Then
                                ' The KenkokuSetugo2 branch copies the conditions, thresholds and
                                ' slot layout of the column-8 = 1 branch. A change to either
                                ' branch must be repeated in the other to keep both arrays
                                ' consistent.
                                If CadData(K, 0) = 4 And (CadData(K, 2) >= SinData(I, 2) - SakuzuGosa And CadData(K, 2) <= SinData(I, 2) + SakuzuGosa) And (CadData(K, 4) >= SinData(I, 2) - SakuzuGosa And CadData(K, 4) <= SinData(I, 2) + SakuzuGosa) And CadData(K, 1) >= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 - SakuzuGosa And CadData(K, 1) <= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 + SakuzuGosa Then 'v‚•’(x2)
                                    '90°C‘Ήž
                                    For hanteiX = 1 To SinCount
                                        If SinData(hanteiX, 0) = 1 And (SinData(hanteiX, 1) >= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 - SakuzuGosa And SinData(hanteiX, 1) <= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(J + 1, 0) = SinData(hanteiX, 9)
                                            '×¶²Ä²Ý“Œ
                                            KenkokuSetugo2(J + 1, 20) = SinData(hanteiX, 18) '99.7.17
                                        End If
                                    Next hanteiX
                                    KenkokuSetugo2(J + 1, 1) = (Val(ListBox1.Items(J).ToString()) - 500000) / 10
                                    ' Length for the start-X match in the second array, tested
                                    ' against the same 899 or 599 limits.
                                    SumSyahen = Fix(Sqrt(((CadData(K, 3) - CadData(K, 1)) ^ 2) + ((CadData(K, 4) - CadData(K, 2)) ^ 2))) ' 99.8.10 ’Ç‰Á
                                    '×¶²ÄÝÎÞÝ
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe Then
                                                '99.10.26 ’Ç‰Á‘¡—ÅŒ§
                                                If Val(CadData(K, 33)) = 5 Then GoTo Kaisu900Name3
                                            Else
                                                GoTo Kaisu900Name3
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            If DFRenkabe Then
                                                '99.10.26 ’Ç‰Á‘¡—ÅŒ§
                                                If Val(CadData(K, 33)) = 5 Then GoTo Kaisu900Name3
                                            Else
                                                GoTo Kaisu900Name3
                                            End If
                                        End If
                                    End If
                                    ' Column 20 guard and the plus-30 offset, as in the first
                                    ' array, for slots 2 and 3.
                                    If CadData(K, 20) = 0 Then
                                        KenkokuSetugo2(J + 1, 2) = CadData(K, 10) 'Œœ‘Ù
                                        KenkokuSetugo2(J + 1, 3) = 30 + CadData(K, 13)
                                    End If
                                    '99.11.14 ’Ç‰Á
                                    KenkokuSetugo2(J + 1, 28) = CadData(K, 16)
' Skipped short lines still mark row J+1 of KenkokuSetugo2 as matched.
Kaisu900Name3:
                                    KenkokuSetugo2(J + 1, 15) = "有"
                                ElseIf CadData(K, 0) = 4 And (CadData(K, 2) >= SinData(I, 2) - SakuzuGosa And CadData(K, 2) <= SinData(I, 2) + SakuzuGosa) And (CadData(K, 4) >= SinData(I, 2) - SakuzuGosa And CadData(K, 4) <= SinData(I, 2) + SakuzuGosa) And CadData(K, 3) >= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 - SakuzuGosa And CadData(K, 3) <= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 + SakuzuGosa Then 'v‚•’(x1)
                                    '90°C‘Ήž
                                    For hanteiX = 1 To SinCount
                                        If SinData(hanteiX, 0) = 1 And (SinData(hanteiX, 1) >= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 - SakuzuGosa And SinData(hanteiX, 1) <= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(J + 1, 0) = SinData(hanteiX, 9)
                                            '×¶²Ä²Ý“Œ
                                            KenkokuSetugo2(J + 1, 20) = SinData(hanteiX, 18) '99.7.17
                                        End If
                                    Next hanteiX
                                    KenkokuSetugo2(J + 1, 1) = (Val(ListBox1.Items(J).ToString()) - 500000) / 10
                                    ' Length for the end-X match, feeding the same skip rule
                                    ' before slots 4, 5 and 29.
                                    SumSyahen = Fix(Sqrt((((CadData(K, 3) - CadData(K, 1)) ^ 2) + ((CadData(K, 4) - CadData(K, 2)) ^ 2)))) ' 99.8.10 ’Ç‰Á
                                    '×¶²ÄÝÎÞÝ
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe Then
                                                '99.10.26 ’Ç‰Á‘¡—ÅŒ§
                                                If Val(CadData(K, 33)) = 5 Then GoTo Kaisu900Name4
                                            Else
                                                GoTo Kaisu900Name4
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            If DFRenkabe Then
                                                '99.10.26 ’Ç‰Á‘¡—ÅŒ§
                                                If Val(CadData(K, 33)) = 5 Then GoTo Kaisu900Name4
                                            Else
                                                GoTo Kaisu900Name4
                                            End If
                                        End If
                                    End If
                                    If CadData(K, 20) = 0 Then
                                        KenkokuSetugo2(J + 1, 4) = CadData(K, 10) 'Œœ‘Ù
                                        KenkokuSetugo2(J + 1, 5) = 30 + CadData(K, 13)
                                    End If
                                    '99.11.14 ’Ç‰Á
                                    KenkokuSetugo2(J + 1, 29) = CadData(K, 16)
' Skipped short end-X matches still set slot 15.
Kaisu900Name4:
                                    KenkokuSetugo2(J + 1, 15) = "有"
                                ElseIf (CadData(K, 0) = 4 Or CadData(K, 0) = 41) _
                                And ((CadData(K, 2) >= SinData(I, 2) - SakuzuGosa And CadData(K, 2) <= SinData(I, 2) + SakuzuGosa And CadData(K, 1) >= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 - SakuzuGosa And CadData(K, 1) <= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 + SakuzuGosa) _
                                Or (CadData(K, 4) >= SinData(I, 2) - SakuzuGosa And CadData(K, 4) <= SinData(I, 2) + SakuzuGosa And CadData(K, 3) >= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 - SakuzuGosa And CadData(K, 3) <= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 + SakuzuGosa)) Then 'ˆ—‘ÎŽ®(x1,2)
                                    '90°C‘Ήž
                                    For hanteiX = 1 To SinCount
                                        If SinData(hanteiX, 0) = 1 And (SinData(hanteiX, 1) >= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 - SakuzuGosa And SinData(hanteiX, 1) <= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(J + 1, 0) = SinData(hanteiX, 9)
                                            '×¶²Ä²Ý“Œ
                                            KenkokuSetugo2(J + 1, 20) = SinData(hanteiX, 18) '99.7.17
                                        End If
                                    Next hanteiX
                                    ' Either-endpoint case for type 4 or 41, reached only after
                                    ' both full-line cases fail. It sets just slots 0, 20, 1 and
                                    ' 15.
                                    KenkokuSetugo2(J + 1, 1) = (Val(ListBox1.Items(J).ToString()) - 500000) / 10
                                    KenkokuSetugo2(J + 1, 15) = "有"
                                ElseIf CadData(K, 0) = 6 And (CadData(K, 2) >= SinData(I, 2) - SakuzuGosa And CadData(K, 2) <= SinData(I, 2) + SakuzuGosa) And CadData(K, 1) >= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 - SakuzuGosa And CadData(K, 1) <= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 + SakuzuGosa Then 'ˆÚ“®’Ç‰Á
                                    '90°C‘Ήž
                                    For hanteiX = 1 To SinCount
                                        If SinData(hanteiX, 0) = 1 And (SinData(hanteiX, 1) >= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 - SakuzuGosa And SinData(hanteiX, 1) <= (Val(ListBox1.Items(J).ToString()) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(J + 1, 0) = SinData(hanteiX, 9)
                                            '×¶²Ä²Ý“Œ
                                            KenkokuSetugo2(J + 1, 20) = SinData(hanteiX, 18) '99.7.17
                                        End If
                                    Next hanteiX
                                    ' Type-6 first-point match for the second array, with the same
                                    ' limited slot set.
                                    KenkokuSetugo2(J + 1, 1) = (Val(ListBox1.Items(J).ToString()) - 500000) / 10
                                    KenkokuSetugo2(J + 1, 15) = "有"
                                End If
                            End If
                        End If
                    Next K
                Next J
            End If
        Next I
' Reached either when the loops finish or by the jump taken at the 51st list item.
SetugouKeisanXExit:
        ' The count is copied from SetugoTenX, which this method never changes, so it does not
        ' reflect how many rows were matched here.
        KenkokuSetugoCount = SetugoTenX
    End Sub
End Class
