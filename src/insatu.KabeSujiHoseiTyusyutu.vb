Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds ListBox4 from scratch. It adds one ★-delimited line for each wall that passes the
    ''' filter, in this order: floor 1 X, floor 1 Y, floor 2 X, floor 2 Y, floor 3 X, floor 3 Y.
    ''' Within each group, walls follow row order from 1 up to the count in KabeMaisuDataX or
    ''' KabeMaisuDataY. The six blocks differ only in the source array, the floor digit, the
    ''' direction letter and the two position fields. A change to the line layout has to be made in
    ''' all six, or the printed columns stop lining up between floors and directions.
    ''' </summary>
    Friend Sub KabeSujiHoseiTyusyutu()
        ' Clearing first means a repeated call replaces the list instead of adding a second copy
        ' of every wall.
        ListBox4.Items.Clear()
        ' All six loops share this one counter. Each For sets it again, so no value carries from
        ' one group into the next.
        Dim k As Integer

        '１階壁
        If KabeMaisuDataX(1) = 0 Then
        Else
            ' Rows are read from index 1, so row 0 of the data array is never listed. The count
            ' must not exceed the array's first upper bound. A count of 0 takes the empty branch
            ' above and lists nothing for this floor and direction.
            For k = 1 To KabeMaisuDataX(1)
                ' Two filters decide whether a wall is listed. Rows with a nonzero column 12 are
                ' skipped outright. The rest pass only when column 31 × 1000 / column 2 exceeds
                ' 3.5, or when column 32 or column 33 is positive. For example, with column 2 =
                ' 1820, column 31 = 7 gives 3.85 and passes. Column 31 = 6 gives 3.30, so that row
                ' passes only on column 32 or 33. Column 2 is the divisor here and again in the
                ' tag test further down.
                If KabeSyuturyokuData1X(k, 12) = 0 Then
                    '高基礎は抜き
                    If KabeSyuturyokuData1X(k, 31) * 1000 / KabeSyuturyokuData1X(k, 2) > 3.5 OrElse KabeSyuturyokuData1X(k, 32) > 0 OrElse KabeSyuturyokuData1X(k, 33) > 0 Then '１：９より大きい場合（限界耐力法）は抜き
                        ' W is not local to this method. Each listed wall starts it over from the
                        ' floor and direction prefix, so nothing from the previous wall leaks into
                        ' the next line. Split on ★, the line holds 21 fields: floor, direction,
                        ' two position fields, and the label (grid mark, codes, class mark and tag
                        ' run together). Then come column 2 / 1000 and columns 32, 31, 33, 34, 35,
                        ' 9, 41, 36, 37, 39, 40, 42, 43, 10 and 11. Fields are known only by
                        ' position, so inserting or moving one shifts every later field.
                        W = "1★X★"
                        ' The X direction writes the transformed column 8 first and column 0
                        ' second; the Y blocks swap this order. 400 - (column 8 / 1000 + 200)
                        ' equals 200 - column 8 / 1000, the negative of the Y formula. Column 8 =
                        ' 150000 gives 50 here and -50 in the Y block.
                        W = W & (400 - (KabeSyuturyokuData1X(k, 8) / 1000 + 200)) & "★"
                        ' Column 0 is only divided by 1000, with no offset; 910000 becomes 910.
                        W = W & KabeSyuturyokuData1X(k, 0) / 1000 & "★"
                        ' Column 1 picks the grid mark. Values 1 to 20 give the circled digits ①
                        ' to ⑳, and 21 to 40 give the full-width letters Ａ to Ｔ. At most one of
                        ' these tests can match. Any other value, 0 included, adds nothing, and
                        ' the label then starts directly with the codes.
                        If KabeSyuturyokuData1X(k, 1) = 1 Then
                            ' Value 1 appends ① straight after the ★ that ends the second position
                            ' field, so the grid mark is the first character of the label field.
                            ' Each test below is its own If rather than an ElseIf, so all forty
                            ' comparisons run for every wall that reaches this point, even after
                            ' one has matched.
                            W = W & "①"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 2 Then
                            ' Column 1 = 2 gives ②. The circled digits climb one step per value,
                            ' so the mark for any value from 1 to 20 is the circled form of that
                            ' same number.
                            W = W & "②"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 3 Then
                            W = W & "③"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 4 Then
                            W = W & "④"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 5 Then
                            W = W & "⑤"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 6 Then
                            W = W & "⑥"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 7 Then
                            W = W & "⑦"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 8 Then
                            W = W & "⑧"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 9 Then
                            W = W & "⑨"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 10 Then
                            W = W & "⑩"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 11 Then
                            W = W & "⑪"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 12 Then
                            W = W & "⑫"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 13 Then
                            W = W & "⑬"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 14 Then
                            W = W & "⑭"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 15 Then
                            W = W & "⑮"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 16 Then
                            W = W & "⑯"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 17 Then
                            W = W & "⑰"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 18 Then
                            W = W & "⑱"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 19 Then
                            W = W & "⑲"
                        End If
                        ' Column 1 = 19 gives ⑲ and the next test gives ⑳ for 20. That is the last
                        ' circled digit. From 21 the marks switch to full-width letters, counted
                        ' as the value minus 20 places into the alphabet, so 26 − 20 = 6 gives Ｆ,
                        ' the sixth letter.
                        If KabeSyuturyokuData1X(k, 1) = 20 Then
                            W = W & "⑳"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 21 Then
                            ' 21 gives Ａ, the first letter of the run, and 22 gives Ｂ, so the
                            ' letter run covers 20 values, just as the circled digits do.
                            W = W & "Ａ"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 22 Then
                            W = W & "Ｂ"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 23 Then
                            W = W & "Ｃ"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 24 Then
                            W = W & "Ｄ"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 25 Then
                            W = W & "Ｅ"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 26 Then
                            W = W & "Ｆ"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 27 Then
                            W = W & "Ｇ"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 28 Then
                            W = W & "Ｈ"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 29 Then
                            W = W & "Ｉ"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 30 Then
                            W = W & "Ｊ"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 31 Then
                            W = W & "Ｋ"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 32 Then
                            W = W & "Ｌ"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 33 Then
                            W = W & "Ｍ"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 34 Then
                            W = W & "Ｎ"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 35 Then
                            W = W & "Ｏ"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 36 Then
                            W = W & "Ｐ"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 37 Then
                            W = W & "Ｑ"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 38 Then
                            W = W & "Ｒ"
                        End If
                        If KabeSyuturyokuData1X(k, 1) = 39 Then
                            W = W & "Ｓ"
                        End If
                        ' 40 gives Ｔ, the twentieth letter, and no test goes higher. With column 1
                        ' = 41 and codes 2, 1 and 0, the label reads "210" followed by whatever
                        ' class mark and tag apply.
                        If KabeSyuturyokuData1X(k, 1) = 40 Then
                            W = W & "Ｔ"
                        End If
                        '1833 2013/03/11
                        W = W & Trim(Str(KabeSyuturyokuData1X(k, 16))) & Trim(Str(KabeSyuturyokuData1X(k, 13))) & Trim(Str(KabeSyuturyokuData1X(k, 18)))
                        ' The line above joins columns 16, 13 and 18 with no separator between
                        ' them. Str puts a leading space before a non-negative number, which Trim
                        ' removes, and Str always writes a period as the decimal separator. Values
                        ' 2, 1 and 0 give "210". The class mark from column 22 is written only
                        ' when it differs from KisoBunRui, so walls that match it carry no mark.
                        If KabeSyuturyokuData1X(k, 22) <> KisoBunRui Then
                            ' Only 1, 2 and 3 have a mark (Ⅰ, Ⅱ, Ⅲ). A differing value outside
                            ' that range adds nothing.
                            If KabeSyuturyokuData1X(k, 22) = 1 Then
                                ' With KisoBunRui = 1, a wall whose column 22 is also 1 carries no
                                ' mark. A wall whose column 22 is 2 gets Ⅱ from the test two steps
                                ' below.
                                W = W & "Ⅰ"
                            End If
                            ' The three class-mark tests are separate Ifs on one value, so one
                            ' wall can receive at most one of Ⅰ, Ⅱ and Ⅲ.
                            If KabeSyuturyokuData1X(k, 22) = 2 Then
                                W = W & "Ⅱ"
                            End If
                            If KabeSyuturyokuData1X(k, 22) = 3 Then
                                W = W & "Ⅲ"
                            End If
                        End If

                        '1680 2011/12/12
                        If Val(KabeSyuturyokuData1X(k, 31)) / Val(KabeSyuturyokuData1X(k, 2)) * 1000 > 3.5 Then
                            ' The tag repeats the filter's ratio test, written here as column 31 /
                            ' column 2 × 1000. Keep both tests on the 3.5 threshold, so that a
                            ' wall admitted on the ratio alone still gets a tag. Column 34 is
                            ' taken as a one-based number and lowered by one to pick the KabeYoso
                            ' entry. InStr returns 0 when 筋かい is absent from that entry. With a
                            ' ratio over 3.5 and 筋かい present, the tag is 壁面高 when column 32 or 33
                            ' is positive, and 壁高 otherwise. A ratio over 3.5 without 筋かい gives 面高
                            ' whatever columns 32 and 33 hold. A ratio at or below 3.5 gives 面高
                            ' when column 32 or 33 is positive.
                            If InStr(KabeYoso(Val(KabeSyuturyokuData1X(k, 34)) - 1, 1), "筋かい") > 0 Then
                                ' Reached only when the ratio is over 3.5 and the chosen KabeYoso
                                ' entry contains 筋かい. Or evaluates both comparisons here, which
                                ' does not change the outcome because neither comparison has side
                                ' effects. Either positive column selects the longer tag.
                                If KabeSyuturyokuData1X(k, 32) > 0 Or KabeSyuturyokuData1X(k, 33) > 0 Then
                                    ' The tag is appended directly after the class mark, or after
                                    ' the codes when there is no mark, with no separator. Codes
                                    ' "210" and mark Ⅱ with this tag give "210Ⅱ壁面高" when column 1
                                    ' has no grid mark.
                                    W = W & "壁面高"
                                Else
                                    ' Column 31 = 7 and column 2 = 1820 give about 3.85. With 筋かい
                                    ' present and neither column 32 nor column 33 positive, the
                                    ' result is 壁高, and the wall was admitted by the ratio alone.
                                    W = W & "壁高"
                                End If
                            Else
                                ' Columns 32 and 33 are not consulted on this path. An entry
                                ' without 筋かい gets the same 面高 text as the branch below, even
                                ' though it got there through the ratio.
                                W = W & "面高"
                            End If
                        ElseIf KabeSyuturyokuData1X(k, 32) > 0 Or KabeSyuturyokuData1X(k, 33) > 0 Then
                            ' Column 31 = 6 with column 2 = 1820 gives about 3.30, so the ratio
                            ' test fails. With column 33 = 1 the wall still passed the filter and
                            ' ends its label with 面高 here.
                            W = W & "面高"
                        End If
                        ' This ★ closes the label field, so grid mark, codes, class mark and tag
                        ' form a single field. Take grid mark 3, codes 2, 1 and 0, column 22 = 2
                        ' (not equal to KisoBunRui), a ratio over 3.5, a 筋かい entry and a positive
                        ' column 32. Together they give "③210Ⅱ壁面高".
                        W = W & "★"
                        ' Column 2 is scaled by 1000 like the position fields; its raw value is
                        ' not written anywhere in the line.
                        W = W & KabeSyuturyokuData1X(k, 2) / 1000 & "★"
                        ' Columns 32, 31 and 33 go out in that order, not in numeric order. Fields
                        ' are matched by position, so the order has to stay as it is.
                        W = W & KabeSyuturyokuData1X(k, 32) & "★"
                        ' Field 8 holds column 31 as stored, not the ratio the filter computed.
                        ' With column 31 = 7 and column 2 = 1820, this field reads 7 while the
                        ' test worked with about 3.85.
                        W = W & KabeSyuturyokuData1X(k, 31) & "★"
                        ' Field 9 is column 33, the second of the two columns that can admit a
                        ' wall by being positive.
                        W = W & KabeSyuturyokuData1X(k, 33) & "★"
                        ' Field 10 is column 34 as stored. It is one more than the KabeYoso row
                        ' the tag test searched, so a 3 here means row 2 was checked for 筋かい.
                        W = W & KabeSyuturyokuData1X(k, 34) & "★"
                        ' Field 11 is column 35, the last field before column 9.
                        W = W & KabeSyuturyokuData1X(k, 35) & "★"
                        ' Column 9 is followed by column 41 and then column 36, which makes column
                        ' 41 the 13th field and column 36 the 14th.
                        W = W & KabeSyuturyokuData1X(k, 9) & "★"

                        '1838 2013/03/12
                        W = W & KabeSyuturyokuData1X(k, 41) & "★"

                        ' Field 14 holds column 36 and field 15 holds column 37. Code that reads
                        ' this line by index has to count the column 41 field written just before
                        ' them.
                        W = W & KabeSyuturyokuData1X(k, 36) & "★"
                        W = W & KabeSyuturyokuData1X(k, 37) & "★"
                        ' Column 38 is not part of the line; the list goes from column 37 straight
                        ' to column 39.
                        W = W & KabeSyuturyokuData1X(k, 39) & "★"
                        ' Fields 16 to 19 hold columns 39, 40, 42 and 43 in that order. Column 41
                        ' was written earlier as field 13, so it does not sit between 40 and 42 as
                        ' its number would suggest.
                        W = W & KabeSyuturyokuData1X(k, 40) & "★"
                        W = W & KabeSyuturyokuData1X(k, 42) & "★"
                        W = W & KabeSyuturyokuData1X(k, 43) & "★"
                        ' Field 20 is column 10. Column 11 follows as field 21.
                        W = W & KabeSyuturyokuData1X(k, 10) & "★"
                        ' The last field has no trailing ★, so splitting the line yields exactly
                        ' 21 fields, with no empty one at the end.
                        W = W & KabeSyuturyokuData1X(k, 11)

                        ' Only walls that passed both filters reach this point; rejected rows
                        ' leave no item and no placeholder.
                        ListBox4.Items.Add(W)

                    End If
                End If
            Next
        End If
        '１階壁
        If KabeMaisuDataY(1) = 0 Then
        Else
            ' Floor 1, Y direction: the same filter, label rules and field order as the X block,
            ' reading KabeSyuturyokuData1Y and KabeMaisuDataY(1).
            For k = 1 To KabeMaisuDataY(1)
                ' A nonzero column 12 drops a Y wall before any ratio is computed, exactly as in
                ' the X block. Such a row never reaches the division by column 2.
                If KabeSyuturyokuData1Y(k, 12) = 0 Then
                    '高基礎は抜き
                    If KabeSyuturyokuData1Y(k, 31) * 1000 / KabeSyuturyokuData1Y(k, 2) > 3.5 OrElse KabeSyuturyokuData1Y(k, 32) > 0 OrElse KabeSyuturyokuData1Y(k, 33) > 0 Then '１：９より大きい場合（限界耐力法）は抜き
                        ' The direction letter Y is the second field; the floor digit stays first.
                        W = "1★Y★"
                        ' In the Y direction column 0 comes first, divided by 1000 with no offset.
                        W = W & KabeSyuturyokuData1Y(k, 0) / 1000 & "★"
                        ' Second Y position: column 8 / 1000 - 200. Column 8 = 150000 gives -50,
                        ' the negative of the 50 written for the same column 8 in the X direction.
                        W = W & (KabeSyuturyokuData1Y(k, 8) / 1000 - 200) & "★"
                        ' Y labels use the same value-to-mark table as X labels. Column 1 = 5
                        ' gives ⑤ in either direction, so the mark alone does not show the
                        ' direction; field 2 does.
                        If KabeSyuturyokuData1Y(k, 1) = 1 Then
                            W = W & "①"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 2 Then
                            W = W & "②"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 3 Then
                            W = W & "③"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 4 Then
                            W = W & "④"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 5 Then
                            W = W & "⑤"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 6 Then
                            W = W & "⑥"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 7 Then
                            W = W & "⑦"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 8 Then
                            W = W & "⑧"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 9 Then
                            W = W & "⑨"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 10 Then
                            W = W & "⑩"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 11 Then
                            W = W & "⑪"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 12 Then
                            W = W & "⑫"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 13 Then
                            W = W & "⑬"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 14 Then
                            W = W & "⑭"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 15 Then
                            W = W & "⑮"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 16 Then
                            W = W & "⑯"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 17 Then
                            W = W & "⑰"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 18 Then
                            W = W & "⑱"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 19 Then
                            W = W & "⑲"
                        End If
                        ' Column 1 = 20 is the last circled digit in the Y block as well. Column 1
                        ' = 21 takes the next test and gives Ａ.
                        If KabeSyuturyokuData1Y(k, 1) = 20 Then
                            W = W & "⑳"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 21 Then
                            W = W & "Ａ"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 22 Then
                            W = W & "Ｂ"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 23 Then
                            W = W & "Ｃ"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 24 Then
                            W = W & "Ｄ"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 25 Then
                            W = W & "Ｅ"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 26 Then
                            W = W & "Ｆ"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 27 Then
                            W = W & "Ｇ"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 28 Then
                            W = W & "Ｈ"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 29 Then
                            W = W & "Ｉ"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 30 Then
                            W = W & "Ｊ"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 31 Then
                            W = W & "Ｋ"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 32 Then
                            W = W & "Ｌ"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 33 Then
                            W = W & "Ｍ"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 34 Then
                            W = W & "Ｎ"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 35 Then
                            W = W & "Ｏ"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 36 Then
                            W = W & "Ｐ"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 37 Then
                            W = W & "Ｑ"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 38 Then
                            W = W & "Ｒ"
                        End If
                        If KabeSyuturyokuData1Y(k, 1) = 39 Then
                            W = W & "Ｓ"
                        End If
                        ' Column 1 = 40 starts the Y label with Ｔ, since 40 − 20 = 20 and Ｔ is the
                        ' twentieth letter.
                        If KabeSyuturyokuData1Y(k, 1) = 40 Then
                            W = W & "Ｔ"
                        End If
                        '1833 2013/03/11
                        W = W & Trim(Str(KabeSyuturyokuData1Y(k, 16))) & Trim(Str(KabeSyuturyokuData1Y(k, 13))) & Trim(Str(KabeSyuturyokuData1Y(k, 18)))
                        ' Same class-mark rule as the X block: a mark appears only when column 22
                        ' differs from KisoBunRui and is 1, 2 or 3.
                        If KabeSyuturyokuData1Y(k, 22) <> KisoBunRui Then
                            ' KisoBunRui is compared as one value for the X and Y blocks alike, so
                            ' a single setting decides which class stays unmarked in both
                            ' directions.
                            If KabeSyuturyokuData1Y(k, 22) = 1 Then
                                W = W & "Ⅰ"
                            End If
                            If KabeSyuturyokuData1Y(k, 22) = 2 Then
                                W = W & "Ⅱ"
                            End If
                            If KabeSyuturyokuData1Y(k, 22) = 3 Then
                                W = W & "Ⅲ"
                            End If
                        End If

                        '1680 2011/12/12
                        If Val(KabeSyuturyokuData1Y(k, 31)) / Val(KabeSyuturyokuData1Y(k, 2)) * 1000 > 3.5 Then
                            ' Same tag choice as the X block. Column 34 is lowered by one before
                            ' it picks the KabeYoso entry.
                            If InStr(KabeYoso(Val(KabeSyuturyokuData1Y(k, 34)) - 1, 1), "筋かい") > 0 Then
                                ' With column 31 = 8 and column 2 = 2000 the ratio is 4.0. A Y
                                ' wall whose KabeYoso entry contains 筋かい then gets 壁面高 or 壁高,
                                ' depending on columns 32 and 33.
                                If KabeSyuturyokuData1Y(k, 32) > 0 Or KabeSyuturyokuData1Y(k, 33) > 0 Then
                                    W = W & "壁面高"
                                Else
                                    W = W & "壁高"
                                End If
                            Else
                                ' Continuing that example, a Y wall at ratio 4.0 whose entry lacks
                                ' 筋かい is tagged 面高 here, whatever columns 32 and 33 hold.
                                W = W & "面高"
                            End If
                        ElseIf KabeSyuturyokuData1Y(k, 32) > 0 Or KabeSyuturyokuData1Y(k, 33) > 0 Then
                            ' Column 31 = 6 and column 2 = 2000 give a ratio of about 3, under the
                            ' threshold. With column 32 = 1 the wall was admitted and gets 面高
                            ' here.
                            W = W & "面高"
                        End If

                        ' Closes the label field; the fields after it match the X block one for
                        ' one.
                        W = W & "★"
                        ' Field 6 is column 2 divided by 1000, which produces a Double; 1820
                        ' becomes 1.82. The & operator formats it with the current culture's
                        ' decimal separator, unlike the Str-formatted codes earlier in the label.
                        W = W & KabeSyuturyokuData1Y(k, 2) / 1000 & "★"
                        ' Fields 7, 8 and 9 are columns 32, 31 and 33, the same order as in the X
                        ' block.
                        W = W & KabeSyuturyokuData1Y(k, 32) & "★"
                        W = W & KabeSyuturyokuData1Y(k, 31) & "★"
                        W = W & KabeSyuturyokuData1Y(k, 33) & "★"
                        ' Field 10 is column 34 as stored, one more than the KabeYoso row the tag
                        ' test searched.
                        W = W & KabeSyuturyokuData1Y(k, 34) & "★"
                        W = W & KabeSyuturyokuData1Y(k, 35) & "★"
                        ' Field 12 is column 9. Column 41 comes next as field 13 and is not
                        ' numbered in the run.
                        W = W & KabeSyuturyokuData1Y(k, 9) & "★"

                        '1838 2013/03/12
                        W = W & KabeSyuturyokuData1Y(k, 41) & "★"

                        ' Column 36 stays in field 14 for Y lines as well. If a Y line were
                        ' shifted by one field, column 41's value would be read where column 36 is
                        ' expected.
                        W = W & KabeSyuturyokuData1Y(k, 36) & "★"
                        W = W & KabeSyuturyokuData1Y(k, 37) & "★"
                        ' Fields 16 and 17 hold columns 39 and 40, and column 38 is skipped here
                        ' too.
                        W = W & KabeSyuturyokuData1Y(k, 39) & "★"
                        W = W & KabeSyuturyokuData1Y(k, 40) & "★"
                        W = W & KabeSyuturyokuData1Y(k, 42) & "★"
                        W = W & KabeSyuturyokuData1Y(k, 43) & "★"
                        ' Field 20 is column 10, and column 11 follows without a trailing ★.
                        W = W & KabeSyuturyokuData1Y(k, 10) & "★"
                        W = W & KabeSyuturyokuData1Y(k, 11)
                        ' Y lines use the same 21-field layout as X lines, so both directions
                        ' print in the same columns.
                        ListBox4.Items.Add(W)

                    End If
                End If
            Next
        End If

        ' Kaidate = 0 stops after floor 1. The floor 2 and floor 3 arrays are not read at all,
        ' whatever their counts hold.
        If Kaidate = 0 Then
        Else
            '２階壁
            If KabeMaisuDataX(2) = 0 Then
            Else
                ' Floor 2, X direction: the same rules as the floor 1 X block, with 2 as the first
                ' field.
                For k = 1 To KabeMaisuDataX(2)
                    ' Floor 2 X rows come only from KabeSyuturyokuData2X and KabeMaisuDataX(2).
                    ' Nothing from the floor 1 arrays is reused, so a change made only to this
                    ' block affects only floor 2 X lines.
                    If KabeSyuturyokuData2X(k, 12) = 0 Then
                        '高基礎は抜き
                        If KabeSyuturyokuData2X(k, 31) * 1000 / KabeSyuturyokuData2X(k, 2) > 3.5 OrElse KabeSyuturyokuData2X(k, 32) > 0 OrElse KabeSyuturyokuData2X(k, 33) > 0 Then '１：９より大きい場合（限界耐力法）は抜き
                            ' The floor digit 2 is what tells these lines apart from floor 1 lines
                            ' with the same grid and position.
                            W = "2★X★"
                            ' Same X position formula as floor 1: column 8 = 150000 gives 50.
                            W = W & (400 - (KabeSyuturyokuData2X(k, 8) / 1000 + 200)) & "★"
                            ' Field 4 of an X line is column 0 / 1000. In Y lines the same column
                            ' goes to field 3 instead.
                            W = W & KabeSyuturyokuData2X(k, 0) / 1000 & "★"
                            ' Floor 2 uses the same value-to-mark table as floor 1. Column 1 = 7
                            ' prints ⑦ on both floors, so a grid mark means the same in every
                            ' block.
                            If KabeSyuturyokuData2X(k, 1) = 1 Then
                                W = W & "①"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 2 Then
                                W = W & "②"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 3 Then
                                W = W & "③"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 4 Then
                                W = W & "④"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 5 Then
                                W = W & "⑤"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 6 Then
                                W = W & "⑥"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 7 Then
                                W = W & "⑦"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 8 Then
                                W = W & "⑧"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 9 Then
                                W = W & "⑨"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 10 Then
                                W = W & "⑩"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 11 Then
                                W = W & "⑪"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 12 Then
                                W = W & "⑫"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 13 Then
                                W = W & "⑬"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 14 Then
                                W = W & "⑭"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 15 Then
                                W = W & "⑮"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 16 Then
                                W = W & "⑯"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 17 Then
                                W = W & "⑰"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 18 Then
                                W = W & "⑱"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 19 Then
                                W = W & "⑲"
                            End If
                            ' Column 1 = 20 gives ⑳ here as well. The ① to ⑳ and Ａ to Ｔ runs have
                            ' to stay the same in all six blocks, or floor 2 marks would stop
                            ' matching floor 1.
                            If KabeSyuturyokuData2X(k, 1) = 20 Then
                                W = W & "⑳"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 21 Then
                                W = W & "Ａ"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 22 Then
                                W = W & "Ｂ"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 23 Then
                                W = W & "Ｃ"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 24 Then
                                W = W & "Ｄ"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 25 Then
                                W = W & "Ｅ"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 26 Then
                                W = W & "Ｆ"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 27 Then
                                W = W & "Ｇ"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 28 Then
                                W = W & "Ｈ"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 29 Then
                                W = W & "Ｉ"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 30 Then
                                W = W & "Ｊ"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 31 Then
                                W = W & "Ｋ"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 32 Then
                                W = W & "Ｌ"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 33 Then
                                W = W & "Ｍ"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 34 Then
                                W = W & "Ｎ"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 35 Then
                                W = W & "Ｏ"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 36 Then
                                W = W & "Ｐ"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 37 Then
                                W = W & "Ｑ"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 38 Then
                                W = W & "Ｒ"
                            End If
                            If KabeSyuturyokuData2X(k, 1) = 39 Then
                                W = W & "Ｓ"
                            End If
                            ' Column 1 = 40 gives Ｔ and closes the table. A value of 41 or more
                            ' leaves floor 2 labels unmarked, as it does on floor 1.
                            If KabeSyuturyokuData2X(k, 1) = 40 Then
                                W = W & "Ｔ"
                            End If
                            '1833 2013/03/11
                            W = W & Trim(Str(KabeSyuturyokuData2X(k, 16))) & Trim(Str(KabeSyuturyokuData2X(k, 13))) & Trim(Str(KabeSyuturyokuData2X(k, 18)))
                            ' Floor 2 compares column 22 with the same KisoBunRui as floor 1. This
                            ' method never sets it per floor, so one value governs the marks on
                            ' all three floors.
                            If KabeSyuturyokuData2X(k, 22) <> KisoBunRui Then
                                If KabeSyuturyokuData2X(k, 22) = 1 Then
                                    W = W & "Ⅰ"
                                End If
                                If KabeSyuturyokuData2X(k, 22) = 2 Then
                                    W = W & "Ⅱ"
                                End If
                                If KabeSyuturyokuData2X(k, 22) = 3 Then
                                    W = W & "Ⅲ"
                                End If
                            End If

                            '1680 2011/12/12
                            If Val(KabeSyuturyokuData2X(k, 31)) / Val(KabeSyuturyokuData2X(k, 2)) * 1000 > 3.5 Then
                                ' Column 34 = 1 reads KabeYoso row 0, column 1. The table is
                                ' shared by all floors, so the same wall kind gives the same 筋かい
                                ' answer on floor 2 as on floor 1.
                                If InStr(KabeYoso(Val(KabeSyuturyokuData2X(k, 34)) - 1, 1), "筋かい") > 0 Then
                                    If KabeSyuturyokuData2X(k, 32) > 0 Or KabeSyuturyokuData2X(k, 33) > 0 Then
                                        W = W & "壁面高"
                                    Else
                                        ' A floor 2 wall with column 31 = 9 and column 2 = 2000
                                        ' has a ratio of 4.5. With 筋かい present and columns 32 and
                                        ' 33 both at 0, it ends here with 壁高.
                                        W = W & "壁高"
                                    End If
                                Else
                                    W = W & "面高"
                                End If
                            ElseIf KabeSyuturyokuData2X(k, 32) > 0 Or KabeSyuturyokuData2X(k, 33) > 0 Then
                                ' At or below the threshold, a floor 2 wall reaches 面高 here
                                ' through a positive column 32 or 33. The filter above admitted it
                                ' on that same condition.
                                W = W & "面高"
                            End If
                            ' After this ★ come 16 more fields, numbered 6 to 21, in the same
                            ' order as on floor 1.
                            W = W & "★"
                            ' Field 6: column 2 / 1000, so 2730 is written as 2.73.
                            W = W & KabeSyuturyokuData2X(k, 2) / 1000 & "★"
                            ' Fields 7 to 9 are columns 32, 31 and 33. Column 31 is in the middle,
                            ' not first.
                            W = W & KabeSyuturyokuData2X(k, 32) & "★"
                            W = W & KabeSyuturyokuData2X(k, 31) & "★"
                            W = W & KabeSyuturyokuData2X(k, 33) & "★"
                            W = W & KabeSyuturyokuData2X(k, 34) & "★"
                            W = W & KabeSyuturyokuData2X(k, 35) & "★"
                            ' Field 12 is column 9 and field 13, on the following line, is column
                            ' 41.
                            W = W & KabeSyuturyokuData2X(k, 9) & "★"

                            '1838 2013/03/12
                            W = W & KabeSyuturyokuData2X(k, 41) & "★"

                            ' Fields 14 and 15 are columns 36 and 37, in the same positions as on
                            ' floor 1.
                            W = W & KabeSyuturyokuData2X(k, 36) & "★"
                            W = W & KabeSyuturyokuData2X(k, 37) & "★"
                            W = W & KabeSyuturyokuData2X(k, 39) & "★"
                            W = W & KabeSyuturyokuData2X(k, 40) & "★"
                            W = W & KabeSyuturyokuData2X(k, 42) & "★"
                            ' Field 19 is column 43 and field 20 is column 10, which keeps the
                            ' floor 2 X line the same length as the others.
                            W = W & KabeSyuturyokuData2X(k, 43) & "★"
                            W = W & KabeSyuturyokuData2X(k, 10) & "★"
                            ' Column 11 closes the floor 2 X line as field 21.
                            W = W & KabeSyuturyokuData2X(k, 11)

                            ' Floor 2 X lines are added after every floor 1 line. With 12 floor 1
                            ' lines listed, the first floor 2 X line is item 12 of ListBox4,
                            ' counting from 0.
                            ListBox4.Items.Add(W)

                        End If
                    End If
                Next
            End If
            '２階壁
            If KabeMaisuDataY(2) = 0 Then
            Else
                ' Floor 2, Y direction: the same rules as the floor 1 Y block.
                For k = 1 To KabeMaisuDataY(2)
                    ' Column 12 is checked before the ratio here as in every other block. A floor
                    ' 2 Y row with column 12 = 1 adds no line, whatever columns 31 to 33 hold.
                    If KabeSyuturyokuData2Y(k, 12) = 0 Then
                        '高基礎は抜き
                        If KabeSyuturyokuData2Y(k, 31) * 1000 / KabeSyuturyokuData2Y(k, 2) > 3.5 OrElse KabeSyuturyokuData2Y(k, 32) > 0 OrElse KabeSyuturyokuData2Y(k, 33) > 0 Then '１：９より大きい場合（限界耐力法）は抜き
                            ' Splitting the finished line on ★ gives "2" and "Y" as fields 1 and
                            ' 2.
                            W = "2★Y★"
                            ' Field 3 for Y is column 0 / 1000, so 3640000 becomes 3640.
                            W = W & KabeSyuturyokuData2Y(k, 0) / 1000 & "★"
                            ' Same Y position formula as floor 1: column 8 = 150000 gives -50.
                            W = W & (KabeSyuturyokuData2Y(k, 8) / 1000 - 200) & "★"
                            ' The floor 2 Y grid marks use the same table as the other five
                            ' blocks: column 1 = 1 gives ①.
                            If KabeSyuturyokuData2Y(k, 1) = 1 Then
                                W = W & "①"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 2 Then
                                W = W & "②"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 3 Then
                                W = W & "③"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 4 Then
                                W = W & "④"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 5 Then
                                W = W & "⑤"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 6 Then
                                W = W & "⑥"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 7 Then
                                W = W & "⑦"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 8 Then
                                W = W & "⑧"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 9 Then
                                W = W & "⑨"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 10 Then
                                W = W & "⑩"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 11 Then
                                W = W & "⑪"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 12 Then
                                W = W & "⑫"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 13 Then
                                W = W & "⑬"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 14 Then
                                W = W & "⑭"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 15 Then
                                W = W & "⑮"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 16 Then
                                W = W & "⑯"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 17 Then
                                W = W & "⑰"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 18 Then
                                W = W & "⑱"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 19 Then
                                W = W & "⑲"
                            End If
                            ' Column 1 = 20 gives ⑳. The next test starts the full-width letters
                            ' at 21.
                            If KabeSyuturyokuData2Y(k, 1) = 20 Then
                                W = W & "⑳"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 21 Then
                                W = W & "Ａ"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 22 Then
                                W = W & "Ｂ"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 23 Then
                                W = W & "Ｃ"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 24 Then
                                W = W & "Ｄ"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 25 Then
                                W = W & "Ｅ"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 26 Then
                                W = W & "Ｆ"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 27 Then
                                W = W & "Ｇ"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 28 Then
                                W = W & "Ｈ"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 29 Then
                                W = W & "Ｉ"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 30 Then
                                W = W & "Ｊ"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 31 Then
                                W = W & "Ｋ"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 32 Then
                                W = W & "Ｌ"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 33 Then
                                W = W & "Ｍ"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 34 Then
                                W = W & "Ｎ"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 35 Then
                                W = W & "Ｏ"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 36 Then
                                W = W & "Ｐ"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 37 Then
                                W = W & "Ｑ"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 38 Then
                                W = W & "Ｒ"
                            End If
                            If KabeSyuturyokuData2Y(k, 1) = 39 Then
                                W = W & "Ｓ"
                            End If
                            ' Column 1 = 40 gives Ｔ, the last mark in the floor 2 Y table.
                            If KabeSyuturyokuData2Y(k, 1) = 40 Then
                                W = W & "Ｔ"
                            End If
                            '1833 2013/03/11
                            W = W & Trim(Str(KabeSyuturyokuData2Y(k, 16))) & Trim(Str(KabeSyuturyokuData2Y(k, 13))) & Trim(Str(KabeSyuturyokuData2Y(k, 18)))
                            ' A floor 2 Y wall whose column 22 equals KisoBunRui gets no mark.
                            ' With KisoBunRui = 2, only the values 1 and 3 produce a mark, Ⅰ or Ⅲ.
                            If KabeSyuturyokuData2Y(k, 22) <> KisoBunRui Then
                                If KabeSyuturyokuData2Y(k, 22) = 1 Then
                                    W = W & "Ⅰ"
                                End If
                                If KabeSyuturyokuData2Y(k, 22) = 2 Then
                                    W = W & "Ⅱ"
                                End If
                                If KabeSyuturyokuData2Y(k, 22) = 3 Then
                                    W = W & "Ⅲ"
                                End If
                            End If

                            '1680 2011/12/12
                            If Val(KabeSyuturyokuData2Y(k, 31)) / Val(KabeSyuturyokuData2Y(k, 2)) * 1000 > 3.5 Then
                                ' Val of column 34, minus 1, picks the KabeYoso row. Column 34 = 4
                                ' searches row 3, column 1 for 筋かい.
                                If InStr(KabeYoso(Val(KabeSyuturyokuData2Y(k, 34)) - 1, 1), "筋かい") > 0 Then
                                    If KabeSyuturyokuData2Y(k, 32) > 0 Or KabeSyuturyokuData2Y(k, 33) > 0 Then
                                        ' Ratio over 3.5, 筋かい present and column 32 or 33
                                        ' positive: the floor 2 Y tag is 壁面高.
                                        W = W & "壁面高"
                                    Else
                                        W = W & "壁高"
                                    End If
                                Else
                                    W = W & "面高"
                                End If
                            ElseIf KabeSyuturyokuData2Y(k, 32) > 0 Or KabeSyuturyokuData2Y(k, 33) > 0 Then
                                ' Column 31 = 6 and column 2 = 2000 give about 3, so a floor 2 Y
                                ' wall tagged here got in on column 32 or 33.
                                W = W & "面高"
                            End If
                            ' The label field is closed, and fields 6 to 21 follow in the fixed
                            ' column order.
                            W = W & "★"
                            ' Field 6: column 2 / 1000, so 910 becomes 0.91.
                            W = W & KabeSyuturyokuData2Y(k, 2) / 1000 & "★"
                            W = W & KabeSyuturyokuData2Y(k, 32) & "★"
                            W = W & KabeSyuturyokuData2Y(k, 31) & "★"
                            W = W & KabeSyuturyokuData2Y(k, 33) & "★"
                            W = W & KabeSyuturyokuData2Y(k, 34) & "★"
                            W = W & KabeSyuturyokuData2Y(k, 35) & "★"
                            ' Field 12 is column 9. Column 41 goes in between it and column 36.
                            W = W & KabeSyuturyokuData2Y(k, 9) & "★"

                            '1838 2013/03/12
                            W = W & KabeSyuturyokuData2Y(k, 41) & "★"

                            W = W & KabeSyuturyokuData2Y(k, 36) & "★"
                            W = W & KabeSyuturyokuData2Y(k, 37) & "★"
                            ' Fields 16 and 17 are columns 39 and 40. Column 38 is skipped in
                            ' every block.
                            W = W & KabeSyuturyokuData2Y(k, 39) & "★"
                            W = W & KabeSyuturyokuData2Y(k, 40) & "★"
                            W = W & KabeSyuturyokuData2Y(k, 42) & "★"
                            W = W & KabeSyuturyokuData2Y(k, 43) & "★"
                            W = W & KabeSyuturyokuData2Y(k, 10) & "★"
                            ' Column 11 is field 21, and no ★ follows it.
                            W = W & KabeSyuturyokuData2Y(k, 11)

                            ' Floor 2 Y lines come after the floor 2 X lines and before any floor
                            ' 3 line.
                            ListBox4.Items.Add(W)

                        End If
                    End If
                Next
            End If

            ' Kaidate = 1 stops after floor 2. Any other nonzero value also lists floor 3, so
            ' floor 3 is read only when Kaidate is neither 0 nor 1.
            If Kaidate = 1 Then
            Else
                '３階壁
                If KabeMaisuDataX(3) = 0 Then
                Else
                    ' Floor 3, X direction: the same rules as the floor 1 X block, with 3 as the
                    ' first field.
                    For k = 1 To KabeMaisuDataX(3)
                        ' To reach this row test, Kaidate must be neither 0 nor 1 and
                        ' KabeMaisuDataX(3) must be nonzero. Column 12 then screens each row as on
                        ' the lower floors.
                        If KabeSyuturyokuData3X(k, 12) = 0 Then
                            '高基礎は抜き
                            If KabeSyuturyokuData3X(k, 31) * 1000 / KabeSyuturyokuData3X(k, 2) > 3.5 OrElse KabeSyuturyokuData3X(k, 32) > 0 OrElse KabeSyuturyokuData3X(k, 33) > 0 Then '１：９より大きい場合（限界耐力法）は抜き
                                ' The floor digit 3 is literal text here. It is not taken from
                                ' Kaidate or MMkai.
                                W = "3★X★"
                                ' Same X position formula as the lower floors: column 8 = 150000
                                ' gives 50.
                                W = W & (400 - (KabeSyuturyokuData3X(k, 8) / 1000 + 200)) & "★"
                                ' Field 4 is column 0 / 1000, as on floors 1 and 2.
                                W = W & KabeSyuturyokuData3X(k, 0) / 1000 & "★"
                                ' Floor 3 uses the same marks again: column 1 = 14 gives ⑭ here as
                                ' on floor 1.
                                If KabeSyuturyokuData3X(k, 1) = 1 Then
                                    W = W & "①"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 2 Then
                                    W = W & "②"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 3 Then
                                    W = W & "③"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 4 Then
                                    W = W & "④"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 5 Then
                                    W = W & "⑤"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 6 Then
                                    W = W & "⑥"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 7 Then
                                    W = W & "⑦"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 8 Then
                                    W = W & "⑧"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 9 Then
                                    W = W & "⑨"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 10 Then
                                    W = W & "⑩"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 11 Then
                                    W = W & "⑪"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 12 Then
                                    W = W & "⑫"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 13 Then
                                    W = W & "⑬"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 14 Then
                                    W = W & "⑭"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 15 Then
                                    W = W & "⑮"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 16 Then
                                    W = W & "⑯"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 17 Then
                                    W = W & "⑰"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 18 Then
                                    W = W & "⑱"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 19 Then
                                    W = W & "⑲"
                                End If
                                ' Column 1 = 20 gives ⑳, and 21 begins the letters.
                                If KabeSyuturyokuData3X(k, 1) = 20 Then
                                    W = W & "⑳"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 21 Then
                                    W = W & "Ａ"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 22 Then
                                    W = W & "Ｂ"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 23 Then
                                    W = W & "Ｃ"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 24 Then
                                    W = W & "Ｄ"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 25 Then
                                    W = W & "Ｅ"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 26 Then
                                    W = W & "Ｆ"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 27 Then
                                    W = W & "Ｇ"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 28 Then
                                    W = W & "Ｈ"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 29 Then
                                    W = W & "Ｉ"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 30 Then
                                    W = W & "Ｊ"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 31 Then
                                    W = W & "Ｋ"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 32 Then
                                    W = W & "Ｌ"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 33 Then
                                    W = W & "Ｍ"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 34 Then
                                    W = W & "Ｎ"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 35 Then
                                    W = W & "Ｏ"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 36 Then
                                    W = W & "Ｐ"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 37 Then
                                    W = W & "Ｑ"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 38 Then
                                    W = W & "Ｒ"
                                End If
                                If KabeSyuturyokuData3X(k, 1) = 39 Then
                                    W = W & "Ｓ"
                                End If
                                ' Ｔ at 40 ends the table for floor 3 as well.
                                If KabeSyuturyokuData3X(k, 1) = 40 Then
                                    W = W & "Ｔ"
                                End If
                                '1833 2013/03/11
                                W = W & Trim(Str(KabeSyuturyokuData3X(k, 16))) & Trim(Str(KabeSyuturyokuData3X(k, 13))) & Trim(Str(KabeSyuturyokuData3X(k, 18)))
                                ' The floor 3 class mark is judged against the same single
                                ' KisoBunRui value as the other floors.
                                If KabeSyuturyokuData3X(k, 22) <> KisoBunRui Then
                                    If KabeSyuturyokuData3X(k, 22) = 1 Then
                                        W = W & "Ⅰ"
                                    End If
                                    If KabeSyuturyokuData3X(k, 22) = 2 Then
                                        W = W & "Ⅱ"
                                    End If
                                    If KabeSyuturyokuData3X(k, 22) = 3 Then
                                        W = W & "Ⅲ"
                                    End If
                                End If

                                '1680 2011/12/12
                                If Val(KabeSyuturyokuData3X(k, 31)) / Val(KabeSyuturyokuData3X(k, 2)) * 1000 > 3.5 Then
                                    ' This is the same 筋かい lookup as on the lower floors, through
                                    ' the shared KabeYoso table, with column 34 lowered by one.
                                    If InStr(KabeYoso(Val(KabeSyuturyokuData3X(k, 34)) - 1, 1), "筋かい") > 0 Then
                                        If KabeSyuturyokuData3X(k, 32) > 0 Or KabeSyuturyokuData3X(k, 33) > 0 Then
                                            ' Column 31 = 8 and column 2 = 2000 give 4.0. With 筋かい
                                            ' present and column 32 = 1, the floor 3 X tag is 壁面高.
                                            W = W & "壁面高"
                                        Else
                                            ' At the same ratio with 筋かい and neither column 32 nor
                                            ' 33 positive, the tag is 壁高.
                                            W = W & "壁高"
                                        End If
                                    Else
                                        W = W & "面高"
                                    End If
                                ElseIf KabeSyuturyokuData3X(k, 32) > 0 Or KabeSyuturyokuData3X(k, 33) > 0 Then
                                    ' Below the threshold, a positive column 32 or 33 is what
                                    ' admitted this wall, and it is tagged 面高.
                                    W = W & "面高"
                                End If
                                ' The label field ends here. Grid mark, codes, class mark and tag
                                ' stay one field on floor 3 as well.
                                W = W & "★"
                                ' Field 6: column 2 / 1000, so 1365 becomes 1.365.
                                W = W & KabeSyuturyokuData3X(k, 2) / 1000 & "★"
                                W = W & KabeSyuturyokuData3X(k, 32) & "★"
                                W = W & KabeSyuturyokuData3X(k, 31) & "★"
                                W = W & KabeSyuturyokuData3X(k, 33) & "★"
                                ' Field 10 is column 34, one above the KabeYoso row that was
                                ' searched.
                                W = W & KabeSyuturyokuData3X(k, 34) & "★"
                                W = W & KabeSyuturyokuData3X(k, 35) & "★"
                                ' Column 9 is field 12, followed by column 41 as field 13.
                                W = W & KabeSyuturyokuData3X(k, 9) & "★"

                                '1838 2013/03/12
                                W = W & KabeSyuturyokuData3X(k, 41) & "★"

                                W = W & KabeSyuturyokuData3X(k, 36) & "★"
                                W = W & KabeSyuturyokuData3X(k, 37) & "★"
                                W = W & KabeSyuturyokuData3X(k, 39) & "★"
                                ' Fields 17 and 18 are columns 40 and 42, with column 41 already
                                ' written at field 13.
                                W = W & KabeSyuturyokuData3X(k, 40) & "★"
                                W = W & KabeSyuturyokuData3X(k, 42) & "★"
                                W = W & KabeSyuturyokuData3X(k, 43) & "★"
                                W = W & KabeSyuturyokuData3X(k, 10) & "★"
                                ' Column 11 is field 21, the last field of a floor 3 X line.
                                W = W & KabeSyuturyokuData3X(k, 11)

                                ' Floor 3 X lines are added after both floor 2 groups.
                                ListBox4.Items.Add(W)

                            End If
                        End If
                    Next
                End If
                '３階壁
                If KabeMaisuDataY(3) = 0 Then
                Else
                    ' Floor 3, Y direction: the same rules as the floor 1 Y block.
                    For k = 1 To KabeMaisuDataY(3)
                        ' This is the last group read. Its rows come from KabeSyuturyokuData3Y,
                        ' counted up to KabeMaisuDataY(3).
                        If KabeSyuturyokuData3Y(k, 12) = 0 Then
                            '高基礎は抜き
                            If KabeSyuturyokuData3Y(k, 31) * 1000 / KabeSyuturyokuData3Y(k, 2) > 3.5 OrElse KabeSyuturyokuData3Y(k, 32) > 0 OrElse KabeSyuturyokuData3Y(k, 33) > 0 Then '１：９より大きい場合（限界耐力法）は抜き
                                ' Splitting on ★ gives "3" and "Y" as the first two fields.
                                W = "3★Y★"
                                ' Field 3 is column 0 / 1000, so 1820000 becomes 1820.
                                W = W & KabeSyuturyokuData3Y(k, 0) / 1000 & "★"
                                ' Same Y position formula as the lower floors: column 8 = 150000
                                ' gives -50.
                                W = W & (KabeSyuturyokuData3Y(k, 8) / 1000 - 200) & "★"
                                ' The grid marks here come from the same table as every other
                                ' block: column 1 = 1 gives ①.
                                If KabeSyuturyokuData3Y(k, 1) = 1 Then
                                    W = W & "①"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 2 Then
                                    W = W & "②"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 3 Then
                                    W = W & "③"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 4 Then
                                    W = W & "④"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 5 Then
                                    W = W & "⑤"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 6 Then
                                    W = W & "⑥"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 7 Then
                                    W = W & "⑦"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 8 Then
                                    W = W & "⑧"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 9 Then
                                    W = W & "⑨"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 10 Then
                                    W = W & "⑩"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 11 Then
                                    W = W & "⑪"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 12 Then
                                    W = W & "⑫"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 13 Then
                                    W = W & "⑬"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 14 Then
                                    W = W & "⑭"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 15 Then
                                    W = W & "⑮"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 16 Then
                                    W = W & "⑯"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 17 Then
                                    W = W & "⑰"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 18 Then
                                    W = W & "⑱"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 19 Then
                                    W = W & "⑲"
                                End If
                                ' Column 1 = 20 gives ⑳, and 21 moves on to Ａ.
                                If KabeSyuturyokuData3Y(k, 1) = 20 Then
                                    W = W & "⑳"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 21 Then
                                    W = W & "Ａ"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 22 Then
                                    W = W & "Ｂ"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 23 Then
                                    W = W & "Ｃ"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 24 Then
                                    W = W & "Ｄ"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 25 Then
                                    W = W & "Ｅ"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 26 Then
                                    W = W & "Ｆ"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 27 Then
                                    W = W & "Ｇ"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 28 Then
                                    W = W & "Ｈ"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 29 Then
                                    W = W & "Ｉ"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 30 Then
                                    W = W & "Ｊ"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 31 Then
                                    W = W & "Ｋ"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 32 Then
                                    W = W & "Ｌ"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 33 Then
                                    W = W & "Ｍ"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 34 Then
                                    W = W & "Ｎ"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 35 Then
                                    W = W & "Ｏ"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 36 Then
                                    W = W & "Ｐ"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 37 Then
                                    W = W & "Ｑ"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 38 Then
                                    W = W & "Ｒ"
                                End If
                                If KabeSyuturyokuData3Y(k, 1) = 39 Then
                                    W = W & "Ｓ"
                                End If
                                ' Column 1 = 40 gives Ｔ, the final entry of the last table in the
                                ' method.
                                If KabeSyuturyokuData3Y(k, 1) = 40 Then
                                    W = W & "Ｔ"
                                End If
                                '1833 2013/03/11
                                W = W & Trim(Str(KabeSyuturyokuData3Y(k, 16))) & Trim(Str(KabeSyuturyokuData3Y(k, 13))) & Trim(Str(KabeSyuturyokuData3Y(k, 18)))
                                ' As on the other floors, a match with KisoBunRui suppresses the
                                ' mark. With KisoBunRui = 3, only the values 1 and 2 produce Ⅰ or
                                ' Ⅱ.
                                If KabeSyuturyokuData3Y(k, 22) <> KisoBunRui Then
                                    If KabeSyuturyokuData3Y(k, 22) = 1 Then
                                        W = W & "Ⅰ"
                                    End If
                                    If KabeSyuturyokuData3Y(k, 22) = 2 Then
                                        W = W & "Ⅱ"
                                    End If
                                    If KabeSyuturyokuData3Y(k, 22) = 3 Then
                                        W = W & "Ⅲ"
                                    End If
                                End If

                                '1680 2011/12/12
                                If Val(KabeSyuturyokuData3Y(k, 31)) / Val(KabeSyuturyokuData3Y(k, 2)) * 1000 > 3.5 Then
                                    ' Column 34 = 2 searches KabeYoso row 1, column 1 for 筋かい,
                                    ' through the same table the lower floors use.
                                    If InStr(KabeYoso(Val(KabeSyuturyokuData3Y(k, 34)) - 1, 1), "筋かい") > 0 Then
                                        If KabeSyuturyokuData3Y(k, 32) > 0 Or KabeSyuturyokuData3Y(k, 33) > 0 Then
                                            ' Ratio over 3.5 with 筋かい and a positive column 32 or
                                            ' 33 gives 壁面高 on floor 3 Y as well.
                                            W = W & "壁面高"
                                        Else
                                            W = W & "壁高"
                                        End If
                                    Else
                                        ' A ratio over 3.5 without 筋かい gives 面高, and columns 32
                                        ' and 33 are not read on this path.
                                        W = W & "面高"
                                    End If
                                ElseIf KabeSyuturyokuData3Y(k, 32) > 0 Or KabeSyuturyokuData3Y(k, 33) > 0 Then
                                    ' Column 31 = 6 and column 2 = 2000 give about 3, so this
                                    ' floor 3 Y wall is tagged 面高 only through column 32 or 33.
                                    W = W & "面高"
                                End If
                                ' The label field closes, and the 16 fixed-order fields follow.
                                W = W & "★"
                                ' Field 6: column 2 / 1000. The result is a Double, formatted with
                                ' the current culture's decimal separator.
                                W = W & KabeSyuturyokuData3Y(k, 2) / 1000 & "★"
                                W = W & KabeSyuturyokuData3Y(k, 32) & "★"
                                W = W & KabeSyuturyokuData3Y(k, 31) & "★"
                                W = W & KabeSyuturyokuData3Y(k, 33) & "★"
                                W = W & KabeSyuturyokuData3Y(k, 34) & "★"
                                W = W & KabeSyuturyokuData3Y(k, 35) & "★"
                                ' Field 12 is column 9, and column 41 comes next as field 13.
                                W = W & KabeSyuturyokuData3Y(k, 9) & "★"

                                '1838 2013/03/12
                                W = W & KabeSyuturyokuData3Y(k, 41) & "★"

                                W = W & KabeSyuturyokuData3Y(k, 36) & "★"
                                W = W & KabeSyuturyokuData3Y(k, 37) & "★"
                                ' Fields 16 to 19 are columns 39, 40, 42 and 43.
                                W = W & KabeSyuturyokuData3Y(k, 39) & "★"
                                W = W & KabeSyuturyokuData3Y(k, 40) & "★"
                                W = W & KabeSyuturyokuData3Y(k, 42) & "★"
                                W = W & KabeSyuturyokuData3Y(k, 43) & "★"
                                W = W & KabeSyuturyokuData3Y(k, 10) & "★"
                                ' Column 11 is field 21 and ends the line with no trailing ★.
                                W = W & KabeSyuturyokuData3Y(k, 11)
                                ' The floor 3 Y lines are the last items added, so they always sit
                                ' at the end of the list.
                                ListBox4.Items.Add(W)

                            End If
                        End If
                    Next
                End If
            End If
        End If


    End Sub

End Class
