' Groups three independent routines that work only through module-level state: a scan of CadData
' for wall rows that overlap, a converter from a numeric axis index to a display label in
' JikuNameHen, and a routine that sums two table values into column 11 of KenkokuSetugo1. None
' returns a value, so callers must set LineCount and SakuzuGosa, JikumeiHoko and JikumeiSuji, or
' KeisanNo1 and KeisanNo2 before calling.
Partial Module Module1


    Sub KabeSeiri3()
        '壁倍率を等しくできる耐力壁を一つにする
        '耐力壁の重複を探す

        If LineCount < 2 Then Exit Sub

        Dim i, j As Integer

        ' Both loops run downward with j always below i, so each unordered pair of rows is
        ' compared once.
        For i = LineCount To 2 Step -1
            For j = i - 1 To 1 Step -1
                ' Only rows whose column 0 is 4 are compared, and only when column 8 and the
                ' direction code in column 12 also match.
                If CadData(i, 0) = 4 And CadData(j, 0) = 4 And CadData(i, 8) = CadData(j, 8) And CadData(i, 12) = CadData(j, 12) Then
                    ' X-direction rows must share y within SakuzuGosa; the span tests below treat
                    ' column 1 as the low x end and column 3 as the high end.
                    If CadData(i, 12) = 1 And CadData(i, 2) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 2) <= (CadData(j, 2) + SakuzuGosa) Then     'X軸方向耐力壁の場合
                        ' Example with tolerance 1 and j spanning 0..910: an i start at 455 passes
                        ' 455>=1 and 455<=909; a start at 910 only touches the end and fails here.
                        If (CadData(i, 1) >= (CadData(j, 1) + SakuzuGosa)) And (CadData(i, 1) <= (CadData(j, 3) - SakuzuGosa)) Then GoTo Hakken

                        If (CadData(i, 3) >= (CadData(j, 1) + SakuzuGosa)) And (CadData(i, 3) <= (CadData(j, 3) - SakuzuGosa)) Then GoTo Hakken

                        ' Catches i lying wholly inside j, including equal spans, with j widened
                        ' by the tolerance.
                        If ((CadData(i, 1) >= (CadData(j, 1) - SakuzuGosa)) And (CadData(i, 1) <= (CadData(j, 3) + SakuzuGosa))) _
                        And ((CadData(i, 3) >= (CadData(j, 1) - SakuzuGosa)) And (CadData(i, 3) <= (CadData(j, 3) + SakuzuGosa))) Then GoTo Hakken

                        ' The reverse case, j lying wholly inside i.
                        If (CadData(j, 1) >= (CadData(i, 1) - SakuzuGosa)) And (CadData(j, 1) <= (CadData(i, 3) + SakuzuGosa)) _
                        And (CadData(j, 3) >= (CadData(i, 1) - SakuzuGosa)) And (CadData(j, 3) <= (CadData(i, 3) + SakuzuGosa)) Then GoTo Hakken
                    ElseIf CadData(i, 12) = 2 And CadData(i, 1) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 1) <= (CadData(j, 1) + SakuzuGosa) Then  'Y軸方向耐力壁の場合
                        ' Same four span tests as the X case, using y in columns 2 and 4 for rows
                        ' that share x.
                        If (CadData(i, 2) >= (CadData(j, 2) + SakuzuGosa)) And (CadData(i, 2) <= (CadData(j, 4) - SakuzuGosa)) Then GoTo Hakken

                        If (CadData(i, 4) >= (CadData(j, 2) + SakuzuGosa)) And (CadData(i, 4) <= (CadData(j, 4) - SakuzuGosa)) Then GoTo Hakken

                        If ((CadData(i, 2) >= (CadData(j, 2) - SakuzuGosa)) And (CadData(i, 2) <= (CadData(j, 4) + SakuzuGosa))) _
                        And ((CadData(i, 4) >= (CadData(j, 2) - SakuzuGosa)) And (CadData(i, 4) <= (CadData(j, 4) + SakuzuGosa))) Then GoTo Hakken

                        If (CadData(j, 2) >= (CadData(i, 2) - SakuzuGosa)) And (CadData(j, 2) <= (CadData(i, 4) + SakuzuGosa)) _
                        And (CadData(j, 4) >= (CadData(i, 2) - SakuzuGosa)) And (CadData(j, 4) <= (CadData(i, 4) + SakuzuGosa)) Then GoTo Hakken
                    ElseIf (CadData(i, 12) = 3) Or (CadData(i, 12) = 4) Then        '斜め方向耐力壁の場合
                        ' Slopes of i and j from their end points; an upright line with equal x
                        ' ends keeps slope 0.
                        Dim ucnA, ucnB       'Aのa,B のa
                        ucnA = 0 : ucnB = 0
                        If CadData(i, 1) < CadData(i, 3) Then
                            ucnA = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                        ElseIf CadData(i, 1) > CadData(i, 3) Then
                            ucnA = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))
                        End If
                        If CadData(j, 1) < CadData(j, 3) Then
                            ucnB = (CadData(j, 4) - CadData(j, 2)) / (CadData(j, 3) - CadData(j, 1))
                        ElseIf CadData(j, 1) > CadData(j, 3) Then
                            ucnB = (CadData(j, 2) - CadData(j, 4)) / (CadData(j, 1) - CadData(j, 3))
                        End If
                        ' Slopes within 0.001 count as parallel before the lines are tested for a
                        ' shared point.
                        If (ucnA >= (ucnB - 0.001)) And (ucnA <= (ucnB + 0.001)) Then  'a が等しい場合
                            If (CadData(i, 1) >= (CadData(j, 1) + SakuzuGosa)) And (CadData(i, 1) <= (CadData(j, 3) - SakuzuGosa)) Then
                                ' Projects i's start x onto j's line, y = (x - xj1) * slope + yj1,
                                ' and requires i's start y to lie within SakuzuGosa of it.
                                If (CadData(i, 2) >= ((CadData(i, 1) - CadData(j, 1)) * ucnB + CadData(j, 2) - SakuzuGosa)) And (CadData(i, 2) <= ((CadData(i, 1) - CadData(j, 1)) * ucnB + CadData(j, 2) + SakuzuGosa)) Then
                                    GoTo Hakken
                                End If
                            ElseIf (CadData(i, 3) >= (CadData(j, 1) + SakuzuGosa)) And (CadData(i, 3) <= (CadData(j, 3) - SakuzuGosa)) Then
                                If (CadData(i, 4) >= ((CadData(i, 3) - CadData(j, 1)) * ucnB + CadData(j, 2) - SakuzuGosa)) And (CadData(i, 4) <= ((CadData(i, 3) - CadData(j, 1)) * ucnB + CadData(j, 2) + SakuzuGosa)) Then
                                    GoTo Hakken
                                End If
                            ElseIf ((CadData(j, 1) >= (CadData(i, 1) - SakuzuGosa)) And (CadData(j, 1) <= (CadData(i, 3) + SakuzuGosa))) _
                                    And ((CadData(j, 3) >= (CadData(i, 1) - SakuzuGosa)) And (CadData(j, 3) <= (CadData(i, 3) + SakuzuGosa))) Then

                                If (CadData(j, 2) >= ((CadData(j, 1) - CadData(i, 1)) * ucnA + CadData(i, 2) - SakuzuGosa)) And (CadData(j, 2) <= ((CadData(j, 1) - CadData(i, 1)) * ucnA + CadData(i, 2) + SakuzuGosa)) Then GoTo Hakken
                            End If

                        End If


                    End If
                End If
            Next
        Next

        ' Reached only when no pair overlaps, so nothing is shown.
        Exit Sub

' The first overlap found ends the whole scan, so at most one warning is shown per call.
Hakken:
        MessageBox.Show("耐力壁が重複しています。" & vbCr & vbCr & "「ファイル」「壁重複整理」で、重複している耐力壁を削除できます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

    End Sub

    Sub JikumeiHenko()
        Dim a1
        Dim b As String

        ' a1 holds the naming style for the chosen direction; any other direction value leaves
        ' JikuNameHen unchanged.
        If JikumeiHoko = 1 Then                         'Ｘ軸方向の軸名処理
            a1 = XJikumei
        ElseIf JikumeiHoko = 2 Then                     'Ｙ軸方向の軸名処理
            a1 = YJikumei
        Else
            Exit Sub
        End If

        If a1 = 1 Then                          'ひらがな軸名
            ' Mid is 1-based, so JikumeiSuji 3 picks the third character; the limit equals the
            ' string's length, and JikumeiSuji must be at least 1.
            If JikumeiSuji <= 48 Then
                b = "いろはにほへとちりぬるをわかよたれそつねならむうゐのおくやまけふこえてあさきゆめみしゑひもせすん"
                JikuNameHen = Mid(b, JikumeiSuji, 1)
            Else
                ' Past the end of the sequence the plain number is used as the name.
                JikuNameHen = JikumeiSuji
            End If
        ElseIf a1 = 2 Then                      'かたかな軸名
            If JikumeiSuji <= 48 Then
                b = "イロハニホヘトチリヌルヲワカヨタレソツネナラムウヰノオクヤマケフコエテアサキユメミシヱヒモセスン"
                JikuNameHen = Mid(b, JikumeiSuji, 1)
            Else
                JikuNameHen = JikumeiSuji
            End If
        ElseIf a1 = 4 Then                              '丸付き数字軸名
            If JikumeiSuji <= 20 Then
                b = "①②③④⑤⑥⑦⑧⑨⑩⑪⑫⑬⑭⑮⑯⑰⑱⑲⑳"
                JikuNameHen = Mid(b, JikumeiSuji, 1)
            Else
                JikuNameHen = JikumeiSuji
            End If
        ElseIf a1 = 5 Then                              '英大文字軸名
            If JikumeiSuji <= 26 Then
                b = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"

                JikuNameHen = Mid(b, JikumeiSuji, 1)
            Else
                JikuNameHen = JikumeiSuji
            End If
        ElseIf a1 = 6 Then
            If JikumeiSuji <= 26 Then
                b = "abcdefghijklmnopqrstuvwxyz"
                JikuNameHen = Mid(b, JikumeiSuji, 1)
            Else
                JikuNameHen = JikumeiSuji
            End If
        End If
    End Sub

    Sub N1N2Keisan()
        Dim aa As Single

        ' When the first value is zero, or Val reads it as zero, the second value is copied
        ' unrounded.
        If Val(KenkokuSetugo1(KeisanNo1, 10)) = 0 Then
            KenkokuSetugo1(KeisanNo1, 11) = KenkokuSetugo2(KeisanNo2, 10)
        Else
            If Val(KenkokuSetugo1(KeisanNo1, 10)) > 0 Then
                If Val(KenkokuSetugo2(KeisanNo2, 10)) > 0 Then
                    ' Each value is cut to two decimals; the +0.001 nudge keeps a stored 0.34999
                    ' from truncating to 0.34, since 34.999+0.001 gives 35.
                    aa = Fix(KenkokuSetugo1(KeisanNo1, 10) * 100 + 0.001) / 100 + Fix(KenkokuSetugo2(KeisanNo2, 10) * 100 + 0.001) / 100
                Else
                    ' Fix truncates toward zero, so negative values are nudged by -0.001 instead.
                    aa = Fix(KenkokuSetugo1(KeisanNo1, 10) * 100 + 0.001) / 100 + Fix(KenkokuSetugo2(KeisanNo2, 10) * 100 - 0.001) / 100
                End If
            ElseIf Val(KenkokuSetugo1(KeisanNo1, 10)) < 0 Then
                If Val(KenkokuSetugo2(KeisanNo2, 10)) > 0 Then
                    aa = Fix(KenkokuSetugo1(KeisanNo1, 10) * 100 - 0.001) / 100 + Fix(KenkokuSetugo2(KeisanNo2, 10) * 100 + 0.001) / 100
                Else
                    aa = Fix(KenkokuSetugo1(KeisanNo1, 10) * 100 - 0.001) / 100 + Fix(KenkokuSetugo2(KeisanNo2, 10) * 100 - 0.001) / 100
                End If
            End If

            ' Sums that fall just below these four values, such as -0.1501 in Single arithmetic,
            ' are snapped to the exact value; any other sum is stored as computed.
            If aa > -0.16F And aa <= -0.15 Then
                KenkokuSetugo1(KeisanNo1, 11) = -0.15
            ElseIf aa > -0.61 And aa <= -0.6 Then
                KenkokuSetugo1(KeisanNo1, 11) = -0.6
            ElseIf aa > 1.04 And aa <= 1.05 Then
                KenkokuSetugo1(KeisanNo1, 11) = 1.05
            ElseIf aa > 4.19F And aa <= 4.2 Then
                KenkokuSetugo1(KeisanNo1, 11) = 4.2
            Else
                KenkokuSetugo1(KeisanNo1, 11) = aa
            End If
        End If
    End Sub


End Module
