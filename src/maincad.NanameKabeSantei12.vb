' Turns one sloped wall segment, the CadData row at CadNoChk, into a row in an X-direction wall
' table, a Y-direction wall table, or both, and adds that row into running weighted sums. The
' segment's end points give its extent along each axis, and the ratio of each extent to SumSyahen
' as a whole percent. CadData column 8, which must be 1, 2 or 3, picks which set of tables,
' counters and sums is used. Each new row is reduced by the factors held in shared fields and then
' added into totals whose weighted mean gives a centre coordinate for each direction. All input
' and output is shared state, so CadNoChk, SumSyahen, TaiShindan and the W factors must already be
' set by the caller, and the sums keep growing across calls.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is passed in or returned. A segment that leans toward X gets only an X row, one that
    ''' leans toward Y gets only a Y row, and one whose truncated extents are equal gets both.
    ''' </summary>
    Private Sub NanameKabeSantei12()

        ' The difference of columns 28 and 26 serves as the X extent. Fix drops the fraction
        ' toward zero, so |5200.6 - 2200| = 3000.6 becomes 3000, and these whole values decide
        ' which tables get a row.
        SyahenX = Fix(System.Math.Abs(CadData(CadNoChk, 28) - CadData(CadNoChk, 26)))                                 '斜め壁線分のＸ軸長さを求める
        ' The Y extent comes from columns 29 and 27 and is truncated the same way. A 3000 by 1000
        ' segment gives SyahenX 3000 and SyahenY 1000, so it gets only an X-table row.
        SyahenY = Fix(System.Math.Abs(Module1.CadData(CadNoChk, 29) - CadData(CadNoChk, 27)))                         '斜め壁線分のＹ軸長さを求める

        ' This is the unrounded X extent divided by SumSyahen, as a whole percent truncated toward
        ' zero. SumSyahen is read here but not set. If it holds the full segment length, a 3000 by
        ' 1000 segment (length about 3162.3) gives Fix(94.87) = 94.
        SyahenXcos = Fix(System.Math.Abs(CadData(CadNoChk, 28) - CadData(CadNoChk, 26)) / SumSyahen * 100)                '斜め壁線分のＸ軸長さのcosを求める
        ' The same is done for the Y extent: 1000 / 3162.3 * 100 = 31.62, stored as 31. X rows use
        ' SyahenXcos and Y rows use SyahenYcos to scale column 21, so each table gets only its
        ' share of the sloped wall.
        SyahenYcos = Fix(System.Math.Abs(CadData(CadNoChk, 29) - CadData(CadNoChk, 27)) / SumSyahen * 100)                '斜め壁線分のＹ軸長さのsinを求める

        ' Column 8 selects slot 1, 2 or 3, and each slot has its own tables, row counters and sums
        ' at that index. Any other value matches no Case, so the segment adds no row and changes
        ' no sum.
        Select Case CadData(CadNoChk, 8)                                                                                '配置区分

            Case Is = 1                                                                                               'ﾗｲﾝ
                ' The X test uses >= and the Y test below uses <=, so a segment with equal
                ' truncated extents, such as 2000 by 2000, gets a row in both tables.
                If SyahenX >= SyahenY Then                                                                            'Ｘ軸長さがＹ軸長さ以上ならば
                    ' KabeMaisuDataX(1) is the row count of the slot 1 X table. When it is exactly
                    ' 200, Exit Sub writes nothing and also skips the Y block, so a segment with
                    ' equal extents then gets no Y row either.
                    If KabeMaisuDataX(1) = 200 Then Exit Sub
                    ' The counter is raised before it is used as the row index, so a count of 0
                    ' puts the first row at index 1.
                    KabeMaisuDataX(1) = KabeMaisuDataX(1) + 1
                    ' Column 0 holds the mean of the two Y ends, which is the coordinate across an
                    ' X-direction wall. For ends at Y 1000 and 3000 it is 2000. It is the lever
                    ' arm for moment columns 23 and 26.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 0) = (CadData(CadNoChk, 29) + CadData(CadNoChk, 27)) / 2   '値設定
                    ' Every row written by this method gets 201 in column 1 and 7 in column 7.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 1) = 201
                    ' Column 2 is the truncated extent along X, not the sloped length. Column 15
                    ' is that extent divided by 1000, so 3000 gives 3.0, and it is the length
                    ' factor in columns 20 and 21.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 2) = SyahenX
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 15) = SyahenX / 1000
                    ' Column 8 is the midpoint along the wall's own axis, the mean of the two X
                    ' ends.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 8) = (CadData(CadNoChk, 28) + CadData(CadNoChk, 26)) / 2
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 7) = 7
                    ' Columns 10 and 11 copy CadData columns 14 and 15, the two multipliers that
                    ' are scaled by length to build columns 20 and 21.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 10) = CadData(CadNoChk, 14)
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 11) = CadData(CadNoChk, 15)
                    ' Columns 22, 16, 17 and 19 record the shared fields as they stand at this
                    ' moment, and column 18 copies CadData column 18.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 22) = WKisoBunRui
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 16) = WSetugoNo
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 18) = CadData(CadNoChk, 18)
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 17) = WSetugoTeigen
                    ' WRekaTeigen is recorded before the TaiShindan 1 override below. Under that
                    ' mode, this column can therefore differ from the factor actually applied.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 19) = WRekaTeigen
                    ' Column 20 is multiplier 10 times the length factor, truncated to two
                    ' decimals, with no slope scaling. For example, 2.5 * 3.0 * 100 = 750, then
                    ' Fix, then /100 gives 7.5. Fix truncates toward zero, so 7.509 becomes 7.5
                    ' and is never rounded up.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 10) * KabeSyuturyokuData1X(KabeMaisuDataX(1), 15) * 100) / 100
                    ' Column 21 is multiplier 11 times the length factor times the cos percent,
                    ' truncated to a whole number: 1000 * 3.0 * 94 / 100 = 2820. Unlike column 20
                    ' it is scaled by the slope, so the two columns differ in both precision and
                    ' basis.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 11) * KabeSyuturyokuData1X(KabeMaisuDataX(1), 15) * SyahenXcos / 100)
                    ' Columns 29 and 30 keep the raw absolute extents before Fix, such as 3000.6
                    ' where column 2 holds 3000.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 29) = System.Math.Abs(CadData(CadNoChk, 28) - CadData(CadNoChk, 26))
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 30) = System.Math.Abs(CadData(CadNoChk, 29) - CadData(CadNoChk, 27))
                    ' The opening factor is applied only when it is strictly between 0 and 1. A
                    ' value of 0, 1, anything larger, or a negative value leaves both columns
                    ' unchanged. With 0.75, 7.5 becomes 5.62 (5.625 truncated) and 2820 becomes
                    ' 2115.
                    If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                        KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * WKaikoTeigen * 100) / 100        '開口による低減
                        KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * WKaikoTeigen)                  '開口による低減
                    End If
                    ' This changes the shared WRekaTeigen for the rest of the run, not only for
                    ' this row. Later segments, and the Y block of this same segment, therefore
                    ' see 1 while TaiShindan is 1.
                    If TaiShindan = 1 Then                                                                      '耐力壁
                        WRekaTeigen = 1
                    End If
                    ' Only the smaller of the fastener factor and the wall-reduction factor is
                    ' applied, and a tie goes to WRekaTeigen with the same result. With
                    ' WSetugoTeigen 0.5, 5.62 becomes 2.81 and 2115 becomes Fix(1057.5) = 1057.
                    If WSetugoTeigen < WRekaTeigen Then
                        KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * WSetugoTeigen * 100) / 100        '接合具による低減
                        KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * WSetugoTeigen)                  '接合具による低減
                    Else
                        KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * WRekaTeigen * 100) / 100        '壁量低減による低減
                        KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * WRekaTeigen)                  '壁量低減による低減
                    End If
                    ' This pass runs after either reduction path, so column 20 is truncated once
                    ' more to two decimals and column 21 to a whole number, whichever branch ran.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * 100) / 100                     '補正壁量
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21))                                 '補正壁量

                    ' The moment columns multiply the reduced amount by the column 0 coordinate,
                    ' truncate, and divide by 1000. For 2.81 at 2000 this is Fix(5620) / 1000 =
                    ' 5.62. Column 26 does the same with column 21, so 1057 * 2000 / 1000 = 2114.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 23) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * KabeSyuturyokuData1X(KabeMaisuDataX(1), 0)) / 1000        'Ｙ重心係数
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 26) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * KabeSyuturyokuData1X(KabeMaisuDataX(1), 0)) / 1000        'Ｘ重心係数

                    ' Only when TaiShindan is 2 does the slope-scaled column 21 feed the WGosinX
                    ' and KabeRyoX sums. Under any other mode those sums are left alone and only
                    ' the K sums below grow.
                    If TaiShindan = 2 Then                                                                      '剛性無視
                        ' The weight uses CadData column 2 as the coordinate, not the column 0
                        ' midpoint, and the product is truncated before it is added.
                        WGosinX(1) = WGosinX(1) + Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * CadData(CadNoChk, 2))
                        KabeRyoX(1) = KabeRyoX(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 21)
                        ' A row whose CadData column 20 is positive is also added to the separate
                        ' SumZatuKabeRyoX(1) total. A zero or negative value leaves that total
                        ' unchanged.
                        If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoX(1) = SumZatuKabeRyoX(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 21)
                        ' GosinY(1) is the running weighted mean, sum of amount times coordinate
                        ' over sum of amounts, truncated. Rows of 1057 at 2000 and 1000 at 0 give
                        ' Fix(2114000 / 2057) = 1027. The > 0 guard avoids dividing by zero, and
                        ' while the total is zero GosinY(1) keeps its earlier value.
                        If KabeRyoX(1) > 0 Then
                            GosinY(1) = Fix(WGosinX(1) / KabeRyoX(1))           'Ｘ方向の剛心Ｙ座標
                        End If
                        ' SumKabeRyoX(1) is overwritten with the running total rather than added
                        ' to, so after each TaiShindan 2 row it equals KabeRyoX(1).
                        SumKabeRyoX(1) = KabeRyoX(1)                        'Ｘ方向の建物重量
                    End If
                    ' The K sums run for every TaiShindan value and are weighted by the
                    ' two-decimal column 20 instead of column 21, so they carry no slope factor.
                    ' For example, 2.81 at coordinate 2000 adds Fix(5620) = 5620.
                    WGosinXK(1) = WGosinXK(1) + Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * CadData(CadNoChk, 2))           'Ｘ方向の軸組仮想剛心座標
                    KabeRyoXK(1) = KabeRyoXK(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 20)                                   'Ｘ方向の軸組仮想重量

                    If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoXK(1) = SumZatuKabeRyoXK(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 20)
                    ' This is the same guarded weighted mean, built from the K sums. With 2.81 at
                    ' 2000 and 3.0 at 0, it gives Fix(5620 / 5.81) = 967.
                    If KabeRyoXK(1) > 0 Then GosinYK(1) = Fix(WGosinXK(1) / KabeRyoXK(1)) 'Ｘ方向の仮想剛心Ｙ座標
                    ' Like SumKabeRyoX(1), this is overwritten with the current total rather than
                    ' accumulated.
                    SumKabeRyoXK(1) = KabeRyoXK(1)                      'Ｘ方向の仮想建物重量

                End If

                ' This is the Y-direction block for slot 1. It runs for Y-leaning segments, and
                ' for segments with equal extents after the X block, with the roles of the two
                ' coordinates swapped.
                If SyahenX <= SyahenY Then                                                                            'Ｘ軸長さがＹ軸長さ以下ならば
                    ' This is the slot 1 Y counter. At 200 the call ends here, but for a segment
                    ' with equal extents the X row and its sums have already been added.
                    If KabeMaisuDataY(1) = 200 Then Exit Sub
                    KabeMaisuDataY(1) = KabeMaisuDataY(1) + 1
                    ' For a Y-direction wall the cross coordinate is the mean of the X ends, so
                    ' ends at X 500 and 500 give 500. That value is the lever arm for columns 23
                    ' and 26 of this row.
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 0) = (CadData(CadNoChk, 28) + CadData(CadNoChk, 26)) / 2   '値設定
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 1) = 201
                    ' The length columns use the truncated Y extent, so a 1000 by 3000 segment
                    ' gives 3000 and 3.0.
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 2) = SyahenY
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 15) = SyahenY / 1000
                    ' The along-axis midpoint is now the mean of the Y ends.
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 8) = (CadData(CadNoChk, 29) + CadData(CadNoChk, 27)) / 2
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 7) = 7
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 10) = CadData(CadNoChk, 14)
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 11) = CadData(CadNoChk, 15)
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 22) = WKisoBunRui
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 16) = WSetugoNo
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 18) = CadData(CadNoChk, 18)
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 17) = WSetugoTeigen
                    ' For a segment with equal extents under TaiShindan 1, the X block has already
                    ' set WRekaTeigen to 1. This column then records 1, while the X row recorded
                    ' the earlier value.
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 19) = WRekaTeigen
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 10) * KabeSyuturyokuData1Y(KabeMaisuDataY(1), 15) * 100) / 100
                    ' Here column 21 is scaled by SyahenYcos. For a 2000 by 2000 segment of length
                    ' 2828.4, both ratios are Fix(70.71) = 70, so the X and Y rows each get 70
                    ' percent of multiplier 11 times 2.0.
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 11) * KabeSyuturyokuData1Y(KabeMaisuDataY(1), 15) * SyahenYcos / 100)
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 29) = System.Math.Abs(CadData(CadNoChk, 28) - CadData(CadNoChk, 26))
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 30) = System.Math.Abs(CadData(CadNoChk, 29) - CadData(CadNoChk, 27))

                    ' The Y row goes through the same opening, minimum-factor and truncation
                    ' sequence as the X row, using its own columns 20 and 21.
                    If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                        KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * WKaikoTeigen * 100) / 100        '開口による低減
                        KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * WKaikoTeigen)                  '開口による低減
                    End If
                    ' For a segment with equal extents, WRekaTeigen is already 1 here from the X
                    ' block, so this repeat has no further effect.
                    If TaiShindan = 1 Then                                                                      '耐力壁
                        WRekaTeigen = 1
                    End If
                    If WSetugoTeigen < WRekaTeigen Then
                        KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * WSetugoTeigen * 100) / 100        '接合具による低減
                        KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * WSetugoTeigen)                  '接合具による低減
                    Else
                        KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * WRekaTeigen * 100) / 100        '壁量低減による低減
                        KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * WRekaTeigen)                  '壁量低減による低減
                    End If

                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * 100) / 100                     '補正壁量
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21))                                 '補正壁量
                    ' The moments use the column 0 coordinate, which here is the X midpoint. For
                    ' example, 3.0 at 500 gives Fix(1500) / 1000 = 1.5.
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 23) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * KabeSyuturyokuData1Y(KabeMaisuDataY(1), 0)) / 1000        'Ｙ重心係数
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 26) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * KabeSyuturyokuData1Y(KabeMaisuDataY(1), 0)) / 1000        'Ｘ重心係数

                    If TaiShindan = 2 Then                                                                      '剛性無視
                        ' Y-direction walls are weighted by CadData column 1, and their mean goes
                        ' to GosinX(1). X-direction and Y-direction sums never mix.
                        WGosinY(1) = WGosinY(1) + Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * CadData(CadNoChk, 1))
                        KabeRyoY(1) = KabeRyoY(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21)
                        ' The positive CadData column 20 test adds the row to SumZatuKabeRyoY(1),
                        ' in the same way as for the X table.
                        If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoY(1) = SumZatuKabeRyoY(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21)
                        If KabeRyoY(1) > 0 Then
                            GosinX(1) = Fix(WGosinY(1) / KabeRyoY(1))           'Ｙ方向の剛心X座標
                        End If
                        SumKabeRyoY(1) = KabeRyoY(1)                        'Ｙ方向の建物重量
                    End If
                    ' These are the K sums for the Y table. They again run for every TaiShindan
                    ' value and use column 20.
                    WGosinYK(1) = WGosinYK(1) + Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * CadData(CadNoChk, 1))             'Ｙ方向の軸組仮想剛心座標
                    KabeRyoYK(1) = KabeRyoYK(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20)                                   'Ｙ方向の軸組仮想重量
                    If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoYK(1) = SumZatuKabeRyoYK(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20)
                    ' GosinXK(1) keeps its earlier value while KabeRyoYK(1) is zero or below.
                    If KabeRyoYK(1) > 0 Then GosinXK(1) = Fix(WGosinYK(1) / KabeRyoYK(1)) 'Ｙ方向の仮想剛心X座標
                    SumKabeRyoYK(1) = KabeRyoYK(1)                      'Ｙ方向の仮想建物重量
                End If

            ' Slot 2 repeats the slot 1 steps, with every counter and sum at index 2 and the rows
            ' going to KabeSyuturyokuData2X and 2Y. To keep the slots consistent, a change to one
            ' slot's formulas needs the same change in the other two.
            Case Is = 2                                                                                               'ﾗｲﾝ
                If SyahenX >= SyahenY Then                                                                            'Ｘ軸長さがＹ軸長さ以上ならば
                    ' Slot 2 has its own X counter, so a full slot 1 table does not stop slot 2
                    ' rows.
                    If KabeMaisuDataX(2) = 200 Then Exit Sub
                    KabeMaisuDataX(2) = KabeMaisuDataX(2) + 1
                    ' As in slot 1, the cross coordinate of an X-direction wall is the mean of the
                    ' Y ends.
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 0) = (CadData(CadNoChk, 29) + CadData(CadNoChk, 27)) / 2   '値設定
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 1) = 201
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 2) = SyahenX
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 15) = SyahenX / 1000
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 8) = (CadData(CadNoChk, 28) + CadData(CadNoChk, 26)) / 2
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 7) = 7
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 10) = CadData(CadNoChk, 14)
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 11) = CadData(CadNoChk, 15)
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 22) = WKisoBunRui
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 16) = WSetugoNo
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 18) = CadData(CadNoChk, 18)
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 17) = WSetugoTeigen
                    ' This records WRekaTeigen before any TaiShindan 1 override from this call, or
                    ' the value left by an earlier call in any slot.
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 19) = WRekaTeigen
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 10) * KabeSyuturyokuData2X(KabeMaisuDataX(2), 15) * 100) / 100
                    ' For a 4000 by 1500 segment with SumSyahen 4272, SyahenXcos is Fix(93.63) =
                    ' 93. Multiplier 11 of 800 then gives 800 * 4.0 * 93 / 100 = 2976.
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 11) * KabeSyuturyokuData2X(KabeMaisuDataX(2), 15) * SyahenXcos / 100)
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 29) = System.Math.Abs(CadData(CadNoChk, 28) - CadData(CadNoChk, 26))
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 30) = System.Math.Abs(CadData(CadNoChk, 29) - CadData(CadNoChk, 27))

                    ' A factor of exactly 1 is skipped, which gives the same values as multiplying
                    ' by 1. Exactly 0 is also skipped, so it does not reduce the wall to zero.
                    If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * WKaikoTeigen * 100) / 100        '開口による低減
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * WKaikoTeigen)                  '開口による低減
                    End If
                    ' WRekaTeigen is shared by all slots, so setting it here affects slot 1 and
                    ' slot 3 rows on later calls.
                    If TaiShindan = 1 Then                                                                      '耐力壁
                        WRekaTeigen = 1
                    End If
                    ' For example, column 20 of 6.0 with WSetugoTeigen 1 and WRekaTeigen 0.7 takes
                    ' the else branch. That gives Fix(6.0 * 0.7 * 100) / 100 = 4.2 in exact
                    ' arithmetic, and 2976 becomes Fix(2083.2) = 2083.
                    If WSetugoTeigen < WRekaTeigen Then
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * WSetugoTeigen * 100) / 100        '接合具による低減
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * WSetugoTeigen)                  '接合具による低減
                    Else
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * WRekaTeigen * 100) / 100        '壁量低減による低減
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * WRekaTeigen)                  '壁量低減による低減
                    End If
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * 100) / 100                     '補正壁量
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21))                                 '補正壁量

                    ' The moments use the column 0 Y midpoint. With 4.2 at 2750, this is
                    ' Fix(11550) / 1000 = 11.55.
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 23) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * KabeSyuturyokuData2X(KabeMaisuDataX(2), 0)) / 1000        'Ｙ重心係数
                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 26) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * KabeSyuturyokuData2X(KabeMaisuDataX(2), 0)) / 1000        'Ｘ重心係数

                    If TaiShindan = 2 Then                                                                      '剛性無視
                        ' The weight uses CadData column 2, the same coordinate as in slot 1; only
                        ' the index of the sums differs.
                        WGosinX(2) = WGosinX(2) + Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * CadData(CadNoChk, 2))
                        KabeRyoX(2) = KabeRyoX(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 21)
                        If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoX(2) = SumZatuKabeRyoX(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 21)
                        If KabeRyoX(2) > 0 Then
                            ' Because of the guard, GosinY(2) is set only after slot 2 has a
                            ' positive total; until then it holds its earlier value.
                            GosinY(2) = Fix(WGosinX(2) / KabeRyoX(2))           'Ｘ方向の剛心Ｙ座標
                        End If
                        SumKabeRyoX(2) = KabeRyoX(2)                        'Ｘ方向の建物重量
                    End If
                    ' The K sums for slot 2 use the unscaled column 20 and run whatever TaiShindan
                    ' is.
                    WGosinXK(2) = WGosinXK(2) + Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * CadData(CadNoChk, 2))           'Ｘ方向の軸組仮想剛心座標
                    KabeRyoXK(2) = KabeRyoXK(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 20)                                   'Ｘ方向の軸組仮想重量
                    If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoXK(2) = SumZatuKabeRyoXK(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 20)
                    If KabeRyoXK(2) > 0 Then GosinYK(2) = Fix(WGosinXK(2) / KabeRyoXK(2)) 'Ｘ方向の仮想剛心Ｙ座標
                    SumKabeRyoXK(2) = KabeRyoXK(2)                      'Ｘ方向の仮想建物重量
                End If

                ' This is the slot 2 Y-direction block, with the X ends as the cross coordinate.
                If SyahenX <= SyahenY Then                                                                            'Ｘ軸長さがＹ軸長さ以下ならば
                    ' At 200 rows the call ends here, after any slot 2 X row for a segment with
                    ' equal extents has already been counted.
                    If KabeMaisuDataY(2) = 200 Then Exit Sub
                    KabeMaisuDataY(2) = KabeMaisuDataY(2) + 1
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 0) = (CadData(CadNoChk, 28) + CadData(CadNoChk, 26)) / 2   '値設定
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 1) = 201
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 2) = SyahenY
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 15) = SyahenY / 1000
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 8) = (CadData(CadNoChk, 29) + CadData(CadNoChk, 27)) / 2
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 7) = 7
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 10) = CadData(CadNoChk, 14)
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 11) = CadData(CadNoChk, 15)
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 22) = WKisoBunRui
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 16) = WSetugoNo
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 18) = CadData(CadNoChk, 18)
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 17) = WSetugoTeigen
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 19) = WRekaTeigen
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 10) * KabeSyuturyokuData2Y(KabeMaisuDataY(2), 15) * 100) / 100
                    ' For a 1500 by 4000 segment, SyahenYcos is 93, so column 21 with multiplier
                    ' 800 is 2976, the same as for the mirrored X case.
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 11) * KabeSyuturyokuData2Y(KabeMaisuDataY(2), 15) * SyahenYcos / 100)
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 29) = System.Math.Abs(CadData(CadNoChk, 28) - CadData(CadNoChk, 26))
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 30) = System.Math.Abs(CadData(CadNoChk, 29) - CadData(CadNoChk, 27))

                    If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * WKaikoTeigen * 100) / 100        '開口による低減
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * WKaikoTeigen)                  '開口による低減
                    End If
                    If TaiShindan = 1 Then                                                                      '耐力壁
                        WRekaTeigen = 1
                    End If
                    ' Only the smaller factor is applied, as in the X block.
                    If WSetugoTeigen < WRekaTeigen Then
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * WSetugoTeigen * 100) / 100        '接合具による低減
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * WSetugoTeigen)                  '接合具による低減
                    Else
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * WRekaTeigen * 100) / 100        '壁量低減による低減
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * WRekaTeigen)                  '壁量低減による低減
                    End If
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * 100) / 100                     '補正壁量
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21))                                 '補正壁量
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 23) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * KabeSyuturyokuData2Y(KabeMaisuDataY(2), 0)) / 1000        'Ｙ重心係数
                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 26) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * KabeSyuturyokuData2Y(KabeMaisuDataY(2), 0)) / 1000        'Ｘ重心係数

                    If TaiShindan = 2 Then                                                                      '剛性無視
                        ' Slot 2 Y-direction walls are weighted by CadData column 1, and their
                        ' mean goes to GosinX(2).
                        WGosinY(2) = WGosinY(2) + Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * CadData(CadNoChk, 1))
                        KabeRyoY(2) = KabeRyoY(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21)
                        If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoY(2) = SumZatuKabeRyoY(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21)
                        If KabeRyoY(2) > 0 Then
                            GosinX(2) = Fix(WGosinY(2) / KabeRyoY(2))           'Ｙ方向の剛心X座標
                        End If
                        SumKabeRyoY(2) = KabeRyoY(2)                        'Ｙ方向の建物重量
                    End If
                    WGosinYK(2) = WGosinYK(2) + Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * CadData(CadNoChk, 1))             'Ｙ方向の軸組仮想剛心座標
                    KabeRyoYK(2) = KabeRyoYK(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20)                                   'Ｙ方向の軸組仮想重量
                    If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoYK(2) = SumZatuKabeRyoYK(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20)
                    ' GosinXK(2) changes only while the slot 2 Y K total is positive.
                    If KabeRyoYK(2) > 0 Then GosinXK(2) = Fix(WGosinYK(2) / KabeRyoYK(2)) 'Ｙ方向の仮想剛心X座標
                    SumKabeRyoYK(2) = KabeRyoYK(2)                      'Ｙ方向の仮想建物重量
                End If

            ' Slot 3 follows the slot 1 steps with index 3 and the KabeSyuturyokuData3X and 3Y
            ' tables. The Select ends after it, so any other column 8 value reaches no table.
            Case Is = 3                                                                                               'ﾗｲﾝ
                If SyahenX >= SyahenY Then                                                                            'Ｘ軸長さがＹ軸長さ以上ならば
                    ' The slot 3 X counter works like the others: at 200 the whole call ends,
                    ' including the Y block.
                    If KabeMaisuDataX(3) = 200 Then Exit Sub
                    KabeMaisuDataX(3) = KabeMaisuDataX(3) + 1
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 0) = (CadData(CadNoChk, 29) + CadData(CadNoChk, 27)) / 2   '値設定
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 1) = 201
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 2) = SyahenX
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 15) = SyahenX / 1000
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 8) = (CadData(CadNoChk, 28) + CadData(CadNoChk, 26)) / 2
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 7) = 7
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 10) = CadData(CadNoChk, 14)
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 11) = CadData(CadNoChk, 15)
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 22) = WKisoBunRui
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 16) = WSetugoNo
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 18) = CadData(CadNoChk, 18)
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 17) = WSetugoTeigen
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 19) = WRekaTeigen
                    ' For a 4000 by 1000 segment, column 15 is 4.0, so multiplier 10 of 1.5 gives
                    ' Fix(600) / 100 = 6.0.
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 10) * KabeSyuturyokuData3X(KabeMaisuDataX(3), 15) * 100) / 100
                    ' The same segment, with SumSyahen 4123.1, has SyahenXcos Fix(97.01) = 97.
                    ' Multiplier 11 of 500 then gives 500 * 4.0 * 97 / 100 = 1940.
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 11) * KabeSyuturyokuData3X(KabeMaisuDataX(3), 15) * SyahenXcos / 100)
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 29) = System.Math.Abs(CadData(CadNoChk, 28) - CadData(CadNoChk, 26))
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 30) = System.Math.Abs(CadData(CadNoChk, 29) - CadData(CadNoChk, 27))

                    ' An opening factor outside the open range 0 to 1 leaves slot 3 columns 20 and
                    ' 21 as they are.
                    If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * WKaikoTeigen * 100) / 100        '開口による低減
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * WKaikoTeigen)                  '開口による低減
                    End If
                    If TaiShindan = 1 Then                                                                      '耐力壁
                        WRekaTeigen = 1
                    End If
                    ' Only the smaller of WSetugoTeigen and WRekaTeigen is applied. A factor of
                    ' exactly 1 in both leaves 6.0 and 1940 unchanged.
                    If WSetugoTeigen < WRekaTeigen Then
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * WSetugoTeigen * 100) / 100        '接合具による低減
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * WSetugoTeigen)                  '接合具による低減
                    Else
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * WRekaTeigen * 100) / 100        '壁量低減による低減
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * WRekaTeigen)                  '壁量低減による低減
                    End If
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * 100) / 100                     '補正壁量
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21))                                 '補正壁量

                    ' With 6.0 at a Y midpoint of 500, the moment is Fix(3000) / 1000 = 3.0, and
                    ' 1940 gives 970.
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 23) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * KabeSyuturyokuData3X(KabeMaisuDataX(3), 0)) / 1000        'Ｙ重心係数
                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 26) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * KabeSyuturyokuData3X(KabeMaisuDataX(3), 0)) / 1000        'Ｘ重心係数

                    If TaiShindan = 2 Then                                                                      '剛性無視
                        ' Under TaiShindan 2 the slot 3 sums weight column 21 by CadData column 2.
                        WGosinX(3) = WGosinX(3) + Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * CadData(CadNoChk, 2))
                        KabeRyoX(3) = KabeRyoX(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 21)
                        If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoX(3) = SumZatuKabeRyoX(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 21)
                        If KabeRyoX(3) > 0 Then
                            GosinY(3) = Fix(WGosinX(3) / KabeRyoX(3))           'Ｘ方向の剛心Ｙ座標
                        End If
                        SumKabeRyoX(3) = KabeRyoX(3)                        'Ｘ方向の建物重量
                    End If
                    ' The slot 3 K sums are updated on every call that writes an X row.
                    WGosinXK(3) = WGosinXK(3) + Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * CadData(CadNoChk, 2))           'Ｘ方向の軸組仮想剛心座標
                    KabeRyoXK(3) = KabeRyoXK(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 20)                                   'Ｘ方向の軸組仮想重量
                    If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoXK(3) = SumZatuKabeRyoXK(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 20)
                    ' For example, K amounts 6.0 at 500 and 6.0 at 1500 give Fix(12000 / 12.0) =
                    ' 1000.
                    If KabeRyoXK(3) > 0 Then GosinYK(3) = Fix(WGosinXK(3) / KabeRyoXK(3)) 'Ｘ方向の仮想剛心Ｙ座標
                    SumKabeRyoXK(3) = KabeRyoXK(3)                      'Ｘ方向の仮想建物重量
                End If

                ' This is the slot 3 Y block; a segment with equal extents reaches it after its
                ' slot 3 X row.
                If SyahenX <= SyahenY Then                                                                            'Ｘ軸長さがＹ軸長さ以下ならば
                    ' At 200 rows the call ends here, with no further table to fill.
                    If KabeMaisuDataY(3) = 200 Then Exit Sub
                    KabeMaisuDataY(3) = KabeMaisuDataY(3) + 1
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 0) = (CadData(CadNoChk, 28) + CadData(CadNoChk, 26)) / 2   '値設定
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 1) = 201
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 2) = SyahenY
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 15) = SyahenY / 1000
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 8) = (CadData(CadNoChk, 29) + CadData(CadNoChk, 27)) / 2
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 7) = 7
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 10) = CadData(CadNoChk, 14)
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 11) = CadData(CadNoChk, 15)
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 22) = WKisoBunRui
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 16) = WSetugoNo
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 18) = CadData(CadNoChk, 18)
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 17) = WSetugoTeigen
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 19) = WRekaTeigen
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 10) * KabeSyuturyokuData3Y(KabeMaisuDataY(3), 15) * 100) / 100
                    ' For a 1000 by 4000 segment, SyahenYcos is 97, so multiplier 11 of 500 gives
                    ' 1940 in the Y table.
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 11) * KabeSyuturyokuData3Y(KabeMaisuDataY(3), 15) * SyahenYcos / 100)
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 29) = System.Math.Abs(CadData(CadNoChk, 28) - CadData(CadNoChk, 26))
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 30) = System.Math.Abs(CadData(CadNoChk, 29) - CadData(CadNoChk, 27))

                    ' The opening, minimum-factor and truncation steps match the slot 3 X block.
                    If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * WKaikoTeigen * 100) / 100        '開口による低減
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * WKaikoTeigen)                  '開口による低減
                    End If
                    If TaiShindan = 1 Then                                                                      '耐力壁
                        WRekaTeigen = 1
                    End If
                    If WSetugoTeigen < WRekaTeigen Then
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * WSetugoTeigen * 100) / 100        '接合具による低減
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * WSetugoTeigen)                  '接合具による低減
                    Else
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * WRekaTeigen * 100) / 100        '壁量低減による低減
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * WRekaTeigen)                  '壁量低減による低減
                    End If
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * 100) / 100                     '補正壁量
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21))                                 '補正壁量
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 23) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * KabeSyuturyokuData3Y(KabeMaisuDataY(3), 0)) / 1000        'Ｙ重心係数
                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 26) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * KabeSyuturyokuData3Y(KabeMaisuDataY(3), 0)) / 1000        'Ｘ重心係数

                    ' Y-direction rows weight CadData column 1, and their mean goes to GosinX(3).
                    If TaiShindan = 2 Then                                                                      '剛性無視
                        WGosinY(3) = WGosinY(3) + Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * CadData(CadNoChk, 1))
                        KabeRyoY(3) = KabeRyoY(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21)
                        If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoY(3) = SumZatuKabeRyoY(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21)
                        If KabeRyoY(3) > 0 Then
                            GosinX(3) = Fix(WGosinY(3) / KabeRyoY(3))           'Ｙ方向の剛心X座標
                        End If
                        SumKabeRyoY(3) = KabeRyoY(3)                        'Ｙ方向の建物重量
                    End If
                    ' The slot 3 Y K sums use column 20 and run for every TaiShindan value.
                    WGosinYK(3) = WGosinYK(3) + Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * CadData(CadNoChk, 1))             'Ｙ方向の軸組仮想剛心座標
                    KabeRyoYK(3) = KabeRyoYK(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20)                                   'Ｙ方向の軸組仮想重量
                    If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoYK(3) = SumZatuKabeRyoYK(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20)
                    ' The guard keeps GosinXK(3) unchanged while the total is zero or below.
                    If KabeRyoYK(3) > 0 Then GosinXK(3) = Fix(WGosinYK(3) / KabeRyoYK(3)) 'Ｙ方向の仮想剛心X座標
                    ' This is overwritten with the current total, as for the other slots.
                    SumKabeRyoYK(3) = KabeRyoYK(3)                      'Ｙ方向の仮想建物重量
                End If

        End Select

    End Sub

End Class
