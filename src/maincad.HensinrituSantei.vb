Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 偏心率算定
    ''' </summary>
    Private Sub HensinrituSantei()

        ' For floors 1 to 3 and both directions, this derives the elastic radius, eccentricity
        ' ratio, layout reduction factor and effective strength from sums filled before the call.
        ' It then writes those, the score and the verdict to the result labels.
        Dim a As Double
        ' i walks floors 1 to 3 in both loops and indexes the per-floor arrays directly, so those
        ' arrays need slots 1 to 3. The loops here never read index 0.
        Dim i As Integer

        Dim dummy As String = ""

        ' a holds the strength-to-required ratio only for the TaiShindan 1 score branches below.
        ' Each floor overwrites it before reading it, so no ratio carries from one floor to the
        ' next.
        a = 0

        '偏心率算出
        For i = 1 To 3
            ' A floor with no X wall quantity gets no radius. The torsion and moment sums are
            ' zeroed and the rigidity centre is moved onto the gravity centre, so the X
            ' eccentricity distance becomes 0. That 0 then gives ratio 0 through the span
            ' fallback, whatever the span (Fix(0 + 0.5) = 0), and so layout factor 1.
            If SumKabeRyoXK(i) = 0 Then
                DanryokuHankeiXK(i) = 0
                SumKabeKryoriXK(i) = 0
                ' The X torsion sum is zeroed before the Y radius below is computed, so on such a
                ' floor the Y radius uses only the Y torsion sum.
                SumKabeNejiriXK(i) = 0
                GosinYK(i) = JusinY(i)
                GosinY(i) = JusinY(i)
            Else
                ' The elastic radius is sqrt((torsion X + torsion Y) / wall X), truncated rather
                ' than rounded to three decimals. Example: torsion sum 40 over wall 20 gives
                ' sqrt(2) = 1.41421..., stored as 1.414.
                DanryokuHankeiXK(i) = Fix(Sqrt((SumKabeNejiriXK(i) + SumKabeNejiriYK(i)) / (SumKabeRyoXK(i))) * 1000) / 1000     '耐力壁有効有効距離を切り捨てる。
            End If

            If SumKabeRyoYK(i) = 0 Then
                DanryokuHankeiYK(i) = 0
                SumKabeKryoriYK(i) = 0
                ' When only the Y wall quantity is zero, the X radius above was already computed
                ' with the Y torsion sum still in it. This zeroing affects only what is read
                ' afterwards, so swapping the X and Y blocks would change results.
                SumKabeNejiriYK(i) = 0

                GosinXK(i) = JusinX(i)
                GosinX(i) = JusinX(i)
            Else
                ' Same truncation as X, with the divisor changed to the Y wall sum. Because the X
                ' branch runs first, a floor with no X walls arrives here with SumKabeNejiriXK
                ' already 0.
                DanryokuHankeiYK(i) = Fix(Sqrt((SumKabeNejiriYK(i) + SumKabeNejiriXK(i)) / (SumKabeRyoYK(i))) * 1000) / 1000
            End If
            ' X-direction eccentricity is measured along Y, as the gap between the rigidity centre
            ' and the gravity centre. Example: 4.5 and 3.6 give 0.9.
            HensinKyoriXK(i) = Abs(GosinYK(i) - JusinY(i)) '偏心距離
            ' Example: rigidity X 2.0 and gravity X 2.73 give 0.73. Abs makes the side of the
            ' offset irrelevant.
            HensinKyoriYK(i) = Abs(GosinXK(i) - JusinX(i)) '偏心距離

            ' A zero radius comes from the zero-wall branch above, or from a square root below
            ' 0.001 that truncates to 0.
            If DanryokuHankeiXK(i) = 0 Then
                ' The span is MaxWidthY2 − MaxWidthY1, taken in the same direction as the
                ' distance. When the two widths are equal, the ratio is set to 0 directly.
                If (MaxWidthY2(i) - MaxWidthY1(i)) = 0 Then
                    HensinRituXK(i) = 0
                Else
                    ' Fallback when the radius is zero: distance over the floor's span, rounded
                    ' half up to three decimals. Example: distance 0.9, span 6 gives 900 / 6 + 0.5
                    ' = 150.5, stored as 0.150. A zero span yields 0 rather than a division by
                    ' zero.
                    HensinRituXK(i) = Fix(HensinKyoriXK(i) * 1000 / (MaxWidthY2(i) - MaxWidthY1(i)) + 0.5) / 1000   '偏心率
                End If
            Else
                HensinRituXK(i) = Fix(HensinKyoriXK(i) / DanryokuHankeiXK(i) + 0.5) / 1000   '偏心率
                ' Allowed eccentric distance is KyoyoHensinRitu × radius, scaled by 1000 and
                ' truncated to a whole number. Example: 0.15 × 1.414 × 1000 = 212.1, stored 212.
                ' It is written only when the radius is nonzero; otherwise the array keeps its
                ' earlier content.
                KyoyoHensinKyoriXK(i) = Fix(KyoyoHensinRitu * DanryokuHankeiXK(i) * 1000)    '許容偏心距離
            End If
            If DanryokuHankeiYK(i) = 0 Then
                If (MaxWidthX2(i) - MaxWidthX1(i)) = 0 Then
                    HensinRituYK(i) = 0
                Else
                    ' The Y fallback divides by the X span, MaxWidthX2 − MaxWidthX1, because the Y
                    ' distance is measured along X. Example: distance 0.73 and span 7.28 give 730
                    ' / 7.28 + 0.5 = 100.77, stored 0.100.
                    HensinRituYK(i) = Fix(HensinKyoriYK(i) * 1000 / (MaxWidthX2(i) - MaxWidthX1(i)) + 0.5) / 1000
                End If
            Else
                HensinRituYK(i) = Fix(HensinKyoriYK(i) / DanryokuHankeiYK(i) + 0.5) / 1000
                ' Y counterpart of the allowed distance, with the same scale and the same rule of
                ' keeping the old value when the radius is 0.
                KyoyoHensinKyoriYK(i) = Fix(KyoyoHensinRitu * DanryokuHankeiYK(i) * 1000)    '許容偏心距離
            End If
        Next i

        ' This loop runs only after every floor's ratio is final. For each floor it reads that
        ' floor's ratio, sums and specification flags, and writes that floor's HaitiTeigen and
        ' HanteiKabeRyo.
        For i = 1 To 3

            ' The eccentricity ratio's band selects the layout reduction factor, with no reduction
            ' below 0.15. From 0.15 to 0.3 it is 1 / (3.33 Re + 0.5), truncated to three decimals;
            ' e.g. Re 0.2 gives 1 / 1.166 = 0.8576, stored as 0.857.
            If HensinRituXK(i) < 0.15 Then
                ' The factor is exactly 1, untruncated. At Re 0.15 the next formula gives Fix(1000
                ' / 0.9995) = 1000, stored 1.000, so the factor is continuous at that edge.
                HaitiTeigenX(i) = 1
            ElseIf HensinRituXK(i) < 0.3 Then
                HaitiTeigenX(i) = Fix(1000 / ((3.33 * HensinRituXK(i)) + 0.5)) / 1000
            ElseIf HensinRituXK(i) < 0.45 Then
                ' From 0.3 upward the formula depends on WYukaSiyo and WYukaSiyoHukinuke, with the
                ' same three groups of conditions in each band. In the 0.3 and 0.45 bands a
                ' WYukaSiyo outside 1 to 3 matches no branch, and HaitiTeigenX(i) keeps the value
                ' it held before. Only the 0.6 band has an Else.
                If WYukaSiyo = 1 And WYukaSiyoHukinuke = False Then
                    ' Example: Re 0.4 gives 2900 / 5.496 = 527.65, stored 0.527. At Re 0.45 this
                    ' formula gives 0.475, matching the next band's (3.3 − 0.45) / 6 = 0.475.
                    HaitiTeigenX(i) = Fix((1000 * (3.3 - HensinRituXK(i))) / ((9.99 * HensinRituXK(i)) + 1.5)) / 1000         '下記以外
                ElseIf (WYukaSiyo = 2 And WYukaSiyoHukinuke = False) Or (WYukaSiyo = 1 And WYukaSiyoHukinuke = True) Then   '毎11-12-13
                    ' Example: Re 0.4 gives 1900 / 3.664 = 518.56, stored 0.518. At Re 0.45 it
                    ' gives 1850 / 3.997, stored 0.462, the same as the next band's (2.3 − 0.45) /
                    ' 4.
                    HaitiTeigenX(i) = Fix((1000 * (2.3 - HensinRituXK(i))) / ((6.66 * HensinRituXK(i)) + 1)) / 1000     '木造内外両面張床：内外両面張土壁及び木摺漆喰天加工張（壁付）
                ElseIf WYukaSiyo = 3 Or (WYukaSiyo = 2 And WYukaSiyoHukinuke = True) Then
                    ' Example: Re 0.4 gives 2800 / 5.496 = 509.46, stored 0.509. At Re 0.45 it
                    ' gives 2700 / 5.9955, stored 0.450, matching the next band's (3.6 − 0.9) / 6.
                    HaitiTeigenX(i) = Fix((1000 * (3.6 - (2 * HensinRituXK(i)))) / ((9.99 * HensinRituXK(i)) + 1.5)) / 1000  '木造内外両面張床：15mm石膏ボード下地柱あらわし漆喰塗
                End If
            ElseIf HensinRituXK(i) < 0.6 Then
                If WYukaSiyo = 1 And WYukaSiyoHukinuke = False Then
                    ' Example: Re 0.5 gives (3.3 − 0.5) × 1000 / 6 = 466.67, stored as 0.466.
                    HaitiTeigenX(i) = Fix(((3.3 - HensinRituXK(i)) * 1000) / 6) / 1000      '下記以外
                ElseIf (WYukaSiyo = 2 And WYukaSiyoHukinuke = False) Or (WYukaSiyo = 1 And WYukaSiyoHukinuke = True) Then
                    ' Example: Re 0.5 gives 1800 / 4 = 450, stored 0.450.
                    HaitiTeigenX(i) = Fix(((2.3 - HensinRituXK(i)) * 1000) / 4) / 1000
                ElseIf WYukaSiyo = 3 Or (WYukaSiyo = 2 And WYukaSiyoHukinuke = True) Then
                    ' Example: Re 0.5 gives 2600 / 6 = 433.33, stored 0.433.
                    HaitiTeigenX(i) = Fix(((3.6 - (2 * HensinRituXK(i))) * 1000) / 6) / 1000
                End If
            Else
                If WYukaSiyo = 1 And WYukaSiyoHukinuke = False Then
                    ' These constants equal the 0.45 to 0.6 formulas evaluated at 0.6: (3.3 − 0.6)
                    ' / 6 = 0.45, (2.3 − 0.6) / 4 = 0.425 and (3.6 − 1.2) / 6 = 0.4, so the factor
                    ' does not jump at 0.6. All three groups likewise give 0.667 on both sides of
                    ' 0.3. Editing one formula means checking its neighbours at the band edges.
                    HaitiTeigenX(i) = 0.45
                ElseIf (WYukaSiyo = 2 And WYukaSiyoHukinuke = False) Or (WYukaSiyo = 1 And WYukaSiyoHukinuke = True) Then
                    HaitiTeigenX(i) = 0.425
                Else
                    HaitiTeigenX(i) = 0.4
                End If
            End If


            ' The Y bands mirror the X bands using HensinRituYK. Both directions read the same
            ' WYukaSiyo and WYukaSiyoHukinuke, so any edit to the X formulas has to be repeated
            ' here.
            If HensinRituYK(i) < 0.15 Then
                HaitiTeigenY(i) = 1
            ElseIf HensinRituYK(i) < 0.3 Then
                HaitiTeigenY(i) = Fix(1000 / ((3.33 * HensinRituYK(i)) + 0.5)) / 1000
            ElseIf HensinRituYK(i) < 0.45 Then
                If WYukaSiyo = 1 And WYukaSiyoHukinuke = False Then
                    HaitiTeigenY(i) = Fix((1000 * (3.3 - HensinRituYK(i))) / ((9.99 * HensinRituYK(i)) + 1.5)) / 1000
                ElseIf (WYukaSiyo = 2 And WYukaSiyoHukinuke = False) Or (WYukaSiyo = 1 And WYukaSiyoHukinuke = True) Then   '毎11-12-13
                    HaitiTeigenY(i) = Fix((1000 * (2.3 - HensinRituYK(i))) / ((6.66 * HensinRituYK(i)) + 1)) / 1000     '木造内外両面張床：内外両面張土壁及び木摺漆喰天加工張（壁付）
                ElseIf WYukaSiyo = 3 Or (WYukaSiyo = 2 And WYukaSiyoHukinuke = True) Then
                    HaitiTeigenY(i) = Fix((1000 * (3.6 - (2 * HensinRituYK(i)))) / ((9.99 * HensinRituYK(i)) + 1.5)) / 1000 '木造内外両面張床：15mm石膏ボード下地柱あらわし漆喰塗
                End If
            ElseIf HensinRituYK(i) < 0.6 Then
                If WYukaSiyo = 1 And WYukaSiyoHukinuke = False Then
                    HaitiTeigenY(i) = Fix(((3.3 - HensinRituYK(i)) * 1000) / 6) / 1000
                ElseIf (WYukaSiyo = 2 And WYukaSiyoHukinuke = False) Or (WYukaSiyo = 1 And WYukaSiyoHukinuke = True) Then
                    HaitiTeigenY(i) = Fix(((2.3 - HensinRituYK(i)) * 1000) / 4) / 1000
                ElseIf WYukaSiyo = 3 Or (WYukaSiyo = 2 And WYukaSiyoHukinuke = True) Then
                    HaitiTeigenY(i) = Fix(((3.6 - (2 * HensinRituYK(i))) * 1000) / 6) / 1000
                End If
            Else
                If WYukaSiyo = 1 And WYukaSiyoHukinuke = False Then
                    HaitiTeigenY(i) = 0.45
                ElseIf (WYukaSiyo = 2 And WYukaSiyoHukinuke = False) Or (WYukaSiyo = 1 And WYukaSiyoHukinuke = True) Then
                    HaitiTeigenY(i) = 0.425
                Else
                    HaitiTeigenY(i) = 0.4
                End If
            End If

            '耐力壁有効長さ計算
            If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then
                '木造フレーム+構造用合板
                '構造用合板の長さ
                If SonotaTrykChk = False Then
                    ' With RekkaHokyoChk set, any WWWRekaTeigen above 0.9 is replaced by 0.9. At
                    ' or below 0.9, or with the check off, the Else applies WWWRekaTeigen as it
                    ' is. Example: 0.95 becomes 0.9 with the check and stays 0.95 without it.
                    If RekkaHokyoChk = True And WWWRekaTeigen > 0.9 Then
                        ' Strength = (wall sum + required strength × MukaikoKabeRitu, truncated to
                        ' two decimals) × layout factor × degradation, truncated to two decimals.
                        ' The +0.1 before Fix stores a value within 0.001 below the next hundredth
                        ' as that hundredth. MukaikoKabeRitu is zero-based: (0, floor − 1) for X,
                        ' (1, floor − 1) for Y. Example: 10.00 + 8 × 0.25 = 12.00; × 0.857 × 0.9 =
                        ' 9.2556, stored as 9.25.
                        HanteiKabeRyoXK(i) = Fix((SumKabeRyoXK(i) + Fix(HituyoTairyoku(i) * MukaikoKabeRitu(0, i - 1) * 100) / 100) * HaitiTeigenX(i) * 0.9 * 100 + 0.1) / 100
                        HanteiKabeRyoYK(i) = Fix((SumKabeRyoYK(i) + Fix(HituyoTairyoku(i) * MukaikoKabeRitu(1, i - 1) * 100) / 100) * HaitiTeigenY(i) * 0.9 * 100 + 0.1) / 100
                    Else
                        ' Example: 12.00 × 0.857 × 0.8 = 8.2272, then 822.72 + 0.1 truncates to
                        ' 822, stored 8.22.
                        HanteiKabeRyoXK(i) = Fix((SumKabeRyoXK(i) + Fix(HituyoTairyoku(i) * MukaikoKabeRitu(0, i - 1) * 100) / 100) * HaitiTeigenX(i) * WWWRekaTeigen * 100 + 0.1) / 100
                        HanteiKabeRyoYK(i) = Fix((SumKabeRyoYK(i) + Fix(HituyoTairyoku(i) * MukaikoKabeRitu(1, i - 1) * 100) / 100) * HaitiTeigenY(i) * WWWRekaTeigen * 100 + 0.1) / 100
                    End If
                ElseIf Check偏心充足計算.Checked = False Then
                    If RekkaHokyoChk = True And WWWRekaTeigen > 0.9 Then
                        ' With SonotaTrykChk set and Check偏心充足計算 cleared, SumZatuKabeRyo is added
                        ' to the wall sum in place of the required-strength term, and there is no
                        ' inner truncation.
                        HanteiKabeRyoXK(i) = Fix((SumKabeRyoXK(i) + SumZatuKabeRyoXK(i)) * HaitiTeigenX(i) * 0.9 * 100 + 0.1) / 100
                        HanteiKabeRyoYK(i) = Fix((SumKabeRyoYK(i) + SumZatuKabeRyoYK(i)) * HaitiTeigenY(i) * 0.9 * 100 + 0.1) / 100
                    Else
                        HanteiKabeRyoXK(i) = Fix((SumKabeRyoXK(i) + SumZatuKabeRyoXK(i)) * HaitiTeigenX(i) * WWWRekaTeigen * 100 + 0.1) / 100
                        HanteiKabeRyoYK(i) = Fix((SumKabeRyoYK(i) + SumZatuKabeRyoYK(i)) * HaitiTeigenY(i) * WWWRekaTeigen * 100 + 0.1) / 100
                    End If
                Else
                    If RekkaHokyoChk = True And WWWRekaTeigen > 0.9 Then
                        ' With Check偏心充足計算 checked, SumKabeRyo is used alone. The labels below
                        ' split it into SumKabeRyo − SumZatuKabeRyo and SumZatuKabeRyo, so the two
                        ' shown parts add up to the sum reduced here.
                        HanteiKabeRyoXK(i) = Fix(SumKabeRyoXK(i) * HaitiTeigenX(i) * 0.9 * 100 + 0.1) / 100
                        HanteiKabeRyoYK(i) = Fix(SumKabeRyoYK(i) * HaitiTeigenY(i) * 0.9 * 100 + 0.1) / 100
                    Else
                        HanteiKabeRyoXK(i) = Fix(SumKabeRyoXK(i) * HaitiTeigenX(i) * WWWRekaTeigen * 100 + 0.1) / 100
                        HanteiKabeRyoYK(i) = Fix(SumKabeRyoYK(i) * HaitiTeigenY(i) * WWWRekaTeigen * 100 + 0.1) / 100
                    End If
                End If
            ElseIf TaiShindanKOHO = 2 Then
                ' TaiShindanKOHO 2 also reduces SumKabeRyo alone, and its display is split around
                ' SumHasiraRyo. A TaiShindanKOHO other than 1, 2 or 3 writes nothing here, so
                ' HanteiKabeRyo keeps earlier values, which are still displayed and scored below.
                If RekkaHokyoChk = True And WWWRekaTeigen > 0.9 Then
                    HanteiKabeRyoXK(i) = Fix(SumKabeRyoXK(i) * HaitiTeigenX(i) * 0.9 * 100 + 0.1) / 100
                    HanteiKabeRyoYK(i) = Fix(SumKabeRyoYK(i) * HaitiTeigenY(i) * 0.9 * 100 + 0.1) / 100
                Else
                    HanteiKabeRyoXK(i) = Fix(SumKabeRyoXK(i) * HaitiTeigenX(i) * WWWRekaTeigen * 100 + 0.1) / 100
                    HanteiKabeRyoYK(i) = Fix(SumKabeRyoYK(i) * HaitiTeigenY(i) * WWWRekaTeigen * 100 + 0.1) / 100
                End If
            End If
        Next i

        If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then
            If SonotaTrykChk = False Then
                ' The P and E labels show the two terms summed before reduction. They must follow
                ' the same branch conditions as the loop so the shown parts match what went into
                ' HanteiKabeRyo.
                Label評1階XP.Text = Format(SumKabeRyoXK(1), "0.00")
                ' The E value is truncated to two decimals exactly as inside the HanteiKabeRyo
                ' formula, so P + E equals the sum before reduction. Example: 8 × 0.253 = 2.024,
                ' shown as 2.02.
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
                ' P is shown as SumKabeRyo less SumZatuKabeRyo, so P + E equals the SumKabeRyo
                ' that the checked-box formula reduces.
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
            ' Same split using SumHasiraRyo, so P + E equals the SumKabeRyo that the
            ' TaiShindanKOHO 2 formula reduces.
            Label評1階XP.Text = Format(SumKabeRyoXK(1) - SumHasiraRyoXK(1), "0.00")
            Label評1階XE.Text = Format(SumHasiraRyoXK(1), "0.00")
            Label評1階YP.Text = Format(SumKabeRyoYK(1) - SumHasiraRyoYK(1), "0.00")
            Label評1階YE.Text = Format(SumHasiraRyoYK(1), "0.00")

            Label評2階XP.Text = Format(SumKabeRyoXK(2) - SumHasiraRyoXK(2), "0.00")
            Label評2階XE.Text = Format(SumHasiraRyoXK(2), "0.00")
            Label評2階YP.Text = Format(SumKabeRyoYK(2) - SumHasiraRyoYK(2), "0.00")
            Label評2階YE.Text = Format(SumHasiraRyoYK(2), "0.00")

            Label評3階XP.Text = Format(SumKabeRyoXK(3) - SumHasiraRyoXK(3), "0.00")
            Label評3階XE.Text = Format(SumHasiraRyoXK(3), "0.00")
            Label評3階YP.Text = Format(SumKabeRyoYK(3) - SumHasiraRyoYK(3), "0.00")
            Label評3階YE.Text = Format(SumHasiraRyoYK(3), "0.00")
        End If

        ' The D labels show the layout factor to three decimals, the same precision its formulas
        ' truncate to, so the formatting hides nothing.
        Label評1階XD.Text = Format(HaitiTeigenX(1), "0.000")
        Label評1階YD.Text = Format(HaitiTeigenY(1), "0.000")

        Label評2階XD.Text = Format(HaitiTeigenX(2), "0.000")
        Label評2階YD.Text = Format(HaitiTeigenY(2), "0.000")

        Label評3階XD.Text = Format(HaitiTeigenX(3), "0.000")
        Label評3階YD.Text = Format(HaitiTeigenY(3), "0.000")

        ' Red marks the capped 0.90. The uncapped factor is shown in black with the same value for
        ' every floor and direction.
        If RekkaHokyoChk = True And WWWRekaTeigen > 0.9 Then
            ' The literal 0.90 matches the 0.9 that the capped strength formulas multiplied in.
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
            ' The "0.00" format rounds to two decimals for display, while the strength above used
            ' the full WWWRekaTeigen.
            Label評1階XPd.Text = Format(WWWRekaTeigen, "0.00")
            Label評1階YPd.Text = Format(WWWRekaTeigen, "0.00")

            Label評2階XPd.Text = Format(WWWRekaTeigen, "0.00")
            Label評2階YPd.Text = Format(WWWRekaTeigen, "0.00")

            Label評3階XPd.Text = Format(WWWRekaTeigen, "0.00")
            Label評3階YPd.Text = Format(WWWRekaTeigen, "0.00")

            ' Black is set explicitly because an earlier run may have left these labels red.
            Label評1階XPd.ForeColor = Color.Black
            Label評1階YPd.ForeColor = Color.Black


            Label評2階XPd.ForeColor = Color.Black
            Label評2階YPd.ForeColor = Color.Black


            Label評3階XPd.ForeColor = Color.Black
            Label評3階YPd.ForeColor = Color.Black

        End If

        ' The Qr labels show the strength as stored. The score below divides this same two-decimal
        ' value by the required strength.
        Label評1階XQr.Text = Format(HanteiKabeRyoXK(1), "0.00")
        Label評1階YQr.Text = Format(HanteiKabeRyoYK(1), "0.00")

        Label評2階XQr.Text = Format(HanteiKabeRyoXK(2), "0.00")
        Label評2階YQr.Text = Format(HanteiKabeRyoYK(2), "0.00")

        Label評3階XQr.Text = Format(HanteiKabeRyoXK(3), "0.00")
        Label評3階YQr.Text = Format(HanteiKabeRyoYK(3), "0.00")

        '1階の必要耐力が入力されている場合のみ断面検定を行う
        If Val(HituyoTairyoku(1)) > 0 Then

            If TaiShindan = 1 Then
                ' The guard above makes HituyoTairyoku(1) positive here, so neither this division
                ' nor the score divisions can divide by zero.
                a = HanteiKabeRyoXK(1) / HituyoTairyoku(1)
                ' A ratio from 0.999 up to just under 1 is truncated without the +0.01 nudge, so
                ' it shows 0.99 and cannot reach 1.00 and cross the 1.0 verdict threshold. Outside
                ' that window, +0.01 hundredths lifts near-boundary values, e.g. ratio 1.29995
                ' gives 129.995 + 0.01, shown as 1.30.
                If a >= 0.999 And a < 1 Then        '1階
                    Label評1階X点.Text = Format(Fix((HanteiKabeRyoXK(1) * 100) / HituyoTairyoku(1)) / 100, "0.00")
                Else
                    ' Example: strength 9.25 and required 8 give 925 / 8 = 115.625, plus 0.01
                    ' truncates to 115, shown as 1.15.
                    Label評1階X点.Text = Format(Fix((HanteiKabeRyoXK(1) * 100) / HituyoTairyoku(1) + 0.01) / 100, "0.00")
                End If
            ElseIf TaiShindan = 2 Then
                ' TaiShindan 2 uses a larger nudge of 0.1 hundredths. Ratio 0.6992 gives 69.92 +
                ' 0.1 = 70.02, shown as 0.70, which clears the 0.7 cut. If TaiShindan is neither 1
                ' nor 2, the score label keeps its previous text.
                Label評1階X点.Text = Format(Fix((HanteiKabeRyoXK(1) * 100) / HituyoTairyoku(1) + 0.1) / 100, "0.00")
            End If

            If TaiShindan = 1 Then
                a = HanteiKabeRyoYK(1) / HituyoTairyoku(1)
                If a >= 0.999 And a < 1 Then        '1階
                    Label評1階Y点.Text = Format(Fix((HanteiKabeRyoYK(1) * 100) / HituyoTairyoku(1)) / 100, "0.00")
                Else
                    Label評1階Y点.Text = Format(Fix((HanteiKabeRyoYK(1) * 100) / HituyoTairyoku(1) + 0.01) / 100, "0.00")
                End If
            ElseIf TaiShindan = 2 Then
                ' Example: 9.25 over 8 gives 115.625 + 0.1 = 115.725, also shown as 1.15. The two
                ' nudges differ only near a hundredth boundary.
                Label評1階Y点.Text = Format(Fix((HanteiKabeRyoYK(1) * 100) / HituyoTairyoku(1) + 0.1) / 100, "0.00")
            End If
            '終了報告書検討項目　偏心率表示
            If HokokusyoBango = 3 Then
                ' The verdict re-reads the formatted two-decimal text with Val, so it judges the
                ' shown score rather than the raw ratio. With HokokusyoBango 3 there are three
                ' bands (cuts at 0.7 and 1.0); otherwise there are four (0.7, 1.0 and 1.5).
                If Val(Label評1階X点.Text) < 0.7 Then
                    Label評1階X判定.Text = "倒壊・崩壊の可能性が高い"
                    Label評1階X判定.ForeColor = Color.Red
                ElseIf Val(Label評1階X点.Text) < 1.0 Then
                    Label評1階X判定.Text = "倒壊・崩壊の可能性がある"
                    ' The middle band uses light orange, RGB 255, 192, 128. The same colour scheme
                    ' repeats for every floor and direction.
                    Label評1階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                Else
                    Label評1階X判定.Text = "倒壊・崩壊の可能性が低い"
                    Label評1階X判定.ForeColor = Color.Yellow
                End If
                If Val(Label評1階Y点.Text) < 0.7 Then
                    Label評1階Y判定.Text = "倒壊・崩壊の可能性が高い"
                    Label評1階Y判定.ForeColor = Color.Red
                ElseIf Val(Label評1階Y点.Text) < 1.0 Then
                    Label評1階Y判定.Text = "倒壊・崩壊の可能性がある"
                    Label評1階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
                Else
                    Label評1階Y判定.Text = "倒壊・崩壊の可能性が低い"
                    Label評1階Y判定.ForeColor = Color.Yellow
                End If
            Else
                ' On the four-band scale, 1.0 up to 1.5 is yellow, and 1.5 and over gets RGB 128,
                ' 255, 255.
                If Val(Label評1階X点.Text) < 0.7 Then
                    Label評1階X判定.Text = "倒壊する可能性が高い"
                    Label評1階X判定.ForeColor = Color.Red
                ElseIf Val(Label評1階X点.Text) < 1.0 Then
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
                ElseIf Val(Label評1階Y点.Text) < 1.0 Then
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
            ' Both verdict branches above set only the foreground and rely on this black
            ' background. The clearing branch below restores the control colour.
            Label評1階X判定.BackColor = Color.Black
            Label評1階Y判定.BackColor = Color.Black
        Else
            ' When the floor has no positive required strength, only its scores and verdicts are
            ' emptied. The P, E, D, Pd and Qr labels written above stay filled.
            Label評1階X点.Text = ""
            Label評1階X判定.Text = ""
            Label評1階Y点.Text = ""
            Label評1階Y判定.Text = ""
            Label評1階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label評1階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

        '2階の必要耐力が入力されている場合のみ断面検定を行う
        If Val(HituyoTairyoku(2)) > 0 Then

            ' Floor 2 repeats the floor-1 scoring and verdict steps with index 2, and a is
            ' overwritten before use.
            If TaiShindan = 1 Then
                a = HanteiKabeRyoXK(2) / HituyoTairyoku(2)
                If a >= 0.999 And a < 1 Then        '2階
                    Label評2階X点.Text = Format(Fix((HanteiKabeRyoXK(2) * 100) / HituyoTairyoku(2)) / 100, "0.00")
                Else
                    Label評2階X点.Text = Format(Fix((HanteiKabeRyoXK(2) * 100) / HituyoTairyoku(2) + 0.01) / 100, "0.00")
                End If
            ElseIf TaiShindan = 2 Then
                Label評2階X点.Text = Format(Fix((HanteiKabeRyoXK(2) * 100) / HituyoTairyoku(2) + 0.1) / 100, "0.00")
            End If

            If TaiShindan = 1 Then
                a = HanteiKabeRyoYK(2) / HituyoTairyoku(2)
                If a >= 0.999 And a < 1 Then        '2階
                    Label評2階Y点.Text = Format(Fix((HanteiKabeRyoYK(2) * 100) / HituyoTairyoku(2)) / 100, "0.00")
                Else
                    Label評2階Y点.Text = Format(Fix((HanteiKabeRyoYK(2) * 100) / HituyoTairyoku(2) + 0.01) / 100, "0.00")
                End If
            ElseIf TaiShindan = 2 Then
                Label評2階Y点.Text = Format(Fix((HanteiKabeRyoYK(2) * 100) / HituyoTairyoku(2) + 0.1) / 100, "0.00")
            End If

            If HokokusyoBango = 3 Then
                If Val(Label評2階X点.Text) < 0.7 Then
                    Label評2階X判定.Text = "倒壊・崩壊の可能性が高い"
                    Label評2階X判定.ForeColor = Color.Red
                ElseIf Val(Label評2階X点.Text) < 1.0 Then
                    Label評2階X判定.Text = "倒壊・崩壊の可能性がある"
                    Label評2階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                Else
                    Label評2階X判定.Text = "倒壊・崩壊の可能性が低い"
                    Label評2階X判定.ForeColor = Color.Yellow
                End If
                If Val(Label評2階Y点.Text) < 0.7 Then
                    Label評2階Y判定.Text = "倒壊・崩壊の可能性が高い"
                    Label評2階Y判定.ForeColor = Color.Red
                ElseIf Val(Label評2階Y点.Text) < 1.0 Then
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
                ElseIf Val(Label評2階X点.Text) < 1.0 Then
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
                ElseIf Val(Label評2階Y点.Text) < 1.0 Then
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
            Label評2階X点.Text = ""
            Label評2階X判定.Text = ""
            Label評2階Y点.Text = ""
            Label評2階Y判定.Text = ""
            Label評2階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label評2階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

        '3階の必要耐力が入力されている場合のみ断面検定を行う
        If Val(HituyoTairyoku(3)) > 0 Then

            ' Floor 3 repeats the same steps with index 3. Only floor 1 is overridden by the
            ' KonKozoWarimasi block that follows.
            If TaiShindan = 1 Then
                a = HanteiKabeRyoXK(3) / HituyoTairyoku(3)
                If a >= 0.999 And a < 1 Then        '3階
                    Label評3階X点.Text = Format(Fix((HanteiKabeRyoXK(3) * 100) / HituyoTairyoku(3)) / 100, "0.00")
                Else
                    Label評3階X点.Text = Format(Fix((HanteiKabeRyoXK(3) * 100) / HituyoTairyoku(3) + 0.01) / 100, "0.00")
                End If
            ElseIf TaiShindan = 2 Then
                Label評3階X点.Text = Format(Fix((HanteiKabeRyoXK(3) * 100) / HituyoTairyoku(3) + 0.1) / 100, "0.00")
            End If

            If TaiShindan = 1 Then
                a = HanteiKabeRyoYK(3) / HituyoTairyoku(3)
                If a >= 0.999 And a < 1 Then        '3階
                    Label評3階Y点.Text = Format(Fix((HanteiKabeRyoYK(3) * 100) / HituyoTairyoku(3)) / 100, "0.00")
                Else
                    Label評3階Y点.Text = Format(Fix((HanteiKabeRyoYK(3) * 100) / HituyoTairyoku(3) + 0.01) / 100, "0.00")
                End If
            ElseIf TaiShindan = 2 Then
                Label評3階Y点.Text = Format(Fix((HanteiKabeRyoYK(3) * 100) / HituyoTairyoku(3) + 0.1) / 100, "0.00")
            End If

            If HokokusyoBango = 3 Then
                If Val(Label評3階X点.Text) < 0.7 Then
                    Label評3階X判定.Text = "倒壊・崩壊の可能性が高い"
                    Label評3階X判定.ForeColor = Color.Red
                ElseIf Val(Label評3階X点.Text) < 1.0 Then
                    Label評3階X判定.Text = "倒壊・崩壊の可能性がある"
                    Label評3階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                Else
                    Label評3階X判定.Text = "倒壊・崩壊の可能性が低い"
                    Label評3階X判定.ForeColor = Color.Yellow
                End If
                If Val(Label評3階Y点.Text) < 0.7 Then
                    Label評3階Y判定.Text = "倒壊・崩壊の可能性が高い"
                    Label評3階Y判定.ForeColor = Color.Red
                ElseIf Val(Label評3階Y点.Text) < 1.0 Then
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
                ElseIf Val(Label評3階X点.Text) < 1.0 Then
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
                ElseIf Val(Label評3階Y点.Text) < 1.0 Then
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
            Label評3階X点.Text = ""
            Label評3階X判定.Text = ""
            Label評3階Y点.Text = ""
            Label評3階Y判定.Text = ""
            Label評3階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label評3階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

        ' This runs last, so when KonKozoWarimasi equals 1.2 it overrides the floor-1 figures and
        ' verdict written above with blanks and the 診断対象外 verdict. Floors 2 and 3 are left as
        ' computed.
        If KonKozoWarimasi = 1.2 Then
            ' Only label text is blanked here. The floor-1 arrays, such as HanteiKabeRyo and
            ' HaitiTeigen, keep their computed values.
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
            Label評1階X判定.BackColor = System.Drawing.Color.Black
            Label評1階Y判定.BackColor = System.Drawing.Color.Black
            ' White text on black sets this verdict apart from the scored verdicts, which never
            ' use white.
            Label評1階X判定.ForeColor = System.Drawing.Color.White
            Label評1階Y判定.ForeColor = System.Drawing.Color.White
        End If

        If (WorkSentakuSyile = 1 Or WorkSentakuSyile = 3) And TaiShindan = 1 And (KabeRyoXK(Kaisu) > 0 Or KabeRyoYK(Kaisu) > 0) Then

        End If

    End Sub
End Class
