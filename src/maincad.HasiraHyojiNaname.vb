Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Marks the wall, door and opening lines that lie along diagonal axis NTori.
    ''' NanameSinData(NTori, 0) selects the form. With 3 the axis is walked by X, so a point is on
    ''' it when its Y is within SakuzuGosa of Y1 + (X - X1) * Tx. With 4 it is walked by Y, and X
    ''' and Y swap roles. Any other value draws nothing and leaves ItijiData cleared. Opening code
    ''' CadData(i, 8) = 1 draws in the band Y 500 to 3000, and code 2 draws in the band Y 3300 to
    ''' 6000.
    ''' </summary>
    Private Sub HasiraHyojiNaname()
        ' dp draws the outlines of the door and opening marks, and dp1 fills the pillar and step
        ' bars. Both are made once per call. Each branch gives them a colour just before it draws,
        ' and both are disposed together after all three passes.
        Dim dp As Pen
        ' RGB puts red into the low byte of an OLE colour value, and ColorTranslator.FromOle turns
        ' that value into a Color. Every colour in this method is built the same way.
        dp = New Pen(ColorTranslator.FromOle(RGB(240, 240, 240)))
        Dim dp1 As SolidBrush
        ' dp1 serves two passes that use different colours, red for pillars and blue for step
        ' lines, so its colour is set again before every fill.
        dp1 = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        '一時記録データ１０００行分クリア　２０２１．６．１８
        For i = 0 To 1000
            ' Clears rows 0 to 1000 and columns 0 to 38, so no row left from an earlier call is
            ' read as a new span.
            For j = 0 To 38
                ItijiData(i, j) = 0
            Next j
        Next i
        ' The count restarts at 0 and goes up by one before each row is written, so rows fill from
        ' 1 upward and row 0 is only ever cleared here. After the call, ItijiDataCount equals the
        ' number of type 4 spans recorded in this call.
        ItijiDataCount = 0

        ' Tx is set only in the form 3 and form 4 branches. With any other form it stays 0, but
        ' then no branch that reads it runs.
        Dim Tx As Single
        ' bRect is one Rectangle reused for every mark and bar. The first draw in each branch sets
        ' X, Y, Width and Height, so no value leaks in from an earlier line's mark.
        Dim bRect As Rectangle
        ' Tx is dY / dX of the axis, so in this form the axis endpoints must differ in X.
        If NanameSinData(NTori, 0) = 3 Then
            'X方向の振分け値計算
            Tx = (NanameSinData(NTori, 4) - NanameSinData(NTori, 2)) / (NanameSinData(NTori, 3) - NanameSinData(NTori, 1))
            ' The on-axis test compares Y with the axis at the same X, so the tolerance is
            ' vertical, not perpendicular. Example: axis (0,0) to (1000,500) gives Tx 0.5, and a
            ' point at X 400 matches when its Y is within SakuzuGosa of 200. With Tx 1, a
            ' SakuzuGosa of 10 allows about 7.07 of perpendicular distance, since 10 / sqrt(2) ≈
            ' 7.07.
            For i = 1 To LineCount
                ' And binds tighter than Or, so the type test covers only the first-endpoint
                ' clause, and a line of any type passes on its second endpoint alone. Each inner
                ' branch tests the type again, so other types still draw and record nothing. Both
                ' X ranges assume NanameSinData(NTori, 1) is not greater than NanameSinData(NTori,
                ' 3).
                If (CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) And CadData(i, 1) >= NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 1) <= NanameSinData(NTori, 3) + SakuzuGosa Or CadData(i, 3) >= NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 3) <= NanameSinData(NTori, 3) + SakuzuGosa Then
                    '開き符号１で寸法線認識　左開き
                    If CadData(i, 8) = 1 Then
                        ' Only type 4 with both endpoints on the axis records a dimension span.
                        ' The branches below only draw marks.
                        If CadData(i, 0) = 4 And CadData(i, 2) >= ((CadData(i, 1) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 2) <= ((CadData(i, 1) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) + SakuzuGosa And CadData(i, 4) >= ((CadData(i, 3) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 4) <= ((CadData(i, 3) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) + SakuzuGosa Then
                            ' A full span on the axis gets two marks, one at each endpoint X. This
                            ' is what separates it from the single-mark branches further down.
                            dp.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            ' The mark is 100 wide, centred on the endpoint X by the -50 offset,
                            ' and covers Y 500 to 3000. Int floors, so a fractional X shifts the
                            ' mark toward the lower value.
                            bRect.X = Int(Val(CadData(i, 1))) - 50
                            ' Y and Height are fixed values, not taken from the line, so every
                            ' code 1 mark sits in the same band whatever the line's own Y.
                            bRect.Y = 500
                            bRect.Width = 100
                            bRect.Height = 2500
                            ' Marks are drawn onto gSub before anything is recorded. A span that
                            ' the length check later drops still shows its two marks.
                            gSub.DrawRectangle(dp, bRect)
                            ' Only X changes. Y, Width and Height carry over from the rectangle
                            ' just drawn.
                            bRect.X = Int(Val(CadData(i, 3))) - 50
                            gSub.DrawRectangle(dp, bRect)

                            '寸法入力。ItijiDataをクリア
                            ItijiDataCount = ItijiDataCount + 1
                            ' Stores the span low to high with 100 taken off each end. Y is stored
                            ' as 550 to 2950, inside the 500 to 3000 band. Example: endpoints X
                            ' 4000 and 2000 give 2100 to 3900, whichever way the line was drawn.
                            If Val(CadData(i, 1)) < Val(CadData(i, 3)) Then
                                ' When both endpoint X values are equal, the Else branch runs.
                                ' Column 1 then ends up 200 greater than column 3, because each
                                ' end is pulled in by 100.
                                ItijiData(ItijiDataCount, 1) = Val(CadData(i, 1)) + 100
                                ItijiData(ItijiDataCount, 2) = 550
                                ItijiData(ItijiDataCount, 3) = Val(CadData(i, 3)) - 100
                                ItijiData(ItijiDataCount, 4) = 2950
                            Else
                                ' Reached when the first endpoint lies at or beyond the second.
                                ' The swap keeps column 1 as the low end and column 3 as the high
                                ' end.
                                ItijiData(ItijiDataCount, 1) = Val(CadData(i, 3)) + 100
                                ItijiData(ItijiDataCount, 2) = 550
                                ItijiData(ItijiDataCount, 3) = Val(CadData(i, 1)) - 100
                                ItijiData(ItijiDataCount, 4) = 2950
                            End If
                            ' Column 0 holds the source line number so the row can be traced back
                            ' to CadData.
                            ItijiData(ItijiDataCount, 0) = i 'LineNoを保有
                            '要素位置決定演算用 中央寄せフラグ・淵寄せフラグ・足回り消去フラグ・共通伸縮フラグ・ダブルフラグ・移動フラグ・追加書き込み要素
                            ItijiData(ItijiDataCount, 7) = CadData(i, 7) '追加書き込み要素（NAME-STR） 必ずセットすること2020.6.29
                            ' Columns 5, 6, 8, 13, 14 and 16 to 38 are not written here, so they
                            ' keep the 0 set by the clearing loop at the top.
                            ItijiData(ItijiDataCount, 9) = CadData(i, 10) '個別伸縮　1=不要　10=1フレーム　20=2フレーム 30=3フレーム
                            ItijiData(ItijiDataCount, 10) = 30 '中央寄せ固定　1=中央　2=左淵寄せ　3=右淵寄せ
                            ItijiData(ItijiDataCount, 11) = CadData(i, 13) '足回り消去 1=消去しない 2=消去する 3=足元必要
                            ItijiData(ItijiDataCount, 12) = CadData(i, 12) '共通伸縮対象1=非対象 2=共通伸縮 0=中央寄せ
                            ItijiData(ItijiDataCount, 15) = CadData(i, 20) '右エレベーターマーク
                            ' ItijiHyoji always points at the newest row, including rows whose
                            ' span is skipped below.
                            ItijiHyoji = ItijiDataCount 'ItijiHyojiに一時記録を画面表示するようポイント

                            ' True length of the line, truncated toward zero by Fix. Example: dX
                            ' 600 and dY 800 give 1000. Both coordinates are used, so a diagonal
                            ' span is measured along its slope, not along X alone.
                            SumSyahen = Fix((Math.Sqrt((((Val(CadData(i, 3)) - Val(CadData(i, 1))) ^ 2) + ((Val(CadData(i, 4)) - Val(CadData(i, 2))) ^ 2)))))
                            '取付勝手口認識・900ミマン
                            If Miman900Chk = False Then
                                ' Fix has already truncated the length, so a true length of 898.9
                                ' becomes 898 and counts as short. Spans of 899 or longer skip
                                ' this whole block and go straight to the column 20 test.
                                If SumSyahen < 899 Then '価格表の都合上郵便受/ポスト入れの認識は900ミリ以下18尺とする
                                    ' A short span survives only when DFRenkabe is True and
                                    ' Renkabe is True after RenkabeChk. With DFRenkabe False,
                                    ' every short span is dropped here.
                                    If DFRenkabe = True Then
                                        'RenkabeChkに国別製品コードが必要なので移送する。　2020.2.25
                                        RenkabeDATAChk(0) = CadData(i, 0)
                                        ' RenkabeChk takes no arguments, so the line's type, both
                                        ' endpoints, its opening code and column 12 are copied
                                        ' into RenkabeDATAChk before the call. All seven slots are
                                        ' filled for every call.
                                        RenkabeDATAChk(1) = CadData(i, 1)
                                        RenkabeDATAChk(2) = CadData(i, 2)
                                        RenkabeDATAChk(3) = CadData(i, 3)
                                        RenkabeDATAChk(4) = CadData(i, 4)
                                        RenkabeDATAChk(5) = CadData(i, 8)
                                        RenkabeDATAChk(6) = CadData(i, 12)
                                        RenkabeChk()
                                        ' Continue For skips SujikaiHyoji for this line. The
                                        ' ItijiData row already written stays, and ItijiDataCount
                                        ' is not reduced.
                                        If Renkabe = False Then
                                            Continue For
                                        End If
                                    Else
                                        ' With DFRenkabe False, RenkabeChk is not called at all,
                                        ' and the short span is dropped at once.
                                        Continue For
                                    End If
                                End If
                            Else
                                ' With Miman900Chk True the limit drops to 599, so spans from 599
                                ' to 898 are kept here.
                                If SumSyahen < 599 Then
                                    ' The check is the same as above with a lower limit: lengths
                                    ' up to 598 count as short, and 599 or more are kept.
                                    If DFRenkabe = True Then
                                        'RenkabeChkに国別製品コードが必要なので移送する。　2020.2.25
                                        RenkabeDATAChk(0) = CadData(i, 0)
                                        RenkabeDATAChk(1) = CadData(i, 1)
                                        RenkabeDATAChk(2) = CadData(i, 2)
                                        RenkabeDATAChk(3) = CadData(i, 3)
                                        RenkabeDATAChk(4) = CadData(i, 4)
                                        RenkabeDATAChk(5) = CadData(i, 8)
                                        RenkabeDATAChk(6) = CadData(i, 12)
                                        RenkabeChk()
                                        If Renkabe = False Then
                                            Continue For
                                        End If
                                    Else
                                        Continue For
                                    End If
                                End If
                            End If

                            ' A line with a column 20 value above zero keeps its ItijiData row,
                            ' holding that value in column 15, but is not passed to SujikaiHyoji.
                            If CadData(i, 20) > 0 Then
                                ' Continue For ends the work for this line after its marks and
                                ' ItijiData row are done. Nothing written for it is undone.
                                Continue For 'エレベーターマーク削除
                            End If
                            ' Reached only by spans that passed the length check and have no
                            ' column 20 value above zero.
                            SujikaiHyoji()

                            '開き符号１で寸法線認識　左開き.....................................................................
                        ElseIf ((CadData(i, 0) = 41) And (CadData(i, 2) >= ((CadData(i, 1) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) - SakuzuGosa) And (CadData(i, 2) <= ((CadData(i, 1) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) + SakuzuGosa)) And (CadData(i, 4) >= ((CadData(i, 3) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) - SakuzuGosa) And (CadData(i, 4) <= ((CadData(i, 3) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) + SakuzuGosa) Then
                            ' A type 41 line with both endpoints on the axis gets the same two
                            ' marks as type 4. It gets no ItijiData row, no length check and no
                            ' SujikaiHyoji call.
                            dp.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            bRect.X = Int(Val(CadData(i, 1))) - 50
                            bRect.Y = 500
                            bRect.Width = 100
                            bRect.Height = 2500
                            gSub.DrawRectangle(dp, bRect)
                            bRect.X = Int(Val(CadData(i, 3))) - 50
                            gSub.DrawRectangle(dp, bRect)
                        ElseIf ((CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) And (CadData(i, 2) >= ((CadData(i, 1) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) - SakuzuGosa) And (CadData(i, 2) <= ((CadData(i, 1) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) + SakuzuGosa)) Then
                            ' This branch is reached by type 4 or 41 lines with only the first
                            ' endpoint on the axis. It is also reached by type 6 lines whose first
                            ' endpoint is on the axis, whatever the second endpoint does, because
                            ' type 6 never matches the two branches above.
                            dp.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            bRect.X = Int(Val(CadData(i, 1))) - 50
                            bRect.Y = 500
                            bRect.Width = 100
                            bRect.Height = 2500
                            ' Only one mark is drawn, at the first endpoint's X, since the other
                            ' end is off the axis.
                            gSub.DrawRectangle(dp, bRect)
                        ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And (CadData(i, 4) >= ((CadData(i, 3) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) - SakuzuGosa) And (CadData(i, 4) <= ((CadData(i, 3) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) + SakuzuGosa) Then
                            ' Type 6 is left out of this test, so a type 6 line with only its
                            ' second endpoint on the axis draws nothing.
                            dp.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            bRect.X = Int(Val(CadData(i, 3))) - 50
                            bRect.Y = 500
                            bRect.Width = 100
                            bRect.Height = 2500
                            ' The single-endpoint branches add no ItijiData row, so only full type
                            ' 4 spans feed SujikaiHyoji.
                            gSub.DrawRectangle(dp, bRect)
                        End If
                        '開き符号２で寸法線認識　右開き
                    ElseIf CadData(i, 8) = 2 Then
                        ' Right-side spans use the band Y 3300 to 6000 and are recorded as Y 3350
                        ' to 5950. Otherwise this branch matches the code 1 branch.
                        If CadData(i, 0) = 4 And CadData(i, 2) >= ((CadData(i, 1) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 2) <= ((CadData(i, 1) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) + SakuzuGosa And CadData(i, 4) >= ((CadData(i, 3) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 4) <= ((CadData(i, 3) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) + SakuzuGosa Then
                            dp.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            bRect.X = Int(Val(CadData(i, 1))) - 50
                            ' 3300 plus a height of 2700 reaches 6000, the bottom of the right
                            ' band.
                            bRect.Y = 3300
                            bRect.Width = 100
                            bRect.Height = 2700
                            gSub.DrawRectangle(dp, bRect)
                            bRect.X = Int(Val(CadData(i, 3))) - 50
                            gSub.DrawRectangle(dp, bRect)
                            '寸法入力。ItijiDataをクリア
                            ItijiDataCount = ItijiDataCount + 1
                            ' Columns 2 and 4 store 3350 and 5950, 50 inside each edge of the 3300
                            ' to 6000 band. This mirrors the 550 and 2950 stored for code 1.
                            If Val(CadData(i, 1)) < Val(CadData(i, 3)) Then
                                ItijiData(ItijiDataCount, 1) = Val(CadData(i, 1)) + 100
                                ItijiData(ItijiDataCount, 2) = 3350
                                ItijiData(ItijiDataCount, 3) = Val(CadData(i, 3)) - 100
                                ItijiData(ItijiDataCount, 4) = 5950
                            Else
                                ItijiData(ItijiDataCount, 1) = Val(CadData(i, 3)) + 100
                                ItijiData(ItijiDataCount, 2) = 3350
                                ItijiData(ItijiDataCount, 3) = Val(CadData(i, 1)) - 100
                                ItijiData(ItijiDataCount, 4) = 5950
                            End If
                            ItijiData(ItijiDataCount, 0) = i 'LineNoを保有
                            '要素位置決定演算用 中央寄せフラグ・淵寄せフラグ・足回り消去フラグ・共通伸縮フラグ・ダブルフラグ・移動フラグ・追加書き込み要素
                            ItijiData(ItijiDataCount, 7) = CadData(i, 7) '追加書き込み要素（NAME-STR） 必ずセットすること2020.6.29
                            ItijiData(ItijiDataCount, 9) = CadData(i, 10) '個別伸縮　1=不要　10=1フレーム　20=2フレーム 30=3フレーム
                            ItijiData(ItijiDataCount, 10) = 30  '中央寄せ固定　1=中央　2=左淵寄せ　3=右淵寄せ
                            ItijiData(ItijiDataCount, 11) = CadData(i, 13) '足回り消去 1=消去しない 2=消去する 3=足元必要
                            ItijiData(ItijiDataCount, 12) = CadData(i, 12) '共通伸縮対象1=非対象 2=共通伸縮 0=中央寄せ
                            ItijiData(ItijiDataCount, 15) = CadData(i, 20) '右エレベーターマーク
                            ItijiHyoji = ItijiDataCount 'ItijiHyojiに一時記録を画面表示するようポイント

                            SumSyahen = Fix((Math.Sqrt((((Val(CadData(i, 3)) - Val(CadData(i, 1))) ^ 2) + ((Val(CadData(i, 4)) - Val(CadData(i, 2))) ^ 2)))))
                            '取付勝手口認識・900ミマン
                            If Miman900Chk = False Then
                                ' A code 2 span goes through the same short-span filter as code 1,
                                ' so whether it reaches SujikaiHyoji does not depend on the
                                ' opening code.
                                If SumSyahen < 899 Then '価格表の都合上郵便受/ポスト入れの認識は900ミリ以下18尺とする
                                    If DFRenkabe = True Then
                                        'RenkabeChkに国別製品コードが必要なので移送する。　2020.2.25
                                        RenkabeDATAChk(0) = CadData(i, 0)
                                        RenkabeDATAChk(1) = CadData(i, 1)
                                        RenkabeDATAChk(2) = CadData(i, 2)
                                        RenkabeDATAChk(3) = CadData(i, 3)
                                        RenkabeDATAChk(4) = CadData(i, 4)
                                        ' In this branch CadData(i, 8) is 2, so slot 5 passes
                                        ' opening code 2 to RenkabeChk for these lines.
                                        RenkabeDATAChk(5) = CadData(i, 8)
                                        RenkabeDATAChk(6) = CadData(i, 12)
                                        RenkabeChk()
                                        If Renkabe = False Then
                                            Continue For
                                        End If
                                    Else
                                        Continue For
                                    End If
                                End If
                            Else
                                If SumSyahen < 599 Then
                                    If DFRenkabe = True Then
                                        'RenkabeChkに国別製品コードが必要なので移送する。　2020.2.25
                                        RenkabeDATAChk(0) = CadData(i, 0)
                                        RenkabeDATAChk(1) = CadData(i, 1)
                                        RenkabeDATAChk(2) = CadData(i, 2)
                                        RenkabeDATAChk(3) = CadData(i, 3)
                                        RenkabeDATAChk(4) = CadData(i, 4)
                                        RenkabeDATAChk(5) = CadData(i, 8)
                                        RenkabeDATAChk(6) = CadData(i, 12)
                                        RenkabeChk()
                                        If Renkabe = False Then
                                            Continue For
                                        End If
                                    Else
                                        Continue For
                                    End If
                                End If
                            End If

                            If CadData(i, 20) > 0 Then
                                Continue For 'エレベーターマーク削除
                            End If
                            ' SujikaiHyoji runs once for each kept span, in line order. Each call
                            ' comes right after that span's row is written and ItijiHyoji points
                            ' at it.
                            SujikaiHyoji()
                        ElseIf ((CadData(i, 0) = 41) And (CadData(i, 2) >= ((CadData(i, 1) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) - SakuzuGosa) And (CadData(i, 2) <= ((CadData(i, 1) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) + SakuzuGosa)) And (CadData(i, 4) >= ((CadData(i, 3) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) - SakuzuGosa) And (CadData(i, 4) <= ((CadData(i, 3) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) + SakuzuGosa) Then
                            ' A type 41 line with opening code 2 is marked at both ends in the
                            ' right band and is not recorded, as with code 1.
                            dp.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            bRect.X = Int(Val(CadData(i, 1))) - 50
                            bRect.Y = 3300
                            bRect.Width = 100
                            bRect.Height = 2700
                            gSub.DrawRectangle(dp, bRect)
                            bRect.X = Int(Val(CadData(i, 3))) - 50
                            gSub.DrawRectangle(dp, bRect)
                        ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) And (CadData(i, 2) >= ((CadData(i, 1) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) - SakuzuGosa) And (CadData(i, 2) <= ((CadData(i, 1) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) + SakuzuGosa) Then
                            ' The partial-match rules are the same as for code 1: a type 6 line
                            ' matches on its first endpoint only.
                            dp.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            bRect.X = Int(Val(CadData(i, 1))) - 50
                            bRect.Y = 3300
                            bRect.Width = 100
                            bRect.Height = 2700
                            gSub.DrawRectangle(dp, bRect)
                        ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And (CadData(i, 4) >= ((CadData(i, 3) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) - SakuzuGosa) And (CadData(i, 4) <= ((CadData(i, 3) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) + SakuzuGosa) Then
                            ' Second endpoint only, types 4 and 41. The mark is drawn at that
                            ' endpoint's X in the 3300 to 6000 band.
                            dp.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            bRect.X = Int(Val(CadData(i, 3))) - 50
                            bRect.Y = 3300
                            bRect.Width = 100
                            bRect.Height = 2700
                            gSub.DrawRectangle(dp, bRect)
                        End If
                    End If
                End If
            Next i
        ElseIf NanameSinData(NTori, 0) = 4 Then
            'X方向の振分け値計算
            Tx = (NanameSinData(NTori, 3) - NanameSinData(NTori, 1)) / (NanameSinData(NTori, 4) - NanameSinData(NTori, 2))
            ' Form 4 walks the axis by Y, with Tx equal to dX / dY. Example: axis (0,0) to
            ' (500,1000) gives Tx 0.5, and a point at Y 400 lies on it when its X is within
            ' SakuzuGosa of 200. The tolerance here is horizontal.
            For i = 1 To LineCount
                ' Same test as the form 3 loop with Y in place of X. The Y ranges assume
                ' NanameSinData(NTori, 2) is not greater than NanameSinData(NTori, 4).
                If (CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) And CadData(i, 2) >= NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 2) <= NanameSinData(NTori, 4) + SakuzuGosa Or CadData(i, 4) >= NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 4) <= NanameSinData(NTori, 4) + SakuzuGosa Then
                    '開き符号１で寸法線認識　左開き
                    If CadData(i, 8) = 1 Then
                        If CadData(i, 0) = 4 And CadData(i, 1) >= ((CadData(i, 2) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 1) <= ((CadData(i, 2) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) + SakuzuGosa And CadData(i, 3) >= ((CadData(i, 4) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 3) <= ((CadData(i, 4) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) + SakuzuGosa Then
                            ' This is the type 4 full-span branch again. Columns 2 and 4 (Y) take
                            ' the places that columns 1 and 3 (X) have in form 3.
                            dp.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            ' The mark's X is the line's Y value, so in this form marks line up
                            ' along the axis's Y extent.
                            bRect.X = Int(Val(CadData(i, 2))) - 50
                            bRect.Y = 500
                            bRect.Width = 100
                            bRect.Height = 2500
                            gSub.DrawRectangle(dp, bRect)
                            bRect.X = Int(Val(CadData(i, 4))) - 50
                            gSub.DrawRectangle(dp, bRect)

                            '寸法入力。ItijiDataをクリア
                            ItijiDataCount = ItijiDataCount + 1
                            ' Ordering is by Y here, so columns 1 and 3 of the row hold Y values
                            ' in form 4, not X values. Example: Y 5000 and 3000 give 3100 to 4900.
                            If Val(CadData(i, 2)) < Val(CadData(i, 4)) Then
                                ItijiData(ItijiDataCount, 1) = Val(CadData(i, 2)) + 100
                                ItijiData(ItijiDataCount, 2) = 550
                                ItijiData(ItijiDataCount, 3) = Val(CadData(i, 4)) - 100
                                ItijiData(ItijiDataCount, 4) = 2950
                            Else
                                ItijiData(ItijiDataCount, 1) = Val(CadData(i, 4)) + 100
                                ItijiData(ItijiDataCount, 2) = 550
                                ItijiData(ItijiDataCount, 3) = Val(CadData(i, 2)) - 100
                                ItijiData(ItijiDataCount, 4) = 2950
                            End If
                            ItijiData(ItijiDataCount, 0) = i 'LineNoを保有
                            '要素位置決定演算用 中央寄せフラグ・淵寄せフラグ・足回り消去フラグ・共通伸縮フラグ・ダブルフラグ・移動フラグ・追加書き込み要素
                            ItijiData(ItijiDataCount, 7) = CadData(i, 7) '追加書き込み要素（NAME-STR） 必ずセットすること2020.6.29
                            ItijiData(ItijiDataCount, 9) = CadData(i, 10) '個別伸縮　1=不要　10=1フレーム　20=2フレーム 30=3フレーム
                            ItijiData(ItijiDataCount, 10) = 30  '中央寄せ固定　1=中央　2=左淵寄せ　3=右淵寄せ
                            ItijiData(ItijiDataCount, 11) = CadData(i, 13) '足回り消去 1=消去しない 2=消去する 3=足元必要
                            ItijiData(ItijiDataCount, 12) = CadData(i, 12) '共通伸縮対象1=非対象 2=共通伸縮 0=中央寄せ
                            ItijiData(ItijiDataCount, 15) = CadData(i, 20) '右エレベーターマーク
                            ItijiHyoji = ItijiDataCount 'ItijiHyojiに一時記録を画面表示するようポイント

                            ' Length uses both coordinates, as in form 3, so it is unaffected by
                            ' the swapped roles.
                            SumSyahen = Fix((Math.Sqrt((((Val(CadData(i, 3)) - Val(CadData(i, 1))) ^ 2) + ((Val(CadData(i, 4)) - Val(CadData(i, 2))) ^ 2)))))
                            '取付勝手口認識・900ミマン
                            If Miman900Chk = False Then
                                ' The length filter is unchanged from form 3 and works on the true
                                ' length of the line.
                                If SumSyahen < 899 Then '価格表の都合上郵便受/ポスト入れの認識は900ミリ以下18尺とする
                                    If DFRenkabe = True Then
                                        'RenkabeChkに国別製品コードが必要なので移送する。　2020.2.25
                                        RenkabeDATAChk(0) = CadData(i, 0)
                                        RenkabeDATAChk(1) = CadData(i, 1)
                                        RenkabeDATAChk(2) = CadData(i, 2)
                                        RenkabeDATAChk(3) = CadData(i, 3)
                                        RenkabeDATAChk(4) = CadData(i, 4)
                                        RenkabeDATAChk(5) = CadData(i, 8)
                                        RenkabeDATAChk(6) = CadData(i, 12)
                                        RenkabeChk()
                                        If Renkabe = False Then
                                            Continue For
                                        End If
                                    Else
                                        Continue For
                                    End If
                                End If
                            Else
                                If SumSyahen < 599 Then
                                    If DFRenkabe = True Then
                                        'RenkabeChkに国別製品コードが必要なので移送する。　2020.2.25
                                        RenkabeDATAChk(0) = CadData(i, 0)
                                        RenkabeDATAChk(1) = CadData(i, 1)
                                        RenkabeDATAChk(2) = CadData(i, 2)
                                        RenkabeDATAChk(3) = CadData(i, 3)
                                        RenkabeDATAChk(4) = CadData(i, 4)
                                        RenkabeDATAChk(5) = CadData(i, 8)
                                        RenkabeDATAChk(6) = CadData(i, 12)
                                        RenkabeChk()
                                        If Renkabe = False Then
                                            Continue For
                                        End If
                                    Else
                                        Continue For
                                    End If
                                End If
                            End If

                            If CadData(i, 20) > 0 Then
                                ' Form 4 applies the same column 20 rule: the row stays, but
                                ' SujikaiHyoji is skipped.
                                Continue For 'エレベーターマーク削除
                            End If
                            ' This is reached only by type 4, code 1 spans on the axis that passed
                            ' both the length test and the column 20 test.
                            SujikaiHyoji()
                        ElseIf ((CadData(i, 0) = 41) And (CadData(i, 1) >= ((CadData(i, 2) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) - SakuzuGosa) And (CadData(i, 1) <= ((CadData(i, 2) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) + SakuzuGosa)) And (CadData(i, 3) >= ((CadData(i, 4) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) - SakuzuGosa) And (CadData(i, 3) <= ((CadData(i, 4) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) + SakuzuGosa) Then
                            ' In form 4, a type 41 span is marked at both Y values and is not
                            ' recorded.
                            dp.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            bRect.X = Int(Val(CadData(i, 2))) - 50
                            bRect.Y = 500
                            bRect.Width = 100
                            bRect.Height = 2500
                            gSub.DrawRectangle(dp, bRect)
                            bRect.X = Int(Val(CadData(i, 4))) - 50
                            gSub.DrawRectangle(dp, bRect)
                        ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) And (CadData(i, 1) >= ((CadData(i, 2) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) - SakuzuGosa) And (CadData(i, 1) <= ((CadData(i, 2) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) + SakuzuGosa) Then
                            ' First endpoint on the axis only, so the single mark sits at that
                            ' endpoint's Y.
                            dp.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            bRect.X = Int(Val(CadData(i, 2))) - 50
                            bRect.Y = 500
                            bRect.Width = 100
                            bRect.Height = 2500
                            gSub.DrawRectangle(dp, bRect)
                        ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And (CadData(i, 3) >= ((CadData(i, 4) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) - SakuzuGosa) And (CadData(i, 3) <= ((CadData(i, 4) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) + SakuzuGosa) Then
                            ' Second endpoint only, types 4 and 41. Type 6 is left out here as
                            ' well.
                            dp.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            bRect.X = Int(Val(CadData(i, 4))) - 50
                            bRect.Y = 500
                            bRect.Width = 100
                            bRect.Height = 2500
                            gSub.DrawRectangle(dp, bRect)
                        End If
                        '開き符号２で寸法線認識　右開き
                    ElseIf CadData(i, 8) = 2 Then
                        ' The form 4 code 2 full-span branch combines the Y-driven axis test with
                        ' the 3300 to 6000 band.
                        If CadData(i, 0) = 4 And CadData(i, 1) >= ((CadData(i, 2) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 1) <= ((CadData(i, 2) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) + SakuzuGosa And CadData(i, 3) >= ((CadData(i, 4) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 3) <= ((CadData(i, 4) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) + SakuzuGosa Then
                            dp.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            bRect.X = Int(Val(CadData(i, 2))) - 50
                            bRect.Y = 3300
                            bRect.Width = 100
                            bRect.Height = 2700
                            gSub.DrawRectangle(dp, bRect)
                            bRect.X = Int(Val(CadData(i, 4))) - 50
                            gSub.DrawRectangle(dp, bRect)
                            '寸法入力。ItijiDataをクリア
                            ItijiDataCount = ItijiDataCount + 1
                            ' The row stores 3350 to 5950 in columns 2 and 4. Columns 1 and 3 take
                            ' the line's Y values, low end first.
                            If Val(CadData(i, 2)) < Val(CadData(i, 4)) Then
                                ItijiData(ItijiDataCount, 1) = Val(CadData(i, 2)) + 100
                                ItijiData(ItijiDataCount, 2) = 3350
                                ItijiData(ItijiDataCount, 3) = Val(CadData(i, 4)) - 100
                                ItijiData(ItijiDataCount, 4) = 5950
                            Else
                                ItijiData(ItijiDataCount, 1) = Val(CadData(i, 4)) + 100
                                ItijiData(ItijiDataCount, 2) = 3350
                                ItijiData(ItijiDataCount, 3) = Val(CadData(i, 2)) - 100
                                ItijiData(ItijiDataCount, 4) = 5950
                            End If
                            ItijiData(ItijiDataCount, 0) = i 'LineNoを保有
                            '要素位置決定演算用 中央寄せフラグ・淵寄せフラグ・足回り消去フラグ・共通伸縮フラグ・ダブルフラグ・移動フラグ・追加書き込み要素
                            ItijiData(ItijiDataCount, 7) = CadData(i, 7) '追加書き込み要素（NAME-STR） 必ずセットすること2020.6.29
                            ItijiData(ItijiDataCount, 9) = CadData(i, 10) '個別伸縮　1=不要　10=1フレーム　20=2フレーム 30=3フレーム
                            ItijiData(ItijiDataCount, 10) = 30  '中央寄せ固定　1=中央　2=左淵寄せ　3=右淵寄せ
                            ItijiData(ItijiDataCount, 11) = CadData(i, 13) '足回り消去 1=消去しない 2=消去する 3=足元必要
                            ItijiData(ItijiDataCount, 12) = CadData(i, 12) '共通伸縮対象1=非対象 2=共通伸縮 0=中央寄せ
                            ItijiData(ItijiDataCount, 15) = CadData(i, 20) '右エレベーターマーク
                            ItijiHyoji = ItijiDataCount 'ItijiHyojiに一時記録を画面表示するようポイント

                            SumSyahen = Fix((Math.Sqrt((((Val(CadData(i, 3)) - Val(CadData(i, 1))) ^ 2) + ((Val(CadData(i, 4)) - Val(CadData(i, 2))) ^ 2)))))
                            '取付勝手口認識・900ミマン
                            If Miman900Chk = False Then
                                If SumSyahen < 899 Then '価格表の都合上郵便受/ポスト入れの認識は900ミリ以下18尺とする
                                    If DFRenkabe = True Then
                                        'RenkabeChkに国別製品コードが必要なので移送する。　2020.2.25
                                        RenkabeDATAChk(0) = CadData(i, 0)
                                        RenkabeDATAChk(1) = CadData(i, 1)
                                        RenkabeDATAChk(2) = CadData(i, 2)
                                        RenkabeDATAChk(3) = CadData(i, 3)
                                        RenkabeDATAChk(4) = CadData(i, 4)
                                        RenkabeDATAChk(5) = CadData(i, 8)
                                        RenkabeDATAChk(6) = CadData(i, 12)
                                        RenkabeChk()
                                        If Renkabe = False Then
                                            Continue For
                                        End If
                                    Else
                                        Continue For
                                    End If
                                End If
                            Else
                                ' The limit is again 599 when Miman900Chk is True, matching the
                                ' other three recording branches.
                                If SumSyahen < 599 Then
                                    If DFRenkabe = True Then
                                        'RenkabeChkに国別製品コードが必要なので移送する。　2020.2.25
                                        RenkabeDATAChk(0) = CadData(i, 0)
                                        RenkabeDATAChk(1) = CadData(i, 1)
                                        RenkabeDATAChk(2) = CadData(i, 2)
                                        RenkabeDATAChk(3) = CadData(i, 3)
                                        RenkabeDATAChk(4) = CadData(i, 4)
                                        RenkabeDATAChk(5) = CadData(i, 8)
                                        RenkabeDATAChk(6) = CadData(i, 12)
                                        RenkabeChk()
                                        If Renkabe = False Then
                                            Continue For
                                        End If
                                    Else
                                        Continue For
                                    End If
                                End If
                            End If

                            If CadData(i, 20) > 0 Then
                                Continue For 'エレベーターマーク削除
                            End If
                            ' Form 4 code 2 spans reach SujikaiHyoji on the same terms as every
                            ' other recorded span.
                            SujikaiHyoji()
                        ElseIf ((CadData(i, 0) = 41) And (CadData(i, 1) >= ((CadData(i, 2) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) - SakuzuGosa) And (CadData(i, 1) <= ((CadData(i, 2) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) + SakuzuGosa)) And (CadData(i, 3) >= ((CadData(i, 4) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) - SakuzuGosa) And (CadData(i, 3) <= ((CadData(i, 4) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) + SakuzuGosa) Then
                            dp.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            bRect.X = Int(Val(CadData(i, 2))) - 50
                            bRect.Y = 3300
                            bRect.Width = 100
                            bRect.Height = 2700
                            gSub.DrawRectangle(dp, bRect)
                            bRect.X = Int(Val(CadData(i, 4))) - 50
                            gSub.DrawRectangle(dp, bRect)
                        ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) And (CadData(i, 1) >= ((CadData(i, 2) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) - SakuzuGosa) And (CadData(i, 1) <= ((CadData(i, 2) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) + SakuzuGosa) Then
                            ' Type 6 and partial type 4 or 41 matches get a single mark at the
                            ' first endpoint's Y in the right band.
                            dp.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            bRect.X = Int(Val(CadData(i, 2))) - 50
                            bRect.Y = 3300
                            bRect.Width = 100
                            bRect.Height = 2700
                            gSub.DrawRectangle(dp, bRect)
                        ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And (CadData(i, 3) >= ((CadData(i, 4) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) - SakuzuGosa) And (CadData(i, 3) <= ((CadData(i, 4) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) + SakuzuGosa) Then
                            ' Second endpoint only, drawn at that endpoint's Y in the 3300 to 6000
                            ' band.
                            dp.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            bRect.X = Int(Val(CadData(i, 4))) - 50
                            bRect.Y = 3300
                            bRect.Width = 100
                            bRect.Height = 2700
                            gSub.DrawRectangle(dp, bRect)
                        End If
                    End If
                End If
            Next i
        End If

        '画寸法線表示
        If NanameSinData(NTori, 0) = 3 Then
            ' Tx still holds the value set in the form 3 branch of the first pass, since this pass
            ' does not recompute it. The form 4 branch below does recompute it, using the same
            ' formula as before.
            For i = 1 To LineCount
                ' Type 8 lines whose first endpoint lies on the axis are pillars. The inner scan
                ' sets b when a code 1 opening touches the pillar point: either endpoint for types
                ' 4 and 41, the first endpoint only for type 6. c is set the same way for code 2.
                If CadData(i, 0) = 8 And CadData(i, 2) >= ((CadData(i, 1) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 2) <= ((CadData(i, 1) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) + SakuzuGosa Then
                    ' b and c are 0 or 1 flags. b marks a code 1 opening touching the pillar
                    ' point, and c marks a code 2 opening.
                    Dim b As Integer
                    Dim c As Integer
                    Dim d As Integer
                    ' A Dim without an initializer inside a loop body keeps its value from the
                    ' previous pass. b and c must therefore be reset here for each pillar, or a
                    ' door found beside one pillar would also colour the next.
                    b = 0
                    c = 0
                    d = 0
                    ' The scan runs over every line, the pillar itself included, but a type 8 row
                    ' never matches the type tests. Flags are only ever set to 1, so one matching
                    ' opening is enough and later lines cannot clear it.
                    For j = 1 To LineCount
                        ' X and Y are tested separately, so the match area is a square of side 2 *
                        ' SakuzuGosa around the pillar point, not a circle.
                        If CadData(j, 8) = 1 And (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then
                            '0は存在しない　1は戸のみ 2は戸・引込戸　3は開装飾
                            b = 1
                        ElseIf CadData(j, 8) = 1 And (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And CadData(j, 3) <= CadData(i, 1) + SakuzuGosa And CadData(j, 4) >= CadData(i, 2) - SakuzuGosa And CadData(j, 4) <= CadData(i, 2) + SakuzuGosa Then
                            ' This clause matches the second endpoint, for types 4 and 41 only.
                            ' The ElseIf chain stops at the first clause that matches, which does
                            ' not matter because each clause sets the same flag.
                            b = 1
                        ElseIf CadData(j, 8) = 1 And CadData(j, 0) = 6 And CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then
                            ' Type 6 is checked on its first endpoint only.
                            b = 1
                        End If
                        ' This is a separate If, not ElseIf, so the code 2 test runs for every
                        ' line. A line has one opening code, so it can set at most one of b and c.
                        If CadData(j, 8) = 2 And (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then
                            c = 1
                        ElseIf CadData(j, 8) = 2 And (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And CadData(j, 3) <= CadData(i, 1) + SakuzuGosa And CadData(j, 4) >= CadData(i, 2) - SakuzuGosa And CadData(j, 4) <= CadData(i, 2) + SakuzuGosa Then
                            c = 1
                        ElseIf CadData(j, 8) = 2 And CadData(j, 0) = 6 And CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then
                            c = 1
                        End If
                    Next j
                    ' Fills only when Kaidate = 1. With both sides found the red bar spans Y 500
                    ' to 6000. With only code 2 it spans Y 3000 to 6000, and with only code 1 it
                    ' spans Y 500 to 3300. Each bar is 120 wide, centred by the -60 offset. A
                    ' pillar with no adjacent opening, or any other Kaidate value, is left
                    ' unfilled.
                    If Kaidate = 1 And b = 1 And c = 1 Then 'Jリムがダブル section
                        '±60に修正
                        dp1.Color = ColorTranslator.FromOle(RGB(255, 0, 0))
                        ' Example: pillar X 2345.7 gives Int 2345, so the bar covers X 2285 to
                        ' 2405. Since 500 plus 5500 reaches 6000, the bar spans both bands.
                        bRect.X = Int(Val(CadData(i, 1))) - 60
                        bRect.Y = 500
                        bRect.Width = 120
                        bRect.Height = 5500
                        ' The fill uses dp1 in red, set just above. Pillar bars are drawn after
                        ' all door marks, so they cover those marks where the two overlap.
                        gSub.FillRectangle(dp1, bRect)
                    ElseIf Kaidate = 1 And b = 0 And c = 1 Then 'Jリムがシングル 引戸側 section
                        '±60に修正
                        dp1.Color = ColorTranslator.FromOle(RGB(255, 0, 0))
                        ' The bar starts at 3000, 300 above the top of the code 2 band at 3300,
                        ' and ends at 6000.
                        bRect.X = Int(Val(CadData(i, 1))) - 60
                        bRect.Y = 3000
                        bRect.Width = 120
                        bRect.Height = 3000
                        gSub.FillRectangle(dp1, bRect)
                    ElseIf Kaidate = 1 And b = 1 And c = 0 Then 'Jリムがシングル 開き側 section
                        '±60に修正
                        dp1.Color = ColorTranslator.FromOle(RGB(255, 0, 0))
                        ' 500 plus 2800 ends at 3300, the top of the code 2 band, which is 300
                        ' past the bottom of the code 1 band at 3000.
                        bRect.X = Int(Val(CadData(i, 1))) - 60
                        bRect.Y = 500
                        bRect.Width = 120
                        bRect.Height = 2800
                        gSub.FillRectangle(dp1, bRect)
                    End If
                End If
            Next i
        ElseIf NanameSinData(NTori, 0) = 4 Then
            'X方向の振分け値計算
            Tx = (NanameSinData(NTori, 3) - NanameSinData(NTori, 1)) / (NanameSinData(NTori, 4) - NanameSinData(NTori, 2))
            ' A form 4 pillar is on the axis when its X is within SakuzuGosa of the axis X at its
            ' Y. Tx was recomputed just above with the form 4 formula from the first pass.
            For i = 1 To LineCount
                ' In form 4 the pillar bar is placed at the pillar's Y (column 2), matching the
                ' form 4 door marks.
                If CadData(i, 0) = 8 And CadData(i, 1) >= ((CadData(i, 2) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 1) <= ((CadData(i, 2) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) + SakuzuGosa Then
                    ' The flags are reset and the scan repeated as in form 3. The scan compares
                    ' raw X and Y values, so its result does not depend on the form.
                    Dim b As Integer
                    Dim c As Integer
                    Dim d As Integer
                    b = 0
                    c = 0
                    d = 0
                    For j = 1 To LineCount
                        ' The test is the same as in form 3: a square of side 2 * SakuzuGosa
                        ' around the pillar's first endpoint.
                        If CadData(j, 8) = 1 And (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then
                            '0は存在しない　1は戸のみ 2は戸・引込戸　3は開装飾
                            b = 1
                        ElseIf CadData(j, 8) = 1 And (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And CadData(j, 3) <= CadData(i, 1) + SakuzuGosa And CadData(j, 4) >= CadData(i, 2) - SakuzuGosa And CadData(j, 4) <= CadData(i, 2) + SakuzuGosa Then
                            b = 1
                        ElseIf CadData(j, 8) = 1 And CadData(j, 0) = 6 And CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then
                            b = 1
                        End If
                        If CadData(j, 8) = 2 And (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then
                            c = 1
                        ElseIf CadData(j, 8) = 2 And (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And CadData(j, 3) <= CadData(i, 1) + SakuzuGosa And CadData(j, 4) >= CadData(i, 2) - SakuzuGosa And CadData(j, 4) <= CadData(i, 2) + SakuzuGosa Then
                            c = 1
                        ElseIf CadData(j, 8) = 2 And CadData(j, 0) = 6 And CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then
                            c = 1
                        End If
                    Next j
                    ' The Kaidate rule and the three bar bands are the same as in form 3.
                    If Kaidate = 1 And b = 1 And c = 1 Then 'Jリムがダブル section
                        '±60に修正
                        dp1.Color = ColorTranslator.FromOle(RGB(255, 0, 0))
                        ' The bar's X is the pillar's Y, matching where form 4 places its door
                        ' marks.
                        bRect.X = Int(Val(CadData(i, 2))) - 60
                        bRect.Y = 500
                        bRect.Width = 120
                        bRect.Height = 5500
                        gSub.FillRectangle(dp1, bRect)
                    ElseIf Kaidate = 1 And b = 0 And c = 1 Then 'Jリムがシングル 引戸側 section
                        '±60に修正
                        dp1.Color = ColorTranslator.FromOle(RGB(255, 0, 0))
                        bRect.X = Int(Val(CadData(i, 2))) - 60
                        bRect.Y = 3000
                        bRect.Width = 120
                        bRect.Height = 3000
                        gSub.FillRectangle(dp1, bRect)
                    ElseIf Kaidate = 1 And b = 1 And c = 0 Then 'Jリムがシングル 開き側 section
                        '±60に修正
                        dp1.Color = ColorTranslator.FromOle(RGB(255, 0, 0))
                        bRect.X = Int(Val(CadData(i, 2))) - 60
                        bRect.Y = 500
                        bRect.Width = 120
                        bRect.Height = 2800
                        gSub.FillRectangle(dp1, bRect)
                    End If
                End If
            Next i
        End If
        '画開口位置段差線表示
        If NanameSinData(NTori, 0) = 3 Then
            ' This pass reuses Tx from the first pass, and form 3 never recomputes it.
            For i = 1 To LineCount
                ' Type 9 step lines are tested on the first endpoint only. Code 1 fills Y 500 to
                ' 3000 and code 2 fills Y 3300 to 6000, both 120 wide. Other codes draw nothing.
                If CadData(i, 0) = 9 And CadData(i, 8) = 1 And CadData(i, 2) >= ((CadData(i, 1) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 2) <= ((CadData(i, 1) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) + SakuzuGosa Then
                    ' dp1 may still be red from the pillar pass, so blue must be set before each
                    ' step fill.
                    dp1.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                    bRect.X = Int(Val(CadData(i, 1))) - 60
                    bRect.Y = 500
                    bRect.Width = 120
                    bRect.Height = 2500
                    ' Step bars are filled after pillar bars, so they cover any pillar bar drawn
                    ' at the same place.
                    gSub.FillRectangle(dp1, bRect)
                ElseIf CadData(i, 0) = 9 And CadData(i, 8) = 2 And CadData(i, 2) >= ((CadData(i, 1) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) - SakuzuGosa And CadData(i, 2) <= ((CadData(i, 1) - NanameSinData(NTori, 1)) * Tx) + NanameSinData(NTori, 2) + SakuzuGosa Then
                    ' The code 2 step bar uses the same band as the code 2 door marks, Y 3300 to
                    ' 6000.
                    dp1.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                    bRect.X = Int(Val(CadData(i, 1))) - 60
                    bRect.Y = 3300
                    bRect.Width = 120
                    bRect.Height = 2700
                    gSub.FillRectangle(dp1, bRect)
                End If
            Next i
        ElseIf NanameSinData(NTori, 0) = 4 Then
            ' Tx was recomputed for form 4 in the pillar pass and is reused here.
            For i = 1 To LineCount
                ' Same as the form 3 step lines, with the roles of X and Y swapped.
                If CadData(i, 0) = 9 And CadData(i, 8) = 1 And CadData(i, 1) >= ((CadData(i, 2) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 1) <= ((CadData(i, 2) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) + SakuzuGosa Then
                    ' In form 4, step lines are placed by their Y value, as the form 4 marks and
                    ' pillar bars are.
                    dp1.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                    bRect.X = Int(Val(CadData(i, 2))) - 60
                    bRect.Y = 500
                    bRect.Width = 120
                    bRect.Height = 2500
                    gSub.FillRectangle(dp1, bRect)
                ElseIf CadData(i, 0) = 9 And CadData(i, 8) = 2 And CadData(i, 1) >= ((CadData(i, 2) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) - SakuzuGosa And CadData(i, 1) <= ((CadData(i, 2) - NanameSinData(NTori, 2)) * Tx) + NanameSinData(NTori, 1) + SakuzuGosa Then
                    ' A code 2 step line in form 4 gets the right band at its Y. A type 9 line
                    ' with any other opening code draws nothing.
                    dp1.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                    bRect.X = Int(Val(CadData(i, 2))) - 60
                    bRect.Y = 3300
                    bRect.Width = 120
                    bRect.Height = 2700
                    gSub.FillRectangle(dp1, bRect)
                End If
            Next i
        End If
        ' The pen and brush are released only after the last fill, so every pass above can still
        ' use them.
        dp.Dispose()
        dp1.Dispose()
    End Sub
End Class
