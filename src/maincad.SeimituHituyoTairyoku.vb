' Computes a required value Qr for up to three floors and shows the working in the form's labels.
' It first sets span factors per floor, a period ItijiSyuki and a factor Rttt. Then, for as many
' floors as Kaidate selects, it fills the shared HituyoQD table from SumKakuMenseki, values read
' from Sekoreikaju with Val, and SekisetuTuika. Within each branch the steps must run in order:
' each floor's own load, then the load it carries from floors above, then α, A and C, and finally
' Qr. The Qr values are copied into HituyoTairyoku, and the table is shown on the labels.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub SeimituHituyoTairyoku()

        Dim i As Integer, j As Integer
        Dim dfTnp As Single


        ' Every cell of the four-by-twenty-four table is cleared first. Floors that the chosen
        ' Kaidate branch does not fill, and A values skipped when α is not positive, therefore
        ' read as 0 in HituyoTairyoku and in the labels at the end.
        For j = 0 To 3
            For i = 0 To 23
                HituyoQD(j, i) = 0
            Next
        Next
        For i = 1 To 3                              '短辺割増係数

            ' A zero span in either direction gives 0. Otherwise the smaller of the two spans
            ' picks the band, because Or fires on either test: spans of 3500 and 8000 give 1.3,
            ' and 5000 and 7000 give 1.15.
            If Math.Abs(MaxWidthX1(i) - MaxWidthX2(i)) = 0 Or Math.Abs(MaxWidthY1(i) - MaxWidthY2(i)) = 0 Then
                TanpenWarimasi(i) = 0
            ElseIf Math.Abs(MaxWidthX1(i) - MaxWidthX2(i)) < 4000 Or Math.Abs(MaxWidthY1(i) - MaxWidthY2(i)) < 4000 Then
                TanpenWarimasi(i) = 1.3
            ElseIf Math.Abs(MaxWidthX1(i) - MaxWidthX2(i)) < 6000 Or Math.Abs(MaxWidthY1(i) - MaxWidthY2(i)) < 6000 Then
                TanpenWarimasi(i) = 1.15
            Else
                TanpenWarimasi(i) = 1.0
            End If
        Next
        ' Only floors that exist under Kaidate keep a computed factor, and the rest are forced to
        ' 1. DfTanpenWarimasi2 is what column 6 of the table takes, so these branches decide that
        ' column. Kaidate values other than 0, 1 and 2 leave DfTanpenWarimasi2 as an earlier call
        ' left it.
        If Kaidate = 0 Then
            TanpenWarimasi(1) = 1.0#
            TanpenWarimasi(2) = 1.0#
            TanpenWarimasi(3) = 1.0#
            DfTanpenWarimasi2(1) = 1.0#
            DfTanpenWarimasi2(2) = 1.0#
            DfTanpenWarimasi2(3) = 1.0#
        ElseIf Kaidate = 1 Then
            TanpenWarimasi(2) = 1.0#
            TanpenWarimasi(3) = 1.0#
            ' With the checkbox clear, the larger of the span factor and DfTanpenWarimasi(1) is
            ' kept, so 1.3 against 1.15 gives 1.3. With it checked, DfTanpenWarimasi(1) is taken
            ' as it is and the spans are ignored.
            If Check形状割増.Checked = False Then
                If TanpenWarimasi(1) > DfTanpenWarimasi(1) Then
                    DfTanpenWarimasi2(1) = TanpenWarimasi(1)
                Else
                    DfTanpenWarimasi2(1) = DfTanpenWarimasi(1)
                End If
            Else
                DfTanpenWarimasi2(1) = DfTanpenWarimasi(1)
            End If
            DfTanpenWarimasi2(2) = 1.0#
            DfTanpenWarimasi2(3) = 1.0#
        ElseIf Kaidate = 2 Then
            TanpenWarimasi(3) = 1.0#
            ' Same rule as for one upper floor, applied separately to floors 1 and 2.
            If Check形状割増.Checked = False Then
                If TanpenWarimasi(1) > DfTanpenWarimasi(1) Then
                    DfTanpenWarimasi2(1) = TanpenWarimasi(1)
                Else
                    DfTanpenWarimasi2(1) = DfTanpenWarimasi(1)
                End If
                If TanpenWarimasi(2) > DfTanpenWarimasi(2) Then
                    DfTanpenWarimasi2(2) = TanpenWarimasi(2)
                Else
                    DfTanpenWarimasi2(2) = DfTanpenWarimasi(2)
                End If
            Else
                DfTanpenWarimasi2(1) = DfTanpenWarimasi(1)
                DfTanpenWarimasi2(2) = DfTanpenWarimasi(2)
            End If
            DfTanpenWarimasi2(3) = 1.0#
        End If
        ' Other JibanSyurui values leave dfTnp at 0, which sends any positive ItijiSyuki to the
        ' last branch below and gives Rttt 0.
        If JibanSyurui = 0 Then
            dfTnp = 0.4
        ElseIf JibanSyurui = 1 Then
            dfTnp = 0.6
        ElseIf JibanSyurui = 2 Then
            dfTnp = 0.8
        End If
        ' With KonKozoWarimasi not 1, the expression reduces to 0.02 times SaikoTakasa plus 0.01
        ' times the value of Sekoreikaju(3). For a height of 8 and an entry of 4, dfk is 0.5 and
        ' ItijiSyuki is 0.025 times 8, which is 0.2.
        If KonKozoWarimasi = 1 Then
            ItijiSyuki = SaikoTakasa * 0.03
        Else
            Dim dfk As Object
            dfk = Val(Sekoreikaju(3)) / SaikoTakasa         '(7)　基礎杭工法
            ItijiSyuki = (0.02 + 0.01 * dfk) * SaikoTakasa
        End If
        ' Three bands that meet without a jump: 1 below dfTnp, a parabola falling to 0.8 at twice
        ' dfTnp, then 1.6 times dfTnp over the period. With dfTnp 0.6, a period of 0.9 gives 1 -
        ' 0.2*0.25 = 0.95, and a period of 1.5 gives 0.96/1.5 = 0.64.
        If ItijiSyuki < dfTnp Then
            Rttt = 1
        ElseIf ItijiSyuki < 2 * dfTnp Then
            Rttt = 1 - 0.2 * ((ItijiSyuki / dfTnp - 1) ^ 2)
        Else
            Rttt = 1.6 * dfTnp / ItijiSyuki
        End If

        ' Kaidate 0 fills row 1 and a few row 0 cells. Row 0 values such as columns 5, 11 and 23
        ' are never added into any floor total in this method, in any branch.
        If Kaidate = 0 Then
            HituyoQD(0, 0) = SumKakuMenseki(0, 0)
            HituyoQD(1, 1) = SumKakuMenseki(1, 1)
            HituyoQD(1, 18) = SumKakuMenseki(1, 3)
            HituyoQD(0, 2) = Val(Sekoreikaju(53)) / 2           'k外周長
            HituyoQD(1, 3) = Val(Sekoreikaju(53)) / 2           'k外周長
            HituyoQD(0, 4) = Val(Sekoreikaju(54))               'kー階外周形状用壁面積
            HituyoQD(1, 20) = Val(Sekoreikaju(62))              'kー階地中外周用壁面積
            HituyoQD(0, 6) = 1                                  'k割増先行率を計算
            HituyoQD(1, 6) = DfTanpenWarimasi2(1)               'k割増後行率を計算
            Label精必１階形割.Text = Format(DfTanpenWarimasi2(1), "0.00")
            Label精必２階形割.Visible = False
            Label精必３階形割.Visible = False
            ' Fix(x*100 + 0.9)/100 rounds up to two decimals unless the part past the hundredths
            ' is under 0.001. For example, 12.341 becomes 1235.0 and so 12.35, while 12.3405
            ' becomes 1234.95 and so 12.34. C values use the same pattern with 1000 for three
            ' decimals.
            HituyoQD(0, 5) = Fix(HituyoQD(0, 0) * (HituyoQD(0, 2) + HituyoQD(0, 4)) * 100 + 0.9) / 100   '耐震必要耐力計算

            HituyoQD(0, 23) = Fix(HituyoQD(0, 0) * HituyoQD(0, 2) * 100 + 0.9) / 100   '水平区面積

            ' Column 6 is always 1 in this branch, because Kaidate 0 sets DfTanpenWarimasi2(1) to
            ' 1, so multiplying by it here and in column 10 changes nothing.
            HituyoQD(1, 22) = Fix(HituyoQD(1, 18) * HituyoQD(1, 20) * HituyoQD(1, 6) * 100 + 0.9) / 100   '地下区面積

            HituyoQD(1, 7) = Val(Sekoreikaju(52))               'ー階地中(仮)
            HituyoQD(1, 8) = SekisetuTuika                      'ー階積雪区域追加(仮)
            HituyoQD(1, 9) = Fix(HituyoQD(1, 3) * HituyoQD(1, 6) * HituyoQD(1, 1) * 100 + 0.9) / 100   'ー階屋根面積
            HituyoQD(1, 10) = Fix((HituyoQD(1, 7) + HituyoQD(1, 8)) * HituyoQD(1, 6) * HituyoQD(1, 1) * 100 + 0.9) / 100   'ー階地中+積雪
            HituyoQD(0, 11) = HituyoQD(0, 5)                    '上階計用
            ' Row 11 is a floor's own load and row 12 is what it carries. With no floor above they
            ' are equal.
            HituyoQD(1, 11) = HituyoQD(1, 9) + HituyoQD(1, 10) + HituyoQD(1, 22)
            HituyoQD(1, 12) = HituyoQD(1, 11)
            HituyoQD(1, 13) = 1                                    'α値算定
            HituyoQD(1, 14) = 1                                    'A'値算定

            ' C is the product of the region, structure, Rttt, 0.2 and C0 factors, rounded to
            ' three decimals. For floor 1 in every branch it has no A factor, since A is set to 1.
            HituyoQD(1, 15) = Fix((JisinTiikiKeisu * Kouzoutai * Rttt * 0.2 * C0sendanryoku) * 1000 + 0.9) / 1000  'c値算定
            HituyoQD(1, 16) = Fix((HituyoQD(1, 12) * HituyoQD(1, 15) * JibanBairitu) * 100 + 0.9) / 100     'Qr(必要耐力)の算定
        ElseIf Kaidate = 1 Then
            HituyoQD(0, 0) = SumKakuMenseki(0, 0)
            HituyoQD(1, 0) = SumKakuMenseki(1, 0)
            HituyoQD(1, 1) = SumKakuMenseki(1, 1)
            HituyoQD(2, 1) = SumKakuMenseki(2, 1)
            HituyoQD(1, 17) = SumKakuMenseki(1, 2)
            HituyoQD(1, 18) = SumKakuMenseki(1, 3)
            HituyoQD(2, 18) = SumKakuMenseki(2, 3)
            HituyoQD(0, 2) = Val(Sekoreikaju(53)) / 2           'ー階外周長
            HituyoQD(1, 2) = Val(Sekoreikaju(56)) / 2           '二階外周長
            HituyoQD(1, 3) = Val(Sekoreikaju(53)) / 2           'ー階内周長
            HituyoQD(2, 3) = Val(Sekoreikaju(56)) / 2           '二階内周長
            HituyoQD(0, 4) = Val(Sekoreikaju(54))               'kー階外周形状用壁面積
            HituyoQD(1, 4) = Val(Sekoreikaju(57))               '二階外周形状用壁面積
            HituyoQD(1, 19) = Val(Sekoreikaju(63))              'ー階内周地中壁面積
            HituyoQD(1, 20) = Val(Sekoreikaju(62))              'ー階地中外周壁面積
            HituyoQD(2, 20) = Val(Sekoreikaju(64))              '二階地中外周壁面積
            HituyoQD(0, 6) = 1                                  '一階割増先行率を計算
            HituyoQD(1, 6) = DfTanpenWarimasi2(1)               '一階割増後行率を計算
            HituyoQD(2, 6) = DfTanpenWarimasi2(2)               '二階割増後行率を計算
            Label精必１階形割.Text = Format(DfTanpenWarimasi2(1), "0.00")
            Label精必２階形割.Text = Format(DfTanpenWarimasi2(2), "0.00")
            Label精必２階形割.Visible = True
            Label精必３階形割.Visible = False
            HituyoQD(0, 5) = Fix(HituyoQD(0, 0) * (HituyoQD(0, 2) + HituyoQD(0, 4)) * 100 + 0.9) / 100   '耐震必要耐力計算
            ' Floor 1's column 5 adds the halved Sekoreikaju(56) and Sekoreikaju(53) values and
            ' the column 4 wall value, then multiplies by the column 0 area total.
            HituyoQD(1, 5) = Fix(HituyoQD(1, 0) * (HituyoQD(1, 2) + HituyoQD(1, 3) + HituyoQD(1, 4)) * 100 + 0.9) / 100
            HituyoQD(0, 23) = Fix(HituyoQD(0, 0) * HituyoQD(0, 2) * 100 + 0.9) / 100   '水平区面積
            HituyoQD(1, 23) = Fix(HituyoQD(1, 0) * (HituyoQD(1, 2) + HituyoQD(1, 3)) * HituyoQD(1, 6) * 100 + 0.9) / 100
            HituyoQD(1, 21) = Fix(HituyoQD(1, 17) * HituyoQD(1, 19) * 100 + 0.9) / 100
            HituyoQD(1, 22) = Fix(HituyoQD(1, 18) * HituyoQD(1, 20) * 100 + 0.9) / 100
            HituyoQD(2, 22) = Fix(HituyoQD(2, 18) * HituyoQD(2, 20) * 100 + 0.9) / 100
            HituyoQD(1, 7) = Val(Sekoreikaju(52))               'ー階地中(仮)
            HituyoQD(2, 7) = Val(Sekoreikaju(55))               '二階地中(仮)
            HituyoQD(1, 8) = SekisetuTuika                      'ー階積雪区域追加(仮)
            HituyoQD(2, 8) = SekisetuTuika                      '二階積雪区域追加(仮)
            HituyoQD(1, 9) = Fix(HituyoQD(1, 3) * HituyoQD(1, 1) * HituyoQD(1, 6) * 100 + 0.9) / 100   'ー階屋根面積
            HituyoQD(2, 9) = Fix(HituyoQD(2, 3) * HituyoQD(2, 1) * HituyoQD(2, 6) * 100 + 0.9) / 100   '二階屋根面積
            HituyoQD(1, 10) = Fix((HituyoQD(1, 7) + HituyoQD(1, 8)) * HituyoQD(1, 1) * 100 + 0.9) / 100  'ー階地中+積雪
            HituyoQD(2, 10) = Fix((HituyoQD(2, 7) + HituyoQD(2, 8)) * HituyoQD(2, 1) * 100 + 0.9) / 100   '二階地中+積雪
            HituyoQD(0, 11) = HituyoQD(0, 5)                    '上階計用
            ' All row 11 totals must exist before row 12 is built. The top floor's total has no
            ' column 5 or column 21 term.
            HituyoQD(1, 11) = HituyoQD(1, 5) + HituyoQD(1, 9) + HituyoQD(1, 10) + HituyoQD(1, 21) + HituyoQD(1, 22)
            HituyoQD(2, 11) = HituyoQD(2, 9) + HituyoQD(2, 10) + HituyoQD(2, 22)
            ' Row 12 accumulates from the top down, so floor 1 carries its own load plus floor
            ' 2's.
            HituyoQD(1, 12) = HituyoQD(1, 11) + HituyoQD(2, 11)                            '必要耐力計算分布先行率計算時
            HituyoQD(2, 12) = HituyoQD(2, 11)
            HituyoQD(1, 13) = 1                                    'α値算定
            ' α for floor 2 is its carried load divided by floor 1's, up-rounded. A floor 1 load
            ' that is not positive falls back to α 1, which avoids dividing by zero. A zero floor
            ' 2 load gives Fix(0.9)/100, which is α 0.
            If HituyoQD(1, 12) > 0 Then
                HituyoQD(2, 13) = Fix(HituyoQD(2, 12) / HituyoQD(1, 12) * 100 + 0.9) / 100   'α値算定
            Else
                HituyoQD(2, 13) = 1
            End If
            HituyoQD(1, 14) = 1                                    'A'値算定
            ' A = 1 + (1/√α − α)·2T/(1 + 3T), where T is ItijiSyuki. For α 0.4 and T 0.2: 1.5811 −
            ' 0.4 = 1.1811, and 1.1811 times 0.4/1.6 = 0.2953, giving 1.2953, stored as 1.30. When
            ' α is not positive the cell keeps its cleared 0, so floor 2's C and Qr become 0.
            If HituyoQD(2, 13) > 0 Then
                HituyoQD(2, 14) = Fix((1 + (1 / Math.Sqrt(HituyoQD(2, 13)) - HituyoQD(2, 13)) * 2 * ItijiSyuki / (1 + 3 * ItijiSyuki)) * 100 + 0.9) / 100    'A'値算定
            End If
            ' Floor 2's C is floor 1's base product scaled by floor 2's A before rounding, not
            ' floor 1's rounded C times A.
            HituyoQD(1, 15) = Fix((JisinTiikiKeisu * Kouzoutai * Rttt * 0.2 * C0sendanryoku) * 1000 + 0.9) / 1000  'c値算定
            HituyoQD(2, 15) = Fix((JisinTiikiKeisu * Kouzoutai * Rttt * 0.2 * C0sendanryoku * HituyoQD(2, 14)) * 1000 + 0.9) / 1000  'c値算定
            HituyoQD(1, 16) = Fix((HituyoQD(1, 12) * HituyoQD(1, 15) * JibanBairitu) * 100 + 0.9) / 100     'Qr(必要耐力)の算定
            HituyoQD(2, 16) = Fix((HituyoQD(2, 12) * HituyoQD(2, 15) * JibanBairitu) * 100 + 0.9) / 100     'Qr(必要耐力)の算定
        Else
            HituyoQD(0, 0) = SumKakuMenseki(0, 0)
            HituyoQD(1, 0) = SumKakuMenseki(1, 0)
            HituyoQD(2, 0) = SumKakuMenseki(2, 0)
            HituyoQD(1, 1) = SumKakuMenseki(1, 1)
            HituyoQD(2, 1) = SumKakuMenseki(2, 1)
            HituyoQD(3, 1) = SumKakuMenseki(3, 1)
            HituyoQD(1, 17) = SumKakuMenseki(1, 2)
            HituyoQD(2, 17) = SumKakuMenseki(2, 2)
            HituyoQD(1, 18) = SumKakuMenseki(1, 3)
            HituyoQD(2, 18) = SumKakuMenseki(2, 3)
            HituyoQD(3, 18) = SumKakuMenseki(3, 3)
            HituyoQD(0, 2) = Val(Sekoreikaju(53)) / 2           'ー階外周長
            HituyoQD(1, 2) = Val(Sekoreikaju(56)) / 2           '二階外周長
            HituyoQD(2, 2) = Val(Sekoreikaju(59)) / 2           '三階外周長
            HituyoQD(1, 3) = Val(Sekoreikaju(53)) / 2           'ー階内周長
            HituyoQD(2, 3) = Val(Sekoreikaju(56)) / 2           '二階内周長
            HituyoQD(3, 3) = Val(Sekoreikaju(59)) / 2           '三階内周長
            HituyoQD(0, 4) = Val(Sekoreikaju(54))               'kー階外周形状用壁面積
            HituyoQD(1, 4) = Val(Sekoreikaju(57))               '二階外周形状用壁面積
            HituyoQD(2, 4) = Val(Sekoreikaju(60))               '三階外周形状用壁面積
            HituyoQD(1, 19) = Val(Sekoreikaju(63))              'ー階内周地中壁面積
            HituyoQD(2, 19) = Val(Sekoreikaju(65))              'ニ階内周地中壁面積
            HituyoQD(1, 20) = Val(Sekoreikaju(62))              'ー階地中外周壁面積
            HituyoQD(2, 20) = Val(Sekoreikaju(64))              '二階地中外周壁面積
            HituyoQD(3, 20) = Val(Sekoreikaju(66))              '三階地中外周壁面積
            HituyoQD(0, 6) = 1                                  '一階割増先行率を計算
            HituyoQD(1, 6) = DfTanpenWarimasi2(1)               '一階割増後行率を計算
            HituyoQD(2, 6) = DfTanpenWarimasi2(2)               '二階割増後行率を計算
            HituyoQD(3, 6) = DfTanpenWarimasi2(3)               '三階割増後行率を計算
            Label精必１階形割.Text = Format(DfTanpenWarimasi2(1), "0.00")
            Label精必２階形割.Text = Format(DfTanpenWarimasi2(2), "0.00")
            Label精必３階形割.Text = Format(DfTanpenWarimasi2(3), "0.00")
            Label精必２階形割.Visible = True
            Label精必３階形割.Visible = True
            HituyoQD(0, 5) = Fix(HituyoQD(0, 0) * (HituyoQD(0, 2) + HituyoQD(0, 4)) * 100 + 0.9) / 100   '耐震必要耐力計算
            HituyoQD(1, 5) = Fix(HituyoQD(1, 0) * (HituyoQD(1, 2) + HituyoQD(1, 3) + HituyoQD(1, 4)) * 100 + 0.9) / 100
            HituyoQD(2, 5) = Fix(HituyoQD(2, 0) * (HituyoQD(2, 2) + HituyoQD(2, 3) + HituyoQD(2, 4)) * 100 + 0.9) / 100
            HituyoQD(0, 23) = Fix(HituyoQD(0, 0) * HituyoQD(0, 2) * 100 + 0.9) / 100   '水平区面積
            ' Unlike floor 1's column 5, column 23 scales the two perimeter halves by the floor's
            ' column 6 factor and leaves out the column 4 wall value.
            HituyoQD(1, 23) = Fix(HituyoQD(1, 0) * ((HituyoQD(1, 2) + HituyoQD(1, 3)) * HituyoQD(1, 6)) * 100 + 0.9) / 100
            HituyoQD(2, 23) = Fix(HituyoQD(2, 0) * ((HituyoQD(2, 2) + HituyoQD(2, 3)) * HituyoQD(2, 6)) * 100 + 0.9) / 100
            HituyoQD(1, 21) = Fix(HituyoQD(1, 17) * HituyoQD(1, 19) * 100 + 0.9) / 100
            HituyoQD(2, 21) = Fix(HituyoQD(2, 17) * HituyoQD(2, 19) * 100 + 0.9) / 100
            HituyoQD(1, 22) = Fix(HituyoQD(1, 18) * HituyoQD(1, 20) * 100 + 0.9) / 100
            HituyoQD(2, 22) = Fix(HituyoQD(2, 18) * HituyoQD(2, 20) * 100 + 0.9) / 100
            HituyoQD(3, 22) = Fix(HituyoQD(3, 18) * HituyoQD(3, 20) * 100 + 0.9) / 100

            HituyoQD(1, 7) = Val(Sekoreikaju(52))               'ー階地中(仮)
            HituyoQD(2, 7) = Val(Sekoreikaju(55))               '二階地中(仮)
            HituyoQD(3, 7) = Val(Sekoreikaju(58))               '三階地中(仮)
            HituyoQD(1, 8) = SekisetuTuika                      'ー階積雪区域追加(仮)
            HituyoQD(2, 8) = SekisetuTuika                      '二階積雪区域追加(仮)
            HituyoQD(3, 8) = SekisetuTuika                      '三階積雪区域追加(仮)
            HituyoQD(1, 9) = Fix(HituyoQD(1, 3) * HituyoQD(1, 1) * HituyoQD(1, 6) * 100 + 0.9) / 100   'ー階屋根面積
            HituyoQD(2, 9) = Fix(HituyoQD(2, 3) * HituyoQD(2, 1) * HituyoQD(2, 6) * 100 + 0.9) / 100   '二階屋根面積
            HituyoQD(3, 9) = Fix(HituyoQD(3, 3) * HituyoQD(3, 1) * HituyoQD(3, 6) * 100 + 0.9) / 100   '三階屋根面積
            HituyoQD(1, 10) = Fix((HituyoQD(1, 7) + HituyoQD(1, 8)) * HituyoQD(1, 1) * 100 + 0.9) / 100  'ー階地中+積雪
            HituyoQD(2, 10) = Fix((HituyoQD(2, 7) + HituyoQD(2, 8)) * HituyoQD(2, 1) * 100 + 0.9) / 100   '二階地中+積雪
            HituyoQD(3, 10) = Fix((HituyoQD(3, 7) + HituyoQD(3, 8)) * HituyoQD(3, 1) * 100 + 0.9) / 100   '三階地中+積雪
            HituyoQD(0, 11) = HituyoQD(0, 5)                    '上階計用
            HituyoQD(1, 11) = HituyoQD(1, 5) + HituyoQD(1, 9) + HituyoQD(1, 10) + HituyoQD(1, 21) + HituyoQD(1, 22)
            HituyoQD(2, 11) = HituyoQD(2, 5) + HituyoQD(2, 9) + HituyoQD(2, 10) + HituyoQD(2, 21) + HituyoQD(2, 22)
            HituyoQD(3, 11) = HituyoQD(3, 9) + HituyoQD(3, 10) + HituyoQD(3, 22)
            ' Row 12 sums every floor at or above: floor 1 carries all three floors, floor 2
            ' carries floors 2 and 3, and floor 3 carries only itself.
            HituyoQD(1, 12) = HituyoQD(1, 11) + HituyoQD(2, 11) + HituyoQD(3, 11)
            HituyoQD(2, 12) = HituyoQD(2, 11) + HituyoQD(3, 11)    '必要耐力計算分布先行率計算時
            HituyoQD(3, 12) = HituyoQD(3, 11)
            HituyoQD(1, 13) = 1                                    'α値算定
            ' Both α values are ratios to floor 1's carried load. Carried loads of 100, 60 and 25
            ' give α 0.60 for floor 2 and 0.25 for floor 3.
            If HituyoQD(1, 12) > 0 Then
                HituyoQD(2, 13) = Fix(HituyoQD(2, 12) / HituyoQD(1, 12) * 100 + 0.9) / 100   'α値算定
                HituyoQD(3, 13) = Fix(HituyoQD(3, 12) / HituyoQD(1, 12) * 100 + 0.9) / 100   'α値算定
            Else
                HituyoQD(2, 13) = 1
                HituyoQD(3, 13) = 1
            End If
            HituyoQD(1, 14) = 1                                    'A'値算定
            If HituyoQD(2, 13) > 0 Then
                HituyoQD(2, 14) = Fix((1 + (1 / Math.Sqrt(HituyoQD(2, 13)) - HituyoQD(2, 13)) * 2 * ItijiSyuki / (1 + 3 * ItijiSyuki)) * 100 + 0.9) / 100    'A'値算定
            End If
            ' Floor 3's A uses the same formula independently of floor 2. A zero α leaves it at 0,
            ' which zeroes that floor's C and Qr.
            If HituyoQD(3, 13) > 0 Then
                HituyoQD(3, 14) = Fix((1 + (1 / Math.Sqrt(HituyoQD(3, 13)) - HituyoQD(3, 13)) * 2 * ItijiSyuki / (1 + 3 * ItijiSyuki)) * 100 + 0.9) / 100    'A'値算定
            End If
            HituyoQD(1, 15) = Fix((JisinTiikiKeisu * Kouzoutai * Rttt * 0.2 * C0sendanryoku) * 1000 + 0.9) / 1000  'c値算定
            HituyoQD(2, 15) = Fix((JisinTiikiKeisu * Kouzoutai * Rttt * 0.2 * C0sendanryoku * HituyoQD(2, 14)) * 1000 + 0.9) / 1000  'c値算定
            HituyoQD(3, 15) = Fix((JisinTiikiKeisu * Kouzoutai * Rttt * 0.2 * C0sendanryoku * HituyoQD(3, 14)) * 1000 + 0.9) / 1000  'c値算定
            ' Qr is carried load times C times JibanBairitu, up-rounded to two decimals. For a
            ' load of 100, C 0.2 and JibanBairitu 1, Qr is 20.00.
            HituyoQD(1, 16) = Fix((HituyoQD(1, 12) * HituyoQD(1, 15) * JibanBairitu) * 100 + 0.9) / 100     'Qr(必要耐力)の算定
            HituyoQD(2, 16) = Fix((HituyoQD(2, 12) * HituyoQD(2, 15) * JibanBairitu) * 100 + 0.9) / 100     'Qr(必要耐力)の算定
            HituyoQD(3, 16) = Fix((HituyoQD(3, 12) * HituyoQD(3, 15) * JibanBairitu) * 100 + 0.9) / 100     'Qr(必要耐力)の算定
        End If
        ' Floors not filled by the chosen branch copy 0 here from the cleared table.
        HituyoTairyoku(1) = HituyoQD(1, 16)
        HituyoTairyoku(2) = HituyoQD(2, 16)
        HituyoTairyoku(3) = HituyoQD(3, 16)
        ' With KakuMensekiKeisan set, the shown area adds columns 0 and 1 in full, column 2 at
        ' 0.4, and column 3 scaled by MaxKoyaTakasa over 2.1. For 50, 10, 5 and 4 with a height of
        ' 1.05, that is 50 + 10 + 2 + 2 = 64.00. These floor area labels are display only, and
        ' nothing above reads them.
        If KakuMensekiKeisan = True Then
            '床の高さによる補正(UP)
            Label精必１階床面.Text = Format(SumKakuMenseki(1, 0) + SumKakuMenseki(1, 1) + SumKakuMenseki(1, 2) * 0.4 + SumKakuMenseki(1, 3) * MaxKoyaTakasa(1) / 2.1, "0.00")
            Label精必２階床面.Text = Format(SumKakuMenseki(2, 0) + SumKakuMenseki(2, 1) + SumKakuMenseki(2, 2) * 0.4 + SumKakuMenseki(2, 3) * MaxKoyaTakasa(2) / 2.1, "0.00")
            Label精必３階床面.Text = Format(SumKakuMenseki(3, 0) + SumKakuMenseki(3, 1) + SumKakuMenseki(3, 2) * 0.4 + SumKakuMenseki(3, 3) * MaxKoyaTakasa(3) / 2.1, "0.00")
        Else
            If TyokuYukaMensekiChk = True Then
                Label精必１階床面.Text = Format(TyokuYukaMenseki(1), "0.00")
                Label精必２階床面.Text = Format(TyokuYukaMenseki(2), "0.00")
                Label精必３階床面.Text = Format(TyokuYukaMenseki(3), "0.00")
            Else
                Label精必１階床面.Text = Format(SumYukaMenseki(1), "0.00")
                Label精必２階床面.Text = Format(SumYukaMenseki(2), "0.00")
                Label精必３階床面.Text = Format(SumYukaMenseki(3), "0.00")

            End If
        End If

        ' The result labels are written for all three floors regardless of Kaidate, so absent
        ' floors show 0.00. Only the 形割 labels are hidden for those floors.
        Label精必１階支重.Text = Format(HituyoQD(1, 12), "0.00")
        Label精必２階支重.Text = Format(HituyoQD(2, 12), "0.00")
        Label精必３階支重.Text = Format(HituyoQD(3, 12), "0.00")
        Label精必１階α.Text = Format(HituyoQD(1, 13), "0.00")
        Label精必２階α.Text = Format(HituyoQD(2, 13), "0.00")
        Label精必３階α.Text = Format(HituyoQD(3, 13), "0.00")
        Label精必１階Ａ.Text = Format(HituyoQD(1, 14), "0.00")
        Label精必２階Ａ.Text = Format(HituyoQD(2, 14), "0.00")
        Label精必３階Ａ.Text = Format(HituyoQD(3, 14), "0.00")
        ' C is formatted to three decimals to match the thousandths rounding it was computed with.
        Label精必１階Ｃ.Text = Format(HituyoQD(1, 15), "0.000")
        Label精必２階Ｃ.Text = Format(HituyoQD(2, 15), "0.000")
        Label精必３階Ｃ.Text = Format(HituyoQD(3, 15), "0.000")
        Label精必１階Qr.Text = Format(HituyoQD(1, 16), "0.00")
        Label精必２階Qr.Text = Format(HituyoQD(2, 16), "0.00")
        Label精必３階Qr.Text = Format(HituyoQD(3, 16), "0.00")
        ' Rttt is shown once because every floor's C uses the same value.
        Label精必耐Rt.Text = Format(Rttt, "0.00")
    End Sub
End Class
