' Holds two routines. PasswordCHK22 checks the text in PASSWORD1 against Time_PASSWORD(0) and
' Time_PASSWORD(3) by stripping markers and dashes and rebuilding an eight-digit value through
' fixed arithmetic and reordering. It then optionally checks PASSWORD3 against Time_PASSWORD(2),
' which it rebuilds from Time_PASSWORD(0), and reports through PTypeChk. XhokoJiku steps YTori
' through the qualifying SinData(i, 9) values in rising order. On each step it clears the
' KenkokuSetugo tables, re-runs three calculation routines, and copies matching results into one
' column of the SetugoKekka, Hyo3Kekka and SetugoSiyo tables.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub PasswordCHK22()

        Dim i As Integer, tmpw2 As String
        Dim TmpW1, tmpw3, tmpw4, tmp3(2) As String

        '入力チェック
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        tmpw2 = ""
        tmpw3 = ""
        tmpw4 = ""

        ' A wrong prefix or suffix returns without touching PTypeChk, so the caller sees whatever
        ' value it already held.
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then Exit Sub
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then Exit Sub

        ' The body starts at the sixth character, and the trailing marker is cut at its first
        ' occurrence, so the same text earlier in the body shortens it further.
        tmpw3 = Mid$(PASSWORD1, 6)

        If Strings.Right(tmpw3, TdgWbb) = abdTaPw Then
            If Strings.Right(tmpw3, TdgWbb) = abdTaPw Then
                tmpw2 = Strings.Left(tmpw3, InStr(tmpw3, abdTaPw) - 1)
                tmpw3 = tmpw2
                tmpw2 = ""
            End If
        End If

        ' Dashes act only as separators and are dropped, e.g. "12-34" becomes "1234".
        For i = 1 To Len(tmpw3)
            TmpW1 = Mid$(tmpw3, i, 1)
            If TmpW1 <> "-" Then
                tmpw2 = tmpw2 & TmpW1
            End If
        Next i

        tmpw3 = "" : tmpw4 = ""
        ' Walks the digits two at a time, turning each slice into one character with ChrW, before
        ' the whole string is read as a number.
        For i = 1 To Len(tmpw2) Step 2
            tmpw3 = tmpw3 & ChrW(Mid$(tmpw2, i, TegWbb))
        Next i
        tmpw3 = Trim$(Str$(Val(tmpw3) / TegWbb))

        tmpw4 = tmpw4 & Mid$(tmpw3, 1, TegWbb)
        tmpw4 = tmpw4 & Mid$(tmpw3, TcgWbb, TegWbb)
        tmpw4 = tmpw4 & Mid$(tmpw3, TbgWbb, TegWbb)
        tmpw4 = tmpw4 & Mid$(tmpw3, TdgWbb, TegWbb)

        ' Given the suffix check above, this always holds here.
        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            tmpw2 = Trim$(Str$(Val(tmpw4) - TagWbb))
        End If

        ' Left-pads with zeros to eight characters, e.g. "12345" becomes "00012345", and longer
        ' values are kept whole.
        If Len(tmpw2) < 8 Then
            For i = 1 To 8 - Len(tmpw2)
                tmpw2 = "0" & tmpw2
            Next i
        End If

        tmpw3 = ""
        tmpw3 = tmpw3 & Mid$(tmpw2, 1, TegWbb)
        tmpw3 = tmpw3 & Mid$(tmpw2, TbgWbb, TegWbb)
        tmpw3 = tmpw3 & Mid$(tmpw2, TcgWbb, TegWbb)
        tmpw3 = tmpw3 & Mid$(tmpw2, TdgWbb, TegWbb)
        tmpw3 = Trim$(Str$(Val(tmpw3) * TdgWbb))

        If Len(tmpw3) < 8 Then
            For i = 1 To 8 - Len(tmpw3)
                tmpw3 = "0" & tmpw3
            Next i
        End If

        ' The rebuilt text must equal both stored fields. If it matches but the last three
        ' characters of PASSWORD1 differ from the marker, PTypeChk is left as it was.
        If tmpw3 = Time_PASSWORD(0) And tmpw3 = Time_PASSWORD(3) Then
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then
                PTypeChk = 759746300
            End If
        Else
            PTypeChk = 1
        End If

        ' Concatenates the decimal code point of each character, e.g. "AB" gives "6566". It then
        ' scales the first eight digits and the rest separately and wraps them in marker text.
        Time_PASSWORD(2) = ""
        For i = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim$(Str$(AscW(Mid$(Time_PASSWORD(0), i, 1))))
        Next i

        tmp3(0) = Trim$(Str$(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        tmp3(1) = Trim$(Str$(Val(Mid$(Time_PASSWORD(2), 9)) * TcgWbb))

        Time_PASSWORD(2) = abgTaPw & tmp3(0) & abhTaPw & tmp3(1) & abiTaPw

        ' Runs only when the first check did not fail and PASSWORD3 is non-empty, so an empty
        ' PASSWORD3 keeps the result set above.
        If PTypeChk <> 1 Then
            If PASSWORD3 <> "" Then
                If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And _
                        Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                    ' Drops the first five characters and the trailing marker, then splits at the
                    ' first abhTaPw into two numeric halves.
                    tmp3(0) = Mid$(PASSWORD3, 6)
                    tmp3(0) = Strings.Left(tmp3(0), Len(tmp3(0)) - TdgWbb)

                    '暗号を数値に変換する
                    tmp3(1) = Trim$(Str$(Val(Strings.Left(tmp3(0), InStr(tmp3(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
                    tmp3(2) = Trim$(Str$(Val(Mid$(tmp3(0), InStr(tmp3(0), abhTaPw) + 1)) / TegWbb * TbgWbb))

                    ' The halves are compared in swapped order: the right half's value must come
                    ' first.
                    If Time_PASSWORD(2) = abgTaPw & tmp3(2) & abhTaPw & tmp3(1) & abiTaPw Then
                        PTypeChk = 759746315
                    Else
                        PTypeChk = 759746300
                    End If
                Else
                    PTypeChk = 759746300
                End If
            End If
        End If

    End Sub
    Private Sub XhokoJiku()

        Dim i As Integer, jc2 As Integer, ids As Integer
        Dim Item As Object
        Dim Char1 As String, Char2 As String

        Char1 = "" : Char2 = ""

        JikuHyoji = 1        '中央に表示
        YTori = 0

        ' YTori starts at the smallest column-9 value among rows whose columns 0 and 7 are both 2.
        ' If no row qualifies, it stays 0.
        For i = 1 To SinCount
            If SinData(i, 0) = 2 And SinData(i, 7) = 2 Then
                If YTori = 0 Then
                    YTori = SinData(i, 9)
                ElseIf YTori > SinData(i, 9) Then
                    YTori = SinData(i, 9)
                End If
            End If
        Next i

        ' Both tables are zeroed on every pass before the three routines run again.
        Do
            For i = 0 To 53
                For jc2 = 0 To 29
                    KenkokuSetugo1(i, jc2) = 0
                    KenkokuSetugo2(i, jc2) = 0
                Next jc2
            Next i
            WidthSantei()
            SetugouKeisanX()
            SetugouKeisan2()


            ' Only the first 50 entries count. ids is the first SetugoKekka1 column, from 2, whose
            ' row-1 header without its first character has the value YTori. When no column
            ' matches, nothing is written on this pass.
            If ListBox2.Items.Count > 50 Then
                Item = 50
            Else
                Item = ListBox2.Items.Count
            End If
            ids = 0
            For i = 0 To Item - 1
                If YTori = Val(Mid$(SetugoKekka1(1, i + 2), 2)) Then
                    ids = i + 2
                    Exit For
                End If
            Next i

            If ListBox1.Items.Count > 50 Then
                Item = 50
            Else
                Item = ListBox1.Items.Count
            End If
            If ids = 0 Then Item = 0

            ' Every result row is paired with every KenkokuSetugo row, both bounded by ListBox1's
            ' count. A row is used only when its column-1 key matches and column 15 holds "有".
            For i = 0 To Item - 1
                For jc2 = 0 To Item - 1
                    Char1 = ""
                    ' Column 15 is read as text only when its value is non-numeric, so a numeric
                    ' value never matches "有".
                    If Val(KenkokuSetugo1(jc2 + 1, 15)) = 0 Then Char1 = KenkokuSetugo1(jc2 + 1, 15)
                    Char2 = ""
                    If Val(KenkokuSetugo2(jc2 + 1, 15)) = 0 Then Char2 = KenkokuSetugo2(jc2 + 1, 15)

                    If SetugoKekka1(i + 2, 0) = KenkokuSetugo1(jc2 + 1, 1) And Char1 = "有" Then
                        ' A non-zero column 23 is copied as is, along with column 26. Otherwise
                        ' the value is rounded to two places, half away from zero, e.g. 1.236
                        ' gives Fix(124.1)/100 = 1.24 and -1.236 gives -1.24.
                        If Val(KenkokuSetugo1(jc2 + 1, 23)) = 0 Then
                            If TasetuTiku = 2 Then
                                If KenkokuSetugo1(jc2 + 1, 22) < 0 Then
                                    SetugoKekka1(i + 2, ids) = Fix(KenkokuSetugo1(jc2 + 1, 22) * 100 - 0.5) / 100
                                Else
                                    SetugoKekka1(i + 2, ids) = Fix(KenkokuSetugo1(jc2 + 1, 22) * 100 + 0.5) / 100
                                End If
                            Else
                                If KenkokuSetugo1(jc2 + 1, 11) < 0 Then
                                    SetugoKekka1(i + 2, ids) = Fix(KenkokuSetugo1(jc2 + 1, 11) * 100 - 0.5) / 100
                                Else
                                    SetugoKekka1(i + 2, ids) = Fix(KenkokuSetugo1(jc2 + 1, 11) * 100 + 0.5) / 100
                                End If
                            End If
                            Hyo3Kekka1(i + 2, ids) = KenkokuSetugo1(jc2 + 1, 13)
                        Else
                            SetugoKekka1(i + 2, ids) = KenkokuSetugo1(jc2 + 1, 23)
                            Hyo3Kekka1(i + 2, ids) = KenkokuSetugo1(jc2 + 1, 26)
                        End If
                        ' Code 5 means columns 28 and 29 are both zero. Otherwise 1, 2 and 3 are
                        ' tested in that order, so 3 and 1 give 1, and anything else gives 4.
                        If KenkokuSetugo1(jc2 + 1, 28) = 0 And KenkokuSetugo1(jc2 + 1, 29) = 0 Then
                            SetugoSiyo1(i + 2, ids) = 5
                        ElseIf KenkokuSetugo1(jc2 + 1, 28) = 1 Or KenkokuSetugo1(jc2 + 1, 29) = 1 Then
                            SetugoSiyo1(i + 2, ids) = 1
                        ElseIf KenkokuSetugo1(jc2 + 1, 28) = 2 Or KenkokuSetugo1(jc2 + 1, 29) = 2 Then
                            SetugoSiyo1(i + 2, ids) = 2
                        ElseIf KenkokuSetugo1(jc2 + 1, 28) = 3 Or KenkokuSetugo1(jc2 + 1, 29) = 3 Then
                            SetugoSiyo1(i + 2, ids) = 3
                        Else
                            SetugoSiyo1(i + 2, ids) = 4
                        End If
                    End If
                    ' Follows the same mapping as the first table, without the column-23 case, and
                    ' reads column 10 instead of 11 when TasetuTiku is not 2.
                    If SetugoKekka2(i + 2, 0) = KenkokuSetugo2(jc2 + 1, 1) And Char2 = "有" Then
                        If TasetuTiku = 2 Then
                            If KenkokuSetugo2(jc2 + 1, 22) < 0 Then
                                SetugoKekka2(i + 2, ids) = Fix(KenkokuSetugo2(jc2 + 1, 22) * 100 - 0.5) / 100
                            Else
                                SetugoKekka2(i + 2, ids) = Fix(KenkokuSetugo2(jc2 + 1, 22) * 100 + 0.5) / 100
                            End If
                        Else
                            If KenkokuSetugo2(jc2 + 1, 10) < 0 Then
                                SetugoKekka2(i + 2, ids) = Fix(KenkokuSetugo2(jc2 + 1, 10) * 100 - 0.5) / 100
                            Else
                                SetugoKekka2(i + 2, ids) = Fix(KenkokuSetugo2(jc2 + 1, 10) * 100 + 0.5) / 100
                            End If
                        End If
                        Hyo3Kekka2(i + 2, ids) = KenkokuSetugo2(jc2 + 1, 13)
                        If KenkokuSetugo2(jc2 + 1, 28) = 0 And KenkokuSetugo2(jc2 + 1, 29) = 0 Then
                            SetugoSiyo2(i + 2, ids) = 5
                        ElseIf KenkokuSetugo2(jc2 + 1, 28) = 1 Or KenkokuSetugo2(jc2 + 1, 29) = 1 Then
                            SetugoSiyo2(i + 2, ids) = 1
                        ElseIf KenkokuSetugo2(jc2 + 1, 28) = 2 Or KenkokuSetugo2(jc2 + 1, 29) = 2 Then
                            SetugoSiyo2(i + 2, ids) = 2
                        ElseIf KenkokuSetugo2(jc2 + 1, 28) = 3 Or KenkokuSetugo2(jc2 + 1, 29) = 3 Then
                            SetugoSiyo2(i + 2, ids) = 3
                        Else
                            SetugoSiyo2(i + 2, ids) = 4
                        End If
                    End If
                Next jc2
            Next i

            ' Searches upward from YTori+1 to YSinCount for the next value held by a qualifying
            ' row. Continue Do repeats the pass with that value, and if none is found the loop
            ' ends.
            If YTori < YSinCount Then
                For jc2 = 1 To YSinCount - YTori
                    For i = 1 To SinCount
                        If SinData(i, 0) = 2 And SinData(i, 7) = 2 And YTori + jc2 = SinData(i, 9) Then
                            YTori = SinData(i, 9)
                            Continue Do
                        End If
                    Next i
                Next jc2
            End If
            Exit Do
        Loop

    End Sub

End Class
