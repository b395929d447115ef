' Computes a per-floor result, HituyoTairyoku, for up to three floors and writes it and its inputs
' to the form's labels. Everything passes through shared fields of the form: span extents, floor
' areas, roof type, Kaidate and several multipliers are read, and the area and correction arrays
' are rewritten in place, so they must hold fresh raw values before each call. Kaidate sets how
' many floors are computed: 0 gives floor 1 only, 1 gives floors 1 and 2, and 2 gives floors 1 to
' 3. Each result is a base coefficient plus SekisetuTairyoku, times the multipliers, a
' TanpenWarimasi factor and an area, rounded to two decimals.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in fixed stages: span factors, snow term, per-floor coefficients and areas, per-floor
    ''' products, rounding, then label output. Each stage reads what an earlier stage stored in form
    ''' fields, so the order must be kept.
    ''' </summary>
    Private Sub HituyoTairyokuCheck3()

        Dim i As Integer

        ' With no floor-1 area the method returns before clearing anything, so the arrays and
        ' labels keep the values from the previous run.
        If SumYukaMenseki(1) = 0 Then
            Exit Sub
        End If

        ' Slot 0 is cleared as well as floors 1 to 3, so floors above the computed count show 0.00
        ' for both the result and the coefficient.
        For i = 0 To 3
            HituyoTairyoku(i) = 0
            HituyoTAK(i) = 0
        Next

        '形状割増してない場合でも偏芯は考慮する。
        For i = 1 To 3
            ' The factor depends on the span difference on each axis. A zero difference on either
            ' axis is tested first and gives 0. Otherwise a difference under 4000 on either axis
            ' gives 1.13, and only when both are 4000 or more does it stay 1. Example: X spans 0
            ' and 3000 with Y spans 0 and 5000 give differences of 3000 and 5000, so 1.13. Because
            ' the zero test wins, an X difference of 0 with a Y difference of 3000 yields 0, not
            ' 1.13.
            If (Math.Abs(MaxWidthX1(i) - MaxWidthX2(i)) = 0 Or Math.Abs(MaxWidthY1(i) - MaxWidthY2(i)) = 0) Then
                TanpenWarimasi(i) = 0
            ElseIf Math.Abs(MaxWidthX1(i) - MaxWidthX2(i)) < 4000 Or Math.Abs(MaxWidthY1(i) - MaxWidthY2(i)) < 4000 Then
                TanpenWarimasi(i) = 1.13
            Else
                TanpenWarimasi(i) = 1
            End If
        Next i

        ' Floors above the computed range are reset to 1. With Kaidate 0 even floor 1 is reset, so
        ' the span test never affects a single-floor result. With 1 or 2, the lower computed
        ' floors keep their tested values.
        If Module1.Kaidate = 0 Then
            TanpenWarimasi(1) = 1
            TanpenWarimasi(2) = 1
            TanpenWarimasi(3) = 1
        ElseIf Kaidate = 1 Then
            TanpenWarimasi(2) = 1
            TanpenWarimasi(3) = 1
        ElseIf Kaidate = 2 Then
            TanpenWarimasi(3) = 1
        End If

        ' The term is 0.26 times SekisetuHukasa, cut to two decimals. Example: depth 1.5 gives
        ' 0.39, scaled to 39, plus 0.01 gives 39.01, cut to 39, then back to 0.39. The small nudge
        ' stops a product such as 38.9999 from truncating to 0.38. Any other TasetuTiku value
        ' leaves the term at 0.
        If TasetuTiku = 2 Then
            '全面添え付けの場合
            SekisetuTairyoku = Fix((0.26 * SekisetuHukasa) * 100 + 0.01) / 100
        Else
            SekisetuTairyoku = 0
        End If


        ' A Kaidate other than 0, 1 or 2 matches no branch here. All results and coefficients then
        ' stay zero, and SumYukaMenseki is left unconverted.
        If Kaidate = 0 Then
            If SumYukaMenseki(1) = 0 Then
                Exit Sub
            End If

            '必要耐震性能Rf
            If YaneSyurui = 2 Then
                '金属板
                HituyoTAK(1) = 0.64
            ElseIf YaneSyurui = 1 Then
                'スレート
                HituyoTAK(1) = 0.4
            Else
                '瓦
                HituyoTAK(1) = 0.28
            End If

            '床面積の小数点以下切り上げ & // 単位換算(cm2→m2 　）
            For i = 1 To 3
                ' SumYukaMensekiB keeps the plain divided area. SumYukaMenseki is first raised
                ' with Fix(x + 0.9), which lifts any fraction of 0.1 or more to the next whole
                ' number and drops smaller ones. Example: 1234.2 becomes 12.35 and 1234.05 becomes
                ' 12.34. The array is overwritten, so a second call without reloading it would
                ' divide again.
                SumYukaMensekiB(i) = SumYukaMenseki(i) / 100
                SumYukaMenseki(i) = Fix(SumYukaMenseki(i) + 0.9) / 100
            Next i

            '必要耐震性能床面積考慮
            If Check形状割増.Checked = False Then

                ' The tested TanpenWarimasi is used only when Check形状割増 is off and the tested
                ' value exceeds DfTanpenWarimasi. Otherwise the default is used, so a tested 0
                ' never wins against a default of zero or more.
                If TanpenWarimasi(1) > DfTanpenWarimasi(1) Then

                    ' The area is TyokuYukaMenseki, taken as stored and not converted here, when
                    ' that flag is set; otherwise it is the converted SumYukaMenseki. Example with
                    ' every multiplier at 1, no snow term, coefficient 0.28 and area 50: 0.28 × 50
                    ' = 14.00.
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * TanpenWarimasi(1) * TyokuYukaMenseki(1)
                    Else
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * TanpenWarimasi(1) * SumYukaMenseki(1)
                    End If

                Else
                        If TyokuYukaMensekiChk = True Then
                            HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * _
                                JibanBairitu * DfTanpenWarimasi(1) * TyokuYukaMenseki(1)
                        Else
                            HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * _
                                JibanBairitu * DfTanpenWarimasi(1) * SumYukaMenseki(1)
                        End If
                End If


            Else
                '形状割増の場合は偏芯率を標準にする。
                If TyokuYukaMensekiChk = True Then
                    HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * _
                        JibanBairitu * DfTanpenWarimasi(1) * TyokuYukaMenseki(1)
                Else
                    HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * _
                        JibanBairitu * DfTanpenWarimasi(1) * SumYukaMenseki(1)
                End If
            End If

            ' Two-decimal rounding. Without the flag, Fix(x*100 + 0.5) rounds half up. With it, +
            ' 0.9 rounds up whenever the part past the second decimal is 0.001 or more. Example:
            ' 14.123 gives 14.12 the first way and 14.13 the second.
            If HituyouTairyokuChk = False Then
                HituyoTairyoku(1) = Fix(HituyoTairyoku(1) * 100 + 0.5) / 100
            Else
                HituyoTairyoku(1) = Fix(HituyoTairyoku(1) * 100 + 0.9) / 100
            End If

        ElseIf Kaidate = 1 Then
            '1階建ての場合
            If YaneSyurui = 2 Then
                '金属板
                HituyoTAK(2) = 0.78
                ' Floor 1 gets the larger coefficient, and this pair also sets the ratio used in
                ' the area correction below.
                HituyoTAK(1) = 1.41
            ElseIf YaneSyurui = 1 Then
                'スレート
                HituyoTAK(2) = 0.53
                HituyoTAK(1) = 1.06
            Else
                '瓦
                HituyoTAK(2) = 0.37
                HituyoTAK(1) = 0.83
            End If

            ' The correction area is first added in full, then the share (1 −
            ' HituyoTAK(2)/HituyoTAK(1)) is taken off again. Floor 1 therefore gains the
            ' correction × HituyoTAK(2)/HituyoTAK(1). Example: coefficients 0.37 and 0.83 with a
            ' correction of 100 give a ratio of about 0.446, so the stored correction becomes
            ' about 55.42 and floor 1 grows by about 44.58. This runs before the unit loop, so
            ' areas are still raw here, and the stored correction is then divided by 100 like the
            ' areas below.
            If YukamensekiKoryoChk = True Then
                SumYukaMenseki(1) = SumYukaMenseki(1) + SumKoryoHoseiMenseki(1)
                SumKoryoHoseiMenseki(1) = SumKoryoHoseiMenseki(1) * (1 - HituyoTAK(2) / HituyoTAK(1))
                SumYukaMenseki(1) = SumYukaMenseki(1) - SumKoryoHoseiMenseki(1)
                SumKoryoHoseiMenseki(1) = SumKoryoHoseiMenseki(1) / 100
            End If

            '床面積の小数点以下切り上げ & // 単位換算(cm2→m2 　）
            For i = 1 To 3
                ' Same conversion as in the single-floor case. It now runs after the floor-1
                ' correction, so the rounding includes the added area.
                SumYukaMensekiB(i) = SumYukaMenseki(i) / 100
                SumYukaMenseki(i) = Fix(SumYukaMenseki(i) + 0.9) / 100
            Next i


            ' Floor 2 uses the same factor and area selection as floor 1. The floors do not read
            ' each other's results, so the order in which they are computed does not change them.
            If Check形状割増.Checked = False Then

                If TanpenWarimasi(2) > DfTanpenWarimasi(2) Then
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * _
                            JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * TanpenWarimasi(2) * TyokuYukaMenseki(2)
                    Else
                        HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * _
                            JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * TanpenWarimasi(2) * SumYukaMenseki(2)
                    End If
                Else
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * _
                            JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * DfTanpenWarimasi(2) * TyokuYukaMenseki(2)
                    Else
                        HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * _
                            JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * DfTanpenWarimasi(2) * SumYukaMenseki(2)
                    End If
                End If


            Else
                If TyokuYukaMensekiChk = True Then
                    HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * _
                        JisinTiikiKeisu * Kouzoutai * _
                        JibanBairitu * DfTanpenWarimasi(2) * TyokuYukaMenseki(2)
                Else
                    HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * _
                        JisinTiikiKeisu * Kouzoutai * _
                        JibanBairitu * DfTanpenWarimasi(2) * SumYukaMenseki(2)
                End If
            End If

            ' Floor 1 repeats the selection with its own tested factor, which keeps its span-test
            ' value under this Kaidate.
            If Check形状割増.Checked = False Then

                If TanpenWarimasi(1) > DfTanpenWarimasi(1) Then
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * TanpenWarimasi(1) * TyokuYukaMenseki(1)
                    Else
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * TanpenWarimasi(1) * SumYukaMenseki(1)
                    End If
                Else
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * DfTanpenWarimasi(1) * TyokuYukaMenseki(1)
                    Else
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * DfTanpenWarimasi(1) * SumYukaMenseki(1)
                    End If
                End If

            Else
                If TyokuYukaMensekiChk = True Then
                    HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * _
                        JibanBairitu * DfTanpenWarimasi(1) * TyokuYukaMenseki(1)
                Else
                    HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * _
                        JibanBairitu * DfTanpenWarimasi(1) * SumYukaMenseki(1)
                End If
            End If

            ' Both computed floors are rounded the same way, and floor 3 stays at the zero set at
            ' the start.
            If HituyouTairyokuChk = False Then
                HituyoTairyoku(1) = Fix(HituyoTairyoku(1) * 100 + 0.5) / 100
                HituyoTairyoku(2) = Fix(HituyoTairyoku(2) * 100 + 0.5) / 100
            Else
                HituyoTairyoku(1) = Fix(HituyoTairyoku(1) * 100 + 0.9) / 100
                HituyoTairyoku(2) = Fix(HituyoTairyoku(2) * 100 + 0.9) / 100
            End If

        ElseIf Kaidate = 2 Then

            ' With three floors the coefficients rise toward floor 1. Each adjacent pair feeds the
            ' correction of the lower floor.
            If YaneSyurui = 2 Then
                '金属板
                HituyoTAK(3) = 0.91
                HituyoTAK(2) = 1.59
                HituyoTAK(1) = 2.07
            ElseIf YaneSyurui = 1 Then
                'スレート
                HituyoTAK(3) = 0.62
                HituyoTAK(2) = 1.25
                HituyoTAK(1) = 1.66
            Else
                '瓦
                HituyoTAK(3) = 0.43
                HituyoTAK(2) = 0.98
                HituyoTAK(1) = 1.34
            End If

            ' Floors 1 and 2 each get a correction from their own ratio: floor 1 uses
            ' HituyoTAK(2)/HituyoTAK(1) and floor 2 uses HituyoTAK(3)/HituyoTAK(2). Example:
            ' coefficients 0.91 and 1.59 with a floor-2 correction of 100 give a ratio of about
            ' 0.572, so floor 2 grows by about 57.23. Floor 3 gets no correction.
            If YukamensekiKoryoChk = True Then
                SumYukaMenseki(1) = SumYukaMenseki(1) + SumKoryoHoseiMenseki(1)
                SumKoryoHoseiMenseki(1) = SumKoryoHoseiMenseki(1) * (1 - HituyoTAK(2) / HituyoTAK(1))
                SumYukaMenseki(1) = SumYukaMenseki(1) - SumKoryoHoseiMenseki(1)
                SumKoryoHoseiMenseki(1) = SumKoryoHoseiMenseki(1) / 100

                SumYukaMenseki(2) = SumYukaMenseki(2) + SumKoryoHoseiMenseki(2)
                SumKoryoHoseiMenseki(2) = SumKoryoHoseiMenseki(2) * (1 - HituyoTAK(3) / HituyoTAK(2))
                SumYukaMenseki(2) = SumYukaMenseki(2) - SumKoryoHoseiMenseki(2)
                SumKoryoHoseiMenseki(2) = SumKoryoHoseiMenseki(2) / 100

            End If

            '床面積の小数点以下切り上げ & // 単位換算(cm2→m2 　）
            For i = 1 To 3
                SumYukaMensekiB(i) = SumYukaMenseki(i) / 100
                SumYukaMenseki(i) = Fix(SumYukaMenseki(i) + 0.9) / 100
            Next i

            ' Floor 3 is computed first, then floor 2, then floor 1, each with the same factor and
            ' area selection.
            If Check形状割増.Checked = False Then

                If TanpenWarimasi(3) > DfTanpenWarimasi(3) Then
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(3) = (HituyoTAK(3) + SekisetuTairyoku) * KonKozoWarimasi * _
                            JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * TanpenWarimasi(3) * TyokuYukaMenseki(3)
                    Else
                        HituyoTairyoku(3) = (HituyoTAK(3) + SekisetuTairyoku) * KonKozoWarimasi * _
                            JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * TanpenWarimasi(3) * SumYukaMenseki(3)
                    End If
                Else
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(3) = (HituyoTAK(3) + SekisetuTairyoku) * KonKozoWarimasi * _
                            JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * DfTanpenWarimasi(3) * TyokuYukaMenseki(3)
                    Else
                        HituyoTairyoku(3) = (HituyoTAK(3) + SekisetuTairyoku) * KonKozoWarimasi * _
                            JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * DfTanpenWarimasi(3) * SumYukaMenseki(3)
                    End If
                End If

            Else
                If TyokuYukaMensekiChk = True Then
                    HituyoTairyoku(3) = (HituyoTAK(3) + SekisetuTairyoku) * KonKozoWarimasi * _
                        JisinTiikiKeisu * Kouzoutai * _
                        JibanBairitu * DfTanpenWarimasi(3) * TyokuYukaMenseki(3)
                Else
                    HituyoTairyoku(3) = (HituyoTAK(3) + SekisetuTairyoku) * KonKozoWarimasi * _
                        JisinTiikiKeisu * Kouzoutai * _
                        JibanBairitu * DfTanpenWarimasi(3) * SumYukaMenseki(3)
                End If
            End If


            If Check形状割増.Checked = False Then

                If TanpenWarimasi(2) > DfTanpenWarimasi(2) Then
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * _
                            JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * TanpenWarimasi(2) * TyokuYukaMenseki(2)
                    Else
                        HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * _
                            JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * TanpenWarimasi(2) * SumYukaMenseki(2)
                    End If
                Else
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * _
                            JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * DfTanpenWarimasi(2) * TyokuYukaMenseki(2)
                    Else
                        HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * _
                            JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * DfTanpenWarimasi(2) * SumYukaMenseki(2)
                    End If
                End If
            Else
                If TyokuYukaMensekiChk = True Then
                    HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * _
                        JisinTiikiKeisu * Kouzoutai * _
                        JibanBairitu * DfTanpenWarimasi(2) * TyokuYukaMenseki(2)
                Else
                    HituyoTairyoku(2) = (HituyoTAK(2) + SekisetuTairyoku) * KonKozoWarimasi * _
                        JisinTiikiKeisu * Kouzoutai * _
                        JibanBairitu * DfTanpenWarimasi(2) * SumYukaMenseki(2)
                End If
            End If

            If Check形状割増.Checked = False Then

                If TanpenWarimasi(1) > DfTanpenWarimasi(1) Then
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * TanpenWarimasi(1) * TyokuYukaMenseki(1)
                    Else
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * TanpenWarimasi(1) * SumYukaMenseki(1)
                    End If
                Else
                    If TyokuYukaMensekiChk = True Then
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * DfTanpenWarimasi(1) * TyokuYukaMenseki(1)
                    Else
                        HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * _
                            JibanBairitu * DfTanpenWarimasi(1) * SumYukaMenseki(1)
                    End If
                End If
            Else
                If TyokuYukaMensekiChk = True Then
                    HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * _
                        JibanBairitu * DfTanpenWarimasi(1) * TyokuYukaMenseki(1)
                Else
                    HituyoTairyoku(1) = (HituyoTAK(1) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * _
                        JibanBairitu * DfTanpenWarimasi(1) * SumYukaMenseki(1)
                End If
            End If

            ' All three floors are rounded together after every product has been formed.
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

        'テキストボックス表示（小数点以下2桁まで）
        If TyokuYukaMensekiChk = True Then
            ' The area labels show the same area source that fed the products.
            Label必１階床面.Text = Format(TyokuYukaMenseki(1), "0.00")
            Label必２階床面.Text = Format(TyokuYukaMenseki(2), "0.00")
            Label必３階床面.Text = Format(TyokuYukaMenseki(3), "0.00")
        Else
            Label必１階床面.Text = Format(SumYukaMenseki(1), "0.00")
            Label必２階床面.Text = Format(SumYukaMenseki(2), "0.00")
            Label必３階床面.Text = Format(SumYukaMenseki(3), "0.00")
        End If
        Label必１階必耐係.Text = Format(HituyoTAK(1), "0.00")
        Label必２階必耐係.Text = Format(HituyoTAK(2), "0.00")
        Label必３階必耐係.Text = Format(HituyoTAK(3), "0.00")
        ' SekisetuTairyoku is a single value for the building, so all three floors show it.
        Label必１階積耐係.Text = Format(SekisetuTairyoku, "0.00")
        Label必２階積耐係.Text = Format(SekisetuTairyoku, "0.00")
        Label必３階積耐係.Text = Format(SekisetuTairyoku, "0.00")

        ' The factor labels repeat the selection made in the products, so each shown factor is the
        ' one actually multiplied in.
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

        Label必１階Qr.Text = Format(HituyoTairyoku(1), "0.00")
        Label必２階Qr.Text = Format(HituyoTairyoku(2), "0.00")
        Label必３階Qr.Text = Format(HituyoTairyoku(3), "0.00")

        ' When KonKozoWarimasi is exactly 1.2, only the floor-1 result label is replaced with the
        ' text 診断外. The computed value stays in HituyoTairyoku(1), and the test is an exact
        ' floating-point equality.
        If KonKozoWarimasi = 1.2 Then
            Label必１階Qr.Text = "診断外"
        End If


        ' Rf1, Rf2 and HituyoTK are not assigned in this method. They are displayed as they stand,
        ' and only when RyakuHituyoTairyoku is False.
        If RyakuHituyoTairyoku = False Then
            Label必Rf1数値.Text = Format(Rf1, "0.00")
            Label必Rf2数値.Text = Format(Rf2, "0.00")
            Label必K1数値.Text = Format(HituyoTK(1), "0.00")
            Label必K2数値.Text = Format(HituyoTK(2), "0.00")
            Label必K3数値.Text = Format(HituyoTK(3), "0.00")
            Label必K4数値.Text = Format(HituyoTK(4), "0.00")
            Label必K5数値.Text = Format(HituyoTK(5), "0.00")
            Label必K6数値.Text = Format(HituyoTK(6), "0.00")
        End If

    End Sub

End Class
