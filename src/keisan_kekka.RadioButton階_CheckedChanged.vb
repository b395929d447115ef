Partial Public Class keisan_kekka
    Inherits System.Windows.Forms.Form

#Region "RadioButton　階"
    '-------------------------------------------------------------------------------
    '　RadioButton階変更
    '-------------------------------------------------------------------------------
    Private Sub RadioButton階_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio１階.CheckedChanged, Radio２階.CheckedChanged, Radio３階.CheckedChanged

        ' Builds every result panel for one floor. Arrays are indexed by floor number 1 to 3
        ' (station + 1); MukaikoKabeRitu alone takes station itself as its second index.
        Dim sKekka(), sKekkaY() As String
        ' Holds the plain ratio of judged strength over required strength. Under TaiShindan 1 it
        ' only picks which score formula runs; the number shown is always recomputed from the raw
        ' figures, multiplied by 100 before truncation.
        Dim ATAI As Double
        ' station keeps its default of 0 when Tag matches none of 1, 2, 3, so the first floor is
        ' shown with no button marked.
        Dim i, station As Integer
        ' sCol holds the ListView3 values in slots 0 to 9. sColX and sColY hold wall strength in
        ' slot 0 and the eccentricity figures in slots 1 to 6.
        Dim sCol(10), sColX(10), sColY(10) As String
        ' j is used twice. First it is the Kouzoutai caption placed in ListView3's unit row. Then
        ' it is the scratch text for every wall-list cell, and each wall row starts by overwriting
        ' it with that row's position.
        Dim j As String
        ' Six slots each, one per data column of ListView8 and ListView9: wall strength, other
        ' strength, placement, deterioration, held strength and score.
        ReDim sKekka(5), sKekkaY(5)
        ' The # suffix types the literal as Double. Both later uses of ATAI assign it before
        ' reading it, so this start value never reaches a score.
        ATAI = 0.0#
        ' j must start empty, because the Kouzoutai caption below keeps this value when Kouzoutai
        ' is none of 1, 1.25 or 1.5.
        j = ""

        ' All three are reset before the chosen one is set to Popup, so exactly one floor button
        ' looks pressed.
        Radio１階.FlatStyle = FlatStyle.Standard
        Radio２階.FlatStyle = FlatStyle.Standard
        Radio３階.FlatStyle = FlatStyle.Standard
        ' CheckedChanged fires for the button losing its check as well as for the one gaining it.
        ' Checked is not tested, so each call rebuilds the whole display for its own Tag. Tag is
        ' compared late-bound with 1, 2 and 3.
        Select Case sender.tag
            ' Tags 1, 2 and 3 map to station 0, 1 and 2. That lets station + 1 pick the floor in
            ' every one-based array below, while the wall-list Select Case near the end branches
            ' on station itself.
            Case 1
                Radio１階.FlatStyle = FlatStyle.Popup
                station = 0
            Case 2
                Radio２階.FlatStyle = FlatStyle.Popup
                station = 1
            Case 3
                Radio３階.FlatStyle = FlatStyle.Popup
                station = 2
        End Select

        'Maxコード用の入力チェックルーチン
        '-- 各種入力チェック --
        If station < 3 Then

            ' A floor with zero area leaves at once. Nothing is cleared, so the previous floor's
            ' lists stay on screen and HyojiKaisu is not updated. The test uses SumYukaMenseki
            ' even when the area shown comes from the angle or evaluation figures.
            If SumYukaMenseki(station + 1) = 0 Then Exit Sub

            '-- 計算結果を表示する --
            '  １－１：床面積
            If KakuMensekiKeisan = True Then
                '角度モード
                sCol(0) = Format(SumKakuMenseki(station + 1, 0) + SumKakuMenseki(station + 1, 1) + SumKakuMenseki(station + 1, 2) * 0.4 + SumKakuMenseki(station + 1, 3) * MaxKoyaTakasa(station + 1) / 2.1, "0.00")
            ElseIf TyokuYukaMensekiChk = True Then
                '直交モード
                '[評価用面積]
                sCol(0) = Format(TyokuYukaMenseki(station + 1), "0.00")
            Else
                '直交モード
                '[床面積]
                sCol(0) = Format(SumYukaMenseki(station + 1), "0.00")
            End If

            '  １－２：支持重量
            If maincad.Check非木造割増.Checked = True And station + 1 = 1 Then
                ' Only on the first floor with the non-wood premium box ticked does this text
                ' replace the required strength. It lands in the last ListView3 column, under
                ' 必要耐力.
                sCol(6) = "診断外"
            Else
                ' The required strength shown here is also the divisor for both score cells below.
                ' When it is zero or negative, those cells are blanked instead of divided.
                sCol(6) = Format(HituyoTairyoku(station + 1), "0.00")
            End If

            '_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/
            '  ２－１：壁耐力
            '  X方向
            If TaiShindan = 1 Then
                ' Under TaiShindan 1 the wall strength total includes the miscellaneous walls.
                ' Otherwise only SumKabeRyo is shown.
                sColX(0) = Format(SumKabeRyoXK(station + 1) + SumZatuKabeRyoXK(station + 1), "0.00")
                ' The Y total mirrors X, walls plus miscellaneous walls. It reaches the screen
                ' through Label19 when the eccentricity check box is off.
                sColY(0) = Format(SumKabeRyoYK(station + 1) + SumZatuKabeRyoYK(station + 1), "0.00")
            Else
                ' Any TaiShindan other than 1 shows the wall total alone, with no miscellaneous
                ' share added.
                sColX(0) = Format(SumKabeRyoXK(station + 1), "0.00")
                ' Y counterpart of the wall-only total. Label19 reads it when the eccentricity
                ' check is off.
                sColY(0) = Format(SumKabeRyoYK(station + 1), "0.00")
            End If
            '[評価用]
            sKekka(4) = Format(HanteiKabeRyoXK(station + 1), "0.00")
            ' A required strength of zero or less leaves the score blank instead of dividing by
            ' it.
            If HituyoTairyoku(station + 1) > 0 Then
                ' Both score formulas multiply by 100 before Fix, so truncation acts on
                ' hundredths, then divide by 100 again. The cell therefore always holds a figure
                ' with two decimals.
                If TaiShindan = 1 Then
                    ' This ratio is never formatted. It is only compared with 0.999 and 1.0, so it
                    ' affects the display solely by choosing the branch below.
                    ATAI = HanteiKabeRyoXK(station + 1) / HituyoTairyoku(station + 1)
                    ' A ratio from 0.999 up to just below 1 is truncated without the nudge, so it
                    ' shows 0.99 and never 1.00.
                    If ATAI >= 0.999 And ATAI < 1.0 Then
                        ' Held 9.995 over required 10 gives a ratio of 0.9995, so this branch
                        ' runs. 99.95 truncates to 99 and the cell shows 0.99.
                        sKekka(5) = Format(Fix(HanteiKabeRyoXK(station + 1) * 100 / HituyoTairyoku(station + 1)) / 100, "0.00")
                    Else
                        ' The added 0.01 works on hundredths, so a ratio within 0.0001 below the
                        ' next hundredth is raised to it. 1.04995 shows 1.05, while 1.0498 gives
                        ' 104.98 + 0.01 = 104.99 and shows 1.04. Held 10.5 over required 10 shows
                        ' 1.05.
                        sKekka(5) = Format(Fix(HanteiKabeRyoXK(station + 1) * 100 / HituyoTairyoku(station + 1) + 0.01) / 100, "0.00")
                    End If
                ElseIf TaiShindan = 2 Then
                    ' TaiShindan 2 adds 0.1 on the hundredths instead, raising anything within
                    ' 0.001 below the next hundredth. 0.9992 gives 99.92 + 0.1 = 100.02 and shows
                    ' 1.00. For any other TaiShindan the score slot is left unset.
                    sKekka(5) = Format(Fix(HanteiKabeRyoXK(station + 1) * 100 / HituyoTairyoku(station + 1) + 0.1) / 100, "0.00")
                End If
            Else
                ' The blank string still fills the score column, so ListView8's value row keeps
                ' six cells even when no required strength is known.
                sKekka(5) = ""
            End If

            '  Y方向
            '[評価用]
            sKekkaY(4) = Format(HanteiKabeRyoYK(station + 1), "0.00")
            ' Same score rules as the X direction, using HanteiKabeRyoYK.
            If HituyoTairyoku(station + 1) > 0 Then
                ' The Y score divides by the same required strength as X, since HituyoTairyoku
                ' holds one value per floor, not one per direction.
                If TaiShindan = 1 Then
                    ' Like the X ratio, this is only compared with 0.999 and 1.0 and never shown.
                    ATAI = HanteiKabeRyoYK(station + 1) / HituyoTairyoku(station + 1)
                    If ATAI >= 0.999 And ATAI < 1.0 Then
                        ' Held 19.99 over required 20 gives 0.9995, which lands here. 99.95
                        ' truncates to 99 and the Y score shows 0.99.
                        sKekkaY(5) = Format(Fix(HanteiKabeRyoYK(station + 1) * 100 / HituyoTairyoku(station + 1)) / 100, "0.00")
                    Else
                        ' Held 21 over required 20 gives 105 + 0.01 = 105.01. That truncates to
                        ' 105 and shows 1.05.
                        sKekkaY(5) = Format(Fix(HanteiKabeRyoYK(station + 1) * 100 / HituyoTairyoku(station + 1) + 0.01) / 100, "0.00")
                    End If
                ElseIf TaiShindan = 2 Then
                    ' Held 15 over required 20 gives 75 + 0.1 = 75.1. That truncates to 75 and
                    ' shows 0.75.
                    sKekkaY(5) = Format(Fix(HanteiKabeRyoYK(station + 1) * 100 / HituyoTairyoku(station + 1) + 0.1) / 100, "0.00")
                End If
            Else
                ' An empty Y score keeps ListView9's value row as wide as the X row.
                sKekkaY(5) = ""
            End If

            '  ４－１：弾力半径
            If TaiShindan = 1 Then
                '官庁[一般(官庁２次)]診断
                '---１－１：必要耐力
                sCol(1) = Format(HituyoTAK(station + 1), "0.00")
                '---１－２：積雪耐力
                sCol(2) = Format(SekisetuTairyoku, "0.00")
                '---１―３：地域係数
                sCol(3) = Format(JisinTiikiKeisu, "0.00")
                '---２―１：珪酸、粘土セメント改良地盤
                sCol(4) = Format(JibanBairitu, "0.00")
                '---偏心充足計算でない場合
                If maincad.Check形状割増.Checked = False Then

                    '-------１－６：形状割増　割増係数
                    If TanpenWarimasi(station + 1) > DfTanpenWarimasi(station + 1) Then
                        ' Unless the shape-premium box is ticked, the larger of the computed and
                        ' the default premium is shown. Ticking the box always shows the default.
                        sCol(5) = Format(TanpenWarimasi(station + 1), "0.00")
                    Else
                        ' The test above is strictly greater, so a computed premium equal to the
                        ' default also lands here and the default is shown.
                        sCol(5) = Format(DfTanpenWarimasi(station + 1), "0.00")
                    End If
                Else
                    '----１－６：形状割増　割増係数　★
                    sCol(5) = Format(DfTanpenWarimasi(station + 1), "0.00")
                End If

                '----３－３：剛心距離Y
                sCol(7) = Format(JusinY(station + 1) / 1000, "0.000")
                '----３－４：剛心距離X
                sCol(8) = Format(JusinX(station + 1) / 1000, "0.000")
                '----１階非木造割増
                sCol(9) = Format(KonKozoWarimasi, "0.00")

                '  ４－２：剛性率
                '----剛性率X
                sColX(1) = Format(SumKabeKryoriXK(station + 1), "0.0")
                ' TaiShindan 1 reads the K-suffixed arrays; the other branch reads the same
                ' figures from the arrays without K. Distances are stored in mm and shown in m
                ' with three decimals, e.g. 4550 shows 4.550.
                sColX(2) = Format(DanryokuHankeiXK(station + 1), "0.000")
                ' The X set is paired with the Y-axis offset. Its eccentricity figures use
                ' GosinYK, which ListView4 labels 剛心距離Ｙ.
                sColX(3) = Format(GosinYK(station + 1) / 1000, "0.000")
                ' The eccentric distance is stored in mm and shown in metres, like the offset
                ' above.
                sColX(4) = Format(HensinKyoriXK(station + 1) / 1000, "0.000")
                ' The torsion sum is not put in ListView4. It goes to Label17, and only when
                ' TairyokuKeisan is below 3.
                sColX(5) = Format(SumKabeNejiriXK(station + 1), "0.0")
                ' The eccentricity ratio has no unit, so it skips the /1000 applied to the
                ' distances and keeps three decimals.
                sColX(6) = Format(HensinRituXK(station + 1), "0.000")

                '----剛性率Y
                sColY(1) = Format(SumKabeKryoriYK(station + 1), "0.0")
                ' The Y set mirrors X. Its offset comes from GosinXK, which ListView5 shows under
                ' 剛心距離Ｘ.
                sColY(2) = Format(DanryokuHankeiYK(station + 1), "0.000")
                sColY(3) = Format(GosinXK(station + 1) / 1000, "0.000")
                sColY(4) = Format(HensinKyoriYK(station + 1) / 1000, "0.000")
                sColY(5) = Format(SumKabeNejiriYK(station + 1), "0.0")
                ' This fills the last row of ListView5, 偏心率.
                sColY(6) = Format(HensinRituYK(station + 1), "0.000")

                '  ２－２：軸組配置

                '  ３－１：偏心チェック
                '-------X方向
                If TaiShindanKOHO = 2 Then
                    ' With TaiShindanKOHO 2 the column share is split out. The wall slot gets
                    ' SumKabeRyo minus SumHasiraRyo, and the other-strength slot gets the column
                    ' share itself.
                    sKekka(0) = Format(SumKabeRyoXK(station + 1) - SumHasiraRyoXK(station + 1), "0.00")
                    '-------X方向 柱負担
                    sKekka(1) = Format(SumHasiraRyoXK(station + 1), "0.00")
                Else
                    ' Under TaiShindan 1 without TaiShindanKOHO 2, the wall slot keeps the full
                    ' SumKabeRyo and nothing is subtracted from it.
                    sKekka(0) = Format(SumKabeRyoXK(station + 1), "0.00")
                    '-------X方向 雑壁
                    If SonotaTrykChk = False Then
                        ' Without SonotaTrykChk the other strength is the required strength times
                        ' the direction's ratio (first index 0 = X, 1 = Y), truncated to two
                        ' decimals. 33.33 × 0.25 = 8.3325 shows 8.33.
                        sKekka(1) = Format(Fix(HituyoTairyoku(station + 1) * MukaikoKabeRitu(0, station) * 100) / 100, "0.00")
                    Else
                        ' With SonotaTrykChk the other strength is the summed miscellaneous walls
                        ' instead of the estimate.
                        sKekka(1) = Format(SumZatuKabeRyoXK(station + 1), "0.00")
                    End If
                End If
                '-------X方向
                sKekka(2) = Format(HaitiTeigenX(station + 1), "0.000")

                ' With RekkaHokyoChk the deterioration factor is capped at 0.90. Both directions
                ' read the single WWWRekaTeigen value, so X and Y always show the same factor.
                If RekkaHokyoChk And WWWRekaTeigen > 0.9 Then
                    ' The cap writes literal text instead of formatting a number. At exactly 0.9
                    ' the Else branch also formats to 0.90, so the cell looks the same on either
                    ' side of the limit.
                    sKekka(3) = "0.90"
                Else
                    ' Without the check box, or with a factor of 0.9 or less, the stored factor is
                    ' shown with two decimals.
                    sKekka(3) = Format(WWWRekaTeigen, "0.00")
                End If

                '-------Y方向
                If TaiShindanKOHO = 2 Then
                    ' With the column share split out, the Y wall cell shows walls net of columns.
                    ' The next line shows the columns, so the two cells add back to SumKabeRyoYK.
                    sKekkaY(0) = Format(SumKabeRyoYK(station + 1) - SumHasiraRyoYK(station + 1), "0.00")
                    '-------Y方向 柱負担
                    sKekkaY(1) = Format(SumHasiraRyoYK(station + 1), "0.00")
                Else
                    ' Under TaiShindan 1 the Y wall cell starts with the full total. The
                    ' eccentricity-check subtraction further down may still reduce it before
                    ' ListView9 is filled.
                    sKekkaY(0) = Format(SumKabeRyoYK(station + 1), "0.00")
                    '-------Y方向 雑壁
                    If SonotaTrykChk = False Then
                        ' Same estimate as the X direction, using the Y ratio in row 1 of
                        ' MukaikoKabeRitu.
                        sKekkaY(1) = Format(Fix(HituyoTairyoku(station + 1) * MukaikoKabeRitu(1, station) * 100) / 100, "0.00")
                    Else
                        ' When SonotaTrykChk is set, the summed Y miscellaneous walls replace the
                        ' estimate from the required strength.
                        sKekkaY(1) = Format(SumZatuKabeRyoYK(station + 1), "0.00")
                    End If
                End If
                '-------Y方向
                sKekkaY(2) = Format(HaitiTeigenY(station + 1), "0.000")

                ' This is the same cap as for X, applied to the shared WWWRekaTeigen.
                If RekkaHokyoChk And WWWRekaTeigen > 0.9 Then
                    sKekkaY(3) = "0.90"
                Else
                    sKekkaY(3) = Format(WWWRekaTeigen, "0.00")
                End If
            Else
                ' Outside TaiShindan 1 the two slots always add up to SumKabeRyo: wall minus
                ' columns plus columns, or wall minus miscellaneous plus miscellaneous. A wall
                ' total of 30.00 with 5.00 of miscellaneous walls shows 25.00 and 5.00.
                If TaiShindanKOHO = 2 Then
                    ' Here both directions are filled side by side, unlike the TaiShindan 1
                    ' branch, which handles X and Y in separate blocks.
                    sKekka(0) = Format(SumKabeRyoXK(station + 1) - SumHasiraRyoXK(station + 1), "0.00")
                    sKekkaY(0) = Format(SumKabeRyoYK(station + 1) - SumHasiraRyoYK(station + 1), "0.00")
                    '-------X方向 柱負担
                    sKekka(1) = Format(SumHasiraRyoXK(station + 1), "0.00")
                    ' The column shares fill the other-strength cells of both directions.
                    sKekkaY(1) = Format(SumHasiraRyoYK(station + 1), "0.00")
                Else
                    ' The miscellaneous walls are subtracted here. The later subtraction for the
                    ' eccentricity check needs TaiShindan 1, so it never applies on top of this
                    ' one.
                    sKekka(0) = Format(SumKabeRyoXK(station + 1) - SumZatuKabeRyoXK(station + 1), "0.00")
                    sKekkaY(0) = Format(SumKabeRyoYK(station + 1) - SumZatuKabeRyoYK(station + 1), "0.00")
                    '-------X方向 雑壁
                    sKekka(1) = Format(SumZatuKabeRyoXK(station + 1), "0.00")
                    ' The Y miscellaneous walls, the same amount just taken out of the Y wall
                    ' cell.
                    sKekkaY(1) = Format(SumZatuKabeRyoYK(station + 1), "0.00")
                End If
                '２入力係数算定
                If TairyokuKeisan = 1 Then
                    '　１－１：床面積
                    sCol(1) = Format(HituyoQD(station + 1, 12), "0.00")
                    '　１－２：必要耐力
                    sCol(2) = Format(HituyoQD(station + 1, 15), "0.000")
                    '　１－３：地域係数
                    sCol(3) = Format(JisinTiikiKeisu, "0.00")
                    '　２－１：軟弱地盤割増
                    sCol(4) = Format(JibanBairitu, "0.00")

                    '------１－６：形状割増　割増係数

                    If maincad.Check形状割増.Checked = False Then
                        '割増計算をするかどうか
                        If TanpenWarimasi(station + 1) > DfTanpenWarimasi(station + 1) Then
                            ' The premium choice repeats the TaiShindan 1 rule in both
                            ' TairyokuKeisan branches.
                            sCol(5) = Format(TanpenWarimasi(station + 1), "0.00")
                        Else
                            sCol(5) = Format(DfTanpenWarimasi(station + 1), "0.00")
                        End If

                    Else
                        '----１－６：形状割増　割増係数　★
                        sCol(5) = Format(DfTanpenWarimasi(station + 1), "0.00")
                    End If

                    '　３－３：偏心チェック
                    '-------剛心距離 Y方向
                    sCol(7) = Format(JusinY(station + 1) / 1000, "0.000")
                    '-------剛心距離 X方向
                    sCol(8) = Format(JusinX(station + 1) / 1000, "0.000")

                    '１階の非木造割増表示 KonKozoWarimasi'
                    sCol(9) = Format(KonKozoWarimasi, "0.00")
                Else
                    '-------１－１：床面積
                    sCol(1) = Format(HituyoTAK(station + 1), "0.00")
                    '-------１－２：積雪耐力
                    sCol(2) = Format(SekisetuTairyoku, "0.00")
                    '-------１－３：地域係数
                    sCol(3) = Format(JisinTiikiKeisu, "0.00")
                    '-------２－１：軟弱地盤割増
                    sCol(4) = Format(JibanBairitu, "0.00")

                    '------１－６：形状割増　割増係数

                    If maincad.Check形状割増.Checked = False Then
                        '割増計算をするかどうか
                        If TanpenWarimasi(station + 1) > DfTanpenWarimasi(station + 1) Then
                            sCol(5) = Format(TanpenWarimasi(station + 1), "0.00")
                        Else
                            sCol(5) = Format(DfTanpenWarimasi(station + 1), "0.00")
                        End If

                    Else
                        '----１－６：形状割増　割増係数　★
                        sCol(5) = Format(DfTanpenWarimasi(station + 1), "0.00")
                    End If

                    '　３－３：偏心チェック
                    '-------剛心距離 Y方向
                    sCol(7) = Format(JusinY(station + 1) / 1000, "0.000")
                    '-------剛心距離 X方向
                    sCol(8) = Format(JusinX(station + 1) / 1000, "0.000")

                    '１階の非木造割増表示 KonKozoWarimasi'
                    sCol(9) = Format(KonKozoWarimasi, "0.00")
                End If
                '４剛性率
                '  ４－２：剛性率
                sColX(1) = Format(SumKabeKryoriX(station + 1), "0.0")
                ' Outside TaiShindan 1 the eccentricity figures come from the arrays without K,
                ' with the same mm-to-m conversion.
                sColX(2) = Format(DanryokuHankeiX(station + 1), "0.000")
                ' Offsets are stored in mm and divided by 1000 so the lists show metres. For
                ' example, 3640 shows 3.640.
                sColX(3) = Format(GosinY(station + 1) / 1000, "0.000")
                sColX(4) = Format(HensinKyoriX(station + 1) / 1000, "0.000")
                ' As in the K branch, the torsion sum reaches only Label17.
                sColX(5) = Format(SumKabeNejiriX(station + 1), "0.0")
                sColX(6) = Format(HensinRituX(station + 1), "0.000")

                ' The Y set comes from the arrays without K and feeds ListView5 and Label20.
                sColY(1) = Format(SumKabeKryoriY(station + 1), "0.0")
                sColY(2) = Format(DanryokuHankeiY(station + 1), "0.000")
                sColY(3) = Format(GosinX(station + 1) / 1000, "0.000")
                sColY(4) = Format(HensinKyoriY(station + 1) / 1000, "0.000")
                sColY(5) = Format(SumKabeNejiriY(station + 1), "0.0")
                sColY(6) = Format(HensinRituY(station + 1), "0.000")


                '  ３－１：偏心チェック
                '-------X方向
                sKekka(2) = Format(GoseiTeigenX(station + 1, 3), "0.000")
                ' Outside TaiShindan 1, slots 2 and 3 hold GoseiTeigen (column 3) and FepHensin in
                ' place of the placement and deterioration factors, both with three decimals.
                sKekka(3) = Format(FepHensinX(station + 1), "0.000")

                '-------Y方向
                sKekkaY(2) = Format(GoseiTeigenY(station + 1, 3), "0.000")
                sKekkaY(3) = Format(FepHensinY(station + 1), "0.000")

            End If

            '★★一応　１階非木造割増の場合　但し　官庁診断より耐震診断の時 2011/04/04
            If station = 0 And KonKozoWarimasi = 1.2 Then
                ' Only the first floor with KonKozoWarimasi exactly 1.2 hides groups 4 to 8. The
                ' comparison is an exact match on the stored value.
                GroupBox4.Visible = False
                ' Hiding happens each time floor 1 is shown. Moving to another floor reaches the
                ' Else branch, which makes groups 4 to 7 visible again.
                GroupBox5.Visible = False
                GroupBox6.Visible = False
                GroupBox7.Visible = False
                GroupBox8.Visible = False
            Else
                ' Groups 4 to 7 are set visible every time, undoing any hiding done for floor 1.
                GroupBox4.Visible = True
                GroupBox5.Visible = True
                GroupBox6.Visible = True
                GroupBox7.Visible = True
                ' GroupBox8 is shown again only for TairyokuKeisan 3. In other modes it keeps
                ' whatever visibility it already had.
                If TairyokuKeisan = 3 Then GroupBox8.Visible = True
            End If


            '------------------------------------------------
            '  １－１：床面積　
            '------------------------------------------------
            ListView3.Clear()
            ' The first column is 1 pixel wide, which hides the empty item text, so every value
            ' sits in a subitem. Rows 0 and 1 are headers and units, row 2 holds the values, and
            ' row 3 holds the distances.
            ListView3.Columns.Add("", 1, HorizontalAlignment.Left)
            ' Eight 84-pixel columns follow the 1-pixel one, one for each of the eight subitems
            ' added to rows 0 to 3.
            ListView3.Columns.Add("", 84, HorizontalAlignment.Center)
            ListView3.Columns.Add("", 84, HorizontalAlignment.Center)
            ListView3.Columns.Add("", 84, HorizontalAlignment.Center)
            ListView3.Columns.Add("", 84, HorizontalAlignment.Center)
            ListView3.Columns.Add("", 84, HorizontalAlignment.Center)
            ListView3.Columns.Add("", 84, HorizontalAlignment.Center)
            ListView3.Columns.Add("", 84, HorizontalAlignment.Center)
            ListView3.Columns.Add("", 84, HorizontalAlignment.Center)

            ' This header set goes with the HituyoQD values, which fill the second and third
            ' columns when TairyokuKeisan is 1 outside TaiShindan 1.
            If TaiShindan = 2 And TairyokuKeisan = 1 Then

                ' Row 0 holds the headers. Each Items.Add creates the row that the following lines
                ' address by index, so after Clear the rows must be added in the order 0, 1, 2, 3.
                ListView3.Items.Add("")
                ListView3.Items(0).SubItems.Add("床面積")
                ListView3.Items(0).SubItems.Add("支持重量")
                ListView3.Items(0).SubItems.Add("剪断調整係数")
                ListView3.Items(0).SubItems.Add("地域係数")
                ListView3.Items(0).SubItems.Add("軟弱地盤係数")
                ListView3.Items(0).SubItems.Add("１階非木造")
                ListView3.Items(0).SubItems.Add("形状割増係数")
                ListView3.Items(0).SubItems.Add("必要耐力")

                ' The control colour sets the header row apart from the value rows below it.
                ListView3.Items(0).BackColor = Color.FromKnownColor(KnownColor.Control)

                ' The caption is 0.20 times Kouzoutai: 1 gives 0.20Ci, 1.25 gives 0.25Ci and 1.5
                ' gives 0.30Ci.
                If Kouzoutai = 1 Then
                    j = "0.20Ｃi"
                ElseIf Kouzoutai = 1.25 Then
                    j = "0.25Ｃi"
                ElseIf Kouzoutai = 1.5 Then
                    j = "0.30Ｃi"
                End If

                ' Row 1 holds units. j lands in the third cell, under 剪断調整係数, so that label
                ' follows the Kouzoutai setting.
                ListView3.Items.Add("")
                ListView3.Items(1).SubItems.Add("㎡")
                ListView3.Items(1).SubItems.Add("Ｗ  kN")
                ListView3.Items(1).SubItems.Add(j)
                ListView3.Items(1).SubItems.Add("Ｚ")
                ListView3.Items(1).SubItems.Add("")
                ListView3.Items(1).SubItems.Add("割増係数")
                ListView3.Items(1).SubItems.Add("")
                ListView3.Items(1).SubItems.Add("Ｑr  kN")
                ' The unit row gets the same colour as the header row.
                ListView3.Items(1).BackColor = Color.FromKnownColor(KnownColor.Control)

            Else

                ' In every other mode the second and third columns are headed as required-strength
                ' and snow coefficients. These are the HituyoTAK and SekisetuTairyoku values that
                ' fill sCol(1) and sCol(2) in the TaiShindan 1 branch and whenever TairyokuKeisan
                ' is not 1.
                ListView3.Items.Add("")
                ListView3.Items(0).SubItems.Add("床面積")
                ListView3.Items(0).SubItems.Add("必要耐力係数")
                ListView3.Items(0).SubItems.Add("積雪耐力係数")
                ListView3.Items(0).SubItems.Add("地域係数")
                ListView3.Items(0).SubItems.Add("軟弱地盤係数")
                ListView3.Items(0).SubItems.Add("１階非木造")
                ListView3.Items(0).SubItems.Add("形状割増係数")
                ListView3.Items(0).SubItems.Add("必要耐力")
                ListView3.Items(0).BackColor = Color.FromKnownColor(KnownColor.Control)

                ' Both coefficient columns use kN/㎡, and the area column uses ㎡.
                ListView3.Items.Add("")
                ListView3.Items(1).SubItems.Add("㎡")
                ListView3.Items(1).SubItems.Add("kN/㎡")
                ListView3.Items(1).SubItems.Add("kN/㎡")
                ListView3.Items(1).SubItems.Add("Ｚ")
                ListView3.Items(1).SubItems.Add("")
                ListView3.Items(1).SubItems.Add("割増係数")
                ListView3.Items(1).SubItems.Add("")
                ListView3.Items(1).SubItems.Add("Ｑr  kN")
                ListView3.Items(1).BackColor = Color.FromKnownColor(KnownColor.Control)

            End If

            ' Row 2 holds the values. It has no colour, which keeps it distinct from the two rows
            ' above.
            ListView3.Items.Add("")


            ' sCol(9) goes before sCol(5) to follow the header order, 1階非木造 and then 形状割増係数.
            ' sCol(6) lands under 必要耐力.
            ListView3.Items(2).SubItems.Add(sCol(0))
            ListView3.Items(2).SubItems.Add(sCol(1))
            ListView3.Items(2).SubItems.Add(sCol(2))
            ListView3.Items(2).SubItems.Add(sCol(3))
            ListView3.Items(2).SubItems.Add(sCol(4))
            ListView3.Items(2).SubItems.Add(sCol(9))
            ListView3.Items(2).SubItems.Add(sCol(5))
            ListView3.Items(2).SubItems.Add(sCol(6))

            ' Row 3 pairs each distance label with its value. Y takes cells 1 and 2, two cells are
            ' blank, and X takes cells 5 and 6.
            ListView3.Items.Add("")
            ListView3.Items(3).SubItems.Add("重心距離Y(m)")
            ListView3.Items(3).SubItems.Add(sCol(7))
            ListView3.Items(3).SubItems.Add("")
            ListView3.Items(3).SubItems.Add("")
            ListView3.Items(3).SubItems.Add("重心距離X(m)")
            ListView3.Items(3).SubItems.Add(sCol(8))
            '官庁なら地域係数と特殊割増表示
            If Kouzoutai = 1.5 Then
                ' Only Kouzoutai 1.5 and 1.25 add the government-facility class. Kouzoutai 1 adds
                ' two blank cells, and any other value leaves row 3 two cells short.
                ListView3.Items(3).SubItems.Add("官庁施設耐震")
                ' The class label and its factor fill the last two cells, under 形状割増係数 and 必要耐力.
                ListView3.Items(3).SubItems.Add("Ⅰ類 : 1.5")
            ElseIf Kouzoutai = 1.25 Then
                ListView3.Items(3).SubItems.Add("官庁施設耐震")
                ListView3.Items(3).SubItems.Add("Ⅱ類 : 1.25")
            ElseIf Kouzoutai = 1 Then
                ' For Kouzoutai 1, two blanks fill row 3 to the full width without showing a
                ' class.
                ListView3.Items(3).SubItems.Add("")
                ListView3.Items(3).SubItems.Add("")
            End If

            '------------------------------------------------
            '  偏心チェック
            '-------X方向
            If maincad.Check偏心充足計算.Checked Then
                ' With the eccentricity check on, the label is set before the subtraction further
                ' down. It therefore shows the figure with the other strength still included.
                Label16.Text = sKekka(0)
            Else
                ' With the check box off, the label shows sColX(0). Under TaiShindan 1 that total
                ' includes the miscellaneous walls.
                Label16.Text = sColX(0)
            End If

            ' TairyokuKeisan 3 blanks the torsion sum and skips the eccentricity list below.
            If TairyokuKeisan < 3 Then
                ' sColX(5) is the torsion sum with one decimal.
                Label17.Text = sColX(5)
            Else
                Label17.Text = ""
            End If

            '偏心充足サブウインドウ項目
            ListView4.Clear()

            ' When TairyokuKeisan is 3 or more, ListView4 stays cleared with no columns and no
            ' rows.
            If TairyokuKeisan < 3 Then

                ' As in ListView3, a 1-pixel first column hides the empty item text.
                ListView4.Columns.Add("", 1, HorizontalAlignment.Left)
                ListView4.Columns.Add("", 145, HorizontalAlignment.Left)
                ListView4.Columns.Add("", 188, HorizontalAlignment.Left)

                ListView4.Items.Add("")
                ListView4.Items(0).SubItems.Add("∑Ｌx・Ｙ   cm・m")
                ' Values are padded with spaces so the numbers line up in the left-aligned column.
                ListView4.Items(0).SubItems.Add(sColX(1).PadLeft(13))

                ListView4.Items.Add("")
                ListView4.Items(1).SubItems.Add("弾力半径        m")
                ListView4.Items(1).SubItems.Add(sColX(2).PadLeft(15))

                ListView4.Items.Add("")
                ListView4.Items(2).SubItems.Add("剛心距離Ｙ      m")
                ListView4.Items(2).SubItems.Add(sColX(3).PadLeft(15))

                ListView4.Items.Add("")
                ListView4.Items(3).SubItems.Add("偏心距離Ｙ      m")
                ListView4.Items(3).SubItems.Add(sColX(4).PadLeft(15))

                ListView4.Items.Add("")
                ' The last row holds the eccentricity ratio. The torsion sum is the one figure of
                ' the set not listed here.
                ListView4.Items(4).SubItems.Add("偏心率")
                ListView4.Items(4).SubItems.Add(sColX(6).PadLeft(15))

            End If

            '-------Y方向
            If maincad.Check偏心充足計算.Checked Then
                ' Same ordering as Label16: the Y label is set before the Y subtraction below.
                Label19.Text = sKekkaY(0)
            Else
                ' Label19 takes the Y total, with the same treatment of miscellaneous walls as
                ' Label16.
                Label19.Text = sColY(0)
            End If

            If TairyokuKeisan < 3 Then
                Label20.Text = sColY(5)
            Else
                Label20.Text = ""
            End If

            ' ListView5 is cleared on every call. Under TairyokuKeisan 3 it therefore shows
            ' nothing rather than figures left from an earlier floor.
            ListView5.Clear()

            If TairyokuKeisan < 3 Then

                ' Same three-column layout as ListView4.
                ListView5.Columns.Add("", 1, HorizontalAlignment.Left)
                ListView5.Columns.Add("", 145, HorizontalAlignment.Left)
                ListView5.Columns.Add("", 188, HorizontalAlignment.Left)

                ListView5.Items.Add("")
                ListView5.Items(0).SubItems.Add("∑Ｌy・Ｘ   cm・m")
                ' The first row is padded to 13 and the later rows to 15, as in ListView4.
                ListView5.Items(0).SubItems.Add(sColY(1).PadLeft(13))

                ListView5.Items.Add("")
                ListView5.Items(1).SubItems.Add("弾力半径        m")
                ListView5.Items(1).SubItems.Add(sColY(2).PadLeft(15))

                ListView5.Items.Add("")
                ListView5.Items(2).SubItems.Add("剛心距離Ｘ      m")
                ListView5.Items(2).SubItems.Add(sColY(3).PadLeft(15))

                ListView5.Items.Add("")
                ListView5.Items(3).SubItems.Add("偏心距離Ｘ      m")
                ListView5.Items(3).SubItems.Add(sColY(4).PadLeft(15))

                ListView5.Items.Add("")
                ListView5.Items(4).SubItems.Add("偏心率")
                ListView5.Items(4).SubItems.Add(sColY(6).PadLeft(15))

            End If

            ' ListView8 always has three rows: headers, units, and the six X values in sKekka
            ' order.
            ListView8.Clear()

            '  ２－１：壁耐力

            '★★偏心充足計算ウィンドウ を用意
            'Kekka8として表示

            ListView8.Columns.Add("", 1, HorizontalAlignment.Left)
            ' Six data columns follow the hidden one, one for each sKekka slot from 0 to 5.
            ListView8.Columns.Add("", 55, HorizontalAlignment.Center)
            ListView8.Columns.Add("", 55, HorizontalAlignment.Center)
            ListView8.Columns.Add("", 55, HorizontalAlignment.Center)
            ListView8.Columns.Add("", 55, HorizontalAlignment.Center)
            ListView8.Columns.Add("", 60, HorizontalAlignment.Center)
            ListView8.Columns.Add("", 50, HorizontalAlignment.Center)

            ' Header row of ListView8.
            ListView8.Items.Add("")
            ListView8.Items(0).SubItems.Add("壁耐力")
            ListView8.Items(0).SubItems.Add("他耐力")
            ListView8.Items(0).SubItems.Add("配置")
            ListView8.Items(0).SubItems.Add("劣化")
            ListView8.Items(0).SubItems.Add("保有耐力")
            ListView8.Items(0).SubItems.Add("評点")
            ListView8.Items(0).BackColor = Color.FromKnownColor(KnownColor.Control)

            ' 単位表示
            ListView8.Items.Add("")
            ' Unit row. The score column has no unit, so its cell is blank.
            ListView8.Items(1).SubItems.Add("Ｑw  kN")
            ListView8.Items(1).SubItems.Add("Ｑe  kN")
            ListView8.Items(1).SubItems.Add("eＫfl")
            ListView8.Items(1).SubItems.Add("dＫ")
            ListView8.Items(1).SubItems.Add("edＱu kN")
            ListView8.Items(1).SubItems.Add("")
            ListView8.Items(1).BackColor = Color.FromKnownColor(KnownColor.Control)

            ' This runs after the labels above were set, so ListView8 shows the net wall strength
            ' while Label16 keeps the gross figure. sKekka(1) here is either the estimate from the
            ' required strength or the summed miscellaneous walls.
            If maincad.Check偏心充足計算.Checked = True And TaiShindan = 1 And TaiShindanKOHO <> 2 Then
                ' This is late-bound string arithmetic. Both strings are parsed as numbers, and
                ' the difference is stored back with the "0.00" format, so
                ' "12.50" - "2.50" shows as 10.00.
                sKekka(0) = Format(sKekka(0) - sKekka(1), "0.00")
            End If

            ' Row 2 places the slots in order, so slot n lands in data column n + 1.
            ListView8.Items.Add("")
            ListView8.Items(2).SubItems.Add(sKekka(0))
            ListView8.Items(2).SubItems.Add(sKekka(1))
            ListView8.Items(2).SubItems.Add(sKekka(2))
            ListView8.Items(2).SubItems.Add(sKekka(3))
            ListView8.Items(2).SubItems.Add(sKekka(4))
            ListView8.Items(2).SubItems.Add(sKekka(5))

            '★★偏心充足計算　Y方向　ListView9　を用意
            ListView9.Clear()

            ' ListView9 repeats ListView8's layout for the Y values in sKekkaY.
            ListView9.Columns.Add("", 1, HorizontalAlignment.Left)
            ListView9.Columns.Add("", 55, HorizontalAlignment.Center)
            ListView9.Columns.Add("", 55, HorizontalAlignment.Center)
            ListView9.Columns.Add("", 55, HorizontalAlignment.Center)
            ListView9.Columns.Add("", 55, HorizontalAlignment.Center)
            ListView9.Columns.Add("", 60, HorizontalAlignment.Center)
            ListView9.Columns.Add("", 50, HorizontalAlignment.Center)

            ListView9.Items.Add("")
            ListView9.Items(0).SubItems.Add("壁耐力")
            ListView9.Items(0).SubItems.Add("他耐力")
            ListView9.Items(0).SubItems.Add("配置")
            ListView9.Items(0).SubItems.Add("劣化")
            ListView9.Items(0).SubItems.Add("保有耐力")
            ListView9.Items(0).SubItems.Add("評点")
            ListView9.Items(0).BackColor = Color.FromKnownColor(KnownColor.Control)

            ' 単位表示
            ListView9.Items.Add("")
            ListView9.Items(1).SubItems.Add("Ｑw  kN")
            ListView9.Items(1).SubItems.Add("Ｑe  kN")
            ListView9.Items(1).SubItems.Add("eＫfl")
            ListView9.Items(1).SubItems.Add("dＫ")
            ListView9.Items(1).SubItems.Add("edＱu kN")
            ListView9.Items(1).SubItems.Add("")
            ListView9.Items(1).BackColor = Color.FromKnownColor(KnownColor.Control)

            ' Same guard as for X. Outside it, the Y wall cell was already final when it was set.
            If maincad.Check偏心充足計算.Checked = True And TaiShindan = 1 And TaiShindanKOHO <> 2 Then
                ' Same late-bound subtraction for Y, with the same two-decimal format.
                sKekkaY(0) = Format(sKekkaY(0) - sKekkaY(1), "0.00")
            End If

            ' Row 2 of ListView9 holds sKekkaY slots 0 to 5 in column order.
            ListView9.Items.Add("")
            ListView9.Items(2).SubItems.Add(sKekkaY(0))
            ListView9.Items(2).SubItems.Add(sKekkaY(1))
            ListView9.Items(2).SubItems.Add(sKekkaY(2))
            ListView9.Items(2).SubItems.Add(sKekkaY(3))
            ListView9.Items(2).SubItems.Add(sKekkaY(4))
            ListView9.Items(2).SubItems.Add(sKekkaY(5))

        End If
        '-------------------------------------------------------------------------------

        '-------------------------------------------------------------------------------
        '  ２－３：軸組長さ
        '-------------------------------------------------------------------------------
        ListView1.Items.Clear()
        ' Items.Clear removes the rows but keeps the columns, so each row added below must fit the
        ' columns the list already has. ListView1 takes the X walls and ListView2 the Y walls.
        ListView2.Items.Clear()

        ' Each floor reads its own KabeSyuturyokuData arrays, whose rows start at 1, hence i + 1.
        ' The row count per direction comes from KabeMaisuDataX and KabeMaisuDataY for that floor.
        Select Case station
            ' station 0 reads the floor 1 arrays, KabeSyuturyokuData1X and 1Y, with the counts at
            ' index 1 of KabeMaisuDataX and KabeMaisuDataY.
            Case 0
                ' A count of zero makes the upper bound -1. The loop then adds no rows and
                ' ListView1 stays empty.
                For i = 0 To KabeMaisuDataX(1) - 1
                    ' The list was just cleared, so the new item's index equals i. Items(i) below
                    ' depends on that.
                    ListView1.Items.Add("")
                    '----------X方向-------------------------------------------------
                    '大リスト番号
                    j = Format(KabeSyuturyokuData1X(i + 1, 0) / 1000, "0.000")
                    ' Next, column 1 codes 1 to 20 become circled numbers and codes 21 to 40
                    ' become full-width letters A to T. Any other code leaves j holding the
                    ' position text just formatted from column 0.
                    ListView1.Items(i).SubItems.Add(j)
                    '----------小項目用------------------------------
                    '３TabPage用
                    If KabeSyuturyokuData1X(i + 1, 1) = 1 Then j = "①"
                    ' Each code is tested on its own rather than with ElseIf. The codes are
                    ' distinct, so at most one of these assignments takes effect for a row.
                    If KabeSyuturyokuData1X(i + 1, 1) = 2 Then j = "②"
                    If KabeSyuturyokuData1X(i + 1, 1) = 3 Then j = "③"
                    If KabeSyuturyokuData1X(i + 1, 1) = 4 Then j = "④"
                    If KabeSyuturyokuData1X(i + 1, 1) = 5 Then j = "⑤"
                    If KabeSyuturyokuData1X(i + 1, 1) = 6 Then j = "⑥"
                    If KabeSyuturyokuData1X(i + 1, 1) = 7 Then j = "⑦"
                    If KabeSyuturyokuData1X(i + 1, 1) = 8 Then j = "⑧"
                    If KabeSyuturyokuData1X(i + 1, 1) = 9 Then j = "⑨"
                    If KabeSyuturyokuData1X(i + 1, 1) = 10 Then j = "⑩"
                    If KabeSyuturyokuData1X(i + 1, 1) = 11 Then j = "⑪"
                    If KabeSyuturyokuData1X(i + 1, 1) = 12 Then j = "⑫"
                    If KabeSyuturyokuData1X(i + 1, 1) = 13 Then j = "⑬"
                    If KabeSyuturyokuData1X(i + 1, 1) = 14 Then j = "⑭"
                    If KabeSyuturyokuData1X(i + 1, 1) = 15 Then j = "⑮"
                    If KabeSyuturyokuData1X(i + 1, 1) = 16 Then j = "⑯"
                    If KabeSyuturyokuData1X(i + 1, 1) = 17 Then j = "⑰"
                    If KabeSyuturyokuData1X(i + 1, 1) = 18 Then j = "⑱"
                    If KabeSyuturyokuData1X(i + 1, 1) = 19 Then j = "⑲"
                    If KabeSyuturyokuData1X(i + 1, 1) = 20 Then j = "⑳"
                    If KabeSyuturyokuData1X(i + 1, 1) = 21 Then j = "Ａ"
                    If KabeSyuturyokuData1X(i + 1, 1) = 22 Then j = "Ｂ"
                    If KabeSyuturyokuData1X(i + 1, 1) = 23 Then j = "Ｃ"
                    If KabeSyuturyokuData1X(i + 1, 1) = 24 Then j = "Ｄ"
                    If KabeSyuturyokuData1X(i + 1, 1) = 25 Then j = "Ｅ"
                    If KabeSyuturyokuData1X(i + 1, 1) = 26 Then j = "Ｆ"
                    If KabeSyuturyokuData1X(i + 1, 1) = 27 Then j = "Ｇ"
                    If KabeSyuturyokuData1X(i + 1, 1) = 28 Then j = "Ｈ"
                    If KabeSyuturyokuData1X(i + 1, 1) = 29 Then j = "Ｉ"
                    If KabeSyuturyokuData1X(i + 1, 1) = 30 Then j = "Ｊ"
                    If KabeSyuturyokuData1X(i + 1, 1) = 31 Then j = "Ｋ"
                    If KabeSyuturyokuData1X(i + 1, 1) = 32 Then j = "Ｌ"
                    If KabeSyuturyokuData1X(i + 1, 1) = 33 Then j = "Ｍ"
                    If KabeSyuturyokuData1X(i + 1, 1) = 34 Then j = "Ｎ"
                    If KabeSyuturyokuData1X(i + 1, 1) = 35 Then j = "Ｏ"
                    If KabeSyuturyokuData1X(i + 1, 1) = 36 Then j = "Ｐ"
                    If KabeSyuturyokuData1X(i + 1, 1) = 37 Then j = "Ｑ"
                    If KabeSyuturyokuData1X(i + 1, 1) = 38 Then j = "Ｒ"
                    If KabeSyuturyokuData1X(i + 1, 1) = 39 Then j = "Ｓ"
                    If KabeSyuturyokuData1X(i + 1, 1) = 40 Then j = "Ｔ"
                    ' Under TaiShindan 2 the mark is extended with four numeric fields whatever
                    ' field 12 holds. The window labels below are reached only outside TaiShindan
                    ' 2.
                    If TaiShindan = 2 Then
                        '４Tabpage用
                        Dim stemp(4) As String
                        '柱と壁の間が600mm以上
                        stemp(0) = j
                        ' Str puts a leading space before non-negative numbers, so Trim is needed
                        ' for the digits to join directly. Mark ① with fields 16, 12, 13 and 18 of
                        ' 2, 0, 1 and 3 gives ①2013.
                        stemp(1) = Trim(Str(KabeSyuturyokuData1X(i + 1, 16)))
                        ' Field 12 is joined even when it is zero, adding the digit 0.
                        stemp(2) = Trim(Str(KabeSyuturyokuData1X(i + 1, 12)))
                        stemp(3) = Trim(Str(KabeSyuturyokuData1X(i + 1, 13)))
                        stemp(4) = Trim(Str(KabeSyuturyokuData1X(i + 1, 18)))
                        ' Str keeps a fractional part, so a field 16 of 1.5 adds "1.5" to the
                        ' joined text.
                        j = stemp(0) & stemp(1) & stemp(2) & stemp(3) & stemp(4)
                        ' On the first floor, field 22 is appended only when it differs from
                        ' KisoBunRui.
                        If KabeSyuturyokuData1X(i + 1, 22) <> KisoBunRui Then
                            ' A row whose field 22 matches KisoBunRui ends after field 18.
                            j = j & Trim(Str(KabeSyuturyokuData1X(i + 1, 22)))
                        End If
                    ElseIf Val(KabeSyuturyokuData1X(i + 1, 12)) > 0 Then
                        ' A field 13 other than 1 or 2 leaves j unchanged. That is the mark from
                        ' the code table, or the position text for codes outside 1 to 40.
                        If KabeSyuturyokuData1X(i + 1, 13) = 1 Then j = "窓"
                        If KabeSyuturyokuData1X(i + 1, 13) = 2 Then j = "掃出"
                    Else
                        ' Without TaiShindan 2 and without field 12, the first floor appends field
                        ' 16 and field 22 unconditionally.
                        j = j & Trim(Str(KabeSyuturyokuData1X(i + 1, 16)))
                        ' For a code outside 1 to 40, j still holds the position text, so the
                        ' digits join onto it. Position 1820 with fields 2 and 0 gives 1.82020.
                        j = j & Trim(Str(KabeSyuturyokuData1X(i + 1, 22)))
                    End If
                    ' Codes 100, 200 and 201 are tested last, so their labels override any text
                    ' built above. For code 100, a field 7 other than 3 or 30 keeps the text built
                    ' above.
                    If KabeSyuturyokuData1X(i + 1, 1) = 100 Then
                        ' For code 100, field 7 values 3 and 30 discard the mark, window or digit
                        ' text built above.
                        If KabeSyuturyokuData1X(i + 1, 7) = 3 Then j = "柱垂"
                        If KabeSyuturyokuData1X(i + 1, 7) = 30 Then j = "柱垂腰"
                    End If
                    '----------------------------------------------------------------------
                    'upd 2011/01/05
                    '柱も窓もない制震ダンパ部は制震仕口と表示する
                    '----------------------------------------------------------------------
                    If KabeSyuturyokuData1X(i + 1, 1) = 200 Then
                        ' Code 200 replaces the text outright, and its length cell is also left
                        ' blank below.
                        j = "制震仕"
                    End If
                    If KabeSyuturyokuData1X(i + 1, 1) = 201 Then
                        ' Code 201 gets its own label, but its length is still shown further down.
                        j = "制震壁"
                    End If
                    '----------------------------------------------------------------------
                    ListView1.Items(i).SubItems.Add(j)

                    '----------X方向-------------------------------------------------
                    If TaiShindan = 2 And KabeSyuturyokuData1X(i + 1, 12) > 0 Then
                        ' In TaiShindan 2, a wall with a positive field 12 shows field 10 scaled
                        ' by field 14. Otherwise field 10 is shown as it is.
                        j = Format(KabeSyuturyokuData1X(i + 1, 10) * KabeSyuturyokuData1X(i + 1, 14), "0.00")
                    Else
                        j = Format(KabeSyuturyokuData1X(i + 1, 10), "0.00")
                    End If
                    ' In the scaled case, field 10 of 2.5 and field 14 of 0.8 give 2.00 in this
                    ' cell.
                    ListView1.Items(i).SubItems.Add(j)

                    '----------X方向-------------------------------------------------
                    If KabeSyuturyokuData1X(i + 1, 1) = 100 Or KabeSyuturyokuData1X(i + 1, 1) = 200 Then
                        ' Codes 100 and 200 leave the length blank, but code 201 still shows it.
                        ' KetaHyojiChk adds a fourth decimal to the metre value.
                        j = ""
                    Else
                        '条件１「偏心充足計算」
                        If KetaHyojiChk = True Then
                            ' Field 2 is in mm. For example, 910 shows 0.9100 here and 0.910 in
                            ' the branch below.
                            j = Format(KabeSyuturyokuData1X(i + 1, 2) / 1000, "0.0000")
                        Else
                            j = Format(KabeSyuturyokuData1X(i + 1, 2) / 1000, "0.000")
                        End If
                    End If
                    ' The length cell is added even when it is blank, so the cells after it stay
                    ' in their own columns.
                    ListView1.Items(i).SubItems.Add(j)
                    '----------X方向-------------------------------------------------
                    j = Format(KabeSyuturyokuData1X(i + 1, 20), "0.00")
                    ' Field 20 is shown with two decimals for every row, whatever its code.
                    ListView1.Items(i).SubItems.Add(j)
                    '----------X方向-------------------------------------------------
                    If TaiShindan = 2 Then
                        '偏心充足計算　かつ　耐震診断ならば評価点表示
                        j = Format(KabeSyuturyokuData1X(i + 1, 28), "0.0")
                    Else
                        ' TaiShindan 2 shows field 28. Otherwise field 25 is shown; with the
                        ' eccentricity check off, it appears only for walls whose field 12 is
                        ' zero.
                        If maincad.Check偏心充足計算.Checked Then
                            '偏心充足計算の評価点は柱付を無視して表示
                            j = Format(KabeSyuturyokuData1X(i + 1, 25), "0.0")
                        Else
                            ' Val reads field 12 as a number. Any nonzero value leaves the score
                            ' cell blank.
                            If Val(KabeSyuturyokuData1X(i + 1, 12)) = 0 Then  '柱付きの時は表示しない
                                j = Format(KabeSyuturyokuData1X(i + 1, 25), "0.0")
                            Else
                                j = ""
                            End If
                        End If
                    End If
                    ' TairyokuKeisan 3 still adds a cell here, left blank, so every row keeps the
                    ' same column count.
                    If TairyokuKeisan = 3 Then
                        ListView1.Items(i).SubItems.Add("")
                    Else
                        ListView1.Items(i).SubItems.Add(j)
                    End If

                Next i

                ' The Y list follows exactly the same rules as the X list above, reading the Y
                ' arrays.
                For i = 0 To KabeMaisuDataY(1) - 1
                    ' The Y loop fills ListView2, which was cleared above, so its item indices
                    ' again equal i.
                    ListView2.Items.Add("")
                    '----------Y方向-------------------------------------------------
                    '大リスト番号
                    j = Format(KabeSyuturyokuData1Y(i + 1, 0) / 1000, "0.000")
                    ' Position cell of the Y wall row in metres. For example, 2730 shows 2.730.
                    ListView2.Items(i).SubItems.Add(j)

                    '----------小項目用------------------------------
                    '３TabPage用
                    If KabeSyuturyokuData1Y(i + 1, 1) = 1 Then j = "①"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 2 Then j = "②"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 3 Then j = "③"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 4 Then j = "④"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 5 Then j = "⑤"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 6 Then j = "⑥"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 7 Then j = "⑦"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 8 Then j = "⑧"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 9 Then j = "⑨"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 10 Then j = "⑩"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 11 Then j = "⑪"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 12 Then j = "⑫"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 13 Then j = "⑬"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 14 Then j = "⑭"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 15 Then j = "⑮"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 16 Then j = "⑯"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 17 Then j = "⑰"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 18 Then j = "⑱"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 19 Then j = "⑲"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 20 Then j = "⑳"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 21 Then j = "Ａ"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 22 Then j = "Ｂ"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 23 Then j = "Ｃ"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 24 Then j = "Ｄ"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 25 Then j = "Ｅ"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 26 Then j = "Ｆ"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 27 Then j = "Ｇ"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 28 Then j = "Ｈ"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 29 Then j = "Ｉ"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 30 Then j = "Ｊ"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 31 Then j = "Ｋ"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 32 Then j = "Ｌ"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 33 Then j = "Ｍ"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 34 Then j = "Ｎ"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 35 Then j = "Ｏ"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 36 Then j = "Ｐ"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 37 Then j = "Ｑ"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 38 Then j = "Ｒ"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 39 Then j = "Ｓ"
                    If KabeSyuturyokuData1Y(i + 1, 1) = 40 Then j = "Ｔ"

                    ' As for X, TaiShindan 2 joins fields 16, 12, 13 and 18 to the Y mark.
                    If TaiShindan = 2 Then
                        Dim stemp(4) As String
                        '柱と壁の間が600mm以上
                        stemp(0) = j
                        stemp(1) = Trim(Str(KabeSyuturyokuData1Y(i + 1, 16)))
                        stemp(2) = Trim(Str(KabeSyuturyokuData1Y(i + 1, 12)))
                        stemp(3) = Trim(Str(KabeSyuturyokuData1Y(i + 1, 13)))
                        stemp(4) = Trim(Str(KabeSyuturyokuData1Y(i + 1, 18)))
                        j = stemp(0) & stemp(1) & stemp(2) & stemp(3) & stemp(4)
                        ' Same KisoBunRui test as for X. Only the floor 1 lists make this
                        ' comparison.
                        If KabeSyuturyokuData1Y(i + 1, 22) <> KisoBunRui Then
                            j = j & Trim(Str(KabeSyuturyokuData1Y(i + 1, 22)))
                        End If

                    ElseIf Val(KabeSyuturyokuData1Y(i + 1, 12)) > 0 Then

                        If KabeSyuturyokuData1Y(i + 1, 13) = 1 Then j = "窓"
                        If KabeSyuturyokuData1Y(i + 1, 13) = 2 Then j = "掃出"
                    Else
                        ' On floor 1 both field 16 and field 22 are appended to the Y text, as for
                        ' X.
                        j = j & Trim(Str(KabeSyuturyokuData1Y(i + 1, 16)))
                        j = j & Trim(Str(KabeSyuturyokuData1Y(i + 1, 22)))
                    End If

                    ' The code 100 labels override the Y text built above, as they do for X.
                    If KabeSyuturyokuData1Y(i + 1, 1) = 100 Then
                        If KabeSyuturyokuData1Y(i + 1, 7) = 3 Then j = "柱垂"
                        If KabeSyuturyokuData1Y(i + 1, 7) = 30 Then j = "柱垂腰"
                    End If

                    '----------------------------------------------------------------------
                    'upd 2011/01/05
                    '柱も窓もない制震ダンパ部は制震仕口と表示する
                    '----------------------------------------------------------------------
                    If KabeSyuturyokuData1Y(i + 1, 1) = 200 Then
                        j = "制震仕"
                    End If
                    If KabeSyuturyokuData1Y(i + 1, 1) = 201 Then
                        j = "制震壁"
                    End If
                    '----------------------------------------------------------------------

                    ListView2.Items(i).SubItems.Add(j)

                    '----------Y方向-------------------------------------------------
                    If TaiShindan = 2 And KabeSyuturyokuData1Y(i + 1, 12) > 0 Then
                        ' Under TaiShindan 2, a Y row with a positive field 12 shows the product
                        ' of fields 10 and 14. With 3 and 0.5 it shows 1.50.
                        j = Format(KabeSyuturyokuData1Y(i + 1, 10) * KabeSyuturyokuData1Y(i + 1, 14), "0.00")
                    Else
                        j = Format(KabeSyuturyokuData1Y(i + 1, 10), "0.00")
                    End If

                    ListView2.Items(i).SubItems.Add(j)
                    '----------Y方向-------------------------------------------------
                    If KabeSyuturyokuData1Y(i + 1, 1) = 100 Or KabeSyuturyokuData1Y(i + 1, 1) = 200 Then
                        j = ""
                    Else
                        '条件１「偏心充足計算」
                        If KetaHyojiChk = True Then
                            ' With KetaHyojiChk, Y lengths get four decimals, e.g. 1365 shows
                            ' 1.3650.
                            j = Format(KabeSyuturyokuData1Y(i + 1, 2) / 1000, "0.0000")
                        Else
                            j = Format(KabeSyuturyokuData1Y(i + 1, 2) / 1000, "0.000")
                        End If
                    End If
                    ListView2.Items(i).SubItems.Add(j)
                    '----------Y方向-------------------------------------------------
                    j = Format(KabeSyuturyokuData1Y(i + 1, 20), "0.00")
                    ListView2.Items(i).SubItems.Add(j)
                    '----------Y方向-------------------------------------------------
                    If TaiShindan = 2 Then
                        '偏心充足計算　かつ　耐震診断ならば評価点表示
                        j = Format(KabeSyuturyokuData1Y(i + 1, 28), "0.0")
                    Else
                        If maincad.Check偏心充足計算.Checked Then
                            '偏心充足計算の評価点は柱付を無視して表示
                            j = Format(KabeSyuturyokuData1Y(i + 1, 25), "0.0")
                        Else
                            ' Only a zero field 12 shows the Y score when the check box is off.
                            If Val(KabeSyuturyokuData1Y(i + 1, 12)) = 0 Then  '柱付きの時は表示しない
                                j = Format(KabeSyuturyokuData1Y(i + 1, 25), "0.0")
                            Else
                                j = ""
                            End If
                        End If
                    End If
                    ' The blank cell under TairyokuKeisan 3 keeps every Y row the same width.
                    If TairyokuKeisan = 3 Then
                        ListView2.Items(i).SubItems.Add("")
                    Else
                        ListView2.Items(i).SubItems.Add(j)
                    End If

                Next i

            ' Floors 2 and 3 follow the floor 1 rules with one difference: field 22 is never
            ' appended to the wall text, in either branch.
            Case 1

                ' Floor 2 reads KabeSyuturyokuData2X with the count KabeMaisuDataX(2). With no
                ' walls the loop body never runs.
                For i = 0 To KabeMaisuDataX(2) - 1
                    ListView1.Items.Add("")
                    '----------X方向-------------------------------------------------

                    '----------大項目用------------------------------
                    '大リスト番号
                    j = Format(KabeSyuturyokuData2X(i + 1, 0) / 1000, "0.000")
                    ' Position cell in metres, e.g. 4550 shows 4.550.
                    ListView1.Items(i).SubItems.Add(j)

                    '----------小項目用------------------------------

                    '３TabPage用
                    If KabeSyuturyokuData2X(i + 1, 1) = 1 Then j = "①"
                    If KabeSyuturyokuData2X(i + 1, 1) = 2 Then j = "②"
                    If KabeSyuturyokuData2X(i + 1, 1) = 3 Then j = "③"
                    If KabeSyuturyokuData2X(i + 1, 1) = 4 Then j = "④"
                    If KabeSyuturyokuData2X(i + 1, 1) = 5 Then j = "⑤"
                    If KabeSyuturyokuData2X(i + 1, 1) = 6 Then j = "⑥"
                    If KabeSyuturyokuData2X(i + 1, 1) = 7 Then j = "⑦"
                    If KabeSyuturyokuData2X(i + 1, 1) = 8 Then j = "⑧"
                    If KabeSyuturyokuData2X(i + 1, 1) = 9 Then j = "⑨"
                    If KabeSyuturyokuData2X(i + 1, 1) = 10 Then j = "⑩"
                    If KabeSyuturyokuData2X(i + 1, 1) = 11 Then j = "⑪"
                    If KabeSyuturyokuData2X(i + 1, 1) = 12 Then j = "⑫"
                    If KabeSyuturyokuData2X(i + 1, 1) = 13 Then j = "⑬"
                    If KabeSyuturyokuData2X(i + 1, 1) = 14 Then j = "⑭"
                    If KabeSyuturyokuData2X(i + 1, 1) = 15 Then j = "⑮"
                    If KabeSyuturyokuData2X(i + 1, 1) = 16 Then j = "⑯"
                    If KabeSyuturyokuData2X(i + 1, 1) = 17 Then j = "⑰"
                    If KabeSyuturyokuData2X(i + 1, 1) = 18 Then j = "⑱"
                    If KabeSyuturyokuData2X(i + 1, 1) = 19 Then j = "⑲"
                    If KabeSyuturyokuData2X(i + 1, 1) = 20 Then j = "⑳"
                    If KabeSyuturyokuData2X(i + 1, 1) = 21 Then j = "Ａ"
                    If KabeSyuturyokuData2X(i + 1, 1) = 22 Then j = "Ｂ"
                    If KabeSyuturyokuData2X(i + 1, 1) = 23 Then j = "Ｃ"
                    If KabeSyuturyokuData2X(i + 1, 1) = 24 Then j = "Ｄ"
                    If KabeSyuturyokuData2X(i + 1, 1) = 25 Then j = "Ｅ"
                    If KabeSyuturyokuData2X(i + 1, 1) = 26 Then j = "Ｆ"
                    If KabeSyuturyokuData2X(i + 1, 1) = 27 Then j = "Ｇ"
                    If KabeSyuturyokuData2X(i + 1, 1) = 28 Then j = "Ｈ"
                    If KabeSyuturyokuData2X(i + 1, 1) = 29 Then j = "Ｉ"
                    If KabeSyuturyokuData2X(i + 1, 1) = 30 Then j = "Ｊ"
                    If KabeSyuturyokuData2X(i + 1, 1) = 31 Then j = "Ｋ"
                    If KabeSyuturyokuData2X(i + 1, 1) = 32 Then j = "Ｌ"
                    If KabeSyuturyokuData2X(i + 1, 1) = 33 Then j = "Ｍ"
                    If KabeSyuturyokuData2X(i + 1, 1) = 34 Then j = "Ｎ"
                    If KabeSyuturyokuData2X(i + 1, 1) = 35 Then j = "Ｏ"
                    If KabeSyuturyokuData2X(i + 1, 1) = 36 Then j = "Ｐ"
                    If KabeSyuturyokuData2X(i + 1, 1) = 37 Then j = "Ｑ"
                    If KabeSyuturyokuData2X(i + 1, 1) = 38 Then j = "Ｒ"
                    If KabeSyuturyokuData2X(i + 1, 1) = 39 Then j = "Ｓ"
                    If KabeSyuturyokuData2X(i + 1, 1) = 40 Then j = "Ｔ"
                    ' Unlike the first floor, no KisoBunRui comparison follows the five joined
                    ' fields.
                    If TaiShindan = 2 Then
                        '４Tabpage用
                        Dim stemp(4) As String
                        '柱と壁の間が600mm以上
                        stemp(0) = j
                        ' Mark ③ with fields 1, 0, 2 and 0 becomes ③1020. Nothing follows it,
                        ' since this floor has no field 22 test.
                        stemp(1) = Trim(Str(KabeSyuturyokuData2X(i + 1, 16)))
                        stemp(2) = Trim(Str(KabeSyuturyokuData2X(i + 1, 12)))
                        stemp(3) = Trim(Str(KabeSyuturyokuData2X(i + 1, 13)))
                        stemp(4) = Trim(Str(KabeSyuturyokuData2X(i + 1, 18)))
                        j = stemp(0) & stemp(1) & stemp(2) & stemp(3) & stemp(4)

                    ElseIf Val(KabeSyuturyokuData2X(i + 1, 12)) > 0 Then
                        If KabeSyuturyokuData2X(i + 1, 13) = 1 Then j = "窓"
                        If KabeSyuturyokuData2X(i + 1, 13) = 2 Then j = "掃出"
                    Else
                        ' Only field 16 is appended here. A code outside 1 to 40 at position 3640
                        ' with field 16 of 1 shows 3.6401.
                        j = j & Trim(Str(KabeSyuturyokuData2X(i + 1, 16)))
                    End If
                    If KabeSyuturyokuData2X(i + 1, 1) = 100 Then
                        ' As on floor 1, field 7 values 3 and 30 replace the text of code 100
                        ' rows.
                        If KabeSyuturyokuData2X(i + 1, 7) = 3 Then j = "柱垂"
                        If KabeSyuturyokuData2X(i + 1, 7) = 30 Then j = "柱垂腰"
                    End If
                    '----------------------------------------------------------------------
                    'upd 2011/01/05
                    '柱も窓もない制震ダンパ部は制震仕口と表示する
                    '----------------------------------------------------------------------
                    If KabeSyuturyokuData2X(i + 1, 1) = 200 Then
                        ' Code 200 overrides any text built above for this floor 2 row.
                        j = "制震仕"
                    End If
                    If KabeSyuturyokuData2X(i + 1, 1) = 201 Then
                        j = "制震壁"
                    End If
                    '----------------------------------------------------------------------

                    ListView1.Items(i).SubItems.Add(j)

                    '----------X方向-------------------------------------------------
                    If TaiShindan = 2 And KabeSyuturyokuData2X(i + 1, 12) > 0 Then
                        ' Scaled strength for TaiShindan 2 rows with a positive field 12 on floor
                        ' 2.
                        j = Format(KabeSyuturyokuData2X(i + 1, 10) * KabeSyuturyokuData2X(i + 1, 14), "0.00")
                    Else
                        j = Format(KabeSyuturyokuData2X(i + 1, 10), "0.00")
                    End If

                    ListView1.Items(i).SubItems.Add(j)
                    '----------X方向-------------------------------------------------
                    If KabeSyuturyokuData2X(i + 1, 1) = 100 Or KabeSyuturyokuData2X(i + 1, 1) = 200 Then
                        j = ""
                    Else
                        '条件１「偏心充足計算」
                        If KetaHyojiChk = True Then
                            ' The KetaHyojiChk choice between four and three decimals applies to
                            ' every floor.
                            j = Format(KabeSyuturyokuData2X(i + 1, 2) / 1000, "0.0000")
                        Else
                            j = Format(KabeSyuturyokuData2X(i + 1, 2) / 1000, "0.000")
                        End If
                    End If
                    ListView1.Items(i).SubItems.Add(j)

                    '----------X方向-------------------------------------------------
                    j = Format(KabeSyuturyokuData2X(i + 1, 20), "0.00")
                    ' Field 20 is shown with two decimals for every floor 2 row.
                    ListView1.Items(i).SubItems.Add(j)

                    '----------X方向-------------------------------------------------

                    If TaiShindan = 2 Then
                        '偏心充足計算　かつ　耐震診断ならば評価点表示
                        j = Format(KabeSyuturyokuData2X(i + 1, 28), "0.0")

                    Else
                        ' Outside TaiShindan 2, ticking the eccentricity check box shows field 25
                        ' even for rows with a nonzero field 12.
                        If maincad.Check偏心充足計算.Checked Then
                            '偏心充足計算の評価点は柱付を無視して表示
                            j = Format(KabeSyuturyokuData2X(i + 1, 25), "0.0")
                        Else
                            If Val(KabeSyuturyokuData2X(i + 1, 12)) = 0 Then  '柱付きの時は表示しない
                                j = Format(KabeSyuturyokuData2X(i + 1, 25), "0.0")
                            Else
                                j = ""
                            End If
                        End If
                    End If

                    ' Under TairyokuKeisan 3 the last cell is blank for floor 2 as well.
                    If TairyokuKeisan = 3 Then
                        ListView1.Items(i).SubItems.Add("")
                    Else
                        ListView1.Items(i).SubItems.Add(j)
                    End If


                Next i

                ' Floor 2 Y walls come from KabeSyuturyokuData2Y, with the count at
                ' KabeMaisuDataY(2).
                For i = 0 To KabeMaisuDataY(2) - 1
                    ListView2.Items.Add("")
                    '----------Y方向-------------------------------------------------
                    '----------大項目用------------------------------
                    '大リスト番号
                    j = Format(KabeSyuturyokuData2Y(i + 1, 0) / 1000, "0.000")
                    ' Y position in metres for floor 2.
                    ListView2.Items(i).SubItems.Add(j)
                    '----------小項目用------------------------------
                    '３TabPage用
                    If KabeSyuturyokuData2Y(i + 1, 1) = 1 Then j = "①"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 2 Then j = "②"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 3 Then j = "③"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 4 Then j = "④"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 5 Then j = "⑤"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 6 Then j = "⑥"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 7 Then j = "⑦"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 8 Then j = "⑧"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 9 Then j = "⑨"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 10 Then j = "⑩"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 11 Then j = "⑪"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 12 Then j = "⑫"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 13 Then j = "⑬"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 14 Then j = "⑭"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 15 Then j = "⑮"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 16 Then j = "⑯"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 17 Then j = "⑰"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 18 Then j = "⑱"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 19 Then j = "⑲"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 20 Then j = "⑳"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 21 Then j = "Ａ"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 22 Then j = "Ｂ"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 23 Then j = "Ｃ"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 24 Then j = "Ｄ"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 25 Then j = "Ｅ"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 26 Then j = "Ｆ"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 27 Then j = "Ｇ"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 28 Then j = "Ｈ"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 29 Then j = "Ｉ"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 30 Then j = "Ｊ"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 31 Then j = "Ｋ"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 32 Then j = "Ｌ"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 33 Then j = "Ｍ"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 34 Then j = "Ｎ"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 35 Then j = "Ｏ"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 36 Then j = "Ｐ"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 37 Then j = "Ｑ"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 38 Then j = "Ｒ"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 39 Then j = "Ｓ"
                    If KabeSyuturyokuData2Y(i + 1, 1) = 40 Then j = "Ｔ"
                    If TaiShindan = 2 Then
                        '---------------------------------------------------------
                        '４Tabpage用　　[Y方向　壁部分の表示]
                        Dim stemp(4) As String
                        '柱と壁の間が600mm以上
                        stemp(0) = j
                        ' Same four joined fields as the floor 2 X list, with no field 22
                        ' afterwards.
                        stemp(1) = Trim(Str(KabeSyuturyokuData2Y(i + 1, 16)))
                        stemp(2) = Trim(Str(KabeSyuturyokuData2Y(i + 1, 12)))
                        stemp(3) = Trim(Str(KabeSyuturyokuData2Y(i + 1, 13)))
                        stemp(4) = Trim(Str(KabeSyuturyokuData2Y(i + 1, 18)))
                        j = stemp(0) & stemp(1) & stemp(2) & stemp(3) & stemp(4)

                    ElseIf Val(KabeSyuturyokuData2Y(i + 1, 12)) > 0 Then

                        If KabeSyuturyokuData2Y(i + 1, 13) = 1 Then j = "窓"
                        If KabeSyuturyokuData2Y(i + 1, 13) = 2 Then j = "掃出"
                    Else
                        ' Only field 16 follows the mark or position text in this branch.
                        j = j & Trim(Str(KabeSyuturyokuData2Y(i + 1, 16)))
                    End If
                    If KabeSyuturyokuData2Y(i + 1, 1) = 100 Then
                        If KabeSyuturyokuData2Y(i + 1, 7) = 3 Then j = "柱垂"
                        If KabeSyuturyokuData2Y(i + 1, 7) = 30 Then j = "柱垂腰"
                    End If
                    '----------------------------------------------------------------------
                    'upd 2011/01/05
                    '柱も窓もない制震ダンパ部は制震仕口と表示する
                    '----------------------------------------------------------------------
                    If KabeSyuturyokuData2Y(i + 1, 1) = 200 Then
                        j = "制震仕"
                    End If
                    If KabeSyuturyokuData2Y(i + 1, 1) = 201 Then
                        j = "制震壁"
                    End If
                    '----------------------------------------------------------------------
                    ListView2.Items(i).SubItems.Add(j)

                    '----------Y方向-------------------------------------------------
                    If TaiShindan = 2 And KabeSyuturyokuData2Y(i + 1, 12) > 0 Then
                        ' Scaled Y strength for floor 2, fields 10 and 14 multiplied.
                        j = Format(KabeSyuturyokuData2Y(i + 1, 10) * KabeSyuturyokuData2Y(i + 1, 14), "0.00")
                    Else
                        j = Format(KabeSyuturyokuData2Y(i + 1, 10), "0.00")
                    End If
                    ListView2.Items(i).SubItems.Add(j)
                    '----------Y方向-------------------------------------------------
                    If KabeSyuturyokuData2Y(i + 1, 1) = 100 Or KabeSyuturyokuData2Y(i + 1, 1) = 200 Then
                        j = ""
                    Else
                        '条件１「偏心充足計算」
                        If KetaHyojiChk = True Then
                            ' Y length in metres, with the decimal count set by KetaHyojiChk.
                            j = Format(KabeSyuturyokuData2Y(i + 1, 2) / 1000, "0.0000")
                        Else
                            j = Format(KabeSyuturyokuData2Y(i + 1, 2) / 1000, "0.000")
                        End If
                    End If
                    ListView2.Items(i).SubItems.Add(j)
                    '----------Y方向-------------------------------------------------
                    j = Format(KabeSyuturyokuData2Y(i + 1, 20), "0.00")
                    ListView2.Items(i).SubItems.Add(j)
                    '----------Y方向-------------------------------------------------
                    If TaiShindan = 2 Then
                        '偏心充足計算　かつ　耐震診断ならば評価点表示
                        j = Format(KabeSyuturyokuData2Y(i + 1, 28), "0.0")
                    Else
                        If maincad.Check偏心充足計算.Checked Then
                            '偏心充足計算の評価点は柱付を無視して表示
                            j = Format(KabeSyuturyokuData2Y(i + 1, 25), "0.0")
                        Else
                            ' A nonzero field 12 blanks the floor 2 Y score when the check box is
                            ' off.
                            If Val(KabeSyuturyokuData2Y(i + 1, 12)) = 0 Then  '柱付きの時は表示しない
                                j = Format(KabeSyuturyokuData2Y(i + 1, 25), "0.0")
                            Else
                                j = ""
                            End If
                        End If
                    End If

                    ' The blank final cell keeps floor 2 Y rows the same width under
                    ' TairyokuKeisan 3.
                    If TairyokuKeisan = 3 Then
                        ListView2.Items(i).SubItems.Add("")
                    Else
                        ListView2.Items(i).SubItems.Add(j)
                    End If
                Next i

            ' station 2 reads the floor 3 arrays and the counts at index 3.
            Case 2

                ' Third floor, with the same rules as the second.
                For i = 0 To KabeMaisuDataX(3) - 1
                    ' The X list is cleared only once above, so item indices equal i here too.
                    ListView1.Items.Add("")
                    '----------X方向-------------------------------------------------
                    '----------大項目用------------------------------
                    '大リスト番号
                    j = Format(KabeSyuturyokuData3X(i + 1, 0) / 1000, "0.000")
                    ListView1.Items(i).SubItems.Add(j)
                    '----------小項目用------------------------------
                    '３TabPage用
                    If KabeSyuturyokuData3X(i + 1, 1) = 1 Then j = "①"
                    If KabeSyuturyokuData3X(i + 1, 1) = 2 Then j = "②"
                    If KabeSyuturyokuData3X(i + 1, 1) = 3 Then j = "③"
                    If KabeSyuturyokuData3X(i + 1, 1) = 4 Then j = "④"
                    If KabeSyuturyokuData3X(i + 1, 1) = 5 Then j = "⑤"
                    If KabeSyuturyokuData3X(i + 1, 1) = 6 Then j = "⑥"
                    If KabeSyuturyokuData3X(i + 1, 1) = 7 Then j = "⑦"
                    If KabeSyuturyokuData3X(i + 1, 1) = 8 Then j = "⑧"
                    If KabeSyuturyokuData3X(i + 1, 1) = 9 Then j = "⑨"
                    If KabeSyuturyokuData3X(i + 1, 1) = 10 Then j = "⑩"
                    If KabeSyuturyokuData3X(i + 1, 1) = 11 Then j = "⑪"
                    If KabeSyuturyokuData3X(i + 1, 1) = 12 Then j = "⑫"
                    If KabeSyuturyokuData3X(i + 1, 1) = 13 Then j = "⑬"
                    If KabeSyuturyokuData3X(i + 1, 1) = 14 Then j = "⑭"
                    If KabeSyuturyokuData3X(i + 1, 1) = 15 Then j = "⑮"
                    If KabeSyuturyokuData3X(i + 1, 1) = 16 Then j = "⑯"
                    If KabeSyuturyokuData3X(i + 1, 1) = 17 Then j = "⑰"
                    If KabeSyuturyokuData3X(i + 1, 1) = 18 Then j = "⑱"
                    If KabeSyuturyokuData3X(i + 1, 1) = 19 Then j = "⑲"
                    If KabeSyuturyokuData3X(i + 1, 1) = 20 Then j = "⑳"
                    If KabeSyuturyokuData3X(i + 1, 1) = 21 Then j = "Ａ"
                    If KabeSyuturyokuData3X(i + 1, 1) = 22 Then j = "Ｂ"
                    If KabeSyuturyokuData3X(i + 1, 1) = 23 Then j = "Ｃ"
                    If KabeSyuturyokuData3X(i + 1, 1) = 24 Then j = "Ｄ"
                    If KabeSyuturyokuData3X(i + 1, 1) = 25 Then j = "Ｅ"
                    If KabeSyuturyokuData3X(i + 1, 1) = 26 Then j = "Ｆ"
                    If KabeSyuturyokuData3X(i + 1, 1) = 27 Then j = "Ｇ"
                    If KabeSyuturyokuData3X(i + 1, 1) = 28 Then j = "Ｈ"
                    If KabeSyuturyokuData3X(i + 1, 1) = 29 Then j = "Ｉ"
                    If KabeSyuturyokuData3X(i + 1, 1) = 30 Then j = "Ｊ"
                    If KabeSyuturyokuData3X(i + 1, 1) = 31 Then j = "Ｋ"
                    If KabeSyuturyokuData3X(i + 1, 1) = 32 Then j = "Ｌ"
                    If KabeSyuturyokuData3X(i + 1, 1) = 33 Then j = "Ｍ"
                    If KabeSyuturyokuData3X(i + 1, 1) = 34 Then j = "Ｎ"
                    If KabeSyuturyokuData3X(i + 1, 1) = 35 Then j = "Ｏ"
                    If KabeSyuturyokuData3X(i + 1, 1) = 36 Then j = "Ｐ"
                    If KabeSyuturyokuData3X(i + 1, 1) = 37 Then j = "Ｑ"
                    If KabeSyuturyokuData3X(i + 1, 1) = 38 Then j = "Ｒ"
                    If KabeSyuturyokuData3X(i + 1, 1) = 39 Then j = "Ｓ"
                    If KabeSyuturyokuData3X(i + 1, 1) = 40 Then j = "Ｔ"
                    If TaiShindan = 2 Then
                        '４Tabpage用
                        Dim stemp(4) As String
                        '柱と壁の間が600mm以上
                        stemp(0) = j
                        ' Mark Ａ with fields 2, 1, 1 and 0 becomes Ａ2110 on floor 3.
                        stemp(1) = Trim(Str(KabeSyuturyokuData3X(i + 1, 16)))
                        stemp(2) = Trim(Str(KabeSyuturyokuData3X(i + 1, 12)))
                        stemp(3) = Trim(Str(KabeSyuturyokuData3X(i + 1, 13)))
                        stemp(4) = Trim(Str(KabeSyuturyokuData3X(i + 1, 18)))
                        j = stemp(0) & stemp(1) & stemp(2) & stemp(3) & stemp(4)

                    ElseIf Val(KabeSyuturyokuData3X(i + 1, 12)) > 0 Then
                        If KabeSyuturyokuData3X(i + 1, 13) = 1 Then j = "窓"
                        If KabeSyuturyokuData3X(i + 1, 13) = 2 Then j = "掃出"
                    Else
                        ' As on floor 2, only field 16 is appended, e.g. ⑤ with field 16 of 3
                        ' shows ⑤3.
                        j = j & Trim(Str(KabeSyuturyokuData3X(i + 1, 16)))
                    End If
                    If KabeSyuturyokuData3X(i + 1, 1) = 100 Then
                        If KabeSyuturyokuData3X(i + 1, 7) = 3 Then j = "柱垂"
                        If KabeSyuturyokuData3X(i + 1, 7) = 30 Then j = "柱垂腰"
                    End If
                    '----------------------------------------------------------------------
                    'upd 2011/01/05
                    '柱も窓もない制震ダンパ部は制震仕口と表示する
                    '----------------------------------------------------------------------
                    If KabeSyuturyokuData3X(i + 1, 1) = 200 Then
                        ' Code 200 replaces the floor 3 text and leaves its length blank.
                        j = "制震仕"
                    End If
                    If KabeSyuturyokuData3X(i + 1, 1) = 201 Then
                        j = "制震壁"
                    End If
                    '----------------------------------------------------------------------
                    ListView1.Items(i).SubItems.Add(j)

                    '----------X方向-------------------------------------------------
                    If TaiShindan = 2 And KabeSyuturyokuData3X(i + 1, 12) > 0 Then
                        ' Scaled strength for floor 3 rows under TaiShindan 2.
                        j = Format(KabeSyuturyokuData3X(i + 1, 10) * KabeSyuturyokuData3X(i + 1, 14), "0.00")
                    Else
                        j = Format(KabeSyuturyokuData3X(i + 1, 10), "0.00")
                    End If

                    ListView1.Items(i).SubItems.Add(j)
                    '----------X方向-------------------------------------------------
                    If KabeSyuturyokuData3X(i + 1, 1) = 100 Or KabeSyuturyokuData3X(i + 1, 1) = 200 Then
                        j = ""
                    Else
                        '条件１「偏心充足計算」
                        If KetaHyojiChk = True Then
                            ' Floor 3 lengths follow the same four- or three-decimal rule.
                            j = Format(KabeSyuturyokuData3X(i + 1, 2) / 1000, "0.0000")
                        Else
                            j = Format(KabeSyuturyokuData3X(i + 1, 2) / 1000, "0.000")
                        End If
                    End If
                    ListView1.Items(i).SubItems.Add(j)
                    '----------X方向-------------------------------------------------
                    j = Format(KabeSyuturyokuData3X(i + 1, 20), "0.00")
                    ListView1.Items(i).SubItems.Add(j)
                    '----------X方向-------------------------------------------------
                    If TaiShindan = 2 Then
                        '偏心充足計算　かつ　耐震診断ならば評価点表示
                        j = Format(KabeSyuturyokuData3X(i + 1, 28), "0.0")
                    Else
                        If maincad.Check偏心充足計算.Checked Then
                            '偏心充足計算の評価点は柱付を無視して表示
                            j = Format(KabeSyuturyokuData3X(i + 1, 25), "0.0")
                        Else
                            ' A zero field 12 is needed for the floor 3 score when the check box
                            ' is off.
                            If Val(KabeSyuturyokuData3X(i + 1, 12)) = 0 Then  '柱付きの時は表示しない
                                j = Format(KabeSyuturyokuData3X(i + 1, 25), "0.0")
                            Else
                                j = ""
                            End If
                        End If
                    End If
                    ' The blank final cell under TairyokuKeisan 3 holds floor 3 rows at full
                    ' width.
                    If TairyokuKeisan = 3 Then
                        ListView1.Items(i).SubItems.Add("")
                    Else
                        ListView1.Items(i).SubItems.Add(j)
                    End If

                Next i

                ' Floor 3 Y walls, with the count at KabeMaisuDataY(3). A zero count leaves
                ' ListView2 empty.
                For i = 0 To KabeMaisuDataY(3) - 1
                    ListView2.Items.Add("")
                    '----------Y方向-------------------------------------------------
                    '----------大項目用------------------------------
                    '大リスト番号
                    j = Format(KabeSyuturyokuData3Y(i + 1, 0) / 1000, "0.000")
                    ListView2.Items(i).SubItems.Add(j)
                    '----------小項目用------------------------------
                    '３TabPage用
                    If KabeSyuturyokuData3Y(i + 1, 1) = 1 Then j = "①"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 2 Then j = "②"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 3 Then j = "③"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 4 Then j = "④"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 5 Then j = "⑤"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 6 Then j = "⑥"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 7 Then j = "⑦"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 8 Then j = "⑧"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 9 Then j = "⑨"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 10 Then j = "⑩"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 11 Then j = "⑪"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 12 Then j = "⑫"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 13 Then j = "⑬"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 14 Then j = "⑭"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 15 Then j = "⑮"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 16 Then j = "⑯"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 17 Then j = "⑰"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 18 Then j = "⑱"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 19 Then j = "⑲"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 20 Then j = "⑳"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 21 Then j = "Ａ"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 22 Then j = "Ｂ"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 23 Then j = "Ｃ"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 24 Then j = "Ｄ"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 25 Then j = "Ｅ"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 26 Then j = "Ｆ"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 27 Then j = "Ｇ"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 28 Then j = "Ｈ"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 29 Then j = "Ｉ"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 30 Then j = "Ｊ"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 31 Then j = "Ｋ"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 32 Then j = "Ｌ"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 33 Then j = "Ｍ"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 34 Then j = "Ｎ"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 35 Then j = "Ｏ"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 36 Then j = "Ｐ"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 37 Then j = "Ｑ"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 38 Then j = "Ｒ"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 39 Then j = "Ｓ"
                    If KabeSyuturyokuData3Y(i + 1, 1) = 40 Then j = "Ｔ"
                    If TaiShindan = 2 Then
                        '４Tabpage用
                        Dim stemp(4) As String
                        '柱と壁の間が600mm以上
                        stemp(0) = j
                        ' The floor 3 Y mark gets the same four fields joined, with no field 22.
                        stemp(1) = Trim(Str(KabeSyuturyokuData3Y(i + 1, 16)))
                        stemp(2) = Trim(Str(KabeSyuturyokuData3Y(i + 1, 12)))
                        stemp(3) = Trim(Str(KabeSyuturyokuData3Y(i + 1, 13)))
                        stemp(4) = Trim(Str(KabeSyuturyokuData3Y(i + 1, 18)))
                        j = stemp(0) & stemp(1) & stemp(2) & stemp(3) & stemp(4)

                    ElseIf Val(KabeSyuturyokuData3Y(i + 1, 12)) > 0 Then
                        If KabeSyuturyokuData3Y(i + 1, 13) = 1 Then j = "窓"
                        If KabeSyuturyokuData3Y(i + 1, 13) = 2 Then j = "掃出"
                    Else
                        ' Only field 16 is appended for floor 3 Y rows in this branch.
                        j = j & Trim(Str(KabeSyuturyokuData3Y(i + 1, 16)))
                    End If
                    If KabeSyuturyokuData3Y(i + 1, 1) = 100 Then
                        If KabeSyuturyokuData3Y(i + 1, 7) = 3 Then j = "柱垂"
                        If KabeSyuturyokuData3Y(i + 1, 7) = 30 Then j = "柱垂腰"
                    End If
                    '----------------------------------------------------------------------
                    'upd 2011/01/05
                    '柱も窓もない制震ダンパ部は制震仕口と表示する
                    '----------------------------------------------------------------------
                    If KabeSyuturyokuData3Y(i + 1, 1) = 200 Then
                        j = "制震仕"
                    End If
                    If KabeSyuturyokuData3Y(i + 1, 1) = 201 Then
                        j = "制震壁"
                    End If
                    '----------------------------------------------------------------------
                    ListView2.Items(i).SubItems.Add(j)

                    '----------Y方向-------------------------------------------------
                    If TaiShindan = 2 And KabeSyuturyokuData3Y(i + 1, 12) > 0 Then
                        ' Scaled Y strength on floor 3, the product of fields 10 and 14.
                        j = Format(KabeSyuturyokuData3Y(i + 1, 10) * KabeSyuturyokuData3Y(i + 1, 14), "0.00")

                    Else
                        j = Format(KabeSyuturyokuData3Y(i + 1, 10), "0.00")
                    End If
                    ListView2.Items(i).SubItems.Add(j)
                    '----------Y方向-------------------------------------------------
                    If KabeSyuturyokuData3Y(i + 1, 1) = 100 Or KabeSyuturyokuData3Y(i + 1, 1) = 200 Then
                        j = ""
                    Else
                        '条件１「偏心充足計算」
                        If KetaHyojiChk = True Then
                            ' Floor 3 Y length in metres, with the decimal count set by
                            ' KetaHyojiChk.
                            j = Format(KabeSyuturyokuData3Y(i + 1, 2) / 1000, "0.0000")
                        Else
                            j = Format(KabeSyuturyokuData3Y(i + 1, 2) / 1000, "0.000")
                        End If
                    End If
                    ListView2.Items(i).SubItems.Add(j)
                    '----------Y方向-------------------------------------------------
                    j = Format(KabeSyuturyokuData3Y(i + 1, 20), "0.00")
                    ListView2.Items(i).SubItems.Add(j)
                    '----------Y方向-------------------------------------------------
                    If TaiShindan = 2 Then
                        '偏心充足計算　かつ　耐震診断ならば評価点表示
                        j = Format(KabeSyuturyokuData3Y(i + 1, 28), "0.0")
                    Else
                        If maincad.Check偏心充足計算.Checked Then
                            '偏心充足計算の評価点は柱付を無視して表示
                            j = Format(KabeSyuturyokuData3Y(i + 1, 25), "0.0")
                        Else
                            ' The floor 3 Y score appears only for a zero field 12 when the check
                            ' box is off.
                            If Val(KabeSyuturyokuData3Y(i + 1, 12)) = 0 Then  '柱付きの時は表示しない
                                j = Format(KabeSyuturyokuData3Y(i + 1, 25), "0.0")
                            Else
                                j = ""
                            End If
                        End If
                    End If

                    ' Under TairyokuKeisan 3 the last floor 3 Y cell is blank.
                    If TairyokuKeisan = 3 Then
                        ListView2.Items(i).SubItems.Add("")
                    Else
                        ListView2.Items(i).SubItems.Add(j)
                    End If
                Next i

        End Select

        ' Reached only when the floor area is nonzero, after both wall lists are rebuilt.
        ' HyojiKaisu holds the floor number 1 to 3 that JusokuHyoji then works on.
        HyojiKaisu = station + 1
        ' JusokuHyoji reads HyojiKaisu, so the assignment above must come first. It rebuilds
        ' ListView10 to ListView13 and writes JusokuKabeHantei and JusokuKabeRitu for that floor.
        JusokuHyoji()


    End Sub

#End Region

End Class
