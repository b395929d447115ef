' Turns one diagonal wall, the CadData row at index CadNoChk, into wall records and running totals
' that are held in fields of the form. The row's X and Y spans choose the direction. The longer
' span picks the X table or the Y table, and equal spans fill both. Column 8 of the row picks one
' of three parallel sets of tables, counters and sums. Each record's width and count are scaled by
' an opening factor and by the smaller of two other factors, then truncated. They are then added
' into sums that give weighted centre positions, and since nothing is reset here, those sums keep
' growing over successive calls.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads CadNoChk, NanameGosa, TaiShindan and the W-prefixed factors from the form and returns
    ''' nothing. Every result goes into the KabeSyuturyokuData tables and into the counter, sum and
    ''' position arrays at the index chosen below. A column 8 value other than 1, 2 or 3 matches no
    ''' case, so only SyahenX and SyahenY change.
    ''' </summary>
    Private Sub NanameKabeSantei11()

        '斜め壁の拡張２
        Me.SyahenX = Fix(Math.Abs(CadData(CadNoChk, 3) - CadData(CadNoChk, 1)))
        ' Each span is absolute and truncated toward zero, so the order of the two ends does not
        ' matter. Take columns 1 to 4 holding 0, 0, 1820 and 910: SyahenX is 1820 and SyahenY is
        ' 910, so only the X block runs. When the two spans are equal, both blocks run and the
        ' wall is counted in both directions.
        Me.SyahenY = Fix(Math.Abs(CadData(CadNoChk, 4) - CadData(CadNoChk, 2)))

        ' Cases 1, 2 and 3 run the same steps against separate storage. Case N writes
        ' KabeSyuturyokuDataNX or NY and element N of every counter, sum and position array, so
        ' the sets never mix. A change to one case needs the same change in the other two.
        Select Case CadData(CadNoChk, 8)

            'ｊ通り
            Case 1

                '長辺Ｘ方向
                If SyahenX >= SyahenY Then

                    ' An X record is skipped when the span between columns 26 and 28 is below
                    ' NanameGosa. The GoTo lands at the end of this X block, not at the end of the
                    ' method, so a wall with equal spans can still get its Y record.
                    If Math.Abs(CadData(CadNoChk, 28) - CadData(CadNoChk, 26)) < NanameGosa Then
                        GoTo NanamePassY1
                    End If

                    ' Each table holds at most 200 rows. Once the cap is reached, Exit Sub leaves
                    ' the whole method. An equal-span wall then gets no Y record either, and no
                    ' total changes.
                    If KabeMaisuDataX(1) = 200 Then Exit Sub
                    ' Incrementing first makes the counter equal the row about to be filled. Every
                    ' KabeSyuturyokuData1X access below that uses KabeMaisuDataX(1) therefore
                    ' refers to this one new row.
                    KabeMaisuDataX(1) += 1

                    '基本データ
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 0) = (CadData(CadNoChk, 29) + CadData(CadNoChk, 27)) / 2

                    '壁芯位置２
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 1) = 201

                    '壁長さ
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 2) = SyahenX

                    '壁量用長さ
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 15) = SyahenX / 1000

                    '斜め壁の芯位置（３）追加
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 8) = (CadData(CadNoChk, 28) + CadData(CadNoChk, 26)) / 2

                    '面区分（７）追加
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 7) = 7

                    '斜め壁軸No
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 10) = CadData(CadNoChk, 14)

                    'jtu
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 11) = CadData(CadNoChk, 15)

                    'KisoBunRui
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 22) = WKisoBunRui

                    'SetugoNo
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 16) = WSetugoNo

                    '18を追加
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 18) = CadData(CadNoChk, 18)

                    'WSetugoTeigen
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 17) = WSetugoTeigen

                    ' Columns 17 and 19 keep the factors as they arrived. Column 19 is written
                    ' before the TaiShindan override further down, so it holds WRekaTeigen as it
                    ' was on entry. The next two lines derive width and count from the length in
                    ' thousandths. With column 10 at 2.5 and SyahenX at 1820, column 15 is 1.82
                    ' and column 20 is Fix(455) / 100 = 4.55. With column 11 at 3, column 21 is
                    ' Fix(5.46) = 5.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 19) = WRekaTeigen

                    '幅
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 10) * KabeSyuturyokuData1X(KabeMaisuDataX(1), 15) * 100) / 100

                    'tu
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 11) * KabeSyuturyokuData1X(KabeMaisuDataX(1), 15))

                    '斜め壁の軸材長さ
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 29) = Math.Abs(CadData(CadNoChk, 28) - CadData(CadNoChk, 26))

                    ' Columns 29 and 30 hold the untruncated spans of the column 26/28 pair and
                    ' the column 27/29 pair. Column 29 is the same span that was tested against
                    ' NanameGosa at the top of this block.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 30) = Math.Abs(CadData(CadNoChk, 29) - CadData(CadNoChk, 27))

                    '開口低減する
                    If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then

                        ' The opening factor applies only when it is strictly between 0 and 1.
                        ' Zero, one or any value outside that range leaves both columns as they
                        ' are. Continuing the example with 0.5, width 4.55 becomes Fix(227.5) /
                        ' 100 = 2.27.
                        KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * WKaikoTeigen * 100) / 100

                        ' Fix drops the fraction after each scaling, so the count stays whole: 5
                        ' times 0.5 gives Fix(2.5) = 2.
                        KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * WKaikoTeigen)

                    End If

                    'RekaTeigen
                    If TaiShindan = 1 Then WRekaTeigen = 1

                    'WSetugoTeigen
                    If WSetugoTeigen < WRekaTeigen Then

                        ' When TaiShindan is 1, the line just above sets the shared WRekaTeigen
                        ' field to 1, and it stays 1 for every later wall and block. This step
                        ' then applies the smaller of the two factors. With WSetugoTeigen at 0.8
                        ' and WRekaTeigen at 1, width 2.27 becomes Fix(181.6) / 100 = 1.81.
                        KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * WSetugoTeigen * 100) / 100

                        ' The count goes through the same factor and truncation: 2 times 0.8 gives
                        ' Fix(1.6) = 1.
                        KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * WSetugoTeigen)

                    Else

                        ' Equal factors also reach this Else, with the same number. When
                        ' WRekaTeigen is 1, this branch multiplies by 1 and leaves the width at
                        ' its two-decimal value.
                        KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * WRekaTeigen * 100) / 100

                        KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * WRekaTeigen)

                    End If

                    'RekaTeigen非表示
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * 100) / 100

                    'tu
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21))

                    'プラン図用長さ
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 23) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * KabeSyuturyokuData1X(KabeMaisuDataX(1), 0)) / 1000

                    'ｂｘ
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 26) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * KabeSyuturyokuData1X(KabeMaisuDataX(1), 0)) / 1000

                    '重量計算
                    If TaiShindan = 2 Then

                        '幅合計
                        WGosinX(1) = WGosinX(1) + Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * CadData(CadNoChk, 2))

                        '壁量集計（依存なし）
                        KabeRyoX(1) = KabeRyoX(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 21)

                        '雑壁長さ表示用
                        If CadData(CadNoChk, 20) > 0 Then
                            ' The block around this line runs only when TaiShindan is 2. It sums
                            ' the whole-number counts of column 21, weighted by CadData column 2,
                            ' toward GosinY(1). A positive CadData column 20 also adds the count
                            ' to SumZatuKabeRyoX(1). Within this method, that total only grows
                            ' when KabeRyoX(1) grows by the same amount.
                            SumZatuKabeRyoX(1) += KabeSyuturyokuData1X(KabeMaisuDataX(1), 21)
                        End If

                        'if kaberyoX>0
                        If KabeRyoX(1) > 0 Then
                            'Gosin（依存なし）
                            GosinY(1) = Fix(WGosinX(1) / KabeRyoX(1))
                        End If

                        '壁量集計短期用
                        SumKabeRyoX(1) = KabeRyoX(1)

                    End If

                    '壁量計算（依存あり）
                    '幅合計
                    WGosinXK(1) = WGosinXK(1) + Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * CadData(CadNoChk, 2))

                    '壁量集計（依存なし）
                    KabeRyoXK(1) = KabeRyoXK(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 20)

                    '雑壁長さ表示用
                    If CadData(CadNoChk, 20) > 0 Then
                        ' The same column 20 test is applied to the width totals, which are
                        ' accumulated whatever the value of TaiShindan.
                        SumZatuKabeRyoXK(1) += KabeSyuturyokuData1X(KabeMaisuDataX(1), 20)
                    End If

                    ' X-direction walls are weighted by CadData column 2, a Y coordinate because
                    ' it bounds SyahenY, so the quotient is the Y position GosinYK. For example,
                    ' widths 2.25 at 1000 and 1.5 at 4000 give (2250 + 6000) / 3.75 = 2200. The
                    ' totals are running sums over the floor, so the value left after the last
                    ' wall is the floor's result. As in the GosinY step, a zero total skips the
                    ' division and GosinYK keeps its earlier value.
                    If KabeRyoXK(1) > 0 Then
                        GosinYK(1) = Fix(WGosinXK(1) / KabeRyoXK(1))
                    End If

                    '壁量集計短期用
                    SumKabeRyoXK(1) = KabeRyoXK(1)


' This is the target of the NanameGosa skip in the X block. Control then falls through to the
' Y-direction test.
NanamePassY1:

                End If

                '長辺Ｙ方向
                If SyahenX <= SyahenY Then

                    ' A Y record needs the span between columns 27 and 29 to reach NanameGosa.
                    ' Nothing else in this case follows the Y block, so Exit Sub here skips only
                    ' this Y record.
                    If Math.Abs(CadData(CadNoChk, 29) - CadData(CadNoChk, 27)) < NanameGosa Then
                        Exit Sub
                    End If

                    ' The Y table has its own counter and its own 200-row cap, separate from those
                    ' of the X table.
                    If KabeMaisuDataY(1) = 200 Then Exit Sub
                    KabeMaisuDataY(1) += 1

                    '基本データ
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 0) = (CadData(CadNoChk, 28) + CadData(CadNoChk, 26)) / 2

                    '壁芯位置２
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 1) = 201

                    '壁長さ
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 2) = SyahenY

                    '壁量用長さ
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 15) = SyahenY / 1000

                    '斜め壁の芯位置（３）追加
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 8) = (CadData(CadNoChk, 29) + CadData(CadNoChk, 27)) / 2

                    '面区分（７）追加
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 7) = 7

                    '斜め壁軸No
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 10) = CadData(CadNoChk, 14)

                    'jtu
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 11) = CadData(CadNoChk, 15)

                    'KisoBunRui
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 22) = WKisoBunRui

                    'SetugoNo
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 16) = WSetugoNo

                    '18を追加
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 18) = CadData(CadNoChk, 18)

                    'WSetugoTeigen
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 17) = WSetugoTeigen

                    ' The Y record mirrors the X record with the axes swapped. Column 0 takes the
                    ' midpoint of columns 26 and 28, column 8 takes the midpoint of columns 27 and
                    ' 29, and the lengths come from SyahenY. For an equal-span wall, the X block
                    ' has already run, so column 19 here already reflects any override of
                    ' WRekaTeigen to 1 made there.
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 19) = WRekaTeigen

                    '幅
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 10) * KabeSyuturyokuData1Y(KabeMaisuDataY(1), 15) * 100) / 100

                    'tu
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 11) * KabeSyuturyokuData1Y(KabeMaisuDataY(1), 15))

                    '斜め壁の軸材長さ
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 29) = Math.Abs(CadData(CadNoChk, 28) - CadData(CadNoChk, 26))

                    ' Column 30 holds the span that was checked against NanameGosa at the top of
                    ' this Y block.
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 30) = Math.Abs(CadData(CadNoChk, 29) - CadData(CadNoChk, 27))

                    '開口低減する
                    If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then

                        ' The same exclusive 0-to-1 test decides whether the opening factor
                        ' applies to Y records.
                        KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * WKaikoTeigen * 100) / 100

                        KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * WKaikoTeigen)

                    End If

                    'RekaTeigen
                    If TaiShindan = 1 Then WRekaTeigen = 1

                    'WSetugoTeigen
                    If WSetugoTeigen < WRekaTeigen Then

                        ' The smaller-factor rule is applied again. WRekaTeigen may already be 1
                        ' here, including from an override made in the X block of the same call.
                        KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * WSetugoTeigen * 100) / 100

                        KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * WSetugoTeigen)

                    Else

                        KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * WRekaTeigen * 100) / 100

                        KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * WRekaTeigen)

                    End If

                    'RekaTeigen非表示
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * 100) / 100

                    'tu
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21))

                    'プラン図用長さ
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 23) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * KabeSyuturyokuData1Y(KabeMaisuDataY(1), 0)) / 1000

                    'ｂｘ
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 26) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * KabeSyuturyokuData1Y(KabeMaisuDataY(1), 0)) / 1000

                    '重量計算
                    If TaiShindan = 2 Then

                        '幅合計
                        WGosinY(1) = WGosinY(1) + Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * CadData(CadNoChk, 1))

                        '壁量集計（依存なし）
                        KabeRyoY(1) = KabeRyoY(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21)

                        '雑壁長さ表示用
                        If CadData(CadNoChk, 20) > 0 Then
                            ' Y-direction counts are weighted by CadData column 1 instead of
                            ' column 2, and they feed GosinX(1) instead of GosinY(1).
                            SumZatuKabeRyoY(1) += KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21)
                        End If

                        ' If no Y count has been summed yet, GosinX(1) keeps its earlier value and
                        ' no division by zero happens.
                        If KabeRyoY(1) > 0 Then
                            'Gosin（依存なし）
                            GosinX(1) = Fix(WGosinY(1) / KabeRyoY(1))
                        End If

                        '壁量集計短期用
                        SumKabeRyoY(1) = KabeRyoY(1)

                    End If

                    '壁量計算（依存あり）
                    '幅合計
                    WGosinYK(1) = WGosinYK(1) + Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * CadData(CadNoChk, 1))

                    '壁量集計（依存なし）
                    KabeRyoYK(1) = KabeRyoYK(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20)

                    '雑壁長さ表示用
                    If CadData(CadNoChk, 20) > 0 Then
                        ' Only rows with a positive CadData column 20 add their width to
                        ' SumZatuKabeRyoYK(1).
                        SumZatuKabeRyoYK(1) += KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20)
                    End If

                    ' Y-direction walls are weighted by CadData column 1, an X coordinate, so the
                    ' quotient is GosinXK. As with GosinYK, a zero KabeRyoYK skips the division.
                    If KabeRyoYK(1) > 0 Then
                        GosinXK(1) = Fix(WGosinYK(1) / KabeRyoYK(1))
                    End If

                    '壁量集計短期用
                    SumKabeRyoYK(1) = KabeRyoYK(1)

                End If

            ' Set 2 repeats set 1 step for step against KabeSyuturyokuData2X and 2Y and element 2
            ' of each array.
            Case 2


                '長辺Ｘ方向
                If SyahenX >= SyahenY Then

                    ' If the span between columns 26 and 28 is below NanameGosa, there is no X
                    ' record. The GoTo keeps the Y test reachable.
                    If Math.Abs(CadData(CadNoChk, 28) - CadData(CadNoChk, 26)) < NanameGosa Then
                        GoTo NanamePassY2
                    End If

                    ' The cap is tested before the increment, so this counter never passes 200
                    ' here. Reaching the cap ends the method before the Y block.
                    If KabeMaisuDataX(2) = 200 Then Exit Sub
                    KabeMaisuDataX(2) += 1

                    '基本データ
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 0) = (CadData(CadNoChk, 29) + CadData(CadNoChk, 27)) / 2

                    '壁芯位置２
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 1) = 201

                    '壁長さ
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 2) = SyahenX

                    '壁量用長さ
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 15) = SyahenX / 1000

                    '斜め壁の芯位置（３）追加
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 8) = (CadData(CadNoChk, 28) + CadData(CadNoChk, 26)) / 2

                    '面区分（７）追加
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 7) = 7

                    '斜め壁軸No
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 10) = CadData(CadNoChk, 14)

                    'jtu
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 11) = CadData(CadNoChk, 15)

                    'KisoBunRui
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 22) = WKisoBunRui

                    'SetugoNo
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 16) = WSetugoNo

                    '18を追加
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 18) = CadData(CadNoChk, 18)

                    'WSetugoTeigen
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 17) = WSetugoTeigen

                    ' Columns 17 and 19 hold the factors as supplied. The factor actually applied
                    ' to the width and count is chosen below, as the smaller of the two.
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 19) = WRekaTeigen

                    '幅
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 10) * KabeSyuturyokuData2X(KabeMaisuDataX(2), 15) * 100) / 100

                    'tu
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 11) * KabeSyuturyokuData2X(KabeMaisuDataX(2), 15))

                    '斜め壁の軸材長さ
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 29) = Math.Abs(CadData(CadNoChk, 28) - CadData(CadNoChk, 26))

                    ' Column 30 is the span between columns 27 and 29, stored even though only
                    ' column 29's span gates this X record.
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 30) = Math.Abs(CadData(CadNoChk, 29) - CadData(CadNoChk, 27))

                    '開口低減する
                    If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then

                        ' Multiplying by 100 before Fix and dividing by 100 after keeps two
                        ' decimals, cut toward zero rather than rounded, so 1.239 becomes 1.23.
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * WKaikoTeigen * 100) / 100

                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * WKaikoTeigen)

                    End If

                    'RekaTeigen
                    If TaiShindan = 1 Then WRekaTeigen = 1

                    'WSetugoTeigen
                    If WSetugoTeigen < WRekaTeigen Then

                        ' WSetugoTeigen is applied only when it is strictly below WRekaTeigen.
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * WSetugoTeigen * 100) / 100

                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * WSetugoTeigen)

                    Else

                        ' Otherwise WRekaTeigen is applied, which is 1 whenever TaiShindan is 1.
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * WRekaTeigen * 100) / 100

                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * WRekaTeigen)

                    End If

                    'RekaTeigen非表示
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * 100) / 100

                    'tu
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21))

                    'プラン図用長さ
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 23) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * KabeSyuturyokuData2X(KabeMaisuDataX(2), 0)) / 1000

                    'ｂｘ
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 26) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * KabeSyuturyokuData2X(KabeMaisuDataX(2), 0)) / 1000

                    ' Columns 23 and 26, just above, multiply the final width and count by the
                    ' column 0 position, truncate the product, and divide by 1000. A width of 1.81
                    ' at position 1820 gives Fix(3294.2) / 1000 = 3.294. The record is complete at
                    ' this point, and from here on only totals are updated.
                    If TaiShindan = 2 Then

                        '幅合計
                        WGosinX(2) = WGosinX(2) + Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * CadData(CadNoChk, 2))

                        '壁量集計（依存なし）
                        KabeRyoX(2) = KabeRyoX(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 21)

                        '雑壁長さ表示用
                        If CadData(CadNoChk, 20) > 0 Then
                            ' The SumZatu count total for set 2 collects only walls whose CadData
                            ' column 20 is positive.
                            SumZatuKabeRyoX(2) += KabeSyuturyokuData2X(KabeMaisuDataX(2), 21)
                        End If

                        'if kaberyoX>0
                        If KabeRyoX(2) > 0 Then
                            'Gosin（依存なし）
                            GosinY(2) = Fix(WGosinX(2) / KabeRyoX(2))
                        End If

                        '壁量集計短期用
                        SumKabeRyoX(2) = KabeRyoX(2)

                    End If

                    '幅合計
                    WGosinXK(2) = WGosinXK(2) + Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * CadData(CadNoChk, 2))

                    '壁量集計（依存なし）
                    KabeRyoXK(2) = KabeRyoXK(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 20)

                    '雑壁長さ表示用
                    If CadData(CadNoChk, 20) > 0 Then
                        ' The SumZatu width total for set 2 follows the same column 20 test, in
                        ' every mode.
                        SumZatuKabeRyoXK(2) += KabeSyuturyokuData2X(KabeMaisuDataX(2), 20)
                    End If

                    ' A zero KabeRyoXK(2) skips the division.
                    If KabeRyoXK(2) > 0 Then
                        GosinYK(2) = Fix(WGosinXK(2) / KabeRyoXK(2))
                    End If

                    '壁量集計短期用
                    SumKabeRyoXK(2) = KabeRyoXK(2)


' This is the jump target for the X skip of set 2. The Y test below still runs.
NanamePassY2:

                End If

                '長辺Ｙ方向
                If SyahenX <= SyahenY Then

                    ' Exit Sub here drops only the Y record, because nothing else in case 2
                    ' follows.
                    If Math.Abs(CadData(CadNoChk, 29) - CadData(CadNoChk, 27)) < NanameGosa Then
                        Exit Sub
                    End If

                    ' The separate Y counter for set 2 is capped at 200, independent of
                    ' KabeMaisuDataX(2).
                    If KabeMaisuDataY(2) = 200 Then Exit Sub
                    KabeMaisuDataY(2) += 1

                    '基本データ
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 0) = (CadData(CadNoChk, 28) + CadData(CadNoChk, 26)) / 2

                    '壁芯位置２
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 1) = 201

                    '壁長さ
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 2) = SyahenY

                    '壁量用長さ
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 15) = SyahenY / 1000

                    '斜め壁の芯位置（３）追加
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 8) = (CadData(CadNoChk, 29) + CadData(CadNoChk, 27)) / 2

                    '面区分（７）追加
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 7) = 7

                    '斜め壁軸No
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 10) = CadData(CadNoChk, 14)

                    'jtu
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 11) = CadData(CadNoChk, 15)

                    'KisoBunRui
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 22) = WKisoBunRui

                    'SetugoNo
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 16) = WSetugoNo

                    '18を追加
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 18) = CadData(CadNoChk, 18)

                    'WSetugoTeigen
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 17) = WSetugoTeigen

                    ' In the Y record, column 0 comes from columns 26 and 28 and column 8 from
                    ' columns 27 and 29, the reverse of the X record.
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 19) = WRekaTeigen

                    '幅
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 10) * KabeSyuturyokuData2Y(KabeMaisuDataY(2), 15) * 100) / 100

                    'tu
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 11) * KabeSyuturyokuData2Y(KabeMaisuDataY(2), 15))

                    '斜め壁の軸材長さ
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 29) = Math.Abs(CadData(CadNoChk, 28) - CadData(CadNoChk, 26))

                    ' Column 29 is kept as a span here too, so both record kinds carry both spans.
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 30) = Math.Abs(CadData(CadNoChk, 29) - CadData(CadNoChk, 27))

                    '開口低減する
                    If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then

                        ' The opening factor is applied only when it lies strictly between 0 and
                        ' 1.
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * WKaikoTeigen * 100) / 100

                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * WKaikoTeigen)

                    End If

                    'RekaTeigen
                    If TaiShindan = 1 Then WRekaTeigen = 1

                    'WSetugoTeigen
                    If WSetugoTeigen < WRekaTeigen Then

                        ' The smaller of WSetugoTeigen and WRekaTeigen scales the Y width and
                        ' count.
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * WSetugoTeigen * 100) / 100

                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * WSetugoTeigen)

                    Else

                        ' For equal or larger WSetugoTeigen, WRekaTeigen is used instead.
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * WRekaTeigen * 100) / 100

                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * WRekaTeigen)

                    End If

                    'RekaTeigen非表示
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * 100) / 100

                    'tu
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21))

                    'プラン図用長さ
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 23) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * KabeSyuturyokuData2Y(KabeMaisuDataY(2), 0)) / 1000

                    'ｂｘ
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 26) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * KabeSyuturyokuData2Y(KabeMaisuDataY(2), 0)) / 1000

                    ' Totals based on column 21 counts are summed only in mode 2. Other modes
                    ' leave KabeRyoY(2), WGosinY(2), GosinX(2) and SumKabeRyoY(2) unchanged.
                    If TaiShindan = 2 Then

                        '幅合計
                        WGosinY(2) = WGosinY(2) + Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * CadData(CadNoChk, 1))

                        '壁量集計（依存なし）
                        KabeRyoY(2) = KabeRyoY(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21)

                        '雑壁長さ表示用
                        If CadData(CadNoChk, 20) > 0 Then
                            ' Only a positive CadData column 20 adds this count to
                            ' SumZatuKabeRyoY(2).
                            SumZatuKabeRyoY(2) += KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21)
                        End If

                        ' If no count has been summed yet, the division is skipped and GosinX(2)
                        ' keeps its prior value.
                        If KabeRyoY(2) > 0 Then
                            'Gosin（依存なし）
                            GosinX(2) = Fix(WGosinY(2) / KabeRyoY(2))
                        End If

                        '壁量集計短期用
                        SumKabeRyoY(2) = KabeRyoY(2)

                    End If

                    '幅合計
                    WGosinYK(2) = WGosinYK(2) + Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * CadData(CadNoChk, 1))

                    '壁量集計（依存なし）
                    KabeRyoYK(2) = KabeRyoYK(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20)

                    '雑壁長さ表示用
                    If CadData(CadNoChk, 20) > 0 Then
                        ' Only a positive CadData column 20 adds this width to
                        ' SumZatuKabeRyoYK(2).
                        SumZatuKabeRyoYK(2) += KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20)
                    End If

                    ' Walls are weighted by CadData column 1. A zero KabeRyoYK(2) skips the division.
                    If KabeRyoYK(2) > 0 Then
                        GosinXK(2) = Fix(WGosinYK(2) / KabeRyoYK(2))
                    End If

                    '壁量集計短期用
                    SumKabeRyoYK(2) = KabeRyoYK(2)


NanamePassY2Y:

                End If

            ' Set 3 runs the same sequence with KabeSyuturyokuData3X and 3Y and element 3 of each
            ' array.
            Case 3

                '長辺Ｘ方向
                If SyahenX >= SyahenY Then

                    ' The gate on the span between columns 26 and 28 is the same as in sets 1 and
                    ' 2, and the GoTo skips only the X record.
                    If Math.Abs(CadData(CadNoChk, 28) - CadData(CadNoChk, 26)) < NanameGosa Then
                        GoTo NanamePassY3
                    End If

                    ' A full X table in set 3 ends the call, so the Y block is not reached.
                    If KabeMaisuDataX(3) = 200 Then Exit Sub
                    KabeMaisuDataX(3) += 1

                    '基本データ
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 0) = (CadData(CadNoChk, 29) + CadData(CadNoChk, 27)) / 2

                    '壁芯位置２
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 1) = 201

                    '壁長さ
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 2) = SyahenX

                    '壁量用長さ
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 15) = SyahenX / 1000

                    '斜め壁の芯位置（３）追加
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 8) = (CadData(CadNoChk, 28) + CadData(CadNoChk, 26)) / 2

                    '面区分（７）追加
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 7) = 7

                    '斜め壁軸No
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 10) = CadData(CadNoChk, 14)

                    'jtu
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 11) = CadData(CadNoChk, 15)

                    'KisoBunRui
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 22) = WKisoBunRui

                    'SetugoNo
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 16) = WSetugoNo

                    '18を追加
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 18) = CadData(CadNoChk, 18)

                    'WSetugoTeigen
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 17) = WSetugoTeigen

                    ' Column 19 is recorded before any override of WRekaTeigen to 1 that happens
                    ' further down in this block.
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 19) = WRekaTeigen

                    '幅
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 10) * KabeSyuturyokuData3X(KabeMaisuDataX(3), 15) * 100) / 100

                    'tu
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 11) * KabeSyuturyokuData3X(KabeMaisuDataX(3), 15))

                    '斜め壁の軸材長さ
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 29) = Math.Abs(CadData(CadNoChk, 28) - CadData(CadNoChk, 26))

                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 30) = Math.Abs(CadData(CadNoChk, 29) - CadData(CadNoChk, 27))

                    '開口低減する
                    If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then

                        ' Width is scaled by the opening factor and re-truncated to two decimals.
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * WKaikoTeigen * 100) / 100

                        ' The count is scaled by the same factor and truncated to a whole number.
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * WKaikoTeigen)

                    End If

                    'RekaTeigen
                    If TaiShindan = 1 Then WRekaTeigen = 1

                    'WSetugoTeigen
                    If WSetugoTeigen < WRekaTeigen Then

                        ' The smaller of the two factors is applied to the set 3 X width.
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * WSetugoTeigen * 100) / 100

                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * WSetugoTeigen)

                    Else

                        ' Equal factors take this branch, which gives the same result.
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * WRekaTeigen * 100) / 100

                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * WRekaTeigen)

                    End If

                    'RekaTeigen非表示
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * 100) / 100

                    'tu
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21))

                    'プラン図用長さ
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 23) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * KabeSyuturyokuData3X(KabeMaisuDataX(3), 0)) / 1000

                    'ｂｘ
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 26) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * KabeSyuturyokuData3X(KabeMaisuDataX(3), 0)) / 1000

                    ' From this point on, the record is final and only the set 3 totals change.
                    ' The column 21 sums below require mode 2.
                    If TaiShindan = 2 Then

                        '幅合計
                        WGosinX(3) = WGosinX(3) + Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * CadData(CadNoChk, 2))

                        '壁量集計（依存なし）
                        KabeRyoX(3) = KabeRyoX(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 21)

                        '雑壁長さ表示用
                        If CadData(CadNoChk, 20) > 0 Then
                            ' GosinY(3), below, is the count-weighted mean of CadData column 2.
                            ' Take counts of 2 at 1000 and 1 at 4000: (2000 + 4000) / 3 gives
                            ' Fix(2000) = 2000.
                            SumZatuKabeRyoX(3) += KabeSyuturyokuData3X(KabeMaisuDataX(3), 21)
                        End If

                        'if kaberyoX>0
                        If KabeRyoX(3) > 0 Then
                            'Gosin（依存なし）
                            GosinY(3) = Fix(WGosinX(3) / KabeRyoX(3))
                        End If

                        '壁量集計短期用
                        SumKabeRyoX(3) = KabeRyoX(3)

                    End If

                    '幅合計
                    WGosinXK(3) = WGosinXK(3) + Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * CadData(CadNoChk, 2))

                    '壁量集計（依存なし）
                    KabeRyoXK(3) = KabeRyoXK(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 20)

                    '雑壁長さ表示用
                    If CadData(CadNoChk, 20) > 0 Then
                        ' SumKabeRyoXK(3), assigned just after the position update, copies the
                        ' running width total, so after the last wall it equals KabeRyoXK(3).
                        SumZatuKabeRyoXK(3) += KabeSyuturyokuData3X(KabeMaisuDataX(3), 20)
                    End If

                    ' A zero KabeRyoXK(3) skips the division.
                    If KabeRyoXK(3) > 0 Then
                        GosinYK(3) = Fix(WGosinXK(3) / KabeRyoXK(3))
                    End If

                    '壁量集計短期用
                    SumKabeRyoXK(3) = KabeRyoXK(3)

' This is the jump target for the X skip of set 3. Control continues to the Y test.
NanamePassY3:

                End If

                '長辺Ｙ方向
                If SyahenX <= SyahenY Then

                    ' Exit Sub drops only this Y record, since the Y block is the last step of the
                    ' case.
                    If Math.Abs(CadData(CadNoChk, 29) - CadData(CadNoChk, 27)) < NanameGosa Then
                        Exit Sub
                    End If

                    ' The Y counter for set 3 has its own 200-row cap.
                    If KabeMaisuDataY(3) = 200 Then Exit Sub
                    KabeMaisuDataY(3) += 1

                    '基本データ
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 0) = (CadData(CadNoChk, 28) + CadData(CadNoChk, 26)) / 2

                    '壁芯位置２
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 1) = 201

                    '壁長さ
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 2) = SyahenY

                    '壁量用長さ
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 15) = SyahenY / 1000

                    '斜め壁の芯位置（３）追加
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 8) = (CadData(CadNoChk, 29) + CadData(CadNoChk, 27)) / 2

                    '面区分（７）追加
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 7) = 7

                    '斜め壁軸No
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 10) = CadData(CadNoChk, 14)

                    'jtu
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 11) = CadData(CadNoChk, 15)

                    'KisoBunRui
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 22) = WKisoBunRui

                    'SetugoNo
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 16) = WSetugoNo

                    '18を追加
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 18) = CadData(CadNoChk, 18)

                    'WSetugoTeigen
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 17) = WSetugoTeigen

                    ' Fields 10, 11, 16, 17, 18, 19 and 22 are copied unchanged. Only columns 20
                    ' and 21 go through scaling.
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 19) = WRekaTeigen

                    '幅
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 10) * KabeSyuturyokuData3Y(KabeMaisuDataY(3), 15) * 100) / 100

                    'tu
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 11) * KabeSyuturyokuData3Y(KabeMaisuDataY(3), 15))

                    '斜め壁の軸材長さ
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 29) = Math.Abs(CadData(CadNoChk, 28) - CadData(CadNoChk, 26))

                    ' Column 30 holds the span between columns 27 and 29, the same span tested at
                    ' the top of this Y block.
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 30) = Math.Abs(CadData(CadNoChk, 29) - CadData(CadNoChk, 27))

                    '開口低減する
                    If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then

                        ' Zero, one or an out-of-range opening factor leaves the Y width and count
                        ' unscaled.
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * WKaikoTeigen * 100) / 100

                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * WKaikoTeigen)

                    End If

                    'RekaTeigen
                    If TaiShindan = 1 Then WRekaTeigen = 1

                    'WSetugoTeigen
                    If WSetugoTeigen < WRekaTeigen Then

                        ' WSetugoTeigen is used only when it is strictly smaller than WRekaTeigen.
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * WSetugoTeigen * 100) / 100

                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * WSetugoTeigen)

                    Else

                        ' WRekaTeigen is used when it is the smaller factor or the two are equal.
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * WRekaTeigen * 100) / 100

                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * WRekaTeigen)

                    End If

                    'RekaTeigen非表示
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * 100) / 100

                    'tu
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21))

                    'プラン図用長さ
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 23) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * KabeSyuturyokuData3Y(KabeMaisuDataY(3), 0)) / 1000

                    'ｂｘ
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 26) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * KabeSyuturyokuData3Y(KabeMaisuDataY(3), 0)) / 1000

                    ' Mode 2 alone feeds the count totals and GosinX(3). The width totals after
                    ' this block feed GosinXK(3) in every mode.
                    If TaiShindan = 2 Then

                        '幅合計
                        WGosinY(3) = WGosinY(3) + Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * CadData(CadNoChk, 1))

                        '壁量集計（依存なし）
                        KabeRyoY(3) = KabeRyoY(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21)

                        '雑壁長さ表示用
                        If CadData(CadNoChk, 20) > 0 Then
                            ' Only a positive CadData column 20 adds this count to
                            ' SumZatuKabeRyoY(3).
                            SumZatuKabeRyoY(3) += KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21)
                        End If

                        ' GosinX(3) is the count-weighted mean of CadData column 1. Counts of 2 at
                        ' 910 and 1 at 3640 give (1820 + 3640) / 3 = 1820. A zero total keeps the
                        ' old value.
                        If KabeRyoY(3) > 0 Then
                            'Gosin（依存なし）
                            GosinX(3) = Fix(WGosinY(3) / KabeRyoY(3))
                        End If

                        '壁量集計短期用
                        SumKabeRyoY(3) = KabeRyoY(3)

                    End If

                    '幅合計
                    WGosinYK(3) = WGosinYK(3) + Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * CadData(CadNoChk, 1))

                    '壁量集計（依存なし）
                    KabeRyoYK(3) = KabeRyoYK(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20)

                    '雑壁長さ表示用
                    If CadData(CadNoChk, 20) > 0 Then
                        ' Only a positive CadData column 20 adds this width to
                        ' SumZatuKabeRyoYK(3).
                        SumZatuKabeRyoYK(3) += KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20)
                    End If

                    ' A zero KabeRyoYK(3) skips the division.
                    If KabeRyoYK(3) > 0 Then
                        GosinXK(3) = Fix(WGosinYK(3) / KabeRyoYK(3))
                    End If

                    '壁量集計短期用
                    SumKabeRyoYK(3) = KabeRyoYK(3)

NanamePassY3Y:

                End If

        End Select

    End Sub

End Class
