Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works out, for each floor and direction, the factors HaitiTeigenX/Y, the judged amounts
    ''' HanteiKabeRyoXK/YK, and the score and verdict labels, then writes them all to the 評 labels
    ''' on the form. The order matters: the four Jusoku calls run first, the floor loop then fills
    ''' the arrays, and the label code after the loop reads those arrays for all three floors. When
    ''' KonKozoWarimasi equals 1.2, floor 1 is blanked at the very end. Nothing is returned; every
    ''' result lands in form fields and controls.
    ''' </summary>
    Private Sub JusokuRituSantei()
        Dim HanteiKabeRyoW#
        Dim i%
        ' Declared without a type, so both slots are Object. Slot 0 holds the factor built with
        ' divisor 2 and a 0.5 ratio cutoff. Slot 1 holds the factor built with divisor 2.5 and no
        ' ratio cutoff. WYukaSiyo and WYukaSiyoHukinuke decide which slot, or which mix of the
        ' two, feeds HaitiTeigen.
        Dim WKWrekatei(1) '壁量充足率算定用の割増率

        ' Scratch ratio of judged amount to HituyoTairyoku, reused for each floor and direction in
        ' the score code below. It only decides which rounding rule the score label gets.
        HanteiKabeRyoW = 0

        ' The loop uses JusokuRituX/Y, SumKabeRyoXK/YK, SumZatuKabeRyoXK/YK, HituyoTairyoku and
        ' MukaikoKabeRitu as it finds them, so these calls stay ahead of it and in this order.
        JusokuBalconyMenseki()
        JusokuKoyauraMenseki()
        JusokuKAIBETUMenseki() '// 2016/4/11 構造体対応
        JusokuKabeRyoSantei()

        ' One pass per floor, 1 to 3. The Kaidate check at the bottom can end the loop after floor
        ' 1 or floor 2. Floors not reached keep their earlier HaitiTeigen and HanteiKabeRyo
        ' values.
        For i = 1 To 3
            ' With KonKozoWarimasi at 1.2, floor 1 is skipped whole and its arrays keep their
            ' earlier values. The Kaidate exit sits inside the Else, so it is not reached on that
            ' pass, and the loop goes on to floors 2 and 3. The block at the end of the method
            ' blanks floor 1's labels for the same case.
            If KonKozoWarimasi = 1.2 And i = 1 Then
            Else
                ' Both slots are cleared for each direction because each mode below sets only the
                ' slots it uses.
                WKWrekatei(0) = 0
                WKWrekatei(1) = 0
                ' WYukaSiyo 1 without WYukaSiyoHukinuke uses slot 0 alone. Every mode compares
                ' JusokuRituX(i, 0) with JusokuRituX(i, 1) and divides by the larger one. The
                ' first test (both at or below 0) ensures that larger value is positive whenever a
                ' division happens, so no division by zero occurs.
                If WYukaSiyo = 1 And Not WYukaSiyoHukinuke Then
                    '2005/10/11********************************************************************************
                    If JusokuRituX(i, 0) <= 0 And JusokuRituX(i, 1) <= 0 Then
                        ' With no positive value on either side the factor is 0, which zeroes this
                        ' floor's judged amount later.
                        WKWrekatei(0) = 0
                    ElseIf JusokuRituX(i, 0) < JusokuRituX(i, 1) Then
                        ' The smaller side already reaching 1 makes the factor 1.
                        If JusokuRituX(i, 0) >= 1 Then
                            WKWrekatei(0) = 1
                        ElseIf JusokuRituX(i, 0) / JusokuRituX(i, 1) >= 0.5 Then
                            WKWrekatei(0) = 1
                        Else
                            ' The factor is (small + large) / (2 × large), truncated to 3
                            ' decimals. Example: 0.4 and 1.0 give a ratio of 0.4, below 0.5, so
                            ' Fix(1000 × 1.4 / 2.0) / 1000 = 0.7. Because small < large the result
                            ' stays below 1, and a small side of 0 gives 0.5.
                            WKWrekatei(0) = Fix(1000 * (JusokuRituX(i, 0) + JusokuRituX(i, 1)) / (2 * JusokuRituX(i, 1))) / 1000
                        End If
                    Else
                        ' Mirror of the branch above with the sides swapped. This branch also
                        ' takes equal positive values, where the ratio is 1 and the factor becomes
                        ' 1.
                        If JusokuRituX(i, 1) >= 1 Then
                            WKWrekatei(0) = 1
                        ElseIf JusokuRituX(i, 1) / JusokuRituX(i, 0) >= 0.5 Then
                            WKWrekatei(0) = 1
                        Else
                            ' Same formula, with JusokuRituX(i, 0) as the larger side.
                            WKWrekatei(0) = Fix(1000 * (JusokuRituX(i, 0) + JusokuRituX(i, 1)) / (2 * JusokuRituX(i, 0))) / 1000
                        End If
                    End If
                    ' In this mode slot 0 alone becomes the factor; slot 1 stays 0.
                    HaitiTeigenX(i) = WKWrekatei(0)
                    '*****************************************************************************************
                ElseIf WYukaSiyo = 2 And Not WYukaSiyoHukinuke _
                    Or WYukaSiyo = 1 And WYukaSiyoHukinuke Then
                    ' WYukaSiyo 2 without WYukaSiyoHukinuke, or 1 with it. Slot 0 is computed
                    ' exactly as in the first mode, then slot 1, and the factor is their average
                    ' truncated to 3 decimals.
                    If JusokuRituX(i, 0) <= 0 And JusokuRituX(i, 1) <= 0 Then
                        WKWrekatei(0) = 0
                    ElseIf JusokuRituX(i, 0) < JusokuRituX(i, 1) Then
                        If JusokuRituX(i, 0) >= 1 Then
                            WKWrekatei(0) = 1
                        ElseIf JusokuRituX(i, 0) / JusokuRituX(i, 1) >= 0.5 Then
                            WKWrekatei(0) = 1
                        Else
                            WKWrekatei(0) = Fix(1000 * (JusokuRituX(i, 0) + JusokuRituX(i, 1)) / (2 * JusokuRituX(i, 1))) / 1000
                        End If
                    Else
                        If JusokuRituX(i, 1) >= 1 Then
                            WKWrekatei(0) = 1
                        ElseIf JusokuRituX(i, 1) / JusokuRituX(i, 0) >= 0.5 Then
                            WKWrekatei(0) = 1
                        Else
                            ' Slot 0 here matches the first mode line for line. A change to one
                            ' copy needs the same change in the other.
                            WKWrekatei(0) = Fix(1000 * (JusokuRituX(i, 0) + JusokuRituX(i, 1)) / (2 * JusokuRituX(i, 0))) / 1000
                        End If
                    End If

                    '**床面積で除する係数の精算根拠不明
                    If JusokuRituX(i, 0) <= 0 And JusokuRituX(i, 1) <= 0 Then
                        WKWrekatei(1) = 0
                    ElseIf JusokuRituX(i, 0) < JusokuRituX(i, 1) Then
                        If JusokuRituX(i, 0) >= 1 Then
                            WKWrekatei(1) = 1
                        Else
                            ' Slot 1 has no 0.5 ratio shortcut; only a smaller side of at least 1
                            ' gives 1. Example: 0.4 and 1.0 give Fix(1000 × 1.4 / 2.5) / 1000 =
                            ' 0.56, and averaging with slot 0's 0.7 gives Fix(1.26 × 1000 / 2) /
                            ' 1000 = 0.63. Likewise, 0.6 and 1.1 give 0.618 here, where slot 0
                            ' gave 1.
                            WKWrekatei(1) = Fix(1000 * (JusokuRituX(i, 0) + JusokuRituX(i, 1)) / (2.5 * JusokuRituX(i, 1))) / 1000
                        End If
                    Else
                        If JusokuRituX(i, 1) >= 1 Then
                            WKWrekatei(1) = 1
                        Else
                            WKWrekatei(1) = Fix(1000 * (JusokuRituX(i, 0) + JusokuRituX(i, 1)) / (2.5 * JusokuRituX(i, 0))) / 1000
                        End If
                    End If
                    '*****************************************************************************************
                    HaitiTeigenX(i) = Fix((WKWrekatei(0) + WKWrekatei(1)) * 1000 / 2) / 1000
                    '**************************************************************************************
                ElseIf WYukaSiyo = 3 _
                    Or WYukaSiyo = 2 And WYukaSiyoHukinuke Then
                    ' WYukaSiyo 3 (whatever WYukaSiyoHukinuke is), or 2 with WYukaSiyoHukinuke:
                    ' slot 1 alone becomes the factor. For WYukaSiyo values outside 1 to 3 none of
                    ' the three branches runs, and HaitiTeigenX(i) keeps its previous value.
                    If JusokuRituX(i, 0) <= 0 And JusokuRituX(i, 1) <= 0 Then
                        WKWrekatei(1) = 0
                    ElseIf JusokuRituX(i, 0) < JusokuRituX(i, 1) Then
                        If JusokuRituX(i, 0) >= 1 Then
                            WKWrekatei(1) = 1
                        Else
                            WKWrekatei(1) = Fix(1000 * (JusokuRituX(i, 0) + JusokuRituX(i, 1)) / (2.5 * JusokuRituX(i, 1))) / 1000
                        End If
                    Else
                        If JusokuRituX(i, 1) >= 1 Then
                            WKWrekatei(1) = 1
                        Else
                            ' Same divisor-2.5 rule as in the averaged mode, with JusokuRituX(i,
                            ' 0) as the larger side.
                            WKWrekatei(1) = Fix(1000 * (JusokuRituX(i, 0) + JusokuRituX(i, 1)) / (2.5 * JusokuRituX(i, 0))) / 1000
                        End If
                    End If
                    '***********
                    HaitiTeigenX(i) = WKWrekatei(1)
                    '***********
                End If
                ' Caps the factor at 1. The formulas above do not exceed 1 on their own, so the
                ' cap bounds a value carried over when no mode branch ran.
                If HaitiTeigenX(i) > 1 Then
                    HaitiTeigenX(i) = 1
                End If

                ' The Y direction repeats the X steps above, reading JusokuRituY and writing
                ' HaitiTeigenY. Both slots are cleared again so nothing from X carries into Y.
                WKWrekatei(0) = 0
                WKWrekatei(1) = 0
                ' Same three-mode choice as for X. Keep both directions in step when either one is
                ' changed.
                If WYukaSiyo = 1 And Not WYukaSiyoHukinuke Then
                    '2005/10/11********************************************************************************
                    If JusokuRituY(i, 0) <= 0 And JusokuRituY(i, 1) <= 0 Then
                        WKWrekatei(0) = 0
                    ElseIf JusokuRituY(i, 0) < JusokuRituY(i, 1) Then
                        If JusokuRituY(i, 0) >= 1 Then
                            WKWrekatei(0) = 1
                        ElseIf JusokuRituY(i, 0) / JusokuRituY(i, 1) >= 0.5 Then
                            WKWrekatei(0) = 1
                        Else
                            ' Same truncated (small + large) / (2 × large) rule as for X.
                            WKWrekatei(0) = Fix(1000 * (JusokuRituY(i, 0) + JusokuRituY(i, 1)) / (2 * JusokuRituY(i, 1))) / 1000
                        End If
                    Else
                        If JusokuRituY(i, 1) >= 1 Then
                            WKWrekatei(0) = 1
                        ElseIf JusokuRituY(i, 1) / JusokuRituY(i, 0) >= 0.5 Then
                            WKWrekatei(0) = 1
                        Else
                            WKWrekatei(0) = Fix(1000 * (JusokuRituY(i, 0) + JusokuRituY(i, 1)) / (2 * JusokuRituY(i, 0))) / 1000
                        End If
                    End If
                    HaitiTeigenY(i) = WKWrekatei(0)
                    '*****************************************************************************************
                ElseIf WYukaSiyo = 2 And Not WYukaSiyoHukinuke _
                    Or WYukaSiyo = 1 And WYukaSiyoHukinuke Then
                    ' Averaged mode, as for X: slot 0 with the 0.5 cutoff, then slot 1 with
                    ' divisor 2.5.
                    If JusokuRituY(i, 0) <= 0 And JusokuRituY(i, 1) <= 0 Then
                        WKWrekatei(0) = 0
                    ElseIf JusokuRituY(i, 0) < JusokuRituY(i, 1) Then
                        If JusokuRituY(i, 0) >= 1 Then
                            WKWrekatei(0) = 1
                        ElseIf JusokuRituY(i, 0) / JusokuRituY(i, 1) >= 0.5 Then
                            WKWrekatei(0) = 1
                        Else
                            WKWrekatei(0) = Fix(1000 * (JusokuRituY(i, 0) + JusokuRituY(i, 1)) / (2 * JusokuRituY(i, 1))) / 1000
                        End If
                    Else
                        If JusokuRituY(i, 1) >= 1 Then
                            WKWrekatei(0) = 1
                        ElseIf JusokuRituY(i, 1) / JusokuRituY(i, 0) >= 0.5 Then
                            WKWrekatei(0) = 1
                        Else
                            WKWrekatei(0) = Fix(1000 * (JusokuRituY(i, 0) + JusokuRituY(i, 1)) / (2 * JusokuRituY(i, 0))) / 1000
                        End If
                    End If
                    '**床面積で除する係数の精算根拠不明
                    If JusokuRituY(i, 0) <= 0 And JusokuRituY(i, 1) <= 0 Then
                        WKWrekatei(1) = 0
                    ElseIf JusokuRituY(i, 0) < JusokuRituY(i, 1) Then
                        If JusokuRituY(i, 0) >= 1 Then
                            WKWrekatei(1) = 1
                        Else
                            ' Divisor-2.5 variant without the ratio shortcut, as for X.
                            WKWrekatei(1) = Fix(1000 * (JusokuRituY(i, 0) + JusokuRituY(i, 1)) / (2.5 * JusokuRituY(i, 1))) / 1000
                        End If
                    Else
                        If JusokuRituY(i, 1) >= 1 Then
                            WKWrekatei(1) = 1
                        Else
                            WKWrekatei(1) = Fix(1000 * (JusokuRituY(i, 0) + JusokuRituY(i, 1)) / (2.5 * JusokuRituY(i, 0))) / 1000
                        End If
                    End If
                    '*****************************************************************************************
                    HaitiTeigenY(i) = Fix((WKWrekatei(0) + WKWrekatei(1)) * 1000 / 2) / 1000
                ElseIf WYukaSiyo = 3 _
                    Or WYukaSiyo = 2 And WYukaSiyoHukinuke Then
                    ' Slot-1-only mode. Other WYukaSiyo values leave HaitiTeigenY(i) as it was.
                    If JusokuRituY(i, 0) <= 0 And JusokuRituY(i, 1) <= 0 Then
                        WKWrekatei(1) = 0
                    ElseIf JusokuRituY(i, 0) < JusokuRituY(i, 1) Then
                        If JusokuRituY(i, 0) >= 1 Then
                            WKWrekatei(1) = 1
                        Else
                            WKWrekatei(1) = Fix(1000 * (JusokuRituY(i, 0) + JusokuRituY(i, 1)) / (2.5 * JusokuRituY(i, 1))) / 1000
                        End If
                    Else
                        If JusokuRituY(i, 1) >= 1 Then
                            WKWrekatei(1) = 1
                        Else
                            WKWrekatei(1) = Fix(1000 * (JusokuRituY(i, 0) + JusokuRituY(i, 1)) / (2.5 * JusokuRituY(i, 0))) / 1000
                        End If
                    End If
                    '***********
                    HaitiTeigenY(i) = WKWrekatei(1)
                    '***********
                End If
                ' Same cap at 1 as for X.
                If HaitiTeigenY(i) > 1 Then
                    HaitiTeigenY(i) = 1
                End If
                '*************************************************

                If (TaiShindanKOHO = 1 Or TaiShindanKOHO = 3) Then
                    'ver2.17.1-------------------3
                    If SonotaTrykChk = False Then
                        ' With RekkaHokyoChk set, WWWRekaTeigen is capped at 0.9 here, so the
                        ' multiplier is the smaller of the two. Without RekkaHokyoChk the raw
                        ' WWWRekaTeigen is used, even above 0.9. This branch adds
                        ' Fix(HituyoTairyoku × MukaikoKabeRitu × 100) / 100 to SumKabeRyo before
                        ' HaitiTeigen and the multiplier are applied. MukaikoKabeRitu is indexed
                        ' by direction (0 for X, 1 for Y) and by zero-based floor, hence i − 1.
                        If RekkaHokyoChk And WWWRekaTeigen > 0.9 Then
                            ' Example: SumKabeRyoXK 10.5, HituyoTairyoku 20 and MukaikoKabeRitu
                            ' 0.25 give 10.5 + 5.00 = 15.5. With HaitiTeigenX 0.7 and multiplier
                            ' 0.9 that becomes 9.765, and Fix(976.5 + 0.1) / 100 = 9.76. The + 0.1
                            ' only lifts products that fall a hair short of a whole hundredth
                            ' through floating-point error.
                            HanteiKabeRyoXK(i) = Fix((SumKabeRyoXK(i) + _
                                                     Fix(HituyoTairyoku(i) * MukaikoKabeRitu(0, i - 1) * 100) / 100 _
                                                     ) * HaitiTeigenX(i) * 0.9 * 100 + 0.1) / 100
                            HanteiKabeRyoYK(i) = Fix((SumKabeRyoYK(i) + _
                                                     Fix(HituyoTairyoku(i) * MukaikoKabeRitu(1, i - 1) * 100) / 100 _
                                                     ) * HaitiTeigenY(i) * 0.9 * 100 + 0.1) / 100
                        Else
                            ' Same sum as above, with WWWRekaTeigen itself as the multiplier.
                            HanteiKabeRyoXK(i) = Fix((SumKabeRyoXK(i) + _
                                                     Fix(HituyoTairyoku(i) * MukaikoKabeRitu(0, i - 1) * 100) / 100 _
                                                     ) * HaitiTeigenX(i) * WWWRekaTeigen * 100 + 0.1) / 100
                            HanteiKabeRyoYK(i) = Fix((SumKabeRyoYK(i) + _
                                                     Fix(HituyoTairyoku(i) * MukaikoKabeRitu(1, i - 1) * 100) / 100 _
                                                     ) * HaitiTeigenY(i) * WWWRekaTeigen * 100 + 0.1) / 100
                        End If
                    ElseIf Check偏心充足計算.Checked = False Then
                        ' With SonotaTrykChk set and Check偏心充足計算 unchecked, SumZatuKabeRyo is
                        ' added instead of the HituyoTairyoku-based term. The rounding and the 0.9
                        ' cap are the same.
                        If RekkaHokyoChk And WWWRekaTeigen > 0.9 Then
                            HanteiKabeRyoXK(i) = Fix((SumKabeRyoXK(i) + SumZatuKabeRyoXK(i) _
                                                     ) * HaitiTeigenX(i) * 0.9 * 100 + 0.1) / 100
                            HanteiKabeRyoYK(i) = Fix((SumKabeRyoYK(i) + SumZatuKabeRyoYK(i) _
                                                     ) * HaitiTeigenY(i) * 0.9 * 100 + 0.1) / 100
                        Else
                            ' Uncapped WWWRekaTeigen with the SumZatuKabeRyo addition.
                            HanteiKabeRyoXK(i) = Fix((SumKabeRyoXK(i) + SumZatuKabeRyoXK(i) _
                                                     ) * HaitiTeigenX(i) * WWWRekaTeigen * 100 + 0.1) / 100
                            HanteiKabeRyoYK(i) = Fix((SumKabeRyoYK(i) + SumZatuKabeRyoYK(i) _
                                                     ) * HaitiTeigenY(i) * WWWRekaTeigen * 100 + 0.1) / 100
                        End If
                    ElseIf RekkaHokyoChk And WWWRekaTeigen > 0.9 Then
                        ' With Check偏心充足計算 checked, SumKabeRyo alone is scaled, with nothing
                        ' added.
                        HanteiKabeRyoXK(i) = Fix(SumKabeRyoXK(i) * HaitiTeigenX(i) * 0.9 * 100 + 0.1) / 100
                        HanteiKabeRyoYK(i) = Fix(SumKabeRyoYK(i) * HaitiTeigenY(i) * 0.9 * 100 + 0.1) / 100
                    Else
                        HanteiKabeRyoXK(i) = Fix(SumKabeRyoXK(i) * HaitiTeigenX(i) * WWWRekaTeigen * 100 + 0.1) / 100
                        HanteiKabeRyoYK(i) = Fix(SumKabeRyoYK(i) * HaitiTeigenY(i) * WWWRekaTeigen * 100 + 0.1) / 100
                    End If
                ElseIf TaiShindanKOHO = 2 Then
                    ' TaiShindanKOHO 2 scales SumKabeRyo alone and truncates to hundredths without
                    ' the + 0.1 lift. For TaiShindanKOHO values other than 1, 2 or 3 no branch
                    ' runs, and HanteiKabeRyo keeps its earlier values.
                    If RekkaHokyoChk And WWWRekaTeigen > 0.9 Then
                        HanteiKabeRyoXK(i) = Fix(SumKabeRyoXK(i) * HaitiTeigenX(i) * 0.9 * 100) / 100
                        HanteiKabeRyoYK(i) = Fix(SumKabeRyoYK(i) * HaitiTeigenY(i) * 0.9 * 100) / 100
                    Else
                        HanteiKabeRyoXK(i) = Fix(SumKabeRyoXK(i) * HaitiTeigenX(i) * WWWRekaTeigen * 100) / 100
                        HanteiKabeRyoYK(i) = Fix(SumKabeRyoYK(i) * HaitiTeigenY(i) * WWWRekaTeigen * 100) / 100
                    End If
                End If
                ' Kaidate 0 stops after floor 1 and Kaidate 1 after floor 2; any other value runs
                ' all three floors.
                If Kaidate = 0 And i = 1 Then
                    Exit For
                ElseIf Kaidate = 1 And i = 2 Then
                    Exit For
                End If
            End If
        Next

        ' Fills the P and E labels for all three floors regardless of Kaidate. It picks the same
        ' mode as the judged-amount formula in the loop, so the two parts shown match what was
        ' summed there.
        If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then
            If SonotaTrykChk = False Then
                Label評1階XP.Text = Format(SumKabeRyoXK(1), "0.00")
                ' E repeats the truncated Fix(HituyoTairyoku × MukaikoKabeRitu × 100) / 100 term
                ' added in the loop, so the label shows the exact addend used.
                Label評1階XE.Text = Format(Fix(HituyoTairyoku(1) * MukaikoKabeRitu(0, 0) * 100) / 100, "0.00")
                Label評1階YP.Text = Format(SumKabeRyoYK(1), "0.00")
                Label評1階YE.Text = Format(Fix(HituyoTairyoku(1) * MukaikoKabeRitu(1, 0) * 100) / 100, "0.00")
                Label評2階XP.Text = Format(SumKabeRyoXK(2), "0.00")
                Label評2階XE.Text = Format(Fix(HituyoTairyoku(2) * MukaikoKabeRitu(0, 1) * 100) / 100, "0.00")
                Label評2階YP.Text = Format(SumKabeRyoYK(2), "0.00")
                Label評2階YE.Text = Format(Fix(HituyoTairyoku(2) * MukaikoKabeRitu(1, 1) * 100) / 100, "0.00")
                Label評3階XP.Text = Format(SumKabeRyoXK(3), "0.00")
                Label評3階XE.Text = Format(Fix(HituyoTairyoku(3) * MukaikoKabeRitu(0, 2) * 100) / 100, "0.00")
                Label評3階YP.Text = Format(SumKabeRyoYK(3), "0.00")
                Label評3階YE.Text = Format(Fix(HituyoTairyoku(3) * MukaikoKabeRitu(1, 2) * 100) / 100, "0.00")
            ElseIf Check偏心充足計算.Checked = False Then
                Label評1階XP.Text = Format(SumKabeRyoXK(1), "0.00")
                ' E shows SumZatuKabeRyo, the addend of this mode, while P shows the full
                ' SumKabeRyo.
                Label評1階XE.Text = Format(SumZatuKabeRyoXK(1), "0.00")
                Label評1階YP.Text = Format(SumKabeRyoYK(1), "0.00")
                Label評1階YE.Text = Format(SumZatuKabeRyoYK(1), "0.00")
                Label評2階XP.Text = Format(SumKabeRyoXK(2), "0.00")
                Label評2階XE.Text = Format(SumZatuKabeRyoXK(2), "0.00")
                Label評2階YP.Text = Format(SumKabeRyoYK(2), "0.00")
                Label評2階YE.Text = Format(SumZatuKabeRyoYK(2), "0.00")
                Label評3階XP.Text = Format(SumKabeRyoXK(3), "0.00")
                Label評3階XE.Text = Format(SumZatuKabeRyoXK(3), "0.00")
                Label評3階YP.Text = Format(SumKabeRyoYK(3), "0.00")
                Label評3階YE.Text = Format(SumZatuKabeRyoYK(3), "0.00")
            Else
                ' With Check偏心充足計算 checked, SumKabeRyo is split into the part without
                ' SumZatuKabeRyo (P) and SumZatuKabeRyo itself (E). P + E therefore equals the
                ' SumKabeRyo scaled in the loop.
                Label評1階XP.Text = Format(SumKabeRyoXK(1) - SumZatuKabeRyoXK(1), "0.00")
                Label評1階XE.Text = Format(SumZatuKabeRyoXK(1), "0.00")
                Label評1階YP.Text = Format(SumKabeRyoYK(1) - SumZatuKabeRyoYK(1), "0.00")
                Label評1階YE.Text = Format(SumZatuKabeRyoYK(1), "0.00")
                Label評2階XP.Text = Format(SumKabeRyoXK(2) - SumZatuKabeRyoXK(2), "0.00")
                Label評2階XE.Text = Format(SumZatuKabeRyoXK(2), "0.00")
                Label評2階YP.Text = Format(SumKabeRyoYK(2) - SumZatuKabeRyoYK(2), "0.00")
                Label評2階YE.Text = Format(SumZatuKabeRyoYK(2), "0.00")
                Label評3階XP.Text = Format(SumKabeRyoXK(3) - SumZatuKabeRyoXK(3), "0.00")
                Label評3階XE.Text = Format(SumZatuKabeRyoXK(3), "0.00")
                Label評3階YP.Text = Format(SumKabeRyoYK(3) - SumZatuKabeRyoYK(3), "0.00")
                Label評3階YE.Text = Format(SumZatuKabeRyoYK(3), "0.00")
            End If
        ElseIf TaiShindanKOHO = 2 Then
            ' TaiShindanKOHO 2 splits SumKabeRyo into the part without SumHasiraRyo (P) and
            ' SumHasiraRyo itself (E).
            Label評1階XP.Text = Format((SumKabeRyoXK(1) - SumHasiraRyoXK(1)), "0.00")
            Label評1階XE.Text = Format(SumHasiraRyoXK(1), "0.00")
            Label評1階YP.Text = Format((SumKabeRyoYK(1) - SumHasiraRyoYK(1)), "0.00")
            Label評1階YE.Text = Format(SumHasiraRyoYK(1), "0.00")
            Label評2階XP.Text = Format((SumKabeRyoXK(2) - SumHasiraRyoXK(2)), "0.00")
            Label評2階XE.Text = Format(SumHasiraRyoXK(2), "0.00")
            Label評2階YP.Text = Format((SumKabeRyoYK(2) - SumHasiraRyoYK(2)), "0.00")
            Label評2階YE.Text = Format(SumHasiraRyoYK(2), "0.00")
            Label評3階XP.Text = Format((SumKabeRyoXK(3) - SumHasiraRyoXK(3)), "0.00")
            Label評3階XE.Text = Format(SumHasiraRyoXK(3), "0.00")
            Label評3階YP.Text = Format((SumKabeRyoYK(3) - SumHasiraRyoYK(3)), "0.00")
            Label評3階YE.Text = Format(SumHasiraRyoYK(3), "0.00")
        End If

        ' HaitiTeigen is shown to 3 decimals, matching its truncation to thousandths in the loop.
        Label評1階XD.Text = Format(HaitiTeigenX(1), "0.000")
        Label評1階YD.Text = Format(HaitiTeigenY(1), "0.000")
        Label評2階XD.Text = Format(HaitiTeigenX(2), "0.000")
        Label評2階YD.Text = Format(HaitiTeigenY(2), "0.000")
        Label評3階XD.Text = Format(HaitiTeigenX(3), "0.000")
        Label評3階YD.Text = Format(HaitiTeigenY(3), "0.000")

        ' Same condition as in the loop. When the 0.9 cap applied, the label shows 0.90 in red so
        ' the capped multiplier is visible; otherwise the raw WWWRekaTeigen is shown in black.
        If RekkaHokyoChk And WWWRekaTeigen > 0.9 Then
            Label評1階XPd.Text = "0.90"
            Label評1階YPd.Text = "0.90"
            Label評2階XPd.Text = "0.90"
            Label評2階YPd.Text = "0.90"
            Label評3階XPd.Text = "0.90"
            Label評3階YPd.Text = "0.90"
            Label評1階XPd.ForeColor = Color.Red
            Label評1階YPd.ForeColor = Color.Red
            Label評2階XPd.ForeColor = Color.Red
            Label評2階YPd.ForeColor = Color.Red
            Label評3階XPd.ForeColor = Color.Red
            Label評3階YPd.ForeColor = Color.Red
        Else
            Label評1階XPd.Text = Format(WWWRekaTeigen, "0.00")
            Label評1階YPd.Text = Format(WWWRekaTeigen, "0.00")
            Label評2階XPd.Text = Format(WWWRekaTeigen, "0.00")
            Label評2階YPd.Text = Format(WWWRekaTeigen, "0.00")
            Label評3階XPd.Text = Format(WWWRekaTeigen, "0.00")
            Label評3階YPd.Text = Format(WWWRekaTeigen, "0.00")
            Label評1階XPd.ForeColor = Color.Black
            Label評1階YPd.ForeColor = Color.Black
            Label評2階XPd.ForeColor = Color.Black
            Label評2階YPd.ForeColor = Color.Black
            Label評3階XPd.ForeColor = Color.Black
            Label評3階YPd.ForeColor = Color.Black
        End If

        ' Judged amounts as computed in the loop. Floors cut off by Kaidate show whatever these
        ' arrays held before.
        Label評1階XQr.Text = Format(HanteiKabeRyoXK(1), "0.00")
        Label評1階YQr.Text = Format(HanteiKabeRyoYK(1), "0.00")
        Label評2階XQr.Text = Format(HanteiKabeRyoXK(2), "0.00")
        Label評2階YQr.Text = Format(HanteiKabeRyoYK(2), "0.00")
        Label評3階XQr.Text = Format(HanteiKabeRyoXK(3), "0.00")
        Label評3階YQr.Text = Format(HanteiKabeRyoYK(3), "0.00")

        ' The score divides by HituyoTairyoku. A floor without a positive value gets blank score
        ' and verdict labels and the default control background instead.
        If HituyoTairyoku(1) > 0 Then
            ' Only TaiShindan 1 writes the score label. With TaiShindan 2 the label keeps its
            ' earlier text, and the verdict below is read from that text.
            If TaiShindan = 1 Then
                HanteiKabeRyoW = HanteiKabeRyoXK(1) / HituyoTairyoku(1)
                ' Normal rounding is Fix(ratio × 100 + 0.01) / 100, where the + 0.01 lets a ratio
                ' just under a hundredth reach it: 0.6999 becomes 0.70. Ratios from 0.999 up to
                ' just below 1 are truncated plainly instead, so 0.9999 shows 0.99 and never 1.00.
                If HanteiKabeRyoW >= 0.999 And HanteiKabeRyoW < 1 Then
                    Label評1階X点.Text = Format((Fix(HanteiKabeRyoXK(1) * 100 / HituyoTairyoku(1))) / 100, "0.00")
                Else
                    Label評1階X点.Text = Format((Fix(HanteiKabeRyoXK(1) * 100 / HituyoTairyoku(1) + 0.01)) / 100, "0.00")
                End If
            ElseIf TaiShindan = 2 Then
            End If
            If TaiShindan = 1 Then
                HanteiKabeRyoW = HanteiKabeRyoYK(1) / HituyoTairyoku(1)
                If HanteiKabeRyoW >= 0.999 And HanteiKabeRyoW < 1 Then
                    Label評1階Y点.Text = Format((Fix(HanteiKabeRyoYK(1) * 100 / HituyoTairyoku(1))) / 100, "0.00")
                Else
                    Label評1階Y点.Text = Format((Fix(HanteiKabeRyoYK(1) * 100 / HituyoTairyoku(1) + 0.01)) / 100, "0.00")
                End If
            ElseIf TaiShindan = 2 Then
            End If

            ' The verdict is read back from the score label with Val, so it follows the rounded
            ' text shown, not HanteiKabeRyoW. An empty label gives 0 and falls in the lowest band.
            ' HokokusyoBango 3 uses three bands, split at 0.7 and 1.
            If HokokusyoBango = 3 Then
                If Val(Label評1階X点.Text) < 0.7 Then
                    Label評1階X判定.Text = "倒壊・崩壊の可能性が高い"
                    Label評1階X判定.ForeColor = Color.Red
                ElseIf Val(Label評1階X点.Text) < 1 Then
                    Label評1階X判定.Text = "倒壊・崩壊の可能性がある"
                    Label評1階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                Else
                    Label評1階X判定.Text = "倒壊・崩壊の可能性が低い"
                    Label評1階X判定.ForeColor = Color.Yellow
                End If

                If Val(Label評1階Y点.Text) < 0.7 Then
                    Label評1階Y判定.Text = "倒壊・崩壊の可能性が高い"
                    Label評1階Y判定.ForeColor = Color.Red
                ElseIf Val(Label評1階Y点.Text) < 1 Then
                    Label評1階Y判定.Text = "倒壊・崩壊の可能性がある"
                    Label評1階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
                Else
                    Label評1階Y判定.Text = "倒壊・崩壊の可能性が低い"
                    Label評1階Y判定.ForeColor = Color.Yellow
                End If
            Else
                ' Other HokokusyoBango values use four bands, split at 0.7, 1 and 1.5, with the
                ' top band in light cyan.
                If Val(Label評1階X点.Text) < 0.7 Then
                    Label評1階X判定.Text = "倒壊する可能性が高い"
                    Label評1階X判定.ForeColor = Color.Red
                ElseIf Val(Label評1階X点.Text) < 1 Then
                    Label評1階X判定.Text = "倒壊する可能性がある"
                    Label評1階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                ElseIf Val(Label評1階X点.Text) < 1.5 Then
                    Label評1階X判定.Text = "一応倒壊しない"
                    Label評1階X判定.ForeColor = Color.Yellow
                Else
                    Label評1階X判定.Text = "倒壊しない"
                    Label評1階X判定.ForeColor = Color.FromArgb(128, 255, 255)
                End If
                If Val(Label評1階Y点.Text) < 0.7 Then
                    Label評1階Y判定.Text = "倒壊する可能性が高い"
                    Label評1階Y判定.ForeColor = Color.Red
                ElseIf Val(Label評1階Y点.Text) < 1 Then
                    Label評1階Y判定.Text = "倒壊する可能性がある"
                    Label評1階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
                ElseIf Val(Label評1階Y点.Text) < 1.5 Then
                    Label評1階Y判定.Text = "一応倒壊しない"
                    Label評1階Y判定.ForeColor = Color.Yellow
                Else
                    Label評1階Y判定.Text = "倒壊しない"
                    Label評1階Y判定.ForeColor = Color.FromArgb(128, 255, 255)
                End If
            End If
            ' Black background behind the coloured verdict text. The empty branch below resets it
            ' to the system control colour.
            Label評1階X判定.BackColor = Color.Black
            Label評1階Y判定.BackColor = Color.Black
        Else
            ' Text is cleared so no score or verdict from an earlier run stays on screen for this
            ' floor.
            Label評1階X点.Text = ""
            Label評1階X判定.Text = ""
            Label評1階Y点.Text = ""
            Label評1階Y判定.Text = ""
            Label評1階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label評1階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

        ' Floor 2 repeats the floor 1 scoring and verdict steps with index 2.
        If HituyoTairyoku(2) > 0 Then
            If TaiShindan = 1 Then
                HanteiKabeRyoW = HanteiKabeRyoXK(2) / HituyoTairyoku(2)
                ' Same near-1 rounding guard as for floor 1.
                If HanteiKabeRyoW >= 0.999 And HanteiKabeRyoW < 1 Then
                    Label評2階X点.Text = Format((Fix(HanteiKabeRyoXK(2) * 100 / HituyoTairyoku(2))) / 100, "0.00")
                Else
                    Label評2階X点.Text = Format((Fix(HanteiKabeRyoXK(2) * 100 / HituyoTairyoku(2) + 0.01)) / 100, "0.00")
                End If
            ElseIf TaiShindan = 2 Then
            End If
            If TaiShindan = 1 Then
                HanteiKabeRyoW = HanteiKabeRyoYK(2) / HituyoTairyoku(2)
                If HanteiKabeRyoW >= 0.999 And HanteiKabeRyoW < 1 Then
                    Label評2階Y点.Text = Format((Fix(HanteiKabeRyoYK(2) * 100 / HituyoTairyoku(2))) / 100, "0.00")
                Else
                    Label評2階Y点.Text = Format((Fix(HanteiKabeRyoYK(2) * 100 / HituyoTairyoku(2) + 0.01)) / 100, "0.00")
                End If
            ElseIf TaiShindan = 2 Then
            End If

            ' Same band thresholds as for floor 1, chosen by HokokusyoBango.
            If HokokusyoBango = 3 Then
                If Val(Label評2階X点.Text) < 0.7 Then
                    Label評2階X判定.Text = "倒壊・崩壊の可能性が高い"
                    Label評2階X判定.ForeColor = Color.Red
                ElseIf Val(Label評2階X点.Text) < 1 Then
                    Label評2階X判定.Text = "倒壊・崩壊の可能性がある"
                    Label評2階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                Else
                    Label評2階X判定.Text = "倒壊・崩壊の可能性が低い"
                    Label評2階X判定.ForeColor = Color.Yellow
                End If

                If Val(Label評2階Y点.Text) < 0.7 Then
                    Label評2階Y判定.Text = "倒壊・崩壊の可能性が高い"
                    Label評2階Y判定.ForeColor = Color.Red
                ElseIf Val(Label評2階Y点.Text) < 1 Then
                    Label評2階Y判定.Text = "倒壊・崩壊の可能性がある"
                    Label評2階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
                Else
                    Label評2階Y判定.Text = "倒壊・崩壊の可能性が低い"
                    Label評2階Y判定.ForeColor = Color.Yellow
                End If
            Else
                If Val(Label評2階X点.Text) < 0.7 Then
                    Label評2階X判定.Text = "倒壊する可能性が高い"
                    Label評2階X判定.ForeColor = Color.Red
                ElseIf Val(Label評2階X点.Text) < 1 Then
                    Label評2階X判定.Text = "倒壊する可能性がある"
                    Label評2階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                ElseIf Val(Label評2階X点.Text) < 1.5 Then
                    Label評2階X判定.Text = "一応倒壊しない"
                    Label評2階X判定.ForeColor = Color.Yellow
                Else
                    Label評2階X判定.Text = "倒壊しない"
                    Label評2階X判定.ForeColor = Color.FromArgb(128, 255, 255)
                End If

                If Val(Label評2階Y点.Text) < 0.7 Then
                    Label評2階Y判定.Text = "倒壊する可能性が高い"
                    Label評2階Y判定.ForeColor = Color.Red
                ElseIf Val(Label評2階Y点.Text) < 1 Then
                    Label評2階Y判定.Text = "倒壊する可能性がある"
                    Label評2階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
                ElseIf Val(Label評2階Y点.Text) < 1.5 Then
                    Label評2階Y判定.Text = "一応倒壊しない"
                    Label評2階Y判定.ForeColor = Color.Yellow
                Else
                    Label評2階Y判定.Text = "倒壊しない"
                    Label評2階Y判定.ForeColor = Color.FromArgb(128, 255, 255)
                End If
            End If
            Label評2階X判定.BackColor = Color.Black
            Label評2階Y判定.BackColor = Color.Black
        Else
            ' Same reset as for floor 1 when HituyoTairyoku(2) is not positive.
            Label評2階X点.Text = ""
            Label評2階X判定.Text = ""
            Label評2階Y点.Text = ""
            Label評2階Y判定.Text = ""
            Label評2階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label評2階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

        ' Floor 3 repeats the same steps with index 3.
        If HituyoTairyoku(3) > 0 Then
            If TaiShindan = 1 Then
                HanteiKabeRyoW = HanteiKabeRyoXK(3) / HituyoTairyoku(3)
                ' Same near-1 rounding guard as for the lower floors.
                If HanteiKabeRyoW >= 0.999 And HanteiKabeRyoW < 1 Then
                    Label評3階X点.Text = Format((Fix(HanteiKabeRyoXK(3) * 100 / HituyoTairyoku(3))) / 100, "0.00")
                Else
                    Label評3階X点.Text = Format((Fix(HanteiKabeRyoXK(3) * 100 / HituyoTairyoku(3) + 0.01)) / 100, "0.00")
                End If
            ElseIf TaiShindan = 2 Then
            End If
            If TaiShindan = 1 Then
                HanteiKabeRyoW = HanteiKabeRyoYK(3) / HituyoTairyoku(3)
                If HanteiKabeRyoW >= 0.999 And HanteiKabeRyoW < 1 Then
                    Label評3階Y点.Text = Format((Fix(HanteiKabeRyoYK(3) * 100 / HituyoTairyoku(3))) / 100, "0.00")
                Else
                    Label評3階Y点.Text = Format((Fix(HanteiKabeRyoYK(3) * 100 / HituyoTairyoku(3) + 0.01)) / 100, "0.00")
                End If
            ElseIf TaiShindan = 2 Then
            End If
            ' Same band thresholds, chosen by HokokusyoBango.
            If HokokusyoBango = 3 Then
                If Val(Label評3階X点.Text) < 0.7 Then
                    Label評3階X判定.Text = "倒壊・崩壊の可能性が高い"
                    Label評3階X判定.ForeColor = Color.Red
                ElseIf Val(Label評3階X点.Text) < 1 Then
                    Label評3階X判定.Text = "倒壊・崩壊の可能性がある"
                    Label評3階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                Else
                    Label評3階X判定.Text = "倒壊・崩壊の可能性が低い"
                    Label評3階X判定.ForeColor = Color.Yellow
                End If

                If Val(Label評3階Y点.Text) < 0.7 Then
                    Label評3階Y判定.Text = "倒壊・崩壊の可能性が高い"
                    Label評3階Y判定.ForeColor = Color.Red
                ElseIf Val(Label評3階Y点.Text) < 1 Then
                    Label評3階Y判定.Text = "倒壊・崩壊の可能性がある"
                    Label評3階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
                Else
                    Label評3階Y判定.Text = "倒壊・崩壊の可能性が低い"
                    Label評3階Y判定.ForeColor = Color.Yellow
                End If
            Else
                If Val(Label評3階X点.Text) < 0.7 Then
                    Label評3階X判定.Text = "倒壊する可能性が高い"
                    Label評3階X判定.ForeColor = Color.Red
                ElseIf Val(Label評3階X点.Text) < 1 Then
                    Label評3階X判定.Text = "倒壊する可能性がある"
                    Label評3階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                ElseIf Val(Label評3階X点.Text) < 1.5 Then
                    Label評3階X判定.Text = "一応倒壊しない"
                    Label評3階X判定.ForeColor = Color.Yellow
                Else
                    Label評3階X判定.Text = "倒壊しない"
                    Label評3階X判定.ForeColor = Color.FromArgb(128, 255, 255)
                End If

                If Val(Label評3階Y点.Text) < 0.7 Then
                    Label評3階Y判定.Text = "倒壊する可能性が高い"
                    Label評3階Y判定.ForeColor = Color.Red
                ElseIf Val(Label評3階Y点.Text) < 1 Then
                    Label評3階Y判定.Text = "倒壊する可能性がある"
                    Label評3階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
                ElseIf Val(Label評3階Y点.Text) < 1.5 Then
                    Label評3階Y判定.Text = "一応倒壊しない"
                    Label評3階Y判定.ForeColor = Color.Yellow
                Else
                    Label評3階Y判定.Text = "倒壊しない"
                    Label評3階Y判定.ForeColor = Color.FromArgb(128, 255, 255)
                End If
            End If
            Label評3階X判定.BackColor = Color.Black
            Label評3階Y判定.BackColor = Color.Black
        Else
            ' Same reset as for the lower floors when HituyoTairyoku(3) is not positive.
            Label評3階X点.Text = ""
            Label評3階X判定.Text = ""
            Label評3階Y点.Text = ""
            Label評3階Y判定.Text = ""
            Label評3階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label評3階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

        ' Runs last, so when KonKozoWarimasi is 1.2 it overrides every floor 1 label written
        ' above. This matches the loop, which skipped floor 1 in that case. The verdicts show
        ' 診断対象外 in white on black.
        If KonKozoWarimasi = 1.2 Then
            Label評1階XP.Text = ""
            Label評1階XE.Text = ""
            Label評1階XD.Text = ""
            Label評1階XPd.Text = ""
            Label評1階XQr.Text = ""
            Label評1階X点.Text = ""
            Label評1階YP.Text = ""
            Label評1階YE.Text = ""
            Label評1階YD.Text = ""
            Label評1階YPd.Text = ""
            Label評1階YQr.Text = ""
            Label評1階Y点.Text = ""
            Label評1階X判定.Text = "診断対象外"
            Label評1階Y判定.Text = "診断対象外"
            Label評1階X判定.BackColor = Color.Black
            Label評1階Y判定.BackColor = Color.Black
            Label評1階X判定.ForeColor = Color.White
            Label評1階Y判定.ForeColor = Color.White
        End If
    End Sub

End Class
