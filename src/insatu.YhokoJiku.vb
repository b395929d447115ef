' Merges per-symbol values into two result tables (SetugoKekka1 and SetugoKekka2), with their
' labels (Hyo3Kekka1/2) and status codes (SetugoSiyo1/2), handling one horizontal symbol per pass
' in ascending order. Each pass clears the KenkokuSetugo1/2 work arrays and calls WidthSantei,
' SetugouKeisanY and SetugouKeisan2. It then finds the symbol's row in the result tables and
' copies in the largest matching value for each column. A final pass marks cells where the second
' table's value is larger and, if NanameSinCount is 0, blanks those marked cells in the first
' table.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads header text from row 0 and from column 1 of SetugoKekka1 and SetugoKekka2, so those
    ''' must already be filled when this is called; every pass writes into those same shared tables.
    ''' </summary>
    Private Sub YhokoJiku()

        Dim i, j As Integer
        Dim Kensu As Object
        Dim H3Temp1 As String = ""
        Dim H3Temp2 As String = ""

        JikuHyoji = 2

        '横符号を求める
        XTori = 0
        ' Keeps the smallest column-9 value among rows whose columns 0 and 7 are 1 and 2; values
        ' 7, 3, 5 give 3. XTori = 0 means not yet set, so it stays 0 if no row qualifies.
        For i = 1 To SinCount
            If (SinData(i, 0) = 1 And SinData(i, 7) = 2) Then
                If XTori = 0 Then
                    XTori = SinData(i, 9)
                ElseIf XTori > SinData(i, 9) Then
                    XTori = SinData(i, 9)
                End If
            End If
        Next i

        ' Enters the loop body directly, so the smallest value is processed even if it is not
        ' below XSinCount; the While test only applies from the second pass.
        GoTo JikuToit

        Do While XTori < XSinCount

            ' Searches for the next larger qualifying value. With XTori 3 and values 3, 5, 7, j=1
            ' finds nothing and j=2 finds 5. Values above XSinCount are never reached, and when no
            ' larger value exists Exit Do ends the loop, so each distinct value is processed once.
            For j = 1 To XSinCount - XTori
                For i = 1 To SinCount
                    If (SinData(i, 0) = 1 And SinData(i, 7) = 2) And (XTori + j = SinData(i, 9)) Then
                        XTori = SinData(i, 9)
                        GoTo JikuToit
                    End If
                Next i
            Next j
            Exit Do

JikuToit:

            'データ消去
            For i = 0 To 53
                ' Cleared on every pass so that cells not rewritten for this symbol read as 0
                ' instead of holding the previous symbol's data.
                For j = 0 To 29
                    KenkokuSetugo1(i, j) = 0
                    KenkokuSetugo2(i, j) = 0
                Next j
            Next i

            'データフイルの幅を求める
            Call WidthSantei()
            Call SetugouKeisanY()
            Call SetugouKeisan2()

            '親符号を採用する符号を求める
            Dim OyaJyouhou As Integer = 0
            ' At most 50 rows are searched. Row i+2 is matched by dropping the first character and
            ' reading the rest as a number, so "X3" gives 3. If nothing matches, OyaJyouhou stays 0
            ' and this symbol is skipped.
            If ListBox1.Items.Count > 50 Then
                Kensu = 50
            Else
                Kensu = ListBox1.Items.Count
            End If
            For i = 0 To Kensu - 1
                If XTori = Val(Mid(SetugoKekka1(i + 2, 1), 2)) Then
                    OyaJyouhou = i + 2
                    Exit For
                End If
            Next i

            ' The ListBox2 count, capped at 50, bounds both the result column index i+2 and the
            ' work-array row index j+1 in the loops below.
            If ListBox2.Items.Count > 50 Then
                Kensu = 50
            Else
                Kensu = ListBox2.Items.Count
            End If
            ' With no matching parent row, both loops run zero times and nothing is written for
            ' this symbol.
            If OyaJyouhou = 0 Then Kensu = 0

            For i = 0 To Kensu - 1

                For j = 0 To Kensu - 1

                    H3Temp1 = ""
                    ' Column 15 is kept only when Val reads it as 0, so the "有" test below matches
                    ' text, not numbers. H3Temp1 is reset on each row so a previous row's text
                    ' cannot carry over.
                    If Val(KenkokuSetugo1(j + 1, 15)) = 0 Then
                        H3Temp1 = KenkokuSetugo1(j + 1, 15)
                    End If

                    H3Temp2 = ""
                    If Val(KenkokuSetugo2(j + 1, 15)) = 0 Then
                        H3Temp2 = KenkokuSetugo2(j + 1, 15)
                    End If

                    ' A work row contributes only when its column 1 equals the column header in
                    ' row 0 of the result table.
                    If SetugoKekka1(0, i + 2) = KenkokuSetugo1(j + 1, 1) And H3Temp1 = "有" Then

                        ' When column 23 reads as 0, the rounded value comes from column 22 if
                        ' TasetuTiku is 2 and from column 11 otherwise; else column 23 is copied
                        ' unrounded with its label from column 26.
                        If Val(KenkokuSetugo1(j + 1, 23)) = 0 Then
                            If TasetuTiku = 2 Then
                                ' Keeps the largest value seen for the cell. It replaces the cell
                                ' when the cell is empty or 0 or holds a smaller value, so rows
                                ' 1.2 then 0.8 leave 1.2.
                                If Val(SetugoKekka1(OyaJyouhou, i + 2)) = 0 Or Val(SetugoKekka1(OyaJyouhou, i + 2)) < Val(KenkokuSetugo1(j + 1, 22)) Then
                                    If KenkokuSetugo1(j + 1, 22) < 0 Then
                                        ' Rounds half away from zero to two decimals: -1.236 gives
                                        ' Fix(-123.6 - 0.5) = -124, so -1.24; 1.234 gives
                                        ' Fix(123.9) = 123, so 1.23.
                                        SetugoKekka1(OyaJyouhou, i + 2) = Fix(((KenkokuSetugo1(j + 1, 22) * 100) - 0.5)) / 100
                                    Else
                                        SetugoKekka1(OyaJyouhou, i + 2) = Fix(((KenkokuSetugo1(j + 1, 22) * 100) + 0.5)) / 100
                                    End If
                                    ' The label is written only when the value is, so label and
                                    ' value always come from the same work row.
                                    Hyo3Kekka1(OyaJyouhou, i + 2) = KenkokuSetugo1(j + 1, 13)
                                End If
                            Else
                                If Val(SetugoKekka1(OyaJyouhou, i + 2)) = 0 Or Val(SetugoKekka1(OyaJyouhou, i + 2)) < Val(KenkokuSetugo1(j + 1, 11)) Then
                                    If KenkokuSetugo1(j + 1, 11) < 0 Then
                                        SetugoKekka1(OyaJyouhou, i + 2) = Fix(((KenkokuSetugo1(j + 1, 11) * 100) - 0.5)) / 100
                                    Else
                                        SetugoKekka1(OyaJyouhou, i + 2) = Fix(((KenkokuSetugo1(j + 1, 11) * 100) + 0.5)) / 100
                                    End If
                                    Hyo3Kekka1(OyaJyouhou, i + 2) = KenkokuSetugo1(j + 1, 13)
                                End If
                            End If
                        Else
                            If Val(SetugoKekka1(OyaJyouhou, i + 2)) = 0 Or Val(SetugoKekka1(OyaJyouhou, i + 2)) < Val(KenkokuSetugo1(j + 1, 23)) Then
                                SetugoKekka1(OyaJyouhou, i + 2) = KenkokuSetugo1(j + 1, 23)
                                Hyo3Kekka1(OyaJyouhou, i + 2) = KenkokuSetugo1(j + 1, 26)
                            End If
                        End If

                        '使用状況の設定
                        If SetugoSiyo1(OyaJyouhou, i + 2) <> "1" Then
                            ' Combines columns 28 and 29 with the current status. Empty status
                            ' with column 28 = 2 and column 29 = 0 falls through to the "= 2"
                            ' branch and gives 2. Status 2 with column 28 = 3 stays 2, and status
                            ' 3 with column 28 = 2 drops to 2.
                            If (KenkokuSetugo1(j + 1, 28) = 0 And KenkokuSetugo1(j + 1, 29) = 0) And Val(SetugoSiyo1(OyaJyouhou, i + 2)) = 5 Then
                                '仮設備は軸組図に入れない
                                SetugoSiyo1(OyaJyouhou, i + 2) = 5
                            ElseIf Val(SetugoSiyo1(OyaJyouhou, i + 2)) = 1 Then
                                '新設は変化なし
                                SetugoSiyo1(OyaJyouhou, i + 2) = 1
                            ElseIf (KenkokuSetugo1(j + 1, 28) = 1 Or KenkokuSetugo1(j + 1, 29) = 1) Then
                                '既設の一部を廃止
                                SetugoSiyo1(OyaJyouhou, i + 2) = 1
                            ElseIf ((KenkokuSetugo1(j + 1, 28) > 2 Or KenkokuSetugo1(j + 1, 29) > 2) And Val(SetugoSiyo1(OyaJyouhou, i + 2)) = 2) Then
                                SetugoSiyo1(OyaJyouhou, i + 2) = 2
                            ElseIf ((KenkokuSetugo1(j + 1, 28) = 0 Or KenkokuSetugo1(j + 1, 29) = 0) And Val(SetugoSiyo1(OyaJyouhou, i + 2)) = 2) Then
                                SetugoSiyo1(OyaJyouhou, i + 2) = 2
                            ElseIf ((KenkokuSetugo1(j + 1, 28) = 2 Or KenkokuSetugo1(j + 1, 29) = 2) And (Val(SetugoSiyo1(OyaJyouhou, i + 2)) >= 2 Or Val(SetugoSiyo1(OyaJyouhou, i + 2)) = 0)) Then
                                SetugoSiyo1(OyaJyouhou, i + 2) = 2
                            ElseIf ((KenkokuSetugo1(j + 1, 28) > 3 Or KenkokuSetugo1(j + 1, 29) > 3) And Val(SetugoSiyo1(OyaJyouhou, i + 2)) = 3) Then
                                SetugoSiyo1(OyaJyouhou, i + 2) = 3
                            ElseIf ((KenkokuSetugo1(j + 1, 28) = 0 Or KenkokuSetugo1(j + 1, 29) = 0) And Val(SetugoSiyo1(OyaJyouhou, i + 2)) = 3) Then
                                SetugoSiyo1(OyaJyouhou, i + 2) = 3
                            ElseIf ((KenkokuSetugo1(j + 1, 28) = 3 Or KenkokuSetugo1(j + 1, 29) = 3) And (Val(SetugoSiyo1(OyaJyouhou, i + 2)) >= 3 Or Val(SetugoSiyo1(OyaJyouhou, i + 2)) = 0)) Then
                                SetugoSiyo1(OyaJyouhou, i + 2) = 3
                            Else
                                ' Reached when no rule above applies, for example status 4 with
                                ' columns 28 and 29 both 5, which leaves 4.
                                SetugoSiyo1(OyaJyouhou, i + 2) = 4
                            End If
                        End If
                    End If
                    ' Mirrors the first table, but the non-TasetuTiku value comes from column 10
                    ' and there is no column 23 branch; the status rules are identical.
                    If SetugoKekka2(0, i + 2) = KenkokuSetugo2(j + 1, 1) And H3Temp2 = "有" Then
                        If TasetuTiku = 2 Then
                            If Val(SetugoKekka2(OyaJyouhou, i + 2)) = 0 Or Val(SetugoKekka2(OyaJyouhou, i + 2)) < Val(KenkokuSetugo2(j + 1, 22)) Then
                                If KenkokuSetugo2(j + 1, 22) < 0 Then
                                    SetugoKekka2(OyaJyouhou, i + 2) = Fix(((KenkokuSetugo2(j + 1, 22) * 100) - 0.5)) / 100
                                Else
                                    SetugoKekka2(OyaJyouhou, i + 2) = Fix(((KenkokuSetugo2(j + 1, 22) * 100) + 0.5)) / 100
                                End If
                                Hyo3Kekka2(OyaJyouhou, i + 2) = KenkokuSetugo2(j + 1, 13)
                            End If
                        Else
                            If Val(SetugoKekka2(OyaJyouhou, i + 2)) = 0 Or Val(SetugoKekka2(OyaJyouhou, i + 2)) < Val(KenkokuSetugo2(j + 1, 10)) Then
                                If KenkokuSetugo2(j + 1, 10) < 0 Then
                                    SetugoKekka2(OyaJyouhou, i + 2) = Fix(((KenkokuSetugo2(j + 1, 10) * 100) - 0.5)) / 100
                                Else
                                    SetugoKekka2(OyaJyouhou, i + 2) = Fix(((KenkokuSetugo2(j + 1, 10) * 100) + 0.5)) / 100
                                End If
                                Hyo3Kekka2(OyaJyouhou, i + 2) = KenkokuSetugo2(j + 1, 13)
                            End If
                        End If

                        '使用状況の設定
                        If SetugoSiyo2(OyaJyouhou, i + 2) <> "1" Then
                            If (KenkokuSetugo2(j + 1, 28) = 0 And KenkokuSetugo2(j + 1, 29) = 0) And Val(SetugoSiyo2(OyaJyouhou, i + 2)) = 5 Then
                                '仮設備は軸組図に入れない
                                SetugoSiyo2(OyaJyouhou, i + 2) = 5
                            ElseIf Val(SetugoSiyo2(OyaJyouhou, i + 2)) = 1 Then
                                '新設は変化なし
                                SetugoSiyo2(OyaJyouhou, i + 2) = 1
                            ElseIf (KenkokuSetugo2(j + 1, 28) = 1 Or KenkokuSetugo2(j + 1, 29) = 1) Then
                                '既設の一部を廃止
                                SetugoSiyo2(OyaJyouhou, i + 2) = 1
                            ElseIf ((KenkokuSetugo2(j + 1, 28) > 2 Or KenkokuSetugo2(j + 1, 29) > 2) And Val(SetugoSiyo2(OyaJyouhou, i + 2)) = 2) Then
                                SetugoSiyo2(OyaJyouhou, i + 2) = 2
                            ElseIf ((KenkokuSetugo2(j + 1, 28) = 0 Or KenkokuSetugo2(j + 1, 29) = 0) And Val(SetugoSiyo2(OyaJyouhou, i + 2)) = 2) Then
                                SetugoSiyo2(OyaJyouhou, i + 2) = 2
                            ElseIf ((KenkokuSetugo2(j + 1, 28) = 2 Or KenkokuSetugo2(j + 1, 29) = 2) And (Val(SetugoSiyo2(OyaJyouhou, i + 2)) >= 2 Or Val(SetugoSiyo2(OyaJyouhou, i + 2)) = 0)) Then
                                SetugoSiyo2(OyaJyouhou, i + 2) = 2
                            ElseIf ((KenkokuSetugo2(j + 1, 28) > 3 Or KenkokuSetugo2(j + 1, 29) > 3) And Val(SetugoSiyo2(OyaJyouhou, i + 2)) = 3) Then
                                SetugoSiyo2(OyaJyouhou, i + 2) = 3
                            ElseIf ((KenkokuSetugo2(j + 1, 28) = 0 Or KenkokuSetugo2(j + 1, 29) = 0) And Val(SetugoSiyo2(OyaJyouhou, i + 2)) = 3) Then
                                SetugoSiyo2(OyaJyouhou, i + 2) = 3
                            ElseIf ((KenkokuSetugo2(j + 1, 28) = 3 Or KenkokuSetugo2(j + 1, 29) = 3) And (Val(SetugoSiyo2(OyaJyouhou, i + 2)) >= 3 Or Val(SetugoSiyo2(OyaJyouhou, i + 2)) = 0)) Then
                                SetugoSiyo2(OyaJyouhou, i + 2) = 3
                            Else
                                SetugoSiyo2(OyaJyouhou, i + 2) = 4
                            End If
                        End If
                    End If
                Next j
            Next i


        Loop

        '廃止と交換符号の適用小さい方
        For i = 0 To 52
            For j = 0 To 52
                ' Cells where both tables hold nonzero values and the first is smaller take the
                ' second table's label prefixed with "*". For example, 1.2 "A" against 1.5 "B"
                ' gives "*B"; equal labels are left unmarked.
                If Val(SetugoKekka1(i, j)) <> 0 And Val(SetugoKekka2(i, j)) <> 0 And Val(SetugoKekka1(i, j)) < Val(SetugoKekka2(i, j)) Then
                    If Hyo3Kekka1(i, j) <> Hyo3Kekka2(i, j) Then
                        Hyo3Kekka1(i, j) = "*" & Hyo3Kekka2(i, j)
                    End If
                End If
            Next j
        Next i

        '設計条件に該当なしのとき
        If NanameSinCount = 0 Then
            ' Starts at 1 so the header row and column are untouched. Only the value is blanked,
            ' so the "*" label still shows.
            For i = 1 To 52
                For j = 1 To 52
                    If Strings.Left(Hyo3Kekka1(i, j), 1) = "*" Then
                        SetugoKekka1(i, j) = ""
                    End If
                Next j
            Next i
        End If

    End Sub


End Class
