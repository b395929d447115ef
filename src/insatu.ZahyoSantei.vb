' Builds the X and Y node coordinate lists for the print tables from the grid-line data in SinData
' and NanameSinData and the drawn points in CadData, then marks column positions on the resulting
' grid. ListBox1 and ListBox2 act as working lists of X and Y values. Each value is stored as
' value*10+500000 and read back with (Val(text)-500000)/10. Every insertion first scans the list,
' so no two entries lie within SakuzuGosa of each other. The filled lists are then copied into the
' headers of SetugoKekka1, SetugoKekka2, Hyo3Kekka1 and Hyo3Kekka2, capped at 50 entries and
' padded with 999999. Only then can CadData points be mapped to grid indices for ToshiHasira,
' SumiHashira1 and SumiHashira2.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in four phases that must stay in this order. It collects X values along Y-direction
    ''' lines, then Y values along X-direction lines, then points lying on diagonal lines for both
    ''' lists. Finally it writes the table headers and looks up column positions against them.
    ''' </summary>
    Private Sub ZahyoSantei()
        Dim zz As Integer
        Dim yy As Integer
        Dim zahyo As Single
        Dim sw1 As Integer
        Dim sw2 As Integer

        Dim i1 As Integer
        Dim i2 As Integer
        Dim i3 As Integer


        ' Both lists are emptied, so each call rebuilds the result from the current shared arrays
        ' rather than adding to an earlier run.
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()

        ' JikuHyoji is a shared field set to 1 for the X-gathering phase and to 2 for the
        ' Y-gathering phase below.
        JikuHyoji = 1

        ' Finds the smallest column-9 number among kind-2 rows whose column 7 is 2. A value of 0
        ' means none found yet, so when no row qualifies YTori stays 0.
        YTori = 0
        For i1 = 1 To SinCount
            If SinData(i1, 0) = 2 And SinData(i1, 7) = 2 Then
                If YTori = 0 Then
                    YTori = SinData(i1, 9)
                Else
                    If YTori > SinData(i1, 9) Then
                        YTori = SinData(i1, 9)
                    End If
                End If
            End If
        Next i1

        ' Visits the kind-2 lines in ascending order of their column-9 number. After gathering for
        ' the current YTori, the search below jumps to the next larger number and Continue Do
        ' starts a new pass. For example, with numbers 1, 2 and 4 and YSinCount 4, passes run for
        ' 1, 2 and 4, and 3 is skipped.
        Do
            For i1 = 1 To SinCount
                If SinData(i1, 0) = 2 And SinData(i1, 9) = YTori Then
                    For i2 = 1 To LineCount

                        ' Only CadData rows of type 4, 41 or 6 supply points; columns 1 and 2 hold
                        ' the first point's X and Y.
                        If CadData(i2, 0) = 4 Or CadData(i2, 0) = 41 Or CadData(i2, 0) = 6 Then
                            ' A point whose Y lies within SakuzuGosa of this line's Y (SinData
                            ' column 2) contributes its X coordinate.
                            If CadData(i2, 2) >= SinData(i1, 2) - SakuzuGosa And CadData(i2, 2) <= SinData(i1, 2) + SakuzuGosa Then
                                sw1 = 0
                                ' Duplicate test: any existing entry within SakuzuGosa of the new
                                ' X sets sw1, so near-equal values collapse into the first one
                                ' added.
                                For i3 = 0 To ListBox1.Items.Count - 1
                                    If (Val(ListBox1.Items(i3).ToString) - 500000) / 10 >= CadData(i2, 1) - SakuzuGosa And (Val(ListBox1.Items(i3).ToString) - 500000) / 10 <= CadData(i2, 1) + SakuzuGosa Then
                                        sw1 = 1
                                    End If
                                Next i3
                                If sw1 = 0 Then
                                    ' For example, X=1234.5 is stored as 512345 and decodes back
                                    ' to 1234.5, and X=-300 is stored as 497000.
                                    ListBox1.Items.Add(CadData(i2, 1) * 10 + 500000)
                                End If
                            End If

                            ' Types 4 and 41 also carry a second point in columns 3 and 4, which
                            ' is tested the same way; type 6 contributes only its first point.
                            If (CadData(i2, 0) = 4 Or CadData(i2, 0) = 41) And CadData(i2, 4) >= SinData(i1, 2) - SakuzuGosa And CadData(i2, 4) <= SinData(i1, 2) + SakuzuGosa Then
                                sw1 = 0
                                For i3 = 0 To ListBox1.Items.Count - 1
                                    If (Val(ListBox1.Items(i3).ToString) - 500000) / 10 >= CadData(i2, 3) - SakuzuGosa And (Val(ListBox1.Items(i3).ToString) - 500000) / 10 <= CadData(i2, 3) + SakuzuGosa Then
                                        sw1 = 1
                                    End If
                                Next i3
                                If sw1 = 0 Then
                                    ListBox1.Items.Add(CadData(i2, 3) * 10 + 500000)
                                End If
                            End If
                        End If
                    Next i2
                End If
            Next i1

            ' Searches for the next number above YTori, up to YSinCount, held by a kind-2 row
            ' whose column 7 is 2. Because YTori+1 is tried first, the smallest such number wins.
            If YTori < YSinCount Then
                For i2 = 1 To YSinCount - YTori
                    For i1 = 1 To SinCount
                        If SinData(i1, 0) = 2 And SinData(i1, 7) = 2 And YTori + i2 = SinData(i1, 9) Then
                            YTori = SinData(i1, 9)
                            Continue Do
                        End If
                    Next i1
                Next i2
            End If
            ' Reached only when no larger number exists, which ends the ascending walk.
            Exit Do
        Loop

        ' Adds the X (SinData column 1) of each kind-1 line whose column 7 is 2, so a grid line
        ' with no drawn point on it still gets a node, subject to the same duplicate test.
        For i1 = 1 To SinCount
            If SinData(i1, 0) = 1 And SinData(i1, 7) = 2 Then
                sw1 = 0
                For i2 = 0 To ListBox1.Items.Count - 1
                    If (Val(ListBox1.Items(i2).ToString) - 500000) / 10 >= SinData(i1, 1) - SakuzuGosa And (Val(ListBox1.Items(i2).ToString) - 500000) / 10 <= SinData(i1, 1) + SakuzuGosa Then
                        sw1 = 1
                    End If
                Next i2
                If sw1 = 0 Then
                    ListBox1.Items.Add(SinData(i1, 1) * 10 + 500000)
                End If
            End If
        Next i1

        ' The second phase mirrors the first with the axes swapped. Kind-1 lines fix X in column
        ' 1, matched points contribute their Y, and results go to ListBox2 with sw2 as the
        ' duplicate flag.
        JikuHyoji = 2

        ' Smallest column-9 number among kind-1 rows whose column 7 is 2, with 0 meaning none
        ' found, as for YTori.
        XTori = 0
        For i1 = 1 To SinCount
            If SinData(i1, 0) = 1 And SinData(i1, 7) = 2 Then
                If XTori = 0 Then
                    XTori = SinData(i1, 9)
                Else
                    If XTori > SinData(i1, 9) Then
                        XTori = SinData(i1, 9)
                    End If
                End If
            End If
        Next i1

        Do
            For i1 = 1 To SinCount
                If JikuHyoji = 2 And SinData(i1, 0) = 1 And SinData(i1, 9) = XTori Then
                    For i2 = 1 To LineCount
                        If CadData(i2, 0) = 4 Or CadData(i2, 0) = 41 Or CadData(i2, 0) = 6 Then
                            ' A point whose X is within SakuzuGosa of the line's X contributes its
                            ' Y from column 2.
                            If CadData(i2, 1) >= SinData(i1, 1) - SakuzuGosa And CadData(i2, 1) <= SinData(i1, 1) + SakuzuGosa Then
                                sw2 = 0
                                For i3 = 0 To ListBox2.Items.Count - 1
                                    If (Val(ListBox2.Items(i3).ToString) - 500000) / 10 >= CadData(i2, 2) - SakuzuGosa And (Val(ListBox2.Items(i3).ToString) - 500000) / 10 <= CadData(i2, 2) + SakuzuGosa Then
                                        sw2 = 1
                                    End If
                                Next i3
                                If sw2 = 0 Then
                                    ListBox2.Items.Add(CadData(i2, 2) * 10 + 500000)
                                End If
                            End If
                            ' For the second point of types 4 and 41, the X in column 3 is
                            ' compared and the Y in column 4 is added.
                            If (CadData(i2, 0) = 4 Or CadData(i2, 0) = 41) And CadData(i2, 3) >= SinData(i1, 1) - SakuzuGosa And CadData(i2, 3) <= SinData(i1, 1) + SakuzuGosa Then
                                sw2 = 0
                                For i3 = 0 To ListBox2.Items.Count - 1
                                    If (Val(ListBox2.Items(i3).ToString) - 500000) / 10 >= CadData(i2, 4) - SakuzuGosa And (Val(ListBox2.Items(i3).ToString) - 500000) / 10 <= CadData(i2, 4) + SakuzuGosa Then
                                        sw2 = 1
                                    End If
                                Next i3
                                If sw2 = 0 Then
                                    ListBox2.Items.Add(CadData(i2, 4) * 10 + 500000)
                                End If
                            End If
                        End If
                    Next i2
                End If
            Next i1

            ' Same next-number search as for YTori, bounded by XSinCount.
            If XTori < XSinCount Then
                For i2 = 1 To XSinCount - XTori
                    For i1 = 1 To SinCount
                        If SinData(i1, 0) = 1 And SinData(i1, 7) = 2 And XTori + i2 = SinData(i1, 9) Then
                            XTori = SinData(i1, 9)
                            Continue Do
                        End If
                    Next i1
                Next i2
            End If
            Exit Do
        Loop

        ' Adds the Y of each kind-2 line whose column 7 is 2 to ListBox2.
        For i1 = 1 To SinCount
            If JikuHyoji = 2 And SinData(i1, 0) = 2 And SinData(i1, 7) = 2 Then
                sw2 = 0
                For i2 = 0 To ListBox2.Items.Count - 1
                    If (Val(ListBox2.Items(i2).ToString) - 500000) / 10 >= SinData(i1, 2) - SakuzuGosa And (Val(ListBox2.Items(i2).ToString) - 500000) / 10 <= SinData(i1, 2) + SakuzuGosa Then
                        sw2 = 1
                    End If
                Next i2
                If sw2 = 0 Then
                    ListBox2.Items.Add(SinData(i1, 2) * 10 + 500000)
                End If
            End If

        Next i1

        '設計斜梁を座標定義に追加
        If NanameSinCount <> 0 Then
            ' Each diagonal row holds a start point in columns 1 and 2 and an end point in columns
            ' 3 and 4. Kind 3 is treated as Y depending on X, and kind 4 as X depending on Y.
            For i1 = 1 To NanameSinCount
                If NanameSinData(i1, 0) = 3 Then
                    ' Slope dY/dX used to predict the line's Y at a point's X. For example, from
                    ' (0,0) to (1000,500) the slope is 0.5. A point at X=400 is then expected at
                    ' Y=200 and matches if its Y is within SakuzuGosa of 200.
                    zahyo = (NanameSinData(i1, 4) - NanameSinData(i1, 2)) / (NanameSinData(i1, 3) - NanameSinData(i1, 1))
                    For i2 = 1 To LineCount
                        ' Only points whose X lies between column 1 minus SakuzuGosa and column 3
                        ' plus SakuzuGosa are tested, so a row whose start X exceeds its end X
                        ' matches no point.
                        If (CadData(i2, 0) = 4 Or CadData(i2, 0) = 41 Or CadData(i2, 0) = 6) And CadData(i2, 1) >= NanameSinData(i1, 1) - SakuzuGosa And CadData(i2, 1) <= NanameSinData(i1, 3) + SakuzuGosa Then

                            ' A point on the diagonal within tolerance adds its X to ListBox1 and
                            ' its Y to ListBox2, each with its own duplicate test, so it becomes
                            ' both an X node and a Y node.
                            If CadData(i2, 2) >= (CadData(i2, 1) - NanameSinData(i1, 1)) * zahyo + NanameSinData(i1, 2) - SakuzuGosa And CadData(i2, 2) <= (CadData(i2, 1) - NanameSinData(i1, 1)) * zahyo + NanameSinData(i1, 2) + SakuzuGosa Then
                                sw1 = 0
                                For i3 = 0 To ListBox1.Items.Count - 1
                                    If (Val(ListBox1.Items(i3).ToString) - 500000) / 10 >= CadData(i2, 1) - SakuzuGosa And (Val(ListBox1.Items(i3).ToString) - 500000) / 10 <= CadData(i2, 1) + SakuzuGosa Then
                                        sw1 = 1
                                    End If
                                Next i3
                                If sw1 = 0 Then
                                    ListBox1.Items.Add(CadData(i2, 1) * 10 + 500000)
                                End If

                                sw2 = 0
                                For i3 = 0 To ListBox2.Items.Count - 1
                                    If (Val(ListBox2.Items(i3).ToString) - 500000) / 10 >= CadData(i2, 2) - SakuzuGosa And (Val(ListBox2.Items(i3).ToString) - 500000) / 10 <= CadData(i2, 2) + SakuzuGosa Then
                                        sw2 = 1
                                    End If
                                Next i3
                                If sw2 = 0 Then
                                    ListBox2.Items.Add(CadData(i2, 2) * 10 + 500000)
                                End If
                            End If
                        End If

                        ' The second point of types 4 and 41 is tested against the same line using
                        ' columns 3 and 4.
                        If (CadData(i2, 0) = 4 Or CadData(i2, 0) = 41) And CadData(i2, 3) >= NanameSinData(i1, 1) - SakuzuGosa And CadData(i2, 3) <= NanameSinData(i1, 3) + SakuzuGosa Then
                            If CadData(i2, 4) >= (CadData(i2, 3) - NanameSinData(i1, 1)) * zahyo + NanameSinData(i1, 2) - SakuzuGosa And CadData(i2, 4) <= (CadData(i2, 3) - NanameSinData(i1, 1)) * zahyo + NanameSinData(i1, 2) + SakuzuGosa Then
                                sw1 = 0
                                For i3 = 0 To ListBox1.Items.Count - 1
                                    If (Val(ListBox1.Items(i3).ToString) - 500000) / 10 >= CadData(i2, 3) - SakuzuGosa And (Val(ListBox1.Items(i3).ToString) - 500000) / 10 <= CadData(i2, 3) + SakuzuGosa Then
                                        sw1 = 1
                                    End If
                                Next i3
                                If sw1 = 0 Then
                                    ListBox1.Items.Add(CadData(i2, 3) * 10 + 500000)
                                End If

                                sw2 = 0
                                For i3 = 0 To ListBox2.Items.Count - 1
                                    If (Val(ListBox2.Items(i3).ToString) - 500000) / 10 >= CadData(i2, 4) - SakuzuGosa And (Val(ListBox2.Items(i3).ToString) - 500000) / 10 <= CadData(i2, 4) + SakuzuGosa Then
                                        sw2 = 1
                                    End If
                                Next i3
                                If sw2 = 0 Then
                                    ListBox2.Items.Add(CadData(i2, 4) * 10 + 500000)
                                End If
                            End If
                        End If
                    Next i2

                ElseIf NanameSinData(i1, 0) = 4 Then
                    ' Kind 4 swaps the roles: the factor is dX/dY, the Y range runs from column 2
                    ' to column 4, and a point's X is compared with (Y - startY)*factor + startX.
                    ' For example, from (0,0) to (100,1000) the factor is 0.1, so a point at Y=500
                    ' must have X within SakuzuGosa of 50.
                    zahyo = (NanameSinData(i1, 3) - NanameSinData(i1, 1)) / (NanameSinData(i1, 4) - NanameSinData(i1, 2))
                    For i2 = 1 To LineCount
                        If (CadData(i2, 0) = 4 Or CadData(i2, 0) = 41 Or CadData(i2, 0) = 6) And CadData(i2, 2) >= NanameSinData(i1, 2) - SakuzuGosa And CadData(i2, 2) <= NanameSinData(i1, 4) + SakuzuGosa Then

                            If CadData(i2, 1) >= (CadData(i2, 2) - NanameSinData(i1, 2)) * zahyo + NanameSinData(i1, 1) - SakuzuGosa And CadData(i2, 1) <= (CadData(i2, 2) - NanameSinData(i1, 2)) * zahyo + NanameSinData(i1, 1) + SakuzuGosa Then
                                sw1 = 0
                                For i3 = 0 To ListBox1.Items.Count - 1
                                    If (Val(ListBox1.Items(i3).ToString) - 500000) / 10 >= CadData(i2, 1) - SakuzuGosa And (Val(ListBox1.Items(i3).ToString) - 500000) / 10 <= CadData(i2, 1) + SakuzuGosa Then
                                        sw1 = 1
                                    End If
                                Next i3
                                If sw1 = 0 Then
                                    ListBox1.Items.Add(CadData(i2, 1) * 10 + 500000)
                                End If

                                sw2 = 0
                                For i3 = 0 To ListBox2.Items.Count - 1
                                    If (Val(ListBox2.Items(i3).ToString) - 500000) / 10 >= CadData(i2, 2) - SakuzuGosa And (Val(ListBox2.Items(i3).ToString) - 500000) / 10 <= CadData(i2, 2) + SakuzuGosa Then
                                        sw2 = 1
                                    End If
                                Next i3
                                If sw2 = 0 Then
                                    ListBox2.Items.Add(CadData(i2, 2) * 10 + 500000)
                                End If
                            End If
                        End If

                        ' The second point of types 4 and 41 is tested under the same kind-4 rule.
                        If (CadData(i2, 0) = 4 Or CadData(i2, 0) = 41) And CadData(i2, 4) >= NanameSinData(i1, 2) - SakuzuGosa And CadData(i2, 4) <= NanameSinData(i1, 4) + SakuzuGosa Then
                            If CadData(i2, 3) >= (CadData(i2, 4) - NanameSinData(i1, 2)) * zahyo + NanameSinData(i1, 1) - SakuzuGosa And CadData(i2, 3) <= (CadData(i2, 4) - NanameSinData(i1, 2)) * zahyo + NanameSinData(i1, 1) + SakuzuGosa Then
                                sw1 = 0
                                For i3 = 0 To ListBox1.Items.Count - 1
                                    If (Val(ListBox1.Items(i3).ToString) - 500000) / 10 >= CadData(i2, 3) - SakuzuGosa And (Val(ListBox1.Items(i3).ToString) - 500000) / 10 <= CadData(i2, 3) + SakuzuGosa Then
                                        sw1 = 1
                                    End If
                                Next i3
                                If sw1 = 0 Then
                                    ListBox1.Items.Add(CadData(i2, 3) * 10 + 500000)
                                End If

                                sw2 = 0
                                For i3 = 0 To ListBox2.Items.Count - 1
                                    If (Val(ListBox2.Items(i3).ToString) - 500000) / 10 >= CadData(i2, 4) - SakuzuGosa And (Val(ListBox2.Items(i3).ToString) - 500000) / 10 <= CadData(i2, 4) + SakuzuGosa Then
                                        sw2 = 1
                                    End If
                                Next i3
                                If sw2 = 0 Then
                                    ListBox2.Items.Add(CadData(i2, 4) * 10 + 500000)
                                End If
                            End If
                        End If
                    Next i2
                End If
            Next i1
        End If

        ' The tables hold at most 50 nodes per axis, so entries in ListBox1 past the 50th are left
        ' out.
        SetugoTenX = ListBox1.Items.Count
        If SetugoTenX > 50 Then
            SetugoTenX = 50
        End If

        ' Node i1 of ListBox1 (counting from 0) goes to row i1+2 of all four tables, with its X in
        ' column 0 and its label in column 1. Rows 0 and 1 receive the Y headers below.
        For i1 = 0 To SetugoTenX - 1
            SetugoKekka1(i1 + 2, 0) = (Val(ListBox1.Items(i1).ToString) - 500000) / 10
            SetugoKekka2(i1 + 2, 0) = (Val(ListBox1.Items(i1).ToString) - 500000) / 10
            Hyo3Kekka1(i1 + 2, 0) = (Val(ListBox1.Items(i1).ToString) - 500000) / 10
            Hyo3Kekka2(i1 + 2, 0) = (Val(ListBox1.Items(i1).ToString) - 500000) / 10
            For i2 = 1 To SinCount
                ' A node gets the label "X" plus the column-9 number of a kind-1 line whose X is
                ' within SakuzuGosa. If several lines match, the last one in SinData wins. A node
                ' from a drawn point that lies off every X line keeps whatever column 1 already
                ' held.
                If SinData(i2, 0) = 1 And SinData(i2, 1) >= (Val(ListBox1.Items(i1).ToString) - 500000) / 10 - SakuzuGosa And SinData(i2, 1) <= (Val(ListBox1.Items(i1).ToString) - 500000) / 10 + SakuzuGosa Then
                    SetugoKekka1(i1 + 2, 1) = "X" & SinData(i2, 9)
                    SetugoKekka2(i1 + 2, 1) = "X" & SinData(i2, 9)
                    Hyo3Kekka1(i1 + 2, 1) = "X" & SinData(i2, 9)
                    Hyo3Kekka2(i1 + 2, 1) = "X" & SinData(i2, 9)
                End If
            Next i2
        Next i1

        ' Pads the unused rows with 999999 up to index 52. For example, with 3 nodes, rows 2 to 4
        ' hold coordinates and rows 5 to 52 hold 999999. The loop runs to 50 inclusive, so the
        ' tables need at least 53 rows.
        For i1 = SetugoTenX To 50
            SetugoKekka1(i1 + 2, 0) = 999999
            SetugoKekka2(i1 + 2, 0) = 999999
            Hyo3Kekka1(i1 + 2, 0) = 999999
            Hyo3Kekka2(i1 + 2, 0) = 999999
        Next i1


        ' The same 50-entry cap applies to the Y nodes.
        SetugoTenY = ListBox2.Items.Count
        If SetugoTenY > 50 Then
            SetugoTenY = 50
        End If

        For i1 = 0 To SetugoTenY - 1
            ' Y nodes are read from the end of ListBox2 backwards, so its last item becomes column
            ' 2. Y values go in row 0 and their labels in row 1.
            SetugoKekka1(0, i1 + 2) = (Val(ListBox2.Items(ListBox2.Items.Count - 1 - i1).ToString) - 500000) / 10
            SetugoKekka2(0, i1 + 2) = (Val(ListBox2.Items(ListBox2.Items.Count - 1 - i1).ToString) - 500000) / 10
            Hyo3Kekka1(0, i1 + 2) = (Val(ListBox2.Items(ListBox2.Items.Count - 1 - i1).ToString) - 500000) / 10
            Hyo3Kekka2(0, i1 + 2) = (Val(ListBox2.Items(ListBox2.Items.Count - 1 - i1).ToString) - 500000) / 10

            For i2 = 1 To SinCount
                ' The label is "Y" plus the column-9 number of a kind-2 line within SakuzuGosa of
                ' this Y, with the last match winning.
                If SinData(i2, 0) = 2 And SinData(i2, 2) >= (Val(ListBox2.Items(ListBox2.Items.Count - 1 - i1).ToString) - 500000) / 10 - SakuzuGosa And SinData(i2, 2) <= (Val(ListBox2.Items(ListBox2.Items.Count - 1 - i1).ToString) - 500000) / 10 + SakuzuGosa Then
                    SetugoKekka1(1, i1 + 2) = "Y" & SinData(i2, 9)
                    SetugoKekka2(1, i1 + 2) = "Y" & SinData(i2, 9)
                    Hyo3Kekka1(1, i1 + 2) = "Y" & SinData(i2, 9)
                    Hyo3Kekka2(1, i1 + 2) = "Y" & SinData(i2, 9)
                End If
            Next i2
        Next i1

        ' Pads the unused Y columns up to index 52 with 999999, as for X.
        For i1 = SetugoTenY To 50
            SetugoKekka1(0, i1 + 2) = 999999
            SetugoKekka2(0, i1 + 2) = 999999
            Hyo3Kekka1(0, i1 + 2) = 999999
            Hyo3Kekka2(0, i1 + 2) = 999999
        Next i1

        '（3）’第一本柱を判定するためには、集計表１、集計表２の節点が確定している必要がある

        HyoList1Count = SetugoTenX
        HyoList2Count = SetugoTenY

        '（1）東西
        '（2）南北
        For i1 = 1 To LineCount
            ' The X and Y of each type-8 CadData row are looked up in the SetugoKekka1 headers to
            ' find a column index zz and a row index yy.
            If CadData(i1, 0) = 8 Then
                sw1 = 0
                sw2 = 0
                i3 = 0
                ' Both axes are scanned in the same pass over i3 from 0 to 49, and the scan stops
                ' once both are found. The 999999 padding matches only a coordinate near that
                ' value. A point off either axis leaves sw1 or sw2 at 0.
                Do
                    '(1)東西の時
                    '(1,軸)軸の座標の比較
                    If CadData(i1, 1) >= Val(SetugoKekka1(i3 + 2, 0)) - SakuzuGosa And CadData(i1, 1) <= Val(SetugoKekka1(i3 + 2, 0)) + SakuzuGosa Then
                        ' The index counts from 1: header row i3+2 maps to i3+1, so the first X
                        ' node gives zz=1; yy is derived the same way.
                        zz = i3 + 1
                        sw1 = 1
                    End If
                    '(2)(2,軸)軸の座標の比較
                    If CadData(i1, 2) >= Val(SetugoKekka1(0, i3 + 2)) - SakuzuGosa And CadData(i1, 2) <= Val(SetugoKekka1(0, i3 + 2)) + SakuzuGosa Then
                        yy = i3 + 1
                        sw2 = 1
                    End If
                    If sw1 = 1 And sw2 = 1 Then
                        Exit Do
                    End If
                    i3 = i3 + 1
                Loop While i3 <= 49
                ' Marks only when both coordinates fall on nodes. Otherwise zz and yy may still
                ' hold values from an earlier row, so this check must stay.
                If sw1 = 1 And sw2 = 1 Then
                    ToshiHasira(zz, yy) = "有"
                End If
            End If
        Next i1

        For i1 = 1 To LineCount
            ' Type-9 rows use the same lookup. CadData column 8 then chooses the target: 1 marks
            ' SumiHashira1, 2 marks SumiHashira2, and any other value marks neither.
            If CadData(i1, 0) = 9 Then
                sw1 = 0
                sw2 = 0
                i3 = 0
                Do
                    '(1)東西の時
                    '(1,軸)軸の座標の比較
                    If CadData(i1, 1) >= Val(SetugoKekka1(i3 + 2, 0)) - SakuzuGosa And CadData(i1, 1) <= Val(SetugoKekka1(i3 + 2, 0)) + SakuzuGosa Then
                        zz = i3 + 1
                        sw1 = 1
                    End If
                    '(2)(2,軸)軸の座標の比較
                    If CadData(i1, 2) >= Val(SetugoKekka1(0, i3 + 2)) - SakuzuGosa And CadData(i1, 2) <= Val(SetugoKekka1(0, i3 + 2)) + SakuzuGosa Then
                        yy = i3 + 1
                        sw2 = 1
                    End If
                    If sw1 = 1 And sw2 = 1 Then
                        Exit Do
                    End If
                    i3 = i3 + 1
                Loop While i3 <= 49
                If sw1 = 1 And sw2 = 1 Then
                    If CadData(i1, 8) = 1 Then
                        SumiHashira1(zz, yy) = "有"
                    ElseIf CadData(i1, 8) = 2 Then
                        SumiHashira2(zz, yy) = "有"
                    End If
                End If
            End If
        Next i1


        For i1 = 1 To LineCount
            If CadData(i1, 0) = 400 Then
                sw1 = 0
                sw2 = 0
                i3 = 0
                Do
                    '(1)東西の時
                    '(1,軸)軸の座標の比較
                    If CadData(i1, 1) >= Val(SetugoKekka1(i3 + 2, 0)) - SakuzuGosa And CadData(i1, 1) <= Val(SetugoKekka1(i3 + 2, 0)) + SakuzuGosa Then
                        zz = i3 + 1
                        sw1 = 1
                    End If
                    '(2)(2,軸)軸の座標の比較
                    If CadData(i1, 2) >= Val(SetugoKekka1(0, i3 + 2)) - SakuzuGosa And CadData(i1, 2) <= Val(SetugoKekka1(0, i3 + 2)) + SakuzuGosa Then
                        yy = i3 + 1
                        sw2 = 1
                    End If
                    If sw1 = 1 And sw2 = 1 Then
                        Exit Do
                    End If
                    i3 = i3 + 1
                Loop While i3 <= 49
            End If
        Next i1
    End Sub
End Class
