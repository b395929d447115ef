' Collects the distinct X and Y coordinates where drawn elements meet grid lines and diagonal
' lines, writes them as row and column headers into four result tables, and marks through columns
' and corner columns in cells addressed by those headers. ZahyoSantei uses ListBox1 for X values
' and ListBox2 for Y values as working lists. Each coordinate is stored encoded as value*10+500000
' and decoded with (Val(text)-500000)/10. Grid lines come from SinData, diagonals from
' NanameSinData and elements from CadData, all compared within the tolerance SakuzuGosa. The
' headers must be written before the column passes at the end, because those passes locate each
' column by matching against them.
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both lists are cleared first, so every call rebuilds the headers from scratch rather than
    ''' adding to an earlier result.
    ''' </summary>
    Private Sub ZahyoSantei()
        Dim HyoX As Integer
        Dim HyoY As Integer
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        '基準線の位置をもとめる
        JikuHyoji = 1
        ' YTori becomes the smallest nonzero column-9 index among type-2 grid rows whose column 7
        ' is 2. A zero index counts as not yet set and is replaced by the next candidate. If no
        ' row qualifies, YTori stays 0.
        YTori = 0
        Dim i, j, k As Integer
        Dim TugiAri As Boolean
        For k = 1 To SinCount
            If SinData(k, 0) = 2 And SinData(k, 7) = 2 Then
                If YTori = 0 Then
                    YTori = SinData(k, 9)
                Else
                    If YTori > SinData(k, 9) Then
                        YTori = SinData(k, 9)
                    End If
                End If
            End If
        Next k
        ' Walks the type-2 grid rows in ascending column-9 order, one index per pass. Each pass
        ' handles every type-2 row with the current index, whatever its column 7.
        Do
            For i = 1 To SinCount
                If SinData(i, 0) = 2 And SinData(i, 9) = YTori Then
                    For k = 1 To LineCount
                        ' Only element kinds 4, 41 and 6 are considered. Kind 6 contributes only
                        ' its first endpoint (columns 1,2), while 4 and 41 can also contribute the
                        ' second endpoint below.
                        If CadData(k, 0) = 4 Or CadData(k, 0) = 41 Or CadData(k, 0) = 6 Then
                            '垂直線以外
                            If CadData(k, 2) >= SinData(i, 2) - SakuzuGosa And CadData(k, 2) <= SinData(i, 2) + SakuzuGosa Then
                                '左端　重複チェック
                                HyoX = 0
                                ' The X value is skipped if any stored entry decodes to within
                                ' SakuzuGosa of it. For example, with SakuzuGosa 1 and 1820
                                ' already stored as 518200, an endpoint at X 1820.5 is not added
                                ' again.
                                For j = 0 To ListBox1.Items.Count - 1
                                    If ((Val(ListBox1.Items(j).ToString) - 500000) / 10) >= CadData(k, 1) - SakuzuGosa And ((Val(ListBox1.Items(j).ToString) - 500000) / 10) <= CadData(k, 1) + SakuzuGosa Then
                                        HyoX = 1
                                    End If
                                Next j
                                If HyoX = 0 Then
                                    ' Stored encoded: an X of 1820 becomes 518200. The +500000
                                    ' offset keeps the encoded number positive for any X above
                                    ' -50000.
                                    ListBox1.Items.Add(CadData(k, 1) * 10 + 500000)
                                End If
                            End If
                            ' The second endpoint (columns 3,4) is tested on its own, so one
                            ' element adds both of its X values when both ends lie on the grid
                            ' line.
                            If (CadData(k, 0) = 4 Or CadData(k, 0) = 41) And CadData(k, 4) >= SinData(i, 2) - SakuzuGosa And CadData(k, 4) <= SinData(i, 2) + SakuzuGosa Then
                                '右端　重複チェック
                                HyoX = 0
                                For j = 0 To ListBox1.Items.Count - 1
                                    If ((Val(ListBox1.Items(j).ToString) - 500000) / 10) >= CadData(k, 3) - SakuzuGosa And ((Val(ListBox1.Items(j).ToString) - 500000) / 10) <= CadData(k, 3) + SakuzuGosa Then
                                        HyoX = 1
                                    End If
                                Next j
                                If HyoX = 0 Then
                                    ListBox1.Items.Add(CadData(k, 3) * 10 + 500000)
                                End If
                            End If
                        End If
                    Next k
                End If
            Next i
            ' Searches upward from YTori+1 to YSinCount for the next index used by a type-2 row
            ' with column 7 equal to 2, skipping gaps. With indices 1, 2 and 4 and YSinCount 4,
            ' passes run for 1, 2 and 4, then the loop stops. Indices above YSinCount are never
            ' visited.
            TugiAri = False
            If YTori < YSinCount Then
                For i = 1 To YSinCount - YTori
                    For k = 1 To SinCount
                        If SinData(k, 0) = 2 And SinData(k, 7) = 2 And YTori + i = SinData(k, 9) Then
                            YTori = SinData(k, 9)
                            TugiAri = True
                            Exit For
                        End If
                    Next k
                    If TugiAri Then
                        Exit For
                    End If
                Next i
            End If
        Loop While TugiAri
        ' The progress bar is set to fixed steps 12, 14, 16 and 18 as each stage of this method
        ' completes.
        maincad.ProgressBar進捗.Value = 12 '進捗状況バー
        '通り芯の座標を出す
        For i = 1 To SinCount
            ' Adds the X position (column 1) of each type-1 grid row with column 7 equal to 2.
            ' Grid lines that no element ends on still get a header value.
            If SinData(i, 0) = 1 And SinData(i, 7) = 2 Then
                HyoX = 0
                For j = 0 To ListBox1.Items.Count - 1
                    If ((Val(ListBox1.Items(j).ToString) - 500000) / 10) >= SinData(i, 1) - SakuzuGosa And ((Val(ListBox1.Items(j).ToString) - 500000) / 10) <= SinData(i, 1) + SakuzuGosa Then
                        HyoX = 1
                    End If
                Next j
                If HyoX = 0 Then
                    ListBox1.Items.Add((SinData(i, 1)) * 10 + 500000)
                End If
            End If
        Next i
        ' JikuHyoji is 1 during the X pass and 2 from here on. The JikuHyoji = 2 tests below
        ' therefore always hold within this method.
        JikuHyoji = 2
        '基準線の位置をもとめる
        XTori = 0
        ' Same minimum search as for YTori, now over type-1 grid rows, with zero again treated as
        ' unset.
        For i = 1 To SinCount
            If SinData(i, 0) = 1 And SinData(i, 7) = 2 Then
                If XTori = 0 Then
                    XTori = SinData(i, 9)
                Else
                    If XTori > SinData(i, 9) Then
                        XTori = SinData(i, 9)
                    End If
                End If
            End If
        Next i
        ' Mirrors the X pass with the axes swapped. An element whose first endpoint X (column 1),
        ' or for kinds 4 and 41 whose second endpoint X (column 3), lies on a type-1 grid line
        ' contributes its Y (column 2 or 4) to ListBox2.
        Do
            For i = 1 To SinCount
                If JikuHyoji = 2 And SinData(i, 0) = 1 And SinData(i, 9) = XTori Then
                    For k = 1 To LineCount
                        If CadData(k, 0) = 4 Or CadData(k, 0) = 41 Or CadData(k, 0) = 6 Then
                            '垂直線以外
                            If CadData(k, 1) >= SinData(i, 1) - SakuzuGosa And CadData(k, 1) <= SinData(i, 1) + SakuzuGosa Then
                                '左端　重複チェック
                                HyoY = 0
                                For j = 0 To ListBox2.Items.Count - 1
                                    If ((Val(ListBox2.Items(j).ToString) - 500000) / 10) >= CadData(k, 2) - SakuzuGosa And ((Val(ListBox2.Items(j).ToString) - 500000) / 10) <= CadData(k, 2) + SakuzuGosa Then
                                        HyoY = 1
                                    End If
                                Next j
                                If HyoY = 0 Then
                                    ListBox2.Items.Add(CadData(k, 2) * 10 + 500000)
                                End If
                            End If
                            If (CadData(k, 0) = 4 Or CadData(k, 0) = 41) And CadData(k, 3) >= SinData(i, 1) - SakuzuGosa And CadData(k, 3) <= SinData(i, 1) + SakuzuGosa Then
                                '右端　重複チェック
                                HyoY = 0
                                For j = 0 To ListBox2.Items.Count - 1
                                    If ((Val(ListBox2.Items(j).ToString) - 500000) / 10) >= CadData(k, 4) - SakuzuGosa And ((Val(ListBox2.Items(j).ToString) - 500000) / 10) <= CadData(k, 4) + SakuzuGosa Then
                                        HyoY = 1
                                    End If
                                Next j
                                If HyoY = 0 Then
                                    ListBox2.Items.Add(CadData(k, 4) * 10 + 500000)
                                End If
                            End If
                        End If
                    Next k
                End If
            Next i
            TugiAri = False
            ' Advances XTori the same way YTori was advanced, bounded by XSinCount.
            If XTori < XSinCount Then
                For i = 1 To XSinCount - XTori
                    For k = 1 To SinCount
                        If SinData(k, 0) = 1 And SinData(k, 7) = 2 And XTori + i = SinData(k, 9) Then
                            XTori = SinData(k, 9)
                            TugiAri = True
                            Exit For
                        End If
                    Next k
                    If TugiAri Then
                        Exit For
                    End If
                Next i
            End If
        Loop While TugiAri
        maincad.ProgressBar進捗.Value = 14 '進捗状況バー
        '通り芯の座標を出す
        For i = 1 To SinCount
            ' Adds the Y position (column 2) of each type-2 grid row with column 7 equal to 2,
            ' deduplicated within tolerance.
            If JikuHyoji = 2 And SinData(i, 0) = 2 And SinData(i, 7) = 2 Then
                HyoY = 0
                For j = 0 To ListBox2.Items.Count - 1
                    If ((Val(ListBox2.Items(j).ToString) - 500000) / 10) >= SinData(i, 2) - SakuzuGosa And ((Val(ListBox2.Items(j).ToString) - 500000) / 10) <= SinData(i, 2) + SakuzuGosa Then
                        HyoY = 1
                    End If
                Next j
                If HyoY = 0 Then
                    ListBox2.Items.Add((SinData(i, 2)) * 10 + 500000)
                End If
            End If
        Next i
        Dim kaku As Single
        ' Diagonal rows of kind 3 are treated as Y as a function of X, and rows of kind 4 as X as
        ' a function of Y. Any other kind is ignored.
        If NanameSinCount <> 0 Then
            '斜め芯の座標を出す
            For i = 1 To NanameSinCount
                If NanameSinData(i, 0) = 3 Then
                    ' The slope is dY/dX between (columns 1,2) and (columns 3,4), held in a
                    ' Single. From (0,0) to (1000,500) it is 0.5, so an endpoint at X 400 must lie
                    ' within SakuzuGosa of Y 200. The X range test needs column 1 not greater than
                    ' column 3; otherwise no endpoint can pass.
                    kaku = (NanameSinData(i, 4) - NanameSinData(i, 2)) / (NanameSinData(i, 3) - NanameSinData(i, 1))
                    For k = 1 To LineCount
                        If (CadData(k, 0) = 4 Or CadData(k, 0) = 41 Or CadData(k, 0) = 6) And CadData(k, 1) >= NanameSinData(i, 1) - SakuzuGosa And CadData(k, 1) <= NanameSinData(i, 3) + SakuzuGosa Then
                            ' An endpoint found on the diagonal adds both its X to ListBox1 and
                            ' its Y to ListBox2, each with its own duplicate check.
                            If CadData(k, 2) >= (CadData(k, 1) - NanameSinData(i, 1)) * kaku + NanameSinData(i, 2) - SakuzuGosa And CadData(k, 2) <= (CadData(k, 1) - NanameSinData(i, 1)) * kaku + NanameSinData(i, 2) + SakuzuGosa Then
                                '左端　重複チェック
                                HyoX = 0
                                For j = 0 To ListBox1.Items.Count - 1
                                    If ((Val(ListBox1.Items(j).ToString) - 500000) / 10) >= CadData(k, 1) - SakuzuGosa And ((Val(ListBox1.Items(j).ToString) - 500000) / 10) <= CadData(k, 1) + SakuzuGosa Then
                                        HyoX = 1
                                    End If
                                Next j
                                If HyoX = 0 Then
                                    ListBox1.Items.Add(CadData(k, 1) * 10 + 500000)
                                End If
                                'Y座標に変換して左端　重複チェック
                                HyoY = 0
                                For j = 0 To ListBox2.Items.Count - 1
                                    If ((Val(ListBox2.Items(j).ToString) - 500000) / 10) >= CadData(k, 2) - SakuzuGosa And ((Val(ListBox2.Items(j).ToString) - 500000) / 10) <= CadData(k, 2) + SakuzuGosa Then
                                        HyoY = 1
                                    End If
                                Next j
                                If HyoY = 0 Then
                                    ListBox2.Items.Add(CadData(k, 2) * 10 + 500000)
                                End If
                            End If
                        End If
                        ' The second endpoint of kinds 4 and 41 is tested against the same
                        ' diagonal, using columns 3 and 4 in place of 1 and 2.
                        If (CadData(k, 0) = 4 Or CadData(k, 0) = 41) And CadData(k, 3) >= NanameSinData(i, 1) - SakuzuGosa And CadData(k, 3) <= NanameSinData(i, 3) + SakuzuGosa Then
                            If CadData(k, 4) >= (CadData(k, 3) - NanameSinData(i, 1)) * kaku + NanameSinData(i, 2) - SakuzuGosa And CadData(k, 4) <= (CadData(k, 3) - NanameSinData(i, 1)) * kaku + NanameSinData(i, 2) + SakuzuGosa Then
                                '右端　重複チェック
                                HyoX = 0
                                For j = 0 To ListBox1.Items.Count - 1
                                    If ((Val(ListBox1.Items(j).ToString) - 500000) / 10) >= CadData(k, 3) - SakuzuGosa And ((Val(ListBox1.Items(j).ToString) - 500000) / 10) <= CadData(k, 3) + SakuzuGosa Then
                                        HyoX = 1
                                    End If
                                Next j
                                If HyoX = 0 Then
                                    ListBox1.Items.Add(CadData(k, 3) * 10 + 500000)
                                End If
                                'Y座標に変換して右端　重複チェック
                                HyoY = 0
                                For j = 0 To ListBox2.Items.Count - 1
                                    If ((Val(ListBox2.Items(j).ToString) - 500000) / 10) >= CadData(k, 4) - SakuzuGosa And ((Val(ListBox2.Items(j).ToString) - 500000) / 10) <= CadData(k, 4) + SakuzuGosa Then
                                        HyoY = 1
                                    End If
                                Next j
                                If HyoY = 0 Then
                                    ListBox2.Items.Add(CadData(k, 4) * 10 + 500000)
                                End If
                            End If
                        End If
                    Next k
                ElseIf NanameSinData(i, 0) = 4 Then
                    'X座標が同じの筋かいの傾きを出す
                    kaku = (NanameSinData(i, 3) - NanameSinData(i, 1)) / (NanameSinData(i, 4) - NanameSinData(i, 2))
                    ' Here the slope is dX/dY, so a diagonal whose endpoints share X is handled
                    ' without the zero divisor the kind-3 formula would hit. The Y range test
                    ' needs column 2 not greater than column 4.
                    For k = 1 To LineCount
                        If (CadData(k, 0) = 4 Or CadData(k, 0) = 41 Or CadData(k, 0) = 6) And CadData(k, 2) >= NanameSinData(i, 2) - SakuzuGosa And CadData(k, 2) <= NanameSinData(i, 4) + SakuzuGosa Then
                            If CadData(k, 1) >= (CadData(k, 2) - NanameSinData(i, 2)) * kaku + NanameSinData(i, 1) - SakuzuGosa And CadData(k, 1) <= (CadData(k, 2) - NanameSinData(i, 2)) * kaku + NanameSinData(i, 1) + SakuzuGosa Then
                                '左端　重複チェック
                                HyoX = 0
                                For j = 0 To ListBox1.Items.Count - 1
                                    If ((Val(ListBox1.Items(j).ToString) - 500000) / 10) >= CadData(k, 1) - SakuzuGosa And ((Val(ListBox1.Items(j).ToString) - 500000) / 10) <= CadData(k, 1) + SakuzuGosa Then
                                        HyoX = 1
                                    End If
                                Next j
                                If HyoX = 0 Then
                                    ListBox1.Items.Add(CadData(k, 1) * 10 + 500000)
                                End If
                                'Y座標に変換して左端　重複チェック
                                HyoY = 0
                                For j = 0 To ListBox2.Items.Count - 1
                                    If ((Val(ListBox2.Items(j).ToString) - 500000) / 10) >= CadData(k, 2) - SakuzuGosa And ((Val(ListBox2.Items(j).ToString) - 500000) / 10) <= CadData(k, 2) + SakuzuGosa Then
                                        HyoY = 1
                                    End If
                                Next j
                                If HyoY = 0 Then
                                    ListBox2.Items.Add(CadData(k, 2) * 10 + 500000)
                                End If
                            End If
                        End If
                        ' Second-endpoint check for the kind-4 diagonal: column 4 must lie in the
                        ' Y range and column 3 within SakuzuGosa of the X computed from it.
                        If (CadData(k, 0) = 4 Or CadData(k, 0) = 41) And CadData(k, 4) >= NanameSinData(i, 2) - SakuzuGosa And CadData(k, 4) <= NanameSinData(i, 4) + SakuzuGosa Then
                            If CadData(k, 3) >= (CadData(k, 4) - NanameSinData(i, 2)) * kaku + NanameSinData(i, 1) - SakuzuGosa And CadData(k, 3) <= (CadData(k, 4) - NanameSinData(i, 2)) * kaku + NanameSinData(i, 1) + SakuzuGosa Then
                                '右端　重複チェック
                                HyoX = 0
                                For j = 0 To ListBox1.Items.Count - 1
                                    If ((Val(ListBox1.Items(j).ToString) - 500000) / 10) >= CadData(k, 3) - SakuzuGosa And ((Val(ListBox1.Items(j).ToString) - 500000) / 10) <= CadData(k, 3) + SakuzuGosa Then
                                        HyoX = 1
                                    End If
                                Next j
                                If HyoX = 0 Then
                                    ListBox1.Items.Add(CadData(k, 3) * 10 + 500000)
                                End If
                                'Y座標に変換して右端　重複チェック
                                HyoY = 0
                                For j = 0 To ListBox2.Items.Count - 1
                                    If ((Val(ListBox2.Items(j).ToString) - 500000) / 10) >= CadData(k, 4) - SakuzuGosa And ((Val(ListBox2.Items(j).ToString) - 500000) / 10) <= CadData(k, 4) + SakuzuGosa Then
                                        HyoY = 1
                                    End If
                                Next j
                                If HyoY = 0 Then
                                    ListBox2.Items.Add(CadData(k, 4) * 10 + 500000)
                                End If
                            End If
                        End If
                    Next k
                End If
            Next i
        End If
        maincad.ProgressBar進捗.Value = 16 '進捗状況バー
        ' At most 50 X values are kept, taken from the first entries of ListBox1 in list order.
        If ListBox1.Items.Count < 51 Then
            SetugoTenX = ListBox1.Items.Count
        Else
            SetugoTenX = 50 '50個まで
        End If
        For i = 0 To SetugoTenX - 1
            ' Row i+2 of column 0 holds the decoded X header in all four tables, so the first
            ' header is at row 2.
            SetugoKekka1(i + 2, 0) = (Val(ListBox1.Items(i).ToString) - 500000) / 10
            SetugoKekka2(i + 2, 0) = (Val(ListBox1.Items(i).ToString) - 500000) / 10
            Hyo3Kekka1(i + 2, 0) = (Val(ListBox1.Items(i).ToString) - 500000) / 10
            Hyo3Kekka2(i + 2, 0) = (Val(ListBox1.Items(i).ToString) - 500000) / 10
            For j = 1 To SinCount
                ' The row label is "X" plus the column-9 index of a type-1 grid row within
                ' tolerance of that X. When several rows match, the last one in SinData wins. With
                ' no match, the label cell is not written.
                If SinData(j, 0) = 1 And SinData(j, 1) >= (Val(ListBox1.Items(i).ToString) - 500000) / 10 - SakuzuGosa And SinData(j, 1) <= (Val(ListBox1.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then
                    SetugoKekka1(i + 2, 1) = "X" & SinData(j, 9)
                    SetugoKekka2(i + 2, 1) = "X" & SinData(j, 9)
                    Hyo3Kekka1(i + 2, 1) = "X" & SinData(j, 9)
                    Hyo3Kekka2(i + 2, 1) = "X" & SinData(j, 9)
                End If
            Next j
        Next i
        ' Rows from SetugoTenX+2 through 52 get 999999. The tolerance matches below can only hit
        ' these rows for a coordinate near 999999.
        For i = SetugoTenX To 50
            SetugoKekka1(i + 2, 0) = 999999
            SetugoKekka2(i + 2, 0) = 999999
            Hyo3Kekka1(i + 2, 0) = 999999
            Hyo3Kekka2(i + 2, 0) = 999999
        Next i
        If ListBox2.Items.Count < 51 Then
            SetugoTenY = ListBox2.Items.Count
        Else
            SetugoTenY = 50 '50個まで
        End If
        For i = 0 To SetugoTenY - 1
            ' Y headers are read from the end of ListBox2 backwards, so column 2 gets the last
            ' item. With more than 50 items, only the last 50 are used.
            SetugoKekka1(0, i + 2) = (Val(ListBox2.Items(ListBox2.Items.Count - 1 - i).ToString) - 500000) / 10
            SetugoKekka2(0, i + 2) = (Val(ListBox2.Items(ListBox2.Items.Count - 1 - i).ToString) - 500000) / 10
            Hyo3Kekka1(0, i + 2) = (Val(ListBox2.Items(ListBox2.Items.Count - 1 - i).ToString) - 500000) / 10
            Hyo3Kekka2(0, i + 2) = (Val(ListBox2.Items(ListBox2.Items.Count - 1 - i).ToString) - 500000) / 10
            For j = 1 To SinCount
                If SinData(j, 0) = 2 And SinData(j, 2) >= (Val(ListBox2.Items(ListBox2.Items.Count - 1 - i).ToString) - 500000) / 10 - SakuzuGosa And SinData(j, 2) <= (Val(ListBox2.Items(ListBox2.Items.Count - 1 - i).ToString) - 500000) / 10 + SakuzuGosa Then
                    ' Row 1 gets the label "Y" plus the column-9 index of the matching type-2 grid
                    ' row, with the last match winning.
                    SetugoKekka1(1, i + 2) = "Y" & SinData(j, 9)
                    SetugoKekka2(1, i + 2) = "Y" & SinData(j, 9)
                    Hyo3Kekka1(1, i + 2) = "Y" & SinData(j, 9)
                    Hyo3Kekka2(1, i + 2) = "Y" & SinData(j, 9)
                End If
            Next j
        Next i
        For i = SetugoTenY To 50
            SetugoKekka1(0, i + 2) = 999999
            SetugoKekka2(0, i + 2) = 999999
            Hyo3Kekka1(0, i + 2) = 999999
            Hyo3Kekka2(0, i + 2) = 999999
        Next i
        maincad.ProgressBar進捗.Value = 18 '進捗状況バー
        '通し柱
        For i = 1 To LineCount
            ' Each kind-8 element is located by matching its X (column 1) against the row headers
            ' and its Y (column 2) against the column headers. Headers are read back through Val,
            ' so numeric text and the 999999 fill compare as numbers.
            If CadData(i, 0) = 8 Then
                'Y座標
                k = 0
                j = 0
                Dim RatioY As Integer
                Dim RatioX As Integer
                Dim l As Integer
                l = 0
                ' Scans header slots 0 to 49 for both axes in one loop and stops once both have
                ' matched. X matching row 3 (l=1) and Y matching column 4 (l=2) give RatioY 2 and
                ' RatioX 3, marking ToshiHasira(2, 3). A later matching slot overwrites an earlier
                ' hit until both are found. If either axis never matches, nothing is marked.
                Do
                    If CadData(i, 1) >= Val(SetugoKekka1(l + 2, 0)) - SakuzuGosa And CadData(i, 1) <= Val(SetugoKekka1(l + 2, 0)) + SakuzuGosa Then
                        RatioY = l + 1
                        k = 1
                    End If
                    'X座標
                    If CadData(i, 2) >= Val(SetugoKekka1(0, l + 2)) - SakuzuGosa And CadData(i, 2) <= Val(SetugoKekka1(0, l + 2)) + SakuzuGosa Then
                        RatioX = l + 1
                        j = 1
                    End If
                    If k = 1 And j = 1 Then
                        ToshiHasira(RatioY, RatioX) = "有"
                        Exit Do
                    End If
                    l = l + 1
                Loop Until l > 49
            End If
        Next i
        '隅柱
        For i = 1 To LineCount
            ' Same lookup for kind-9 elements. Column 8 chooses SumiHashira1 (value 1) or
            ' SumiHashira2 (value 2); any other value marks nothing but still ends the scan.
            If CadData(i, 0) = 9 Then
                'Y座標
                k = 0
                j = 0
                Dim RatioY As Integer
                Dim RatioX As Integer
                Dim l As Integer
                l = 0
                Do
                    If CadData(i, 1) >= Val(SetugoKekka1(l + 2, 0)) - SakuzuGosa And CadData(i, 1) <= Val(SetugoKekka1(l + 2, 0)) + SakuzuGosa Then
                        RatioY = l + 1
                        k = 1
                    End If
                    'X座標
                    If CadData(i, 2) >= Val(SetugoKekka1(0, l + 2)) - SakuzuGosa And CadData(i, 2) <= Val(SetugoKekka1(0, l + 2)) + SakuzuGosa Then
                        RatioX = l + 1
                        j = 1
                    End If
                    If k = 1 And j = 1 Then
                        If CadData(i, 8) = 1 Then
                            SumiHashira1(RatioY, RatioX) = "有"
                        ElseIf CadData(i, 8) = 2 Then
                            SumiHashira2(RatioY, RatioX) = "有"
                        End If
                        Exit Do
                    End If
                    l = l + 1
                Loop Until l > 49
            End If
        Next i
        '隅柱2
        For i = 1 To LineCount
            ' Repeats the lookup for kind-9 elements with column 8 equal to 2, this time against
            ' the SetugoKekka2 headers. Within this method those headers hold the same values as
            ' SetugoKekka1, so this pass marks the same SumiHashira2 cells as the previous pass.
            If CadData(i, 8) = 2 And CadData(i, 0) = 9 Then
                'Y座標
                k = 0
                j = 0
                Dim RatioY As Integer
                Dim RatioX As Integer
                Dim l As Integer
                l = 0
                Do
                    If CadData(i, 1) >= Val(SetugoKekka2(l + 2, 0)) - SakuzuGosa And CadData(i, 1) <= Val(SetugoKekka2(l + 2, 0)) + SakuzuGosa Then
                        RatioY = l + 1
                        k = 1
                    End If
                    'X座標
                    If CadData(i, 2) >= Val(SetugoKekka2(0, l + 2)) - SakuzuGosa And CadData(i, 2) <= Val(SetugoKekka2(0, l + 2)) + SakuzuGosa Then
                        RatioX = l + 1
                        j = 1
                    End If
                    If k = 1 And j = 1 Then
                        SumiHashira2(RatioY, RatioX) = "有"
                        Exit Do
                    End If
                    l = l + 1
                Loop Until l > 49
            End If
        Next i
    End Sub
End Class
