' Fills the result grids SetugoKekka1 and SetugoKekka2, with their companion tables Hyo3Kekka1,
' Hyo3Kekka2, SetugoSiyo1 and SetugoSiyo2, one grid column per level taken from SinData rows whose
' columns 0 and 7 both hold 2. Levels are visited in rising order of SinData column 9, starting
' from the lowest and then stepping to the next value present below YSinCount. For each level the
' work tables KenkokuSetugo1 and KenkokuSetugo2 are zeroed, WidthSantei, SetugouKeisanX and
' SetugouKeisan are called in that order, and the filled rows are copied into the grid column
' whose header matches the level. Rows are matched by the grid's column-0 label against column 1
' of the work table, and only entries whose column 15 reads "有" are stored.
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

#Region "ｘ項目抽出"
    Private Sub XhokoJiku()
        Dim mm As Integer, hh As Integer, mm1 As Integer
        Dim kana2 As String = ""
        Dim kana3 As String = ""

        JikuHyoji = 1 'X方向に表示（１）

        '条数検索
        YTori = 0
        ' Keeps the smallest column-9 value among the matching rows; YTori = 0 stands for nothing
        ' found yet, so the first match seeds it.
        For mm = 1 To SinCount
            If SinData(mm, 0) = 2 And SinData(mm, 7) = 2 Then  '軸か符号を判断する
                If YTori = 0 Then
                    YTori = SinData(mm, 9) '初回データセット
                ElseIf YTori > SinData(mm, 9) Then
                    YTori = SinData(mm, 9)
                End If
            End If
        Next mm
        ' Jumps straight into the loop body so the first level is processed before the While
        ' condition is ever tested.
        GoTo PSTEP1

        While YTori < YSinCount
            ' Finds the next level by trying YTori+1, YTori+2 and so on up to YSinCount, taking
            ' the first value some matching row holds, so gaps are skipped. Example: YTori 2,
            ' levels 2 and 5, YSinCount 6 tries 3, 4, then 5 and moves to 5.
            For mm1 = 1 To YSinCount - YTori
                For mm = 1 To SinCount
                    If SinData(mm, 0) = 2 And SinData(mm, 7) = 2 And YTori + mm1 = SinData(mm, 9) Then
                        YTori = SinData(mm, 9)
                        ' Each further level advances the progress bar by 20/YSinCount.
                        maincad.ProgressBar進捗.Value = maincad.ProgressBar進捗.Value + 20 / YSinCount
                        GoTo PSTEP1
                    End If
                Next mm
            Next mm1
            ' No higher level exists, so processing ends here.
            Exit Sub

PSTEP1:
            'データクリア
            For mm = 0 To 53
                ' Zeroes all 54 × 30 cells of both work tables so values from the previous level
                ' cannot carry into this one.
                For hh = 0 To 29
                    KenkokuSetugo1(mm, hh) = 0
                    KenkokuSetugo2(mm, hh) = 0
                Next hh
            Next mm

            ' These three routines run in this fixed order after the clear; their results are read
            ' back from the work tables below.
            Call WidthSantei()  'データの幅判定
            Call SetugouKeisanX() '並列縦脚
            Call SetugouKeisan()  '縦脚継手無しと有りの計算

            '結果格納

            Dim i1 As Object
            ' Searches at most 51 header columns (indices 2 to 52); the row-1 header is read as a
            ' number from its second character onward and compared with the level.
            If ListBox2.Items.Count < 51 Then
                i1 = ListBox2.Items.Count - 1
            Else
                i1 = 50
            End If
            Dim ku As Integer = 0
            For mm = 0 To i1
                If YTori = Val(Mid(SetugoKekka1(1, mm + 2), 2)) Then '柱高さかのチェック
                    ku = mm + 2 '列の格納場所
                    Exit For
                End If
            Next mm

            Dim i2 As Object
            If ListBox1.Items.Count < 51 Then
                i2 = ListBox1.Items.Count - 1
            Else
                i2 = 49
            End If
            ' If no header matched, ku stays 0 and i2 = -1 skips the copy loop, so nothing is
            ' written for this level.
            If ku = 0 Then i2 = -1
            For mm = 0 To i2
                For hh = 0 To i2
                    kana2 = "" '追加
                    ' kana2 keeps the column-15 text only when Val reads it as 0, so numeric
                    ' entries never pass the "有" test below.
                    If Val(KenkokuSetugo1(hh + 1, 15)) = 0 Then
                        kana2 = KenkokuSetugo1(hh + 1, 15)
                    End If
                    kana3 = "" '追加
                    If Val(KenkokuSetugo2(hh + 1, 15)) = 0 Then
                        kana3 = KenkokuSetugo2(hh + 1, 15)
                    End If
                    If SetugoKekka1(mm + 2, 0) = KenkokuSetugo1(hh + 1, 1) And kana2 = "有" Then
                        '※添え板の厚みを加算した高さに検定比をかける
                        If Val(KenkokuSetugo1(hh + 1, 23)) = 0 Then
                            ' With column 23 zero, the value comes from column 22 when TasetuTiku
                            ' is 2, else column 11, rounded to two decimals half away from zero:
                            ' 1.237 gives Fix(124.2) = 124, so 1.24; -1.236 gives Fix(-124.1) =
                            ' -124, so -1.24.
                            If TasetuTiku = 2 Then
                                If KenkokuSetugo1(hh + 1, 22) < 0 Then
                                    SetugoKekka1(mm + 2, ku) = Fix((KenkokuSetugo1(hh + 1, 22) * 100 - 0.5)) / 100
                                Else
                                    SetugoKekka1(mm + 2, ku) = Fix((KenkokuSetugo1(hh + 1, 22) * 100 + 0.5)) / 100
                                End If
                            Else
                                If KenkokuSetugo1(hh + 1, 11) < 0 Then
                                    SetugoKekka1(mm + 2, ku) = Fix((KenkokuSetugo1(hh + 1, 11) * 100 - 0.5)) / 100
                                Else
                                    SetugoKekka1(mm + 2, ku) = Fix((KenkokuSetugo1(hh + 1, 11) * 100 + 0.5)) / 100
                                End If
                            End If
                            Hyo3Kekka1(mm + 2, ku) = KenkokuSetugo1(hh + 1, 13) '※根元の値表示
                        Else
                            ' A nonzero column 23 is stored as is, without rounding, and column 26
                            ' replaces column 13 in the table.
                            SetugoKekka1(mm + 2, ku) = KenkokuSetugo1(hh + 1, 23) '※添え金物を使用した場合。
                            Hyo3Kekka1(mm + 2, ku) = KenkokuSetugo1(hh + 1, 26) '表
                        End If

                        ' Codes columns 28 and 29: both 0 gives 5, otherwise the first of 1, 2, 3
                        ' found in either column wins, else 4; e.g. 2 and 1 give 1.
                        If KenkokuSetugo1(hh + 1, 28) = 0 And KenkokuSetugo1(hh + 1, 29) = 0 Then
                            SetugoSiyo1(mm + 2, ku) = 5
                        ElseIf KenkokuSetugo1(hh + 1, 28) = 1 Or KenkokuSetugo1(hh + 1, 29) = 1 Then
                            SetugoSiyo1(mm + 2, ku) = 1
                        ElseIf KenkokuSetugo1(hh + 1, 28) = 2 Or KenkokuSetugo1(hh + 1, 29) = 2 Then
                            SetugoSiyo1(mm + 2, ku) = 2
                        ElseIf KenkokuSetugo1(hh + 1, 28) = 3 Or KenkokuSetugo1(hh + 1, 29) = 3 Then
                            SetugoSiyo1(mm + 2, ku) = 3
                        Else
                            SetugoSiyo1(mm + 2, ku) = 4
                        End If
                    End If
                    ' The second grid follows the same steps but has no column-23 case and reads
                    ' column 10 instead of 11 when TasetuTiku is not 2.
                    If SetugoKekka2(mm + 2, 0) = KenkokuSetugo2(hh + 1, 1) And kana3 = "有" Then
                        If TasetuTiku = 2 Then
                            If KenkokuSetugo2(hh + 1, 22) < 0 Then
                                SetugoKekka2(mm + 2, ku) = Fix((KenkokuSetugo2(hh + 1, 22) * 100 - 0.5)) / 100
                            Else
                                SetugoKekka2(mm + 2, ku) = Fix((KenkokuSetugo2(hh + 1, 22) * 100 + 0.5)) / 100
                            End If
                        Else
                            If KenkokuSetugo2(hh + 1, 10) < 0 Then
                                SetugoKekka2(mm + 2, ku) = Fix((KenkokuSetugo2(hh + 1, 10) * 100 - 0.5)) / 100
                            Else
                                SetugoKekka2(mm + 2, ku) = Fix((KenkokuSetugo2(hh + 1, 10) * 100 + 0.5)) / 100
                            End If
                        End If
                        Hyo3Kekka2(mm + 2, ku) = KenkokuSetugo2(hh + 1, 13) '表

                        If KenkokuSetugo2(hh + 1, 28) = 0 And KenkokuSetugo2(hh + 1, 29) = 0 Then
                            SetugoSiyo2(mm + 2, ku) = 5
                        ElseIf KenkokuSetugo2(hh + 1, 28) = 1 Or KenkokuSetugo2(hh + 1, 29) = 1 Then
                            SetugoSiyo2(mm + 2, ku) = 1
                        ElseIf KenkokuSetugo2(hh + 1, 28) = 2 Or KenkokuSetugo2(hh + 1, 29) = 2 Then
                            SetugoSiyo2(mm + 2, ku) = 2
                        ElseIf KenkokuSetugo2(hh + 1, 28) = 3 Or KenkokuSetugo2(hh + 1, 29) = 3 Then
                            SetugoSiyo2(mm + 2, ku) = 3
                        Else
                            SetugoSiyo2(mm + 2, ku) = 4
                        End If
                    End If
                Next hh
            Next mm
        End While
    End Sub
#End Region

End Class
