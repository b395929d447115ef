' Computes a required-strength value for each storey from floor areas, storey count (Kaidate),
' roof type, snow depth and several shared multipliers, then writes the results and their
' intermediate coefficients into labels on the form. The steps run in a fixed order. State is
' reset, a short-side multiplier is derived per storey from the X and Y extents, and those
' multipliers are redistributed according to the storey count. Area ratios and coefficients are
' then computed, floor areas are optionally adjusted and then rescaled, and the products are
' rounded and displayed. All inputs and outputs are shared fields, and SumYukaMenseki and
' SumKoryoHoseiMenseki are overwritten in place, so they must be reloaded before each call.
Option Strict Off
Option Explicit On
Partial Public Class maincad
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Reads only shared fields and writes results back into HituyoTairyoku, HituyoTAK, HituyoTK,
    ''' Rf1, Rf2, TanpenWarimasi, SekisetuTairyoku and the area arrays, then refreshes the labels;
    ''' it returns nothing.
    ''' </summary>
    Private Sub HituyoTairyokuCheck()

        Dim i As Integer
        ' With no first-storey area, the method leaves every result and label as the previous call
        ' left it. This exit also keeps the Rf1 ratio below from dividing by zero.
        If SumYukaMenseki(1) = 0 Then Exit Sub

        ' HituyoTK, Rf1 and Rf2 are filled only by some storey-count branches, yet every one of
        ' them is displayed at the end, so they are cleared first.
        For i = 0 To 6
            HituyoTK(i) = 0
        Next i
        Rf1 = 0
        Rf2 = 0


        ' Clearing these means that a storey not computed by the chosen branch, such as storey 3
        ' in a two-storey building, shows 0.
        For i = 0 To 3
            HituyoTairyoku(i) = 0
            HituyoTAK(i) = 0
        Next i

        ' For storeys 1 to 3 the smaller category wins, because the checks combine X and Y with
        ' Or. For example, an X difference of 3500 with a Y difference of 8000 gives 1.3. A zero
        ' difference on either axis gives 0, which the storey-count mapping below overwrites for
        ' Kaidate 0, 1 and 2.
        For i = 1 To 3 '必要耐力計算（短辺の剛性による分類)
            If Math.Abs(Module1.MaxWidthX1(i) - MaxWidthX2(i)) = 0 Or Math.Abs(MaxWidthY1(i) - MaxWidthY2(i)) = 0 Then
                TanpenWarimasi(i) = 0
            ElseIf Math.Abs(MaxWidthX1(i) - MaxWidthX2(i)) < 4000 Or Math.Abs(MaxWidthY1(i) - MaxWidthY2(i)) < 4000 Then
                TanpenWarimasi(i) = 1.3
            ElseIf Math.Abs(MaxWidthX1(i) - MaxWidthX2(i)) < 6000 Or Math.Abs(MaxWidthY1(i) - MaxWidthY2(i)) < 6000 Then
                TanpenWarimasi(i) = 1.15
            Else
                TanpenWarimasi(i) = 1
            End If
        Next i


        ' The values measured per storey are remapped here. The multiplier found on an upper
        ' storey is applied to the storeys beneath it, and the top storey is set to 1. The
        ' TaiShindan = 1 branch and the other branch make identical assignments in every case.
        If Kaidate = 0 Then '必要耐力計算（形状割増）
            If TaiShindan = 1 Then
                TanpenWarimasi(1) = 1
                TanpenWarimasi(2) = 1
                TanpenWarimasi(3) = 1
            Else
                TanpenWarimasi(1) = 1
                TanpenWarimasi(2) = 1
                TanpenWarimasi(3) = 1
            End If
        ElseIf Kaidate = 1 Then
            ' In a two-storey building only storey 2's measurement matters. For example, storey 2
            ' at 1.15 yields (1.15, 1, 1), and storey 1's own measurement is discarded. The exact
            ' equality tests against 1.3 and 1.15 hold only because those values were assigned
            ' from the same literals above.
            If TaiShindan = 1 Then
                If TanpenWarimasi(2) = 1.3 Then
                    TanpenWarimasi(1) = 1.3
                    TanpenWarimasi(2) = 1
                ElseIf TanpenWarimasi(2) = 1.15 Then
                    TanpenWarimasi(1) = 1.15
                    TanpenWarimasi(2) = 1
                Else
                    TanpenWarimasi(1) = 1
                    TanpenWarimasi(2) = 1
                End If
            Else
                If TanpenWarimasi(2) = 1.3 Then
                    TanpenWarimasi(1) = 1.3
                    TanpenWarimasi(2) = 1
                ElseIf TanpenWarimasi(2) = 1.15 Then
                    TanpenWarimasi(1) = 1.15
                    TanpenWarimasi(2) = 1
                Else
                    TanpenWarimasi(1) = 1
                    TanpenWarimasi(2) = 1
                End If
            End If

            TanpenWarimasi(3) = 1
        ElseIf Kaidate = 2 Then

            ' In a three-storey building storey 3's value takes precedence and is copied to both
            ' lower storeys. Storey 2's value alone reaches only storey 1, except when storey 2 is
            ' 1.3 and storey 3 is 1.15, where both lower storeys get 1.3. For example, (x, 1.15,
            ' 1.3) becomes (1.3, 1.3, 1). If storey 3 came out 0, no case matches and all three
            ' become 1.
            If TaiShindan = 1 Then
                If TanpenWarimasi(3) = 1.3 Then
                    TanpenWarimasi(1) = 1.3
                    TanpenWarimasi(2) = 1.3
                    TanpenWarimasi(3) = 1
                ElseIf TanpenWarimasi(2) = 1.3 And TanpenWarimasi(3) = 1.15 Then
                    TanpenWarimasi(1) = 1.3
                    TanpenWarimasi(2) = 1.3
                    TanpenWarimasi(3) = 1
                ElseIf TanpenWarimasi(2) = 1.3 And TanpenWarimasi(3) = 1 Then
                    TanpenWarimasi(1) = 1.3
                    TanpenWarimasi(2) = 1
                    TanpenWarimasi(3) = 1
                ElseIf TanpenWarimasi(3) = 1.15 Then
                    TanpenWarimasi(1) = 1.15
                    TanpenWarimasi(2) = 1.15
                    TanpenWarimasi(3) = 1
                ElseIf TanpenWarimasi(2) = 1.15 And TanpenWarimasi(3) = 1 Then
                    TanpenWarimasi(1) = 1.15
                    TanpenWarimasi(2) = 1
                    TanpenWarimasi(3) = 1
                Else
                    TanpenWarimasi(1) = 1
                    TanpenWarimasi(2) = 1
                    TanpenWarimasi(3) = 1
                End If
            Else
                If TanpenWarimasi(3) = 1.3 Then
                    TanpenWarimasi(1) = 1.3
                    TanpenWarimasi(2) = 1.3
                    TanpenWarimasi(3) = 1
                ElseIf TanpenWarimasi(2) = 1.3 And TanpenWarimasi(3) = 1.15 Then
                    TanpenWarimasi(1) = 1.3
                    TanpenWarimasi(2) = 1.3
                    TanpenWarimasi(3) = 1
                ElseIf TanpenWarimasi(2) = 1.3 And TanpenWarimasi(3) = 1 Then
                    TanpenWarimasi(1) = 1.3
                    TanpenWarimasi(2) = 1
                    TanpenWarimasi(3) = 1
                ElseIf TanpenWarimasi(3) = 1.15 Then
                    TanpenWarimasi(1) = 1.15
                    TanpenWarimasi(2) = 1.15
                    TanpenWarimasi(3) = 1
                ElseIf TanpenWarimasi(2) = 1.15 And TanpenWarimasi(3) = 1 Then
                    TanpenWarimasi(1) = 1.15
                    TanpenWarimasi(2) = 1
                    TanpenWarimasi(3) = 1
                Else
                    TanpenWarimasi(1) = 1
                    TanpenWarimasi(2) = 1
                    TanpenWarimasi(3) = 1
                End If
            End If
        End If

        ' The snow term is added only when TasetuTiku is 2; otherwise it is 0. The value is
        ' truncated to two decimals, and the +0.01 keeps a product like 38.9999… from truncating
        ' to 38. For example, a depth of 1.5 gives 0.26 × 1.5 = 0.39.
        If TasetuTiku = 2 Then
            SekisetuTairyoku = Fix(0.26 * SekisetuHukasa * 100 + 0.01) / 100 '積雪耐力係数（雪による追加重量(N/m2)の計算
        Else
            SekisetuTairyoku = 0
        End If

        ' Only Kaidate values 0, 1 and 2 are handled. Any other value skips all computation,
        ' leaves HituyoTairyoku at 0 and the areas unscaled, and still updates the labels below.
        If Kaidate = 0 Then ' 単層　建物
            If SumYukaMenseki(1) = 0 Then Exit Sub
            ' YaneSyurui 2 maps to 0.64 and 1 maps to 0.4; every other value falls through to
            ' 0.28.
            If YaneSyurui = 2 Then '屋根葺き材質による分類
                HituyoTAK(1) = 0.64
            ElseIf YaneSyurui = 1 Then
                HituyoTAK(1) = 0.4
            Else
                HituyoTAK(1) = 0.28
            End If

            ' SumYukaMensekiB keeps the unrounded area divided by 100. SumYukaMenseki is rounded
            ' up to a whole raw unit when its fraction is at least 0.1, then divided by 100. For
            ' example, 12345.2 becomes 123.46, while 12345.05 becomes 123.45.
            For i = 1 To 3 '梁間面積、全体面積を0.9切り上げするための演算処理()
                SumYukaMensekiB(i) = SumYukaMenseki(i) / 100
                SumYukaMenseki(i) = Fix(SumYukaMenseki(i) + 0.9) / 100
            Next i

            ' When the box is unchecked the larger of the measured TanpenWarimasi and the default
            ' DfTanpenWarimasi is used; when checked the default is always used.
            If Check形状割増.Checked = False Then '形状割増による計算式の変更(表示のみ）
                If TanpenWarimasi(1) > DfTanpenWarimasi(1) Then
                    ' TyokuYukaMensekiChk swaps in TyokuYukaMenseki, which this method neither
                    ' rounds nor rescales, in place of the rounded SumYukaMenseki.
                    If TyokuYukaMensekiChk = True Then
                        ' The result is (coefficient + snow) × KonKozoWarimasi × JisinTiikiKeisu ×
                        ' Kouzoutai × JibanBairitu × shape multiplier × area. For example, with
                        ' 0.4, no snow, the other factors at 1, a multiplier of 1.3 and an area of
                        ' 100, the result is 52.
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * TanpenWarimasi(1) * TyokuYukaMenseki(1)
                    Else
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * TanpenWarimasi(1) * SumYukaMenseki(1)
                    End If
                Else
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(1) * TyokuYukaMenseki(1)
                    Else
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(1) * SumYukaMenseki(1)
                    End If
                End If
            Else
                If TyokuYukaMensekiChk = True Then
                    HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(1) * TyokuYukaMenseki(1)
                Else
                    HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(1) * SumYukaMenseki(1)
                End If
            End If
            ' Both branches keep two decimals. The +0.5 branch rounds half up, so 52.345 becomes
            ' 52.35. The +0.9 branch rounds up unless the excess is under a tenth of a hundredth,
            ' so 52.341 becomes 52.35 but 52.3405 stays 52.34.
            If HituyouTairyokuChk = False Then
                HituyoTairyoku(1) = Fix(HituyoTairyoku(1) * 100 + 0.5) / 100
            Else
                HituyoTairyoku(1) = Fix(HituyoTairyoku(1) * 100 + 0.9) / 100
            End If


        ElseIf Kaidate = 1 Then '二階建て

            ' Rf1 is the storey 2 to storey 1 area ratio, truncated to two decimals and taken from
            ' the raw areas before rescaling. For example, 6000 over 10000 gives 0.60.
            Rf1 = Fix((SumYukaMenseki(2) * 100) / SumYukaMenseki(1) + 0.01) / 100

            If YaneSyurui = 2 Then
                ' The 0.1 floor keeps the 0.15 / Rf1 and 0.07 / Rf1 terms finite when storey 2 has
                ' no area.
                If Rf1 < 0.1 Then Rf1 = 0.1                                                     '屋根葺き材質による分類
                ' For example, with Rf1 = 0.6: K1 = 0.812, which rounds to 0.81, and K2 = 1.31.
                ' Then TAK2 = 0.64 × 1.31, which rounds to 0.84, and TAK1 = 1.22 × 0.81, which
                ' rounds to 0.99.
                HituyoTK(1) = Fix((0.53 + 0.47 * Rf1) * 100 + 0.5) / 100
                HituyoTK(2) = Fix((1.06 + 0.15 / Rf1) * 100 + 0.5) / 100
                HituyoTAK(2) = Fix(0.64 * HituyoTK(2) * 100 + 0.5) / 100
                HituyoTAK(1) = Fix(1.22 * HituyoTK(1) * 100 + 0.5) / 100
            Else
                If Rf1 < 0.1 Then Rf1 = 0.1
                ' YaneSyurui 1 and all other values share these K formulas and differ only in the
                ' factors applied to the coefficients below.
                HituyoTK(1) = Fix((0.4 + 0.6 * Rf1) * 100 + 0.5) / 100
                HituyoTK(2) = Fix((1.3 + 0.07 / Rf1) * 100 + 0.5) / 100
                If YaneSyurui = 1 Then
                    HituyoTAK(2) = Fix(0.4 * HituyoTK(2) * 100 + 0.5) / 100
                    HituyoTAK(1) = Fix(0.92 * HituyoTK(1) * 100 + 0.5) / 100
                Else
                    HituyoTAK(2) = Fix(0.28 * HituyoTK(2) * 100 + 0.5) / 100
                    HituyoTAK(1) = Fix(0.72 * HituyoTK(1) * 100 + 0.5) / 100
                End If
            End If
            ' The correction area is first added in full and then scaled by (1 − TAK2 / TAK1) and
            ' subtracted, so storey 1 gains SumKoryoHoseiMenseki × TAK2 / TAK1. For example, 1000
            ' × 0.84 / 0.99 adds about 848.5. This must run in raw units before the rescaling
            ' loop. TAK1 cannot be zero here because of the Rf1 floor.
            If YukamensekiKoryoChk = True Then
                SumYukaMenseki(1) = SumYukaMenseki(1) + SumKoryoHoseiMenseki(1)
                SumKoryoHoseiMenseki(1) = SumKoryoHoseiMenseki(1) * (1 - HituyoTAK(2) / HituyoTAK(1))               '床面積の目減り補正
                SumYukaMenseki(1) = SumYukaMenseki(1) - SumKoryoHoseiMenseki(1)
                ' The correction kept for later use is the subtracted part, scaled by 100 to match
                ' the rescaled areas.
                SumKoryoHoseiMenseki(1) = SumKoryoHoseiMenseki(1) / 100
            End If

            ' The area ratio has already been taken, so rescaling here does not affect Rf1.
            For i = 1 To 3
                SumYukaMensekiB(i) = SumYukaMenseki(i) / 100                        '梁間面積、全体面積の0.9㎡切り上げ処理()
                SumYukaMenseki(i) = Fix(SumYukaMenseki(i) + 0.9) / 100
            Next i

            ' Each storey independently takes the larger of its measured and default multiplier.
            If Check形状割増.Checked = False Then
                If TanpenWarimasi(2) > DfTanpenWarimasi(2) Then
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * TanpenWarimasi(2) * TyokuYukaMenseki(2)
                    Else
                        HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * TanpenWarimasi(2) * SumYukaMenseki(2)
                    End If
                Else
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(2) * TyokuYukaMenseki(2)
                    Else
                        HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(2) * SumYukaMenseki(2)
                    End If
                End If
                If TanpenWarimasi(1) > DfTanpenWarimasi(1) Then
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * TanpenWarimasi(1) * TyokuYukaMenseki(1)
                    Else
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * TanpenWarimasi(1) * SumYukaMenseki(1)
                    End If
                Else
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(1) * TyokuYukaMenseki(1)
                    Else
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(1) * SumYukaMenseki(1)
                    End If
                End If
            Else
                ' With the box checked, both storeys use only the default multipliers.
                If TyokuYukaMensekiChk = True Then
                    HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(2) * TyokuYukaMenseki(2)
                    HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(1) * TyokuYukaMenseki(1)
                Else
                    HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(2) * SumYukaMenseki(2)
                    HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(1) * SumYukaMenseki(1)
                End If
            End If
            ' The rounding rule is the same as in the single-storey case, applied to each computed
            ' storey.
            If HituyouTairyokuChk = False Then
                HituyoTairyoku(1) = Fix(HituyoTairyoku(1) * 100 + 0.5) / 100
                HituyoTairyoku(2) = Fix(HituyoTairyoku(2) * 100 + 0.5) / 100
            Else
                HituyoTairyoku(1) = Fix(HituyoTairyoku(1) * 100 + 0.9) / 100
                HituyoTairyoku(2) = Fix(HituyoTairyoku(2) * 100 + 0.9) / 100
            End If

        ElseIf Kaidate = 2 Then '３階建て
            ' Rf1 is truncated as in the two-storey case. Rf2 is forced to 0 when storey 2 has no
            ' area, to avoid dividing by zero, and both are then floored at 0.1 below.
            Rf1 = Fix((SumYukaMenseki(2) * 100) / SumYukaMenseki(1) + 0.01) / 100
            If SumYukaMenseki(2) = 0 Then
                Rf2 = 0
            Else
                Rf2 = Fix((SumYukaMenseki(3) * 100) / SumYukaMenseki(2) + 0.01) / 100
            End If
            If YaneSyurui = 2 Then '屋根葺き材質による分類
                If Rf1 < 0.1 Then Rf1 = 0.1
                If Rf2 < 0.1 Then Rf2 = 0.1
                ' For example, with Rf1 = Rf2 = 0.5 and YaneSyurui 2: K3 = 0.68 × 0.84, which
                ' rounds to 0.57; K5 = 1.28; K6 = 1.78. These give TAK3 = 1.14 and TAK1 = 1.03.
                HituyoTK(3) = Fix((0.36 + 0.64 * Rf1) * (0.68 + 0.32 * Rf2) * 100 + 0.5) / 100
                HituyoTK(4) = Fix((0.53 + 0.47 * Rf2) * 100 + 0.5) / 100
                HituyoTK(5) = Fix((0.98 + 0.1 / Rf1 + 0.05 / Rf2) * 100 + 0.5) / 100
                HituyoTK(6) = Fix((1.04 + 0.13 / Rf1 + 0.24 / Rf2) * 100 + 0.5) / 100
                ' TAK3 comes from K6, TAK2 from the product K4 × K5, and TAK1 from K3. K1 and K2
                ' stay 0 for three storeys.
                HituyoTAK(3) = Fix(0.64 * HituyoTK(6) * 100 + 0.5) / 100
                HituyoTAK(2) = Fix(1.22 * HituyoTK(4) * HituyoTK(5) * 100 + 0.5) / 100
                HituyoTAK(1) = Fix(1.8 * HituyoTK(3) * 100 + 0.5) / 100
            Else
                If Rf1 < 0.1 Then Rf1 = 0.1
                If Rf2 < 0.1 Then Rf2 = 0.1
                HituyoTK(3) = Fix((0.25 + 0.75 * Rf1) * (0.65 + 0.35 * Rf2) * 100 + 0.5) / 100
                HituyoTK(4) = Fix((0.4 + 0.6 * Rf2) * 100 + 0.5) / 100
                HituyoTK(5) = Fix((1.03 + 0.1 / Rf1 + 0.08 / Rf2) * 100 + 0.5) / 100
                HituyoTK(6) = Fix((1.23 + 0.1 / Rf1 + 0.23 / Rf2) * 100 + 0.5) / 100
                If YaneSyurui = 1 Then
                    HituyoTAK(3) = Fix(0.4 * HituyoTK(6) * 100 + 0.5) / 100
                    HituyoTAK(2) = Fix(0.92 * HituyoTK(4) * HituyoTK(5) * 100 + 0.5) / 100
                    HituyoTAK(1) = Fix(1.44 * HituyoTK(3) * 100 + 0.5) / 100
                Else
                    HituyoTAK(3) = Fix(0.28 * HituyoTK(6) * 100 + 0.5) / 100
                    HituyoTAK(2) = Fix(0.72 * HituyoTK(4) * HituyoTK(5) * 100 + 0.5) / 100
                    HituyoTAK(1) = Fix(1.16 * HituyoTK(3) * 100 + 0.5) / 100
                End If
            End If

            ' Storeys 1 and 2 each gain their correction area times the ratio of the coefficient
            ' above to their own, using the same add, scale and subtract steps as the two-storey
            ' case, again in raw units before rescaling.
            If YukamensekiKoryoChk = True Then
                SumYukaMenseki(1) = SumYukaMenseki(1) + SumKoryoHoseiMenseki(1)
                SumKoryoHoseiMenseki(1) = SumKoryoHoseiMenseki(1) * (1 - HituyoTAK(2) / HituyoTAK(1))                '床面積の目減り補正
                SumYukaMenseki(1) = SumYukaMenseki(1) - SumKoryoHoseiMenseki(1)
                SumKoryoHoseiMenseki(1) = SumKoryoHoseiMenseki(1) / 100

                SumYukaMenseki(2) = SumYukaMenseki(2) + SumKoryoHoseiMenseki(2)
                SumKoryoHoseiMenseki(2) = SumKoryoHoseiMenseki(2) * (1 - HituyoTAK(3) / HituyoTAK(2))                '床面積の目減り補正
                SumYukaMenseki(2) = SumYukaMenseki(2) - SumKoryoHoseiMenseki(2)
                SumKoryoHoseiMenseki(2) = SumKoryoHoseiMenseki(2) / 100

            End If


            For i = 1 To 3 '梁間面積、全体面積を0.9切り上げするための演算処理()
                SumYukaMensekiB(i) = SumYukaMenseki(i) / 100
                SumYukaMenseki(i) = Fix(SumYukaMenseki(i) + 0.9) / 100
            Next i

            ' Each of the three storeys independently takes the larger of its measured and default
            ' multiplier.
            If Check形状割増.Checked = False Then '形状割増による計算式の変更(表示のみ）

                If TanpenWarimasi(3) > DfTanpenWarimasi(3) Then
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(3) = (HituyoTAK(3) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * TanpenWarimasi(3) * TyokuYukaMenseki(3)
                    Else
                        HituyoTairyoku(3) = (HituyoTAK(3) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * TanpenWarimasi(3) * SumYukaMenseki(3)
                    End If
                Else
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(3) = (HituyoTAK(3) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(3) * TyokuYukaMenseki(3)
                    Else
                        HituyoTairyoku(3) = (HituyoTAK(3) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(3) * SumYukaMenseki(3)
                    End If
                End If
                If TanpenWarimasi(2) > DfTanpenWarimasi(2) Then
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * TanpenWarimasi(2) * TyokuYukaMenseki(2)
                    Else
                        HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * TanpenWarimasi(2) * SumYukaMenseki(2)
                    End If
                Else
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(2) * TyokuYukaMenseki(2)
                    Else
                        HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(2) * SumYukaMenseki(2)
                    End If
                End If
                If TanpenWarimasi(1) > DfTanpenWarimasi(1) Then
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * TanpenWarimasi(1) * TyokuYukaMenseki(1)
                    Else
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * TanpenWarimasi(1) * SumYukaMenseki(1)
                    End If
                Else
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(1) * TyokuYukaMenseki(1)
                    Else
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(1) * SumYukaMenseki(1)
                    End If
                End If
            Else
                ' With the box checked, all three storeys use only the default multipliers.
                If TyokuYukaMensekiChk = True Then
                    HituyoTairyoku(3) = (HituyoTAK(3) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(3) * TyokuYukaMenseki(3)
                    HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(2) * TyokuYukaMenseki(2)
                    HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(1) * TyokuYukaMenseki(1)
                Else
                    HituyoTairyoku(3) = (HituyoTAK(3) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(3) * SumYukaMenseki(3)
                    HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(2) * SumYukaMenseki(2)
                    HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * DfTanpenWarimasi(1) * SumYukaMenseki(1)
                End If
            End If
            ' The rounding rule is the same as above, applied to all three storeys.
            If HituyouTairyokuChk = False Then
                HituyoTairyoku(1) = Fix(HituyoTairyoku(1) * 100 + 0.5) / 100
                HituyoTairyoku(2) = Fix(HituyoTairyoku(2) * 100 + 0.5) / 100
                HituyoTairyoku(3) = Fix(HituyoTairyoku(3) * 100 + 0.5) / 100
            Else
                HituyoTairyoku(1) = Fix(HituyoTairyoku(1) * 100 + 0.9) / 100
                HituyoTairyoku(2) = Fix(HituyoTairyoku(2) * 100 + 0.9) / 100
                HituyoTairyoku(3) = Fix(HituyoTairyoku(3) * 100 + 0.9) / 100
            End If

        End If

        ' The areas shown are the same ones used in the products above, so the display matches the
        ' calculation.
        If TyokuYukaMensekiChk = True Then '床面積表示
            Label必１階床面.Text = Format(TyokuYukaMenseki(1), "0.00")
            Label必２階床面.Text = Format(TyokuYukaMenseki(2), "0.00")
            Label必３階床面.Text = Format(TyokuYukaMenseki(3), "0.00")
        Else
            Label必１階床面.Text = Format(SumYukaMenseki(1), "0.00")
            Label必２階床面.Text = Format(SumYukaMenseki(2), "0.00")
            Label必３階床面.Text = Format(SumYukaMenseki(3), "0.00")
        End If

        ' The snow term has no per-storey variation, so all three labels show the same value.
        Label必１階必耐係.Text = Format(HituyoTAK(1), "0.00") '諸数値表示
        Label必２階必耐係.Text = Format(HituyoTAK(2), "0.00")
        Label必３階必耐係.Text = Format(HituyoTAK(3), "0.00")
        Label必１階積耐係.Text = Format(SekisetuTairyoku, "0.00")
        Label必２階積耐係.Text = Format(SekisetuTairyoku, "0.00")
        Label必３階積耐係.Text = Format(SekisetuTairyoku, "0.00")

        ' Each label shows the same multiplier that was chosen for its storey's product.
        If Check形状割増.Checked = False Then
            If TanpenWarimasi(1) > DfTanpenWarimasi(1) Then
                Label必１階形割.Text = Format(TanpenWarimasi(1), "0.00")
            Else
                Label必１階形割.Text = Format(DfTanpenWarimasi(1), "0.00")
            End If
            If TanpenWarimasi(2) > DfTanpenWarimasi(2) Then
                Label必２階形割.Text = Format(TanpenWarimasi(2), "0.00")
            Else
                Label必２階形割.Text = Format(DfTanpenWarimasi(2), "0.00")
            End If
            If TanpenWarimasi(3) > DfTanpenWarimasi(3) Then
                Label必３階形割.Text = Format(TanpenWarimasi(3), "0.00")
            Else
                Label必３階形割.Text = Format(DfTanpenWarimasi(3), "0.00")
            End If
        Else
            Label必１階形割.Text = Format(DfTanpenWarimasi(1), "0.00")
            Label必２階形割.Text = Format(DfTanpenWarimasi(2), "0.00")
            Label必３階形割.Text = Format(DfTanpenWarimasi(3), "0.00")
        End If

        ' Storey 3 shows 0 for one and two storeys because it was reset and never computed.
        Label必１階Qr.Text = Format(HituyoTairyoku(1), "0.00")
        Label必２階Qr.Text = Format(HituyoTairyoku(2), "0.00")
        Label必３階Qr.Text = Format(HituyoTairyoku(3), "0.00")
        ' Only storey 1's label is replaced, and only when KonKozoWarimasi is exactly 1.2.
        ' HituyoTairyoku(1) itself keeps its computed value.
        If KonKozoWarimasi = 1.2 Then
            Label必１階Qr.Text = "診断外"
        End If

        ' For a single storey, HituyoTK, Rf1 and Rf2 stay at 0 from the reset. Rf2 also stays at 0
        ' for two storeys.
        Label必Rf1数値.Text = Format(Rf1, "0.00")
        Label必Rf2数値.Text = Format(Rf2, "0.00")
        ' K1 and K2 are filled only for two storeys and K3 to K6 only for three, so each building
        ' type shows zeros in the labels it does not use.
        Label必K1数値.Text = Format(HituyoTK(1), "0.00")
        Label必K2数値.Text = Format(HituyoTK(2), "0.00")
        Label必K3数値.Text = Format(HituyoTK(3), "0.00")
        Label必K4数値.Text = Format(HituyoTK(4), "0.00")
        Label必K5数値.Text = Format(HituyoTK(5), "0.00")
        Label必K6数値.Text = Format(HituyoTK(6), "0.00")
    End Sub

End Class
