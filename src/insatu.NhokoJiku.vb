' Merges the results for each oblique core into two result grids, SetugoKekka1 and SetugoKekka2.
' It also fills their label grids Hyo3Kekka1/2 and usage-code grids SetugoSiyo1/2, all of which
' are form fields shared with other methods. For each core index it clears KenkokuSetugo1/2, sets
' NTori, calls SetugouKeisanNaname and then SetugouKeisan2, and scans KenkokuSetugoCount rows of
' those tables against every grid cell. A row lands in a cell when its column 15 reads "有" and its
' columns 1 and 16 lie within SakuzuGosa of the cell's row and column headers; the cell keeps the
' largest non-zero value seen. Afterwards, where grid 2 holds a larger value under a different
' label, the grid 1 value is cleared and its label is marked with an asterisk.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub NhokoJiku()
        Dim i As Integer, j As Integer, jj As Integer, jjj As Integer, nn As Object, nhoko As Object
        Dim sCheck1 As String, sCheck2 As String
        sCheck1 = ""
        sCheck2 = ""
        ' With no oblique cores there is nothing to merge, so the grids and JikuHyoji are left as
        ' they were.
        If NanameSinCount = 0 Then Exit Sub


        JikuHyoji = 3  '軸表示 = "3:軸２部と軸３部を表示する"

        ' The list box counts set the grid extent: count - 1, capped at 49, so at most 50 rows and
        ' i + 2 reaches 51; an empty list gives -1 and the inner loops never run.
        If ListBox1.Items.Count < 51 Then
            nn = ListBox1.Items.Count - 1
        Else
            nn = 49
        End If
        If ListBox2.Items.Count < 51 Then
            nhoko = ListBox2.Items.Count - 1
        Else
            nhoko = 49
        End If


        ' Each core's hits accumulate into the same grids, because nothing inside this loop resets
        ' them.
        For jj = 1 To NanameSinCount  '任意ななめ真個数
            ' Clearing rows 0-53 and columns 0-29 before the two calls means any cell they leave
            ' unwritten reads as zero instead of holding the previous core's data.
            For i = 0 To 53
                For j = 0 To 29
                    KenkokuSetugo1(i, j) = 0
                    KenkokuSetugo2(i, j) = 0
                Next
            Next

            ' NTori selects the core for the two calls; they must run after the clear and before
            ' the scan, which reads KenkokuSetugoCount rows of the tables.
            NTori = jj
            Call SetugouKeisanNaname()
            Call SetugouKeisan2()

            For jjj = 1 To KenkokuSetugoCount '検定列接合必要数　KenkokuSetugoCount
                For i = 0 To nn
                    For j = 0 To nhoko
                        sCheck1 = ""
                        ' Val of non-numeric text is 0, so sCheck1 holds the raw text only when
                        ' column 15 is not a non-zero number; the match below then requires
                        ' exactly "有".
                        If Val(KenkokuSetugo1(jjj, 15)) = 0 Then sCheck1 = KenkokuSetugo1(jjj, 15)
                        sCheck2 = ""
                        If Val(KenkokuSetugo2(jjj, 15)) = 0 Then sCheck2 = KenkokuSetugo2(jjj, 15)

                        ' Tolerance match: with a row header of 10.00, column 1 = 10.03 and
                        ' SakuzuGosa = 0.05, the window is 9.98 to 10.08, so the row matches; the
                        ' column header is checked against column 16 the same way.
                        If Val(SetugoKekka1(i + 2, 0)) >= Val(KenkokuSetugo1(jjj, 1)) - SakuzuGosa And _
                            Val(SetugoKekka1(i + 2, 0)) <= Val(KenkokuSetugo1(jjj, 1)) + SakuzuGosa And _
                            Val(SetugoKekka1(0, j + 2)) >= Val(KenkokuSetugo1(jjj, 16)) - SakuzuGosa And _
                            Val(SetugoKekka1(0, j + 2)) <= Val(KenkokuSetugo1(jjj, 16)) + SakuzuGosa And sCheck1 = "有" Then

                            '打切データ
                            If Val(KenkokuSetugo1(jjj, 23)) = 0 Then
                                ' When column 23 is zero, the value comes from column 22 for
                                ' multi-node axes (TasetuTiku = 2) and from column 11 otherwise. A
                                ' cell that is empty, 0 or smaller is overwritten, and the
                                ' comparison uses the unrounded candidate.
                                If TasetuTiku = 2 Then  '多節軸は平行位と最小打切
                                    If Val(SetugoKekka1(i + 2, j + 2)) = 0 Or Val(SetugoKekka1(i + 2, j + 2)) < Val(KenkokuSetugo1(jjj, 22)) Then
                                        If KenkokuSetugo1(jjj, 22) < 0 Then
                                            ' Both branches round half away from zero to two
                                            ' places: 1.236 gives Fix(124.1)/100 = 1.24, -1.236
                                            ' gives Fix(-124.1)/100 = -1.24, and 1.234 gives 1.23.
                                            SetugoKekka1(i + 2, j + 2) = Fix(KenkokuSetugo1(jjj, 22) * 100 - 0.5) / 100  '小数2桁を切捨てる
                                        Else
                                            SetugoKekka1(i + 2, j + 2) = Fix(KenkokuSetugo1(jjj, 22) * 100 + 0.5) / 100  '小数2桁を四捨五入
                                        End If
                                        Hyo3Kekka1(i + 2, j + 2) = KenkokuSetugo1(jjj, 13)  '"軸２=平行位"を表示用に代入
                                    End If
                                Else  ' 1節軸は[QQQQ]と最小打切
                                    If Val(SetugoKekka1(i + 2, j + 2)) = 0 Or Val(SetugoKekka1(i + 2, j + 2)) < Val(KenkokuSetugo1(jjj, 11)) Then
                                        If KenkokuSetugo1(jjj, 11) < 0 Then
                                            SetugoKekka1(i + 2, j + 2) = Fix(KenkokuSetugo1(jjj, 11) * 100 - 0.5) / 100  '小数2桁を切捨てる
                                        Else
                                            SetugoKekka1(i + 2, j + 2) = Fix(KenkokuSetugo1(jjj, 11) * 100 + 0.5) / 100  '小数2桁を四捨五入
                                        End If
                                        Hyo3Kekka1(i + 2, j + 2) = KenkokuSetugo1(jjj, 13)  '"軸２=QQQQ"を表示用に代入
                                    End If
                                End If
                            Else

                                ' A non-zero column 23 overrides the TasetuTiku choice and is
                                ' stored unrounded, with its label taken from column 26.
                                If Val(SetugoKekka1(i + 2, j + 2)) = 0 Or Val(SetugoKekka1(i + 2, j + 2)) < Val(KenkokuSetugo1(jjj, 23)) Then
                                    SetugoKekka1(i + 2, j + 2) = KenkokuSetugo1(jjj, 23)
                                    Hyo3Kekka1(i + 2, j + 2) = KenkokuSetugo1(jjj, 26)  '"軸２=平行(非線形)"を表示用に代入
                                End If

                            End If

                            ' Read the chain top down. A stored "1" is left alone; otherwise the
                            ' code moves toward the lower of its current value and columns 28/29.
                            ' For example, current 3 with column 28 = 2 gives 2, and empty (0)
                            ' with columns 3 and 5 gives 3. Anything unmatched becomes 4,
                            ' including current 0 with both columns 0.
                            If SetugoSiyo1(i + 2, j + 2) = "1" Then
                            ElseIf KenkokuSetugo1(jjj, 28) = 0 And KenkokuSetugo1(jjj, 29) = 0 And Val(SetugoSiyo1(i + 2, j + 2)) = 5 Then '"最小" "最小"
                                ' Code 5 is kept only while both columns 28 and 29 are 0; any
                                ' other entry moves it to 4 or lower.
                                SetugoSiyo1(i + 2, j + 2) = 5
                            ElseIf Val(SetugoSiyo1(i + 2, j + 2)) = 1 Then '打点数 = 1 なら変更しない
                                ' Once a cell reaches 1 in any numeric form, it stays 1 whatever
                                ' the entry holds.
                                SetugoSiyo1(i + 2, j + 2) = 1
                            ElseIf KenkokuSetugo1(jjj, 28) = 1 Or KenkokuSetugo1(jjj, 29) = 1 Then
                                SetugoSiyo1(i + 2, j + 2) = 1
                            ElseIf (KenkokuSetugo1(jjj, 28) > 2 Or KenkokuSetugo1(jjj, 29) > 2) And Val(SetugoSiyo1(i + 2, j + 2)) = 2 Then
                                SetugoSiyo1(i + 2, j + 2) = 2
                            ElseIf (KenkokuSetugo1(jjj, 28) = 0 Or KenkokuSetugo1(jjj, 29) = 0) And Val(SetugoSiyo1(i + 2, j + 2)) = 2 Then
                                SetugoSiyo1(i + 2, j + 2) = 2
                            ElseIf (KenkokuSetugo1(jjj, 28) = 2 Or KenkokuSetugo1(jjj, 29) = 2) And _
                               (Val(SetugoSiyo1(i + 2, j + 2)) >= 2 Or Val(SetugoSiyo1(i + 2, j + 2)) = 0) Then
                                SetugoSiyo1(i + 2, j + 2) = 2
                            ElseIf (KenkokuSetugo1(jjj, 28) > 3 Or KenkokuSetugo1(jjj, 29) > 3) And Val(SetugoSiyo1(i + 2, j + 2)) = 3 Then
                                SetugoSiyo1(i + 2, j + 2) = 3
                            ElseIf (KenkokuSetugo1(jjj, 28) = 0 Or KenkokuSetugo1(jjj, 29) = 0) And Val(SetugoSiyo1(i + 2, j + 2)) = 3 Then
                                SetugoSiyo1(i + 2, j + 2) = 3
                            ElseIf (KenkokuSetugo1(jjj, 28) = 3 Or KenkokuSetugo1(jjj, 29) = 3) And _
                               (Val(SetugoSiyo1(i + 2, j + 2)) >= 3 Or Val(SetugoSiyo1(i + 2, j + 2)) = 0) Then
                                SetugoSiyo1(i + 2, j + 2) = 3
                            Else
                                SetugoSiyo1(i + 2, j + 2) = 4
                            End If

                        End If

                        ' Grid 2 is matched the same way against KenkokuSetugo2, but it has no
                        ' column 23 branch and takes column 10 instead of 11 for single-node axes.
                        If Val(SetugoKekka2(i + 2, 0)) >= Val(KenkokuSetugo2(jjj, 1)) - SakuzuGosa And _
                            Val(SetugoKekka2(i + 2, 0)) <= Val(KenkokuSetugo2(jjj, 1)) + SakuzuGosa And _
                            Val(SetugoKekka2(0, j + 2)) >= Val(KenkokuSetugo2(jjj, 16)) - SakuzuGosa And _
                            Val(SetugoKekka2(0, j + 2)) <= Val(KenkokuSetugo2(jjj, 16)) + SakuzuGosa And sCheck2 = "有" Then

                            If TasetuTiku = 2 Then  '多節軸は平行位と最小打切
                                If Val(SetugoKekka2(i + 2, j + 2)) = 0 Or Val(SetugoKekka2(i + 2, j + 2)) < Val(KenkokuSetugo2(jjj, 22)) Then
                                    If KenkokuSetugo2(jjj, 22) < 0 Then
                                        SetugoKekka2(i + 2, j + 2) = Fix(KenkokuSetugo2(jjj, 22) * 100 - 0.5) / 100  '小数2桁を切捨てる
                                    Else
                                        SetugoKekka2(i + 2, j + 2) = Fix(KenkokuSetugo2(jjj, 22) * 100 + 0.5) / 100  '小数2桁を四捨五入
                                    End If
                                    Hyo3Kekka2(i + 2, j + 2) = KenkokuSetugo2(jjj, 13)  '"軸１=平行位"を表示用に代入
                                End If
                            Else  ' 1節軸は[QQQQ]と最小打切
                                If Val(SetugoKekka2(i + 2, j + 2)) = 0 Or Val(SetugoKekka2(i + 2, j + 2)) < Val(KenkokuSetugo2(jjj, 10)) Then
                                    If KenkokuSetugo2(jjj, 10) < 0 Then
                                        SetugoKekka2(i + 2, j + 2) = Fix(KenkokuSetugo2(jjj, 10) * 100 - 0.5) / 100  '小数2桁を切捨てる
                                    Else
                                        SetugoKekka2(i + 2, j + 2) = Fix(KenkokuSetugo2(jjj, 10) * 100 + 0.5) / 100  '小数2桁を四捨五入
                                    End If
                                    Hyo3Kekka2(i + 2, j + 2) = KenkokuSetugo2(jjj, 13)  '"軸１=[QQQQ]"を表示用に代入
                                End If
                            End If


                            ' Same usage-code rules as grid 1, driven by KenkokuSetugo2 columns 28
                            ' and 29.
                            If SetugoSiyo2(i + 2, j + 2) = "1" Then
                            ElseIf KenkokuSetugo2(jjj, 28) = 0 And KenkokuSetugo2(jjj, 29) = 0 And Val(SetugoSiyo2(i + 2, j + 2)) = 5 Then '"最小" "最小"
                                SetugoSiyo2(i + 2, j + 2) = 5
                            ElseIf Val(SetugoSiyo2(i + 2, j + 2)) = 1 Then '打点数 = 1 なら変更しない
                                SetugoSiyo2(i + 2, j + 2) = 1
                            ElseIf KenkokuSetugo2(jjj, 28) = 1 Or KenkokuSetugo2(jjj, 29) = 1 Then
                                SetugoSiyo2(i + 2, j + 2) = 1
                            ElseIf (KenkokuSetugo2(jjj, 28) > 2 Or KenkokuSetugo2(jjj, 29) > 2) And Val(SetugoSiyo2(i + 2, j + 2)) = 2 Then
                                SetugoSiyo2(i + 2, j + 2) = 2
                            ElseIf (KenkokuSetugo2(jjj, 28) = 0 Or KenkokuSetugo2(jjj, 29) = 0) And Val(SetugoSiyo2(i + 2, j + 2)) = 2 Then
                                SetugoSiyo2(i + 2, j + 2) = 2
                            ElseIf (KenkokuSetugo2(jjj, 28) = 2 Or KenkokuSetugo2(jjj, 29) = 2) And _
                               (Val(SetugoSiyo2(i + 2, j + 2)) >= 2 Or Val(SetugoSiyo2(i + 2, j + 2)) = 0) Then
                                SetugoSiyo2(i + 2, j + 2) = 2
                            ElseIf (KenkokuSetugo2(jjj, 28) > 3 Or KenkokuSetugo2(jjj, 29) > 3) And Val(SetugoSiyo2(i + 2, j + 2)) = 3 Then
                                SetugoSiyo2(i + 2, j + 2) = 3
                            ElseIf (KenkokuSetugo2(jjj, 28) = 0 Or KenkokuSetugo2(jjj, 29) = 0) And Val(SetugoSiyo2(i + 2, j + 2)) = 3 Then
                                SetugoSiyo2(i + 2, j + 2) = 3
                            ElseIf (KenkokuSetugo2(jjj, 28) = 3 Or KenkokuSetugo2(jjj, 29) = 3) And _
                               (Val(SetugoSiyo2(i + 2, j + 2)) >= 3 Or Val(SetugoSiyo2(i + 2, j + 2)) = 0) Then
                                SetugoSiyo2(i + 2, j + 2) = 3
                            Else
                                SetugoSiyo2(i + 2, j + 2) = 4
                            End If

                        End If

                    Next
                Next
            Next
        Next

        ' Where both grids are non-zero, grid 1 is smaller and the labels differ, grid 1 gives
        ' way: 1.20 "A" against 1.50 "B" leaves "" and "*B". Equal labels leave both values in
        ' place.
        For i = 0 To 52
            For j = 0 To 52
                If Val(SetugoKekka1(i, j)) <> 0 And Val(SetugoKekka2(i, j)) <> 0 And Val(SetugoKekka1(i, j)) < Val(SetugoKekka2(i, j)) Then
                    If Hyo3Kekka1(i, j) <> Hyo3Kekka2(i, j) Then
                        Hyo3Kekka1(i, j) = "*" & Hyo3Kekka2(i, j)
                        SetugoKekka1(i, j) = ""
                    End If
                End If
            Next j
        Next i

        ' Any grid 1 label starting with "*" empties its value cell, including a mark left from an
        ' earlier run, since this method never resets Hyo3Kekka1; row and column 0 are skipped.
        For i = 1 To 52
            For j = 1 To 52
                If Microsoft.VisualBasic.Left(Hyo3Kekka1(i, j), 1) = "*" Then
                    SetugoKekka1(i, j) = ""
                End If
            Next j
        Next i

    End Sub
End Class
