' Fills the axis rows of two result tables, one per series, with the largest computed value for
' each column position, plus the label and usage code that go with it. XTori starts at the
' smallest qualifying axis number in SinData. The Do loop then clears the KenkokuSetugo1 and
' KenkokuSetugo2 arrays, runs WidthSantei, SetugouKeisanY and SetugouKeisan, and merges those
' arrays into the table row whose label matches XTori, repeating for each later axis number up to
' XSinCount. Afterwards, cells where series 2 beats series 1 get an asterisk, and HyoList1Count
' and HyoList2Count are set with a cap of 50.
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    Private Sub YhokoJiku()
        Dim i As Integer
        Dim j As Integer
        Dim hyo7 As String
        Dim index As Integer
        Dim Max1 As Object
        Dim Max2 As Object
        Dim string1 As String = ""
        Dim string2 As String = ""

        hyo7 = ""
        JikuHyoji = 2
        XTori = 0

        ' Takes the smallest column 9 value among SinData rows with 1 in column 0 and 2 in column
        ' 7. XTori = 0 stands for "nothing found yet", so if no row qualifies, XTori stays 0.
        For i = 1 To SinCount
            If (SinData(i, 0) = 1) And (SinData(i, 7) = 2) Then
                If XTori = 0 Then
                    XTori = SinData(i, 9)
                ElseIf XTori > SinData(i, 9) Then
                    XTori = SinData(i, 9)
                End If
            End If
        Next

        Do
            ' Clears the 54 by 30 scratch arrays on every pass, so that the merge below reads only
            ' what the three calls produce for the current axis.
            For i = 0 To 53
                For j = 0 To 29
                    KenkokuSetugo1(i, j) = 0
                    KenkokuSetugo2(i, j) = 0
                Next
            Next

            Call WidthSantei()
            Call SetugouKeisanY()
            Call SetugouKeisan()

            ' Max1 caps the label search at 51 rows, which means table rows 2 through 52.
            If ListBox1.Items.Count < 51 Then
                Max1 = ListBox1.Items.Count - 1
            Else
                Max1 = 50
            End If

            ' Matches the axis against the row label with its first character dropped, so "A12"
            ' compares as 12. If no label matches, index stays 0 and this axis is skipped.
            index = 0
            For i = 0 To Max1
                If XTori = Val(Mid(SetugoKekka1(i + 2, 1), 2)) Then
                    index = i + 2
                    Exit For
                End If
            Next

            If ListBox2.Items.Count < 51 Then
                Max2 = ListBox2.Items.Count - 1
            Else
                Max2 = 50
            End If
            ' When no row label matches XTori, Max2 = -1, so neither merge loop runs for this
            ' axis, but the loop still moves on to the next axis.
            If index = 0 Then Max2 = -1

            ' i picks result column i + 2, and j picks scratch row j + 1. A pair is merged only
            ' when the column header in row 0 equals the scratch row's column 1.
            For i = 0 To Max2
                For j = 0 To Max2
                    ' Column 15 is kept only when Val reads it as 0, meaning it is text such as
                    ' "有". Numeric entries become "" and so fail the test below.
                    string1 = ""
                    If Val(KenkokuSetugo1(j + 1, 15)) = 0 Then
                        string1 = KenkokuSetugo1(j + 1, 15)
                    End If
                    string2 = ""
                    If Val(KenkokuSetugo2(j + 1, 15)) = 0 Then
                        string2 = KenkokuSetugo2(j + 1, 15)
                    End If
                    If (SetugoKekka1(0, i + 2) = KenkokuSetugo1(j + 1, 1)) And (string1 = "有") Then
                        ' When column 23 is 0, the value comes from column 22 if TasetuTiku is 2
                        ' and from column 11 otherwise, rounded half away from zero to two
                        ' decimals, with the label taken from column 13. Otherwise column 23 is
                        ' copied unrounded, with the label taken from column 26.
                        If Val(KenkokuSetugo1(j + 1, 23)) = 0 Then
                            If TasetuTiku = 2 Then
                                ' Keeps the larger value, and a stored 0 or blank is always
                                ' overwritten. Rounding example: 1.236 gives Fix(124.1) / 100 =
                                ' 1.24, and -1.236 gives Fix(-124.1) / 100 = -1.24.
                                If Val(SetugoKekka1(index, i + 2)) = 0 Or Val(SetugoKekka1(index, i + 2)) < Val(KenkokuSetugo1(j + 1, 22)) Then
                                    If KenkokuSetugo1(j + 1, 22) < 0 Then
                                        SetugoKekka1(index, i + 2) = Fix(KenkokuSetugo1(j + 1, 22) * 100 - 0.5) / 100
                                    Else
                                        SetugoKekka1(index, i + 2) = Fix(KenkokuSetugo1(j + 1, 22) * 100 + 0.5) / 100
                                    End If
                                    Hyo3Kekka1(index, i + 2) = KenkokuSetugo1(j + 1, 13)
                                End If
                            Else
                                If Val(SetugoKekka1(index, i + 2)) = 0 Or Val(SetugoKekka1(index, i + 2)) < Val(KenkokuSetugo1(j + 1, 11)) Then
                                    If KenkokuSetugo1(j + 1, 11) < 0 Then
                                        SetugoKekka1(index, i + 2) = Fix(KenkokuSetugo1(j + 1, 11) * 100 - 0.5) / 100
                                    Else
                                        SetugoKekka1(index, i + 2) = Fix(KenkokuSetugo1(j + 1, 11) * 100 + 0.5) / 100
                                    End If
                                    Hyo3Kekka1(index, i + 2) = KenkokuSetugo1(j + 1, 13)
                                End If
                            End If
                        Else
                            If Val(SetugoKekka1(index, i + 2)) = 0 Or Val(SetugoKekka1(index, i + 2)) < Val(KenkokuSetugo1(j + 1, 23)) Then
                                SetugoKekka1(index, i + 2) = KenkokuSetugo1(j + 1, 23)
                                Hyo3Kekka1(index, i + 2) = KenkokuSetugo1(j + 1, 26)
                            End If
                        End If
                        ' Merges the usage code through an ordered chain of cases. The first case
                        ' that matches wins, and once the code is 1 it never changes. For example,
                        ' a blank code with column 28 = 2 and column 29 = 0 becomes 2. A code of 2
                        ' with both columns at 3 stays 2. A code of 3 with column 28 = 2 drops to
                        ' 2.
                        If SetugoSiyo1(index, i + 2) <> "1" Then
                            If (KenkokuSetugo1(j + 1, 28) = 0) And (KenkokuSetugo1(j + 1, 29) = 0) And Val(SetugoSiyo1(index, i + 2)) = 5 Then
                                SetugoSiyo1(index, i + 2) = 5
                            ElseIf Val(SetugoSiyo1(index, i + 2)) = 1 Then
                                SetugoSiyo1(index, i + 2) = 1
                            ElseIf (KenkokuSetugo1(j + 1, 28) = 1) Or (KenkokuSetugo1(j + 1, 29) = 1) Then
                                SetugoSiyo1(index, i + 2) = 1
                            ElseIf ((KenkokuSetugo1(j + 1, 28) > 2) Or (KenkokuSetugo1(j + 1, 29) > 2)) And Val(SetugoSiyo1(index, i + 2)) = 2 Then
                                SetugoSiyo1(index, i + 2) = 2
                            ElseIf ((KenkokuSetugo1(j + 1, 28) = 0) Or (KenkokuSetugo1(j + 1, 29) = 0)) And Val(SetugoSiyo1(index, i + 2)) = 2 Then
                                SetugoSiyo1(index, i + 2) = 2
                            ElseIf ((KenkokuSetugo1(j + 1, 28) = 2) Or (KenkokuSetugo1(j + 1, 29) = 2)) And (Val(SetugoSiyo1(index, i + 2)) >= 2 Or Val(SetugoSiyo1(index, i + 2)) = 0) Then
                                SetugoSiyo1(index, i + 2) = 2
                            ElseIf ((KenkokuSetugo1(j + 1, 28) > 3) Or (KenkokuSetugo1(j + 1, 29) > 3)) And Val(SetugoSiyo1(index, i + 2)) = 3 Then
                                SetugoSiyo1(index, i + 2) = 3
                            ElseIf ((KenkokuSetugo1(j + 1, 28) = 0) Or (KenkokuSetugo1(j + 1, 29) = 0)) And Val(SetugoSiyo1(index, i + 2)) = 3 Then
                                SetugoSiyo1(index, i + 2) = 3
                            ElseIf ((KenkokuSetugo1(j + 1, 28) = 3) Or (KenkokuSetugo1(j + 1, 29) = 3)) And (Val(SetugoSiyo1(index, i + 2)) >= 3 Or Val(SetugoSiyo1(index, i + 2)) = 0) Then
                                SetugoSiyo1(index, i + 2) = 3
                            Else
                                ' 4 is reached only when no earlier case matched.
                                SetugoSiyo1(index, i + 2) = 4
                            End If
                        End If
                    End If

                    ' Series 2 follows the series 1 rules, except it has no column 23 path and
                    ' uses column 10 instead of column 11 when TasetuTiku is not 2.
                    If (SetugoKekka2(0, i + 2) = KenkokuSetugo2(j + 1, 1)) And (string2 = "有") Then
                        If TasetuTiku = 2 Then
                            If Val(SetugoKekka2(index, i + 2)) = 0 Or Val(SetugoKekka2(index, i + 2)) < Val(KenkokuSetugo2(j + 1, 22)) Then
                                If KenkokuSetugo2(j + 1, 22) < 0 Then
                                    SetugoKekka2(index, i + 2) = Fix(KenkokuSetugo2(j + 1, 22) * 100 - 0.5) / 100
                                Else
                                    SetugoKekka2(index, i + 2) = Fix(KenkokuSetugo2(j + 1, 22) * 100 + 0.5) / 100
                                End If
                                Hyo3Kekka2(index, i + 2) = KenkokuSetugo2(j + 1, 13)
                            End If
                        Else
                            If Val(SetugoKekka2(index, i + 2)) = 0 Or Val(SetugoKekka2(index, i + 2)) < Val(KenkokuSetugo2(j + 1, 10)) Then
                                If KenkokuSetugo2(j + 1, 10) < 0 Then
                                    SetugoKekka2(index, i + 2) = Fix(KenkokuSetugo2(j + 1, 10) * 100 - 0.5) / 100
                                Else
                                    SetugoKekka2(index, i + 2) = Fix(KenkokuSetugo2(j + 1, 10) * 100 + 0.5) / 100
                                End If
                                Hyo3Kekka2(index, i + 2) = KenkokuSetugo2(j + 1, 13)
                            End If
                        End If

                        ' Uses the same usage-code chain as series 1, here on SetugoSiyo2.
                        If SetugoSiyo2(index, i + 2) <> "1" Then
                            If (KenkokuSetugo2(j + 1, 28) = 0) And (KenkokuSetugo2(j + 1, 29) = 0) And Val(SetugoSiyo2(index, i + 2)) = 5 Then
                                SetugoSiyo2(index, i + 2) = 5
                            ElseIf Val(SetugoSiyo2(index, i + 2)) = 1 Then
                                SetugoSiyo2(index, i + 2) = 1
                            ElseIf (KenkokuSetugo2(j + 1, 28) = 1) Or (KenkokuSetugo2(j + 1, 29) = 1) Then
                                SetugoSiyo2(index, i + 2) = 1
                            ElseIf ((KenkokuSetugo2(j + 1, 28) > 2) Or (KenkokuSetugo2(j + 1, 29) > 2)) And Val(SetugoSiyo2(index, i + 2)) = 2 Then
                                SetugoSiyo2(index, i + 2) = 2
                            ElseIf ((KenkokuSetugo2(j + 1, 28) = 0) Or (KenkokuSetugo2(j + 1, 29) = 0)) And Val(SetugoSiyo2(index, i + 2)) = 2 Then
                                SetugoSiyo2(index, i + 2) = 2
                            ElseIf ((KenkokuSetugo2(j + 1, 28) = 2) Or (KenkokuSetugo2(j + 1, 29) = 2)) And (Val(SetugoSiyo2(index, i + 2)) >= 2 Or Val(SetugoSiyo2(index, i + 2)) = 0) Then
                                SetugoSiyo2(index, i + 2) = 2
                            ElseIf ((KenkokuSetugo2(j + 1, 28) > 3) Or (KenkokuSetugo2(j + 1, 29) > 3)) And Val(SetugoSiyo2(index, i + 2)) = 3 Then
                                SetugoSiyo2(index, i + 2) = 3
                            ElseIf ((KenkokuSetugo2(j + 1, 28) = 0) Or (KenkokuSetugo2(j + 1, 29) = 0)) And Val(SetugoSiyo2(index, i + 2)) = 3 Then
                                SetugoSiyo2(index, i + 2) = 3
                            ElseIf ((KenkokuSetugo2(j + 1, 28) = 3) Or (KenkokuSetugo2(j + 1, 29) = 3)) And (Val(SetugoSiyo2(index, i + 2)) >= 3 Or Val(SetugoSiyo2(index, i + 2)) = 0) Then
                                SetugoSiyo2(index, i + 2) = 3
                            Else
                                SetugoSiyo2(index, i + 2) = 4
                            End If
                        End If
                    End If
                Next
            Next

            ' Looks upward from XTori + 1 for the nearest axis number held by a qualifying SinData
            ' row. For example, with XTori = 2, XSinCount = 5 and rows at 2, 4 and 5, j = 1 finds
            ' no 3 and j = 2 finds 4. A hit reruns the whole Do body, and no hit falls through to
            ' Exit Do.
            If XTori < XSinCount Then
                For j = 1 To XSinCount - XTori
                    For i = 1 To SinCount
                        If (SinData(i, 0) = 1) And (SinData(i, 7) = 2) And (XTori + j = SinData(i, 9)) Then
                            XTori = SinData(i, 9)
                            ' Each extra pass adds 20 / XSinCount to the progress bar, for example
                            ' 4 when XSinCount is 5.
                            maincad.ProgressBar進捗.Value = maincad.ProgressBar進捗.Value + 20 / XSinCount
                            Continue Do
                        End If
                    Next
                Next
            End If
            Exit Do
        Loop

        ' Marks cells where both series hold nonzero values, series 1 is smaller and the labels
        ' differ. For example, 1.2 against 1.5 makes Hyo3Kekka1 "*" followed by the series 2
        ' label.
        For i = 0 To 52
            For j = 0 To 52
                If Val(SetugoKekka1(i, j)) <> 0 And Val(SetugoKekka2(i, j)) <> 0 And Val(SetugoKekka1(i, j)) < Val(SetugoKekka2(i, j)) AndAlso Hyo3Kekka1(i, j) <> Hyo3Kekka2(i, j) Then
                    Hyo3Kekka1(i, j) = "*" & Hyo3Kekka2(i, j)
                End If
            Next
        Next

        ' When NanameSinCount is 0, every asterisk-marked cell loses its series 1 value. The loops
        ' start at 1, so the headers in row 0 and column 0 stay as they are.
        If NanameSinCount = 0 Then
            For i = 1 To 52
                For j = 1 To 52
                    If Microsoft.VisualBasic.Left(Hyo3Kekka1(i, j), 1) = "*" Then
                        SetugoKekka1(i, j) = ""
                    End If
                Next
            Next
        End If


        ' The table counts are capped at 50, matching the merge limit above, and a message tells
        ' the user that only 50 positions will be calculated.
        If ListBox1.Items.Count > 50 Then
            HyoList1Count = 50
            MessageBox.Show("Ｘ方向で、柱位置数が、５０を超えました。" & vbCr & vbCr & "５０までの計算をします。", "柱位置数オーバー", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            HyoList1Count = ListBox1.Items.Count
        End If

        If ListBox2.Items.Count > 50 Then
            HyoList2Count = 50
            MessageBox.Show("Ｙ方向で、柱位置数が、５０を超えました。" & vbCr & vbCr & "５０までの計算をします。", "柱位置数オーバー", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            HyoList2Count = ListBox2.Items.Count
        End If

    End Sub

End Class
