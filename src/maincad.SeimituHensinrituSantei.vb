' Computes, for storeys 1 to 3 in both directions, a reduced wall quantity and a score against
' required strength, and writes them with a verdict to the form's labels. Eccentricity distances
' and radii give an eccentricity ratio, which later selects a deformation factor FepHensin.
' Required strength per wall quantity gives the GoseiTeigen columns 0 to 3, which are then
' adjusted by Kaidate and KonKozoWarimasi. YukaBairituSantei runs between those adjustments and
' the deformation factor loop. All inputs and results are form-level arrays shared with other
' members of maincad, so the Sum, Gosin/Jusin, MaxWidth, HituyoTairyoku and SyokiGoseiTeigen
' arrays must be filled before this runs.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '精密法判断計算
    Private Sub SeimituHensinrituSantei()
        Dim KaninHoshoSyougakuSaki As Double
        ' Storey index from 1 to 3. Every per-storey array must accept index 3, and GoseiTeigen
        ' also uses row 0 for totals.
        Dim Kai As Integer

        '基本崩壊荷重の算定
        For Kai = 1 To 3

            ' A direction with no wall quantity gets radius 0. That sends its ratio to the
            ' span-based branch below, so there is no division by zero.
            If SumKabeRyoX(Kai) = 0 Then
                DanryokuHankeiX(Kai) = 0
            Else
                ' The square root of both directions' Nejiri sums over this direction's wall
                ' quantity, truncated to three decimals. Example: sums totalling 10 over a
                ' quantity of 3 give sqrt(3.333) = 1.8257, stored as 1.825.
                DanryokuHankeiX(Kai) = Fix(Math.Sqrt((SumKabeNejiriX(Kai) + SumKabeNejiriY(Kai)) / (SumKabeRyoX(Kai))) * 1000) / 1000
            End If

            If SumKabeRyoY(Kai) = 0 Then
                DanryokuHankeiY(Kai) = 0
            Else
                ' Same numerator as the X radius, so the two radii differ only through their wall
                ' quantity divisor.
                DanryokuHankeiY(Kai) = Fix(Math.Sqrt((SumKabeNejiriY(Kai) + SumKabeNejiriX(Kai)) / (SumKabeRyoY(Kai))) * 1000) / 1000
            End If
            ' The X distance comes from the Y coordinates and the Y distance from the X
            ' coordinates. Abs keeps both at zero or above, so neither ratio can be negative from
            ' this term.
            HensinKyoriX(Kai) = System.Math.Abs(GosinY(Kai) - JusinY(Kai))
            HensinKyoriY(Kai) = System.Math.Abs(GosinX(Kai) - JusinX(Kai))

            '------------------------------
            'ゆがみ率　＝　変形量  /  弾力半径

            If DanryokuHankeiX(Kai) = 0 Then
                ' With radius 0 the span MaxWidthY2 - MaxWidthY1 is the divisor, and a zero span
                ' gives ratio 0. Example: distance 0.9 over span 6 gives Fix(150 + 0.5) / 1000 =
                ' 0.150.
                If (MaxWidthY2(Kai) - MaxWidthY1(Kai)) = 0 Then
                    HensinRituX(Kai) = 0
                Else
                    'ゆがみ率　＝　変形量  /  ピッチ
                    HensinRituX(Kai) = Fix((HensinKyoriX(Kai) * 1000) / (MaxWidthY2(Kai) - MaxWidthY1(Kai)) + 0.5) / 1000
                End If
            Else
                ' The quotient is rounded to a whole number and then divided by 1000. Example:
                ' distance 300 with radius 2 gives Fix(150.5) / 1000 = 0.150.
                HensinRituX(Kai) = Fix(HensinKyoriX(Kai) / DanryokuHankeiX(Kai) + 0.5) / 1000
                ' KyoyoHensinKyoriX is written only in this branch, so a storey with radius 0
                ' keeps its earlier value. Example: KyoyoHensinRitu 0.15 and radius 1.825 give
                ' Fix(273.75) = 273.
                KyoyoHensinKyoriX(Kai) = Fix(KyoyoHensinRitu * DanryokuHankeiX(Kai) * 1000)
            End If
            ' The Y direction repeats both cases, using the Y radius and the X span.
            If DanryokuHankeiY(Kai) = 0 Then
                If (MaxWidthX2(Kai) - MaxWidthX1(Kai)) = 0 Then
                    HensinRituY(Kai) = 0
                Else
                    'ゆがみ率　＝　変形量  /  ピッチ
                    HensinRituY(Kai) = Fix((HensinKyoriY(Kai) * 1000) / (MaxWidthX2(Kai) - MaxWidthX1(Kai)) + 0.5) / 1000
                End If
            Else
                HensinRituY(Kai) = Fix(HensinKyoriY(Kai) / DanryokuHankeiY(Kai) + 0.5) / 1000
                KyoyoHensinKyoriY(Kai) = Fix(KyoyoHensinRitu * DanryokuHankeiY(Kai) * 1000)
            End If
        Next Kai

        '式(3-2)
        GoseiTeigenX(0, 1) = 0
        ' The row 0 totals are reset because the loop below adds each present storey into them. Without
        ' the reset, totals from an earlier run would carry over.
        GoseiTeigenY(0, 1) = 0
        ' For each storey, column 0 holds required strength per wall quantity and column 1 its
        ' rounded-up reciprocal. Row 0 column 1 totals column 1 over the counted storeys.
        For Kai = 1 To 3
            If SumKabeRyoX(Kai) > 0 Then
                ' Truncated to three decimals. Example: HituyoTairyoku 12 over quantity 30 gives
                ' 0.400. A storey with no wall is forced to 1, so its column 1 also becomes 1.
                GoseiTeigenX(Kai, 0) = Fix((HituyoTairyoku(Kai) * 1000) / SumKabeRyoX(Kai)) / 1000 '排除必要耐力_KNを倍精度単精度計算
            Else
                GoseiTeigenX(Kai, 0) = 1
            End If

            If GoseiTeigenX(Kai, 0) > 0 Then
                ' Adding 0.9 before Fix rounds up any fraction of 0.1 or more. Example: 1 / 0.4 =
                ' 2.5 gives Fix(3.4) = 3, while 1 / 0.5 = 2 gives Fix(2.9) = 2. A zero ratio, from
                ' zero required strength, gives 0.
                GoseiTeigenX(Kai, 1) = Fix(1 / GoseiTeigenX(Kai, 0) + 0.9) '0.9を足す
            Else
                GoseiTeigenX(Kai, 1) = 0
            End If
            ' Only storeys 1 to Kaidate + 1 count toward the total: Kaidate 0 counts storey 1
            ' only, and Kaidate 2 counts all three. Higher storeys still get their own columns
            ' filled.
            If Kai <= Kaidate + 1 Then
                GoseiTeigenX(0, 1) = GoseiTeigenX(0, 1) + GoseiTeigenX(Kai, 1)
            End If


            ' The Y direction repeats these steps with SumKabeRyoY and adds into GoseiTeigenY(0,
            ' 1).
            If SumKabeRyoY(Kai) > 0 Then
                GoseiTeigenY(Kai, 0) = Fix((HituyoTairyoku(Kai) * 1000) / SumKabeRyoY(Kai)) / 1000 '排除必要耐力_KNを倍精度単精度計算
            Else
                GoseiTeigenY(Kai, 0) = 1
            End If

            If GoseiTeigenY(Kai, 0) > 0 Then
                GoseiTeigenY(Kai, 1) = Fix(1 / GoseiTeigenY(Kai, 0) + 0.9) '0.9を足す
            Else
                GoseiTeigenY(Kai, 1) = 0
            End If
            If Kai <= Kaidate + 1 Then
                GoseiTeigenY(0, 1) = GoseiTeigenY(0, 1) + GoseiTeigenY(Kai, 1)
            End If

        Next Kai

        '式(4-3)
        For Kai = 1 To 3
            If GoseiTeigenX(0, 1) > 0 Then
                ' Column 2 divides the storey's column 1 by the mean over Kaidate + 1 storeys,
                ' truncated to 2 decimals. Only the first Kaidate + 1 storeys are summed. Example:
                ' columns 3, 2, 1 with Kaidate 1 give a total of 5 and a mean of 2.5, so storey 1
                ' gets 1.20 and storey 2 gets 0.80.
                GoseiTeigenX(Kai, 2) = Fix((GoseiTeigenX(Kai, 1) * 100) / (GoseiTeigenX(0, 1) / (Kaidate + 1))) / 100
            Else
                ' With a zero total every storey's column 2 is 1, so its column 3 also becomes 1.
                GoseiTeigenX(Kai, 2) = 1
            End If
            ' Column 3 stays 1 unless column 2 is under 0.6. Then it is 1 / (2 - c / 0.6),
            ' truncated to three decimals. Example: 0.3 gives 1 / 1.5 = 0.666, and 0 gives 0.5, so
            ' the result lies between 0.5 and 1.
            If GoseiTeigenX(Kai, 2) < 0.6 Then
                GoseiTeigenX(Kai, 3) = Fix(1000 / (2 - (GoseiTeigenX(Kai, 2) / 0.6))) / 1000
            Else
                GoseiTeigenX(Kai, 3) = 1
            End If


            If GoseiTeigenY(0, 1) > 0 Then
                GoseiTeigenY(Kai, 2) = Fix((GoseiTeigenY(Kai, 1) * 100) / (GoseiTeigenY(0, 1) / (Kaidate + 1))) / 100
            Else
                GoseiTeigenY(Kai, 2) = 1
            End If
            If GoseiTeigenY(Kai, 2) < 0.6 Then
                GoseiTeigenY(Kai, 3) = Fix(1000 / (2 - (GoseiTeigenY(Kai, 2) / 0.6))) / 1000
            Else
                GoseiTeigenY(Kai, 3) = 1
            End If

        Next Kai

        '建物形状による割増
        If Kaidate = 0 Then
            ' For Kaidate 0, storey 1's column 2 is set to 1. For Kaidate 1, both storeys are set
            ' to 1 only when their column 1 values are equal.
            GoseiTeigenX(1, 2) = 1
            GoseiTeigenY(1, 2) = 1
        ElseIf Kaidate = 1 Then
            If GoseiTeigenX(1, 1) = GoseiTeigenX(2, 1) Then
                GoseiTeigenX(1, 2) = 1
                GoseiTeigenX(2, 2) = 1
            End If
            If GoseiTeigenY(1, 1) = GoseiTeigenY(2, 1) Then
                GoseiTeigenY(1, 2) = 1
                GoseiTeigenY(2, 2) = 1
            End If
        End If

        '混構造による割増
        If KonKozoWarimasi = 1.2 Then
            ' KonKozoWarimasi is tested for exact equality with 1.2. In that case column 3 is
            ' replaced: storey 1 gets 0.7 when TairyokuKeisan is 1 and 1 otherwise, and storeys 2
            ' and 3 copy SyokiGoseiTeigen columns 2 and 3.
            If TairyokuKeisan = 1 Then
                GoseiTeigenX(1, 3) = 0.7
                ' With TairyokuKeisan 1, X reads SyokiGoseiTeigen row 0 and Y reads row 1.
                GoseiTeigenX(2, 3) = SyokiGoseiTeigen(0, 2)
                GoseiTeigenX(3, 3) = SyokiGoseiTeigen(0, 3)
                GoseiTeigenY(1, 3) = 0.7
                GoseiTeigenY(2, 3) = SyokiGoseiTeigen(1, 2)
                GoseiTeigenY(3, 3) = SyokiGoseiTeigen(1, 3)
            Else
                GoseiTeigenX(1, 3) = 1
                ' Otherwise X reads SyokiGoseiTeigen row 2 and Y reads row 3.
                GoseiTeigenX(2, 3) = SyokiGoseiTeigen(2, 2)
                GoseiTeigenX(3, 3) = SyokiGoseiTeigen(2, 3)
                GoseiTeigenY(1, 3) = 1
                GoseiTeigenY(2, 3) = SyokiGoseiTeigen(3, 2)
                GoseiTeigenY(3, 3) = SyokiGoseiTeigen(3, 3)

            End If
        End If

        '床荷重による割増
        Call YukaBairituSantei() '←床倍率と重量によるKfの修正

        '変形能による低減係数の算定
        For Kai = 1 To 3
            '2×4建物また，著しい変形を検討する場合

            '2×4を想定している。

            If HensinRituX(Kai) < 0.15 Then
                ' FepHensin falls in five bands of the ratio. Below 0.15 it is 1, the middle bands
                ' shrink it as the ratio grows, and from 0.6 up it is a constant chosen by
                ' Yukabairitu(Kai, 4).
                FepHensinX(Kai) = 1
            ElseIf HensinRituX(Kai) < 0.3 Then
                ' Example: ratio 0.2 gives 1000 / (0.666 + 0.5) = 857.6, stored as 0.857. At 0.15
                ' the divisor is 0.9995, so this band starts at 1.000.
                FepHensinX(Kai) = Fix(1000 / (3.33 * HensinRituX(Kai) + 0.5)) / 1000
            ElseIf HensinRituX(Kai) < 0.45 Then
                ' Yukabairitu(Kai, 4) selects one of three formulas: 1 or more, 0.5 up to 1, or
                ' below 0.5. At ratio 0.3 the first gives 3000 / 4.497 = 0.667, which matches the
                ' previous band's 0.667.
                If Yukabairitu(Kai, 4) >= 1 Then
                    FepHensinX(Kai) = Fix((1000 * (3.3 - HensinRituX(Kai))) / (9.99 * HensinRituX(Kai) + 1.5)) / 1000
                ElseIf Yukabairitu(Kai, 4) >= 0.5 Then
                    FepHensinX(Kai) = Fix((1000 * (2.3 - HensinRituX(Kai))) / (6.66 * HensinRituX(Kai) + 1)) / 1000
                Else
                    FepHensinX(Kai) = Fix((1000 * (3.6 - 2 * HensinRituX(Kai))) / (9.99 * HensinRituX(Kai) + 1.5)) / 1000
                End If
            ElseIf HensinRituX(Kai) < 0.6 Then
                If Yukabairitu(Kai, 4) >= 1 Then
                    ' Each formula meets the next band. At 0.45 the first gives 0.475 both here
                    ' (2850 / 6) and above (2850 / 5.9955). At 0.6 the three formulas give 0.45,
                    ' 0.425 and 0.4, the constants below.
                    FepHensinX(Kai) = Fix((1000 * (3.3 - HensinRituX(Kai))) / 6) / 1000
                ElseIf Yukabairitu(Kai, 4) >= 0.5 Then
                    FepHensinX(Kai) = Fix((1000 * (2.3 - HensinRituX(Kai))) / 4) / 1000
                Else
                    FepHensinX(Kai) = Fix((1000 * (3.6 - 2 * HensinRituX(Kai))) / 6) / 1000
                End If
            Else
                If Yukabairitu(Kai, 4) >= 1 Then
                    FepHensinX(Kai) = 0.45
                ElseIf Yukabairitu(Kai, 4) >= 0.5 Then
                    FepHensinX(Kai) = 0.425
                Else
                    FepHensinX(Kai) = 0.4
                End If
            End If


            '間口方向

            If HensinRituY(Kai) < 0.15 Then
                ' The Y direction uses the same bands and constants with HensinRituY, and it still
                ' reads Yukabairitu(Kai, 4).
                FepHensinY(Kai) = 1
            ElseIf HensinRituY(Kai) < 0.3 Then
                FepHensinY(Kai) = Fix(1000 / (3.33 * HensinRituY(Kai) + 0.5)) / 1000
            ElseIf HensinRituY(Kai) < 0.45 Then
                If Yukabairitu(Kai, 4) >= 1 Then
                    FepHensinY(Kai) = Fix((1000 * (3.3 - HensinRituY(Kai))) / (9.99 * HensinRituY(Kai) + 1.5)) / 1000
                ElseIf Yukabairitu(Kai, 4) >= 0.5 Then
                    FepHensinY(Kai) = Fix((1000 * (2.3 - HensinRituY(Kai))) / (6.66 * HensinRituY(Kai) + 1)) / 1000
                Else
                    FepHensinY(Kai) = Fix((1000 * (3.6 - 2 * HensinRituY(Kai))) / (9.99 * HensinRituY(Kai) + 1.5)) / 1000
                End If
            ElseIf HensinRituY(Kai) < 0.6 Then
                If Yukabairitu(Kai, 4) >= 1 Then
                    FepHensinY(Kai) = Fix((1000 * (3.3 - HensinRituY(Kai))) / 6) / 1000
                ElseIf Yukabairitu(Kai, 4) >= 0.5 Then
                    FepHensinY(Kai) = Fix((1000 * (2.3 - HensinRituY(Kai))) / 4) / 1000
                Else
                    FepHensinY(Kai) = Fix((1000 * (3.6 - 2 * HensinRituY(Kai))) / 6) / 1000
                End If
            Else
                If Yukabairitu(Kai, 4) >= 1 Then
                    FepHensinY(Kai) = 0.45
                ElseIf Yukabairitu(Kai, 4) >= 0.5 Then
                    FepHensinY(Kai) = 0.425
                Else
                    FepHensinY(Kai) = 0.4
                End If
            End If

            ' Both floor factors are set to 1 on every pass, so they leave the product below
            ' unchanged.
            FefYukaX(Kai) = 1
            FefYukaY(Kai) = 1

            '壁量
            If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then '（一応・総合診断法）
                ' The reduced quantity is the K wall sum times column 3, FepHensin and the floor
                ' factor. KOHO 1, 3 and 2 all use this product. Any other value leaves the
                ' previous HanteiKabeRyo, which is then rounded.
                HanteiKabeRyoXK(Kai) = SumKabeRyoXK(Kai) * GoseiTeigenX(Kai, 3) * FepHensinX(Kai) * FefYukaX(Kai)
                HanteiKabeRyoYK(Kai) = SumKabeRyoYK(Kai) * GoseiTeigenY(Kai, 3) * FepHensinY(Kai) * FefYukaY(Kai)
            ElseIf TaiShindanKOHO = 2 Then         '柱・筋交（告示）

                HanteiKabeRyoXK(Kai) = SumKabeRyoXK(Kai) * GoseiTeigenX(Kai, 3) * FepHensinX(Kai) * FefYukaX(Kai)
                HanteiKabeRyoYK(Kai) = SumKabeRyoYK(Kai) * GoseiTeigenY(Kai, 3) * FepHensinY(Kai) * FefYukaY(Kai)
            End If


            ' Truncated to two decimals after adding 0.01 to the hundredfold value. A product such
            ' as 12.3499999, from floating-point error, becomes 12.35, while 12.3456 stays 12.34.
            HanteiKabeRyoXK(Kai) = Fix(HanteiKabeRyoXK(Kai) * 100 + 0.01) / 100
            HanteiKabeRyoYK(Kai) = Fix(HanteiKabeRyoYK(Kai) * 100 + 0.01) / 100

        Next Kai
        ' Qw shows the K sum minus the Zatu part, and Fs shows the Zatu part. KOHO 2 splits by the
        ' Hasira part instead. Other KOHO values leave these labels unchanged.
        If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then '（一応・総合診断法）
            Label精評1階XQw.Text = Format(SumKabeRyoXK(1) - SumZatuKabeRyoXK(1), "0.00")
            Label精評1階YQw.Text = Format(SumKabeRyoYK(1) - SumZatuKabeRyoYK(1), "0.00")
            Label精評1階XFs.Text = Format(SumZatuKabeRyoXK(1), "0.00")
            Label精評1階YFs.Text = Format(SumZatuKabeRyoYK(1), "0.00")
            Label精評2階XQw.Text = Format(SumKabeRyoXK(2) - SumZatuKabeRyoXK(2), "0.00")
            Label精評2階YQw.Text = Format(SumKabeRyoYK(2) - SumZatuKabeRyoYK(2), "0.00")
            Label精評2階XFs.Text = Format(SumZatuKabeRyoXK(2), "0.00")
            Label精評2階YFs.Text = Format(SumZatuKabeRyoYK(2), "0.00")
            Label精評3階XQw.Text = Format(SumKabeRyoXK(3) - SumZatuKabeRyoXK(3), "0.00")
            Label精評3階YQw.Text = Format(SumKabeRyoYK(3) - SumZatuKabeRyoYK(3), "0.00")
            Label精評3階XFs.Text = Format(SumZatuKabeRyoXK(3), "0.00")
            Label精評3階YFs.Text = Format(SumZatuKabeRyoYK(3), "0.00")

        ElseIf TaiShindanKOHO = 2 Then

            Label精評1階XQw.Text = Format(SumKabeRyoXK(1) - SumHasiraRyoXK(1), "0.00")
            Label精評1階YQw.Text = Format(SumKabeRyoYK(1) - SumHasiraRyoYK(1), "0.00")
            Label精評1階XFs.Text = Format(SumHasiraRyoXK(1), "0.00")
            Label精評1階YFs.Text = Format(SumHasiraRyoYK(1), "0.00")
            Label精評2階XQw.Text = Format(SumKabeRyoXK(2) - SumHasiraRyoXK(2), "0.00")
            Label精評2階YQw.Text = Format(SumKabeRyoYK(2) - SumHasiraRyoYK(2), "0.00")
            Label精評2階XFs.Text = Format(SumHasiraRyoXK(2), "0.00")
            Label精評2階YFs.Text = Format(SumHasiraRyoYK(2), "0.00")
            Label精評3階XQw.Text = Format(SumKabeRyoXK(3) - SumHasiraRyoXK(3), "0.00")
            Label精評3階YQw.Text = Format(SumKabeRyoYK(3) - SumHasiraRyoYK(3), "0.00")
            Label精評3階XFs.Text = Format(SumHasiraRyoXK(3), "0.00")
            Label精評3階YFs.Text = Format(SumHasiraRyoYK(3), "0.00")
        End If
        ' The Fep labels show GoseiTeigen column 3 and the Fef labels show FepHensin, both at
        ' three decimals. Qd shows the rounded reduced quantity.
        Label精評1階XFep.Text = Format(GoseiTeigenX(1, 3), "0.000")
        Label精評1階YFep.Text = Format(GoseiTeigenY(1, 3), "0.000")
        Label精評1階XFef.Text = Format(FepHensinX(1), "0.000")
        Label精評1階YFef.Text = Format(FepHensinY(1), "0.000")
        Label精評1階XQd.Text = Format(HanteiKabeRyoXK(1), "0.00")
        Label精評1階YQd.Text = Format(HanteiKabeRyoYK(1), "0.00")

        Label精評2階XFep.Text = Format(GoseiTeigenX(2, 3), "0.000")
        Label精評2階YFep.Text = Format(GoseiTeigenY(2, 3), "0.000")
        Label精評2階XFef.Text = Format(FepHensinX(2), "0.000")
        Label精評2階YFef.Text = Format(FepHensinY(2), "0.000")
        Label精評2階XQd.Text = Format(HanteiKabeRyoXK(2), "0.00")
        Label精評2階YQd.Text = Format(HanteiKabeRyoYK(2), "0.00")

        Label精評3階XFep.Text = Format(GoseiTeigenX(3, 3), "0.000")
        Label精評3階YFep.Text = Format(GoseiTeigenY(3, 3), "0.000")
        Label精評3階XFef.Text = Format(FepHensinX(3), "0.000")
        Label精評3階YFef.Text = Format(FepHensinY(3), "0.000")
        Label精評3階XQd.Text = Format(HanteiKabeRyoXK(3), "0.00")
        Label精評3階YQd.Text = Format(HanteiKabeRyoYK(3), "0.00")

        '総合評価(3-7:マニュアル4-1.1)
        If HituyoTairyoku(1) > 0 Then
            ' A storey with zero required strength skips scoring: its score and verdict labels are
            ' emptied and the verdict background is reset. Scores are written only when TaiShindan
            ' is 2.
            If TaiShindan = 1 Then          '耐震診断法2(柱・筋交)
            ElseIf TaiShindan = 2 Then      '一応診断法
                ' The score is the reduced quantity over required strength, truncated to two
                ' decimals after adding 0.1 to the hundredfold value. Example: 10.5 / 12 gives
                ' 87.5 + 0.1, Fix 87, shown as 0.87.
                Label精評1階X点.Text = Format((Fix(((HanteiKabeRyoXK(1) * 100 / HituyoTairyoku(1)) + 0.1)) / 100), "0.00")
                Label精評1階Y点.Text = Format((Fix(((HanteiKabeRyoYK(1) * 100 / HituyoTairyoku(1)) + 0.1)) / 100), "0.00")
            End If
            ' The verdict reads the score back from the label with Val, so it uses the two-decimal
            ' text; for example, 0.995 is shown as 0.99 and falls under 1. HokokusyoBango 3 uses
            ' three bands split at 0.7 and 1, and other values add a split at 1.5.
            If HokokusyoBango = 3 Then
                If Val(Label精評1階X点.Text) < 0.7 Then
                    Label精評1階X判定.Text = "倒壊・崩壊の可能性が高い"
                    Label精評1階X判定.ForeColor = Color.Red
                ElseIf Val(Label精評1階X点.Text) < 1 Then
                    Label精評1階X判定.Text = "倒壊・崩壊の可能性がある"
                    Label精評1階X判定.ForeColor = Color.FromArgb(255, 192, 128)

                Else
                    Label精評1階X判定.Text = "倒壊・崩壊の可能性が低い"
                    Label精評1階X判定.ForeColor = Color.Yellow
                End If
                If Val(Label精評1階Y点.Text) < 0.7 Then
                    Label精評1階Y判定.Text = "倒壊・崩壊の可能性が高い"
                    Label精評1階Y判定.ForeColor = Color.Red
                ElseIf Val(Label精評1階Y点.Text) < 1 Then
                    Label精評1階Y判定.Text = "倒壊・崩壊の可能性がある"
                    Label精評1階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
                Else
                    Label精評1階Y判定.Text = "倒壊・崩壊の可能性が低い"
                    Label精評1階Y判定.ForeColor = Color.Yellow
                End If
            Else
                If Val(Label精評1階X点.Text) < 0.7 Then
                    Label精評1階X判定.Text = "倒壊する可能性が高い"
                    Label精評1階X判定.ForeColor = Color.Red
                ElseIf Val(Label精評1階X点.Text) < 1 Then
                    Label精評1階X判定.Text = "倒壊する可能性がある"
                    Label精評1階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                ElseIf Val(Label精評1階X点.Text) < 1.5 Then
                    Label精評1階X判定.Text = "一応倒壊しない"
                    Label精評1階X判定.ForeColor = Color.Yellow
                Else
                    Label精評1階X判定.Text = "倒壊しない"
                    Label精評1階X判定.ForeColor = Color.FromArgb(128, 255, 255)
                End If
                If Val(Label精評1階Y点.Text) < 0.7 Then
                    Label精評1階Y判定.Text = "倒壊する可能性が高い"
                    Label精評1階Y判定.ForeColor = Color.Red
                ElseIf Val(Label精評1階Y点.Text) < 1 Then
                    Label精評1階Y判定.Text = "倒壊する可能性がある"
                    Label精評1階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
                ElseIf Val(Label精評1階Y点.Text) < 1.5 Then
                    Label精評1階Y判定.Text = "一応倒壊しない"
                    Label精評1階Y判定.ForeColor = Color.Yellow
                Else
                    Label精評1階Y判定.Text = "倒壊しない"
                    Label精評1階Y判定.ForeColor = Color.FromArgb(128, 255, 255)
                End If
            End If
            ' Every scored storey gets a black verdict background, whichever band applied.
            Label精評1階X判定.BackColor = Color.Black
            Label精評1階Y判定.BackColor = Color.Black
        Else
            Label精評1階X点.Text = ""
            Label精評1階X判定.Text = ""
            Label精評1階Y点.Text = ""
            Label精評1階Y判定.Text = ""
            Label精評1階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label精評1階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        ' Storey 2 repeats the storey 1 scoring, verdict bands and clearing, using index 2.
        If HituyoTairyoku(2) > 0 Then
            If TaiShindan = 1 Then          '耐震診断法2(柱・筋交)
            ElseIf TaiShindan = 2 Then      '一応診断法
                Label精評2階X点.Text = Format((Fix(((HanteiKabeRyoXK(2) * 100 / HituyoTairyoku(2)) + 0.1)) / 100), "0.00")
                Label精評2階Y点.Text = Format((Fix(((HanteiKabeRyoYK(2) * 100 / HituyoTairyoku(2)) + 0.1)) / 100), "0.00")
            End If
            If HokokusyoBango = 3 Then
                If Val(Label精評2階X点.Text) < 0.7 Then
                    Label精評2階X判定.Text = "倒壊・崩壊の可能性が高い"
                    Label精評2階X判定.ForeColor = Color.Red
                ElseIf Val(Label精評2階X点.Text) < 1 Then
                    Label精評2階X判定.Text = "倒壊・崩壊の可能性がある"
                    Label精評2階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                Else
                    Label精評2階X判定.Text = "倒壊・崩壊の可能性が低い"
                    Label精評2階X判定.ForeColor = Color.Yellow
                End If
                If Val(Label精評2階Y点.Text) < 0.7 Then
                    Label精評2階Y判定.Text = "倒壊・崩壊の可能性が高い"
                    Label精評2階Y判定.ForeColor = Color.Red
                ElseIf Val(Label精評2階Y点.Text) < 1 Then
                    Label精評2階Y判定.Text = "倒壊・崩壊の可能性がある"
                    Label精評2階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
                Else
                    Label精評2階Y判定.Text = "倒壊・崩壊の可能性が低い"
                    Label精評2階Y判定.ForeColor = Color.Yellow
                End If
            Else
                If Val(Label精評2階X点.Text) < 0.7 Then
                    Label精評2階X判定.Text = "倒壊する可能性が高い"
                    Label精評2階X判定.ForeColor = Color.Red
                ElseIf Val(Label精評2階X点.Text) < 1 Then
                    Label精評2階X判定.Text = "倒壊する可能性がある"
                    Label精評2階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                ElseIf Val(Label精評2階X点.Text) < 1.5 Then
                    Label精評2階X判定.Text = "一応倒壊しない"
                    Label精評2階X判定.ForeColor = Color.Yellow
                Else
                    Label精評2階X判定.Text = "倒壊しない"
                    Label精評2階X判定.ForeColor = Color.FromArgb(128, 255, 255)
                End If
                If Val(Label精評2階Y点.Text) < 0.7 Then
                    Label精評2階Y判定.Text = "倒壊する可能性が高い"
                    Label精評2階Y判定.ForeColor = Color.Red
                ElseIf Val(Label精評2階Y点.Text) < 1 Then
                    Label精評2階Y判定.Text = "倒壊する可能性がある"
                    Label精評2階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
                ElseIf Val(Label精評2階Y点.Text) < 1.5 Then
                    Label精評2階Y判定.Text = "一応倒壊しない"
                    Label精評2階Y判定.ForeColor = Color.Yellow
                Else
                    Label精評2階Y判定.Text = "倒壊しない"
                    Label精評2階Y判定.ForeColor = Color.FromArgb(128, 255, 255)
                End If
            End If
            Label精評2階X判定.BackColor = Color.Black
            Label精評2階Y判定.BackColor = Color.Black
        Else
            Label精評2階X点.Text = ""
            Label精評2階X判定.Text = ""
            Label精評2階Y点.Text = ""
            Label精評2階Y判定.Text = ""
            Label精評2階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label精評2階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        ' Storey 3 follows the same pattern with index 3.
        If HituyoTairyoku(3) > 0 Then
            If TaiShindan = 1 Then          '耐震診断法2(柱・筋交)
            ElseIf TaiShindan = 2 Then      '一応診断法
                Label精評3階X点.Text = Format((Fix(((HanteiKabeRyoXK(3) * 100 / HituyoTairyoku(3)) + 0.1)) / 100), "0.00")
                Label精評3階Y点.Text = Format((Fix(((HanteiKabeRyoYK(3) * 100 / HituyoTairyoku(3)) + 0.1)) / 100), "0.00")
            End If
            If HokokusyoBango = 3 Then
                If Val(Label精評3階X点.Text) < 0.7 Then
                    Label精評3階X判定.Text = "倒壊・崩壊の可能性が高い"
                    Label精評3階X判定.ForeColor = Color.Red
                ElseIf Val(Label精評3階X点.Text) < 1 Then
                    Label精評3階X判定.Text = "倒壊・崩壊の可能性がある"
                    Label精評3階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                Else
                    Label精評3階X判定.Text = "倒壊・崩壊の可能性が低い"
                    Label精評3階X判定.ForeColor = Color.Yellow
                End If
                If Val(Label精評3階Y点.Text) < 0.7 Then
                    Label精評3階Y判定.Text = "倒壊・崩壊の可能性が高い"
                    Label精評3階Y判定.ForeColor = Color.Red
                ElseIf Val(Label精評3階Y点.Text) < 1 Then
                    Label精評3階Y判定.Text = "倒壊・崩壊の可能性がある"
                    Label精評3階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
                Else
                    Label精評3階Y判定.Text = "倒壊・崩壊の可能性が低い"
                    Label精評3階Y判定.ForeColor = Color.Yellow
                End If
            Else
                If Val(Label精評3階X点.Text) < 0.7 Then
                    Label精評3階X判定.Text = "倒壊する可能性が高い"
                    Label精評3階X判定.ForeColor = Color.Red
                ElseIf Val(Label精評3階X点.Text) < 1 Then
                    Label精評3階X判定.Text = "倒壊する可能性がある"
                    Label精評3階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                ElseIf Val(Label精評3階X点.Text) < 1.5 Then
                    Label精評3階X判定.Text = "一応倒壊しない"
                    Label精評3階X判定.ForeColor = Color.Yellow
                Else
                    Label精評3階X判定.Text = "倒壊しない"
                    Label精評3階X判定.ForeColor = Color.FromArgb(128, 255, 255)
                End If
                If Val(Label精評3階Y点.Text) < 0.7 Then
                    Label精評3階Y判定.Text = "倒壊する可能性が高い"
                    Label精評3階Y判定.ForeColor = Color.Red
                ElseIf Val(Label精評3階Y点.Text) < 1 Then
                    Label精評3階Y判定.Text = "倒壊する可能性がある"
                    Label精評3階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
                ElseIf Val(Label精評3階Y点.Text) < 1.5 Then
                    Label精評3階Y判定.Text = "一応倒壊しない"
                    Label精評3階Y判定.ForeColor = Color.Yellow
                Else
                    Label精評3階Y判定.Text = "倒壊しない"
                    Label精評3階Y判定.ForeColor = Color.FromArgb(128, 255, 255)
                End If

            End If
            Label精評3階X判定.BackColor = Color.Black
            Label精評3階Y判定.BackColor = Color.Black
        Else
            Label精評3階X点.Text = ""
            Label精評3階X判定.Text = ""
            Label精評3階Y点.Text = ""
            Label精評3階Y判定.Text = ""
            Label精評3階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label精評3階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

        ' This runs after all other label writes. With KonKozoWarimasi 1.2, storey 1's figures are
        ' blanked and both verdicts read 診断対象外 in white on black. Storeys 2 and 3 keep their
        ' values.
        If KonKozoWarimasi = 1.2 Then
            Label精評1階XQw.Text = ""
            Label精評1階XFs.Text = ""
            Label精評1階XFep.Text = ""
            Label精評1階XFef.Text = ""
            Label精評1階XQd.Text = ""
            Label精評1階X点.Text = ""
            Label精評1階YQw.Text = ""
            Label精評1階YFs.Text = ""
            Label精評1階YFep.Text = ""
            Label精評1階YFef.Text = ""
            Label精評1階YQd.Text = ""
            Label精評1階Y点.Text = ""
            Label精評1階X判定.Text = "診断対象外"
            Label精評1階Y判定.Text = "診断対象外"
            Label精評1階X判定.BackColor = Color.Black
            Label精評1階Y判定.BackColor = Color.Black
            Label精評1階X判定.ForeColor = Color.White
            Label精評1階Y判定.ForeColor = Color.White
        End If

        If ((WorkSentakuSyile = 1) Or (WorkSentakuSyile = 3)) And (TaiShindan = 2) And ((KabeRyoX(Kaisu) <> 0) Or (KabeRyoY(Kaisu) <> 0)) Then
        End If


    End Sub


End Class
