' Turns one drawn element, row CadNoChk of CadData, into an entry in one of six tables chosen by
' group (column 8: 1, 2 or 3) and by direction, then folds that entry into running totals. The
' longer of the element's X and Y projections picks the X or Y table, and an exact tie records it
' in both. Each entry keeps positions, projected length, a length factor and two values from
' source columns 14 and 15 scaled by that factor, reduced by WKaikoTeigen and the smaller of
' WSetugoTeigen and WRekaTeigen, then truncated. The caller sets CadNoChk and the W-prefixed
' inputs before each call; counters and totals only grow, since nothing here resets them.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the element's end points from columns 1 to 4, pairing 1 with 3 for X and 2 with 4 for
    ''' Y, so direction comes from the projections rather than any stored orientation. A group value
    ''' other than 1, 2 or 3 matches no Case and stores nothing. Group 1 accepts any length, while
    ''' groups 2 and 3 skip a direction whose raw projection is below NanameGosa. Reaching 200
    ''' entries in a target table leaves the whole method, so a tied element whose X table is full
    ''' is not added to Y either.
    ''' </summary>
    Private Sub NanameKabeSantei1() '保有耐力計算部材配列に格納
        ' Truncation toward zero turns 1234.9 into 1234; these whole-number projections decide the
        ' direction and become column 2, while columns 29 and 30 later keep the untruncated
        ' differences.
        SyahenX = Fix(Math.Abs(CadData(CadNoChk, 3) - CadData(CadNoChk, 1)))
        SyahenY = Fix(Math.Abs(CadData(CadNoChk, 4) - CadData(CadNoChk, 2)))
        ' Column 8 selects the group index used for the counter, the table and every accumulator
        ' below; each Case repeats the same steps against its own arrays.
        Select Case CadData(CadNoChk, 8)
            Case 1
                ' Uses >= here and <= below, so an element with equal projections, such as a
                ' 45-degree line or a zero-length one, is stored in both the X and Y tables and
                ' counted in both sets of totals.
                If SyahenX >= SyahenY Then
                    'Xが長い
                    If KabeMaisuDataX(1) = 200 Then Exit Sub
                    KabeMaisuDataX(1) = KabeMaisuDataX(1) + 1
                    ' Column 0 is the midpoint of the Y ends, the position across the X direction
                    ' that later weights the moments; column 8 is the midpoint along X. Example: Y
                    ' ends 1000 and 3000 give 2000.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 0) = (CadData(CadNoChk, 4) + CadData(CadNoChk, 2)) / 2
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 1) = CadData(CadNoChk, 9)
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 8) = (CadData(CadNoChk, 3) + CadData(CadNoChk, 1)) / 2
                    ' Column 2 is the truncated X projection, which sets the length factor in
                    ' column 15.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 2) = SyahenX
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 7) = 1
                    ' A positive source column 20 selects the flagged path: column 10 is chosen by
                    ' TaiShindan and the length factor is capped at 3; without the flag column 10
                    ' is simply the column-14 value and the factor is uncapped.
                    If CadData(CadNoChk, 20) > 0 Then '雑壁増減
                        ' With TaiShindan 1, column 10 becomes 0.6 when source column 21 is 1 and
                        ' 0.3 when it is 2; any other value assigns nothing here, so the cell
                        ' keeps whatever the row already held.
                        If TaiShindan = 1 Then '剛性計算時雑壁耐力設定
                            If CadData(CadNoChk, 21) = 1 Then
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 10) = 0.6
                            End If
                            If CadData(CadNoChk, 21) = 2 Then
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 10) = 0.3
                            End If
                        Else
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 10) = CadData(CadNoChk, 14)
                        End If
                        ' The factor is the length in thousands with a ceiling: 2500 gives 2.5,
                        ' while 4200 gives 3 instead of 4.2.
                        If KabeSyuturyokuData1X(KabeMaisuDataX(1), 2) > 3000 Then
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 15) = 3
                        Else
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 15) = KabeSyuturyokuData1X(KabeMaisuDataX(1), 2) / 1000
                        End If
                    Else
                        ' Without the flag there is no ceiling, so a 4200 projection gives a
                        ' factor of 4.2.
                        KabeSyuturyokuData1X(KabeMaisuDataX(1), 10) = CadData(CadNoChk, 14)
                        KabeSyuturyokuData1X(KabeMaisuDataX(1), 15) = KabeSyuturyokuData1X(KabeMaisuDataX(1), 2) / 1000
                    End If
                    ' Columns 11 to 19, 22, 29 and 30 record the source values and the reduction
                    ' inputs as they stand now, before any reduction is applied; column 19
                    ' therefore holds WRekaTeigen before the TaiShindan 1 override further down.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 11) = CadData(CadNoChk, 15)
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 12) = CadData(CadNoChk, 20)
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 13) = CadData(CadNoChk, 21)
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 22) = WKisoBunRui
                    ' Columns 29 and 30 keep both raw projections, so a diagonal X entry still
                    ' records its Y extent.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 29) = Math.Abs(CadData(CadNoChk, 3) - CadData(CadNoChk, 1))
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 30) = Math.Abs(CadData(CadNoChk, 4) - CadData(CadNoChk, 2))
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 16) = WSetugoNo
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 18) = CadData(CadNoChk, 18)
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 17) = WSetugoTeigen
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 19) = WRekaTeigen
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 14) = WKaikoTeigen
                    ' Columns 20 and 21 start as source columns 14 and 15 times the length factor;
                    ' when the factor is exactly 1 the values are copied, which gives the same
                    ' numbers. Example: 2.5 and 1800 with factor 2.5 give 6.25 and 4500.
                    If KabeSyuturyokuData1X(KabeMaisuDataX(1), 15) <> 1 Then
                        KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = CadData(CadNoChk, 14) * KabeSyuturyokuData1X(KabeMaisuDataX(1), 15)
                        KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = CadData(CadNoChk, 15) * KabeSyuturyokuData1X(KabeMaisuDataX(1), 15)
                    Else
                        KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = CadData(CadNoChk, 14)
                        KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = CadData(CadNoChk, 15)
                    End If
                    ' For TaiShindan 1 with the flag, column 20 is replaced by column 10 times the
                    ' factor, for example 0.6 × 2.5 = 1.5, and neither value gets the reductions;
                    ' column 21 keeps its plain scaled value.
                    If TaiShindan = 1 And CadData(CadNoChk, 20) > 0 Then
                        KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = KabeSyuturyokuData1X(KabeMaisuDataX(1), 10) * KabeSyuturyokuData1X(KabeMaisuDataX(1), 15)
                    Else
                        ' A WKaikoTeigen strictly between 0 and 1 scales both values; zero,
                        ' negatives and values of 1 or more leave them unchanged.
                        If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * WKaikoTeigen
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * WKaikoTeigen
                        End If
                        ' In TaiShindan 1 this overwrites the shared WRekaTeigen with 1, and it
                        ' stays 1 for later entries and calls until the caller sets it again, so
                        ' the choice below becomes the smaller of WSetugoTeigen and 1.
                        If TaiShindan = 1 Then WRekaTeigen = 1
                        ' Applies the smaller of WSetugoTeigen and WRekaTeigen; on a tie
                        ' WRekaTeigen is used, which is the same number. Example: 0.7 against 0.85
                        ' scales 6.25 to 4.375 and 4500 to 3150.
                        If WSetugoTeigen < WRekaTeigen Then
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * WSetugoTeigen
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * WSetugoTeigen
                        Else
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * WRekaTeigen
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * WRekaTeigen
                        End If
                    End If
                    ' Column 20 is truncated to two decimals; the 0.01 added after scaling by 100
                    ' absorbs float error, so 2.2499999 becomes 2.25 rather than 2.24. Example:
                    ' 4.375 gives 437.51, then 437, then 4.37.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * 100 + 0.01) / 100
                    ' Column 21 is truncated to a whole number, so 3150.8 becomes 3150 before it
                    ' enters any total.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21))
                    ' Columns 23 and 26 are each value times the column-0 position, truncated and
                    ' divided by 1000: 4.37 × 2000 = 8740 gives 8.74.
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 23) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * KabeSyuturyokuData1X(KabeMaisuDataX(1), 0)) / 1000
                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 26) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * KabeSyuturyokuData1X(KabeMaisuDataX(1), 0)) / 1000
                    ' TaiShindan 2 builds the column-21 totals: the moment sum WGosinX, the total
                    ' KabeRyoX, and GosinY as their quotient, a column-21-weighted mean of the
                    ' column-0 positions. Example: 3150 at 2000 plus 1000 at 6000 gives 12300000 /
                    ' 4150, truncated to 2963.
                    If TaiShindan = 2 Then
                        WGosinX(1) = WGosinX(1) + Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * KabeSyuturyokuData1X(KabeMaisuDataX(1), 0)) '耐力負担モーメント計算用X1軸
                        KabeRyoX(1) = KabeRyoX(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) '壁量X
                        ' Flagged entries are also summed separately, so SumZatuKabeRyoX is the
                        ' flagged share of KabeRyoX.
                        If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoX(1) = SumZatuKabeRyoX(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 21)
                        ' The positive check keeps the division off a zero total; while the total
                        ' is zero GosinY keeps its previous value.
                        If KabeRyoX(1) > 0 Then GosinY(1) = Fix(WGosinX(1) / KabeRyoX(1)) '偏心計算用Y
                        ' SumKabeRyoX mirrors the running total after every entry, so it holds the
                        ' final sum once the last element is processed.
                        SumKabeRyoX(1) = KabeRyoX(1)
                    End If
                    ' Decides which column-20 totals with the K suffix get this entry: the first
                    ' branch runs when SonotaTrykChk is False or the checkbox is unchecked, and
                    ' the Else runs only when both are set.
                    If SonotaTrykChk = False Or Check偏心充足計算.Checked = False Then  '偏心及び充足率計算出力有
                        ' In TaiShindan 1 a flagged entry only adds to SumZatuKabeRyoXK and stays
                        ' out of WGosinXK, KabeRyoXK and GosinYK.
                        If TaiShindan = 1 And CadData(CadNoChk, 20) > 0 Then
                            SumZatuKabeRyoXK(1) = SumZatuKabeRyoXK(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 20)
                        ElseIf TaiShindan = 2 And CadData(CadNoChk, 20) > 0 Then
                            ' In TaiShindan 2 a flagged entry goes into the flagged sum and into
                            ' the weighted totals, moving GosinYK.
                            SumZatuKabeRyoXK(1) = SumZatuKabeRyoXK(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 20)
                            WGosinXK(1) = WGosinXK(1) + Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * KabeSyuturyokuData1X(KabeMaisuDataX(1), 0)) '耐力負担モーメント計算用X1軸(雑壁加算)
                            KabeRyoXK(1) = KabeRyoXK(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) '壁量X(雑壁加算)
                            If KabeRyoXK(1) > 0 Then GosinYK(1) = Fix(WGosinXK(1) / KabeRyoXK(1)) '偏心計算用Y(雑壁加算)
                        Else
                            ' Unflagged entries in any mode, and flagged ones when TaiShindan is
                            ' neither 1 nor 2, go only into the weighted totals.
                            WGosinXK(1) = WGosinXK(1) + Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * KabeSyuturyokuData1X(KabeMaisuDataX(1), 0)) '耐力負担モーメント計算用X1軸(雑壁加算)
                            KabeRyoXK(1) = KabeRyoXK(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) '壁量X（雑壁加算）
                            If KabeRyoXK(1) > 0 Then GosinYK(1) = Fix(WGosinXK(1) / KabeRyoXK(1)) '偏心計算用Y（雑壁加算）
                        End If
                    Else '偏心及び充足率計算出力無
                        ' With both options set, every entry enters the weighted totals regardless
                        ' of mode and flag, and flagged ones also add to SumZatuKabeRyoXK.
                        If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoXK(1) = SumZatuKabeRyoXK(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 20)
                        WGosinXK(1) = WGosinXK(1) + Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * KabeSyuturyokuData1X(KabeMaisuDataX(1), 0))
                        KabeRyoXK(1) = KabeRyoXK(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 20)
                        If KabeRyoXK(1) > 0 Then GosinYK(1) = Fix(WGosinXK(1) / KabeRyoXK(1))
                    End If
                    ' Copied after either branch, so SumKabeRyoXK tracks KabeRyoXK even when this
                    ' entry added nothing to it.
                    SumKabeRyoXK(1) = KabeRyoXK(1)
                End If
                ' The Y direction repeats the X steps with the coordinate roles swapped, using
                ' KabeMaisuDataY(1) and KabeSyuturyokuData1Y; a tied element reaches here after
                ' its X entry.
                If SyahenX <= SyahenY Then
                    'Yが長い
                    If KabeMaisuDataY(1) = 200 Then Exit Sub
                    KabeMaisuDataY(1) = KabeMaisuDataY(1) + 1
                    ' Column 0 is now the X midpoint, so the moments below yield GosinX, the
                    ' weighted mean X position of Y entries; column 8 holds the Y midpoint.
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 0) = (CadData(CadNoChk, 3) + CadData(CadNoChk, 1)) / 2
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 1) = CadData(CadNoChk, 9)
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 8) = (CadData(CadNoChk, 4) + CadData(CadNoChk, 2)) / 2
                    ' Column 2 is the truncated Y projection, which drives this entry's length
                    ' factor.
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 2) = SyahenY
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 7) = 1
                    ' Same flag rule as X: column 10 chosen by TaiShindan and the factor capped at
                    ' 3 only for flagged rows.
                    If CadData(CadNoChk, 20) > 0 Then '雑壁増減
                        If TaiShindan = 1 Then '剛性計算時雑壁耐力設定
                            ' Values of source column 21 other than 1 or 2 leave column 10
                            ' unassigned here as well.
                            If CadData(CadNoChk, 21) = 1 Then
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 10) = 0.6
                            End If
                            If CadData(CadNoChk, 21) = 2 Then
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 10) = 0.3
                            End If
                        Else
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 10) = CadData(CadNoChk, 14)
                        End If
                        ' Example: a 3500 projection gives 3 with the flag and 3.5 without it.
                        If KabeSyuturyokuData1Y(KabeMaisuDataY(1), 2) > 3000 Then
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 15) = 3
                        Else
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 15) = KabeSyuturyokuData1Y(KabeMaisuDataY(1), 2) / 1000
                        End If
                    Else
                        KabeSyuturyokuData1Y(KabeMaisuDataY(1), 10) = CadData(CadNoChk, 14)
                        KabeSyuturyokuData1Y(KabeMaisuDataY(1), 15) = KabeSyuturyokuData1Y(KabeMaisuDataY(1), 2) / 1000
                    End If
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 11) = CadData(CadNoChk, 15)
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 12) = CadData(CadNoChk, 20)
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 13) = CadData(CadNoChk, 21)
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 22) = WKisoBunRui
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 29) = Math.Abs(CadData(CadNoChk, 3) - CadData(CadNoChk, 1))
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 30) = Math.Abs(CadData(CadNoChk, 4) - CadData(CadNoChk, 2))
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 16) = WSetugoNo
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 18) = CadData(CadNoChk, 18)
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 17) = WSetugoTeigen
                    ' For a tied element in TaiShindan 1 whose X entry took the reduction path,
                    ' WRekaTeigen is already 1 here, so this column records 1 rather than the
                    ' caller's value.
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 19) = WRekaTeigen
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 14) = WKaikoTeigen
                    ' Scaled exactly as on the X side; a factor of 1 copies columns 14 and 15
                    ' unchanged.
                    If KabeSyuturyokuData1Y(KabeMaisuDataY(1), 15) <> 1 Then
                        KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = CadData(CadNoChk, 14) * KabeSyuturyokuData1Y(KabeMaisuDataY(1), 15)
                        KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = CadData(CadNoChk, 15) * KabeSyuturyokuData1Y(KabeMaisuDataY(1), 15)
                    Else
                        KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = CadData(CadNoChk, 14)
                        KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = CadData(CadNoChk, 15)
                    End If
                    ' TaiShindan 1 with the flag again takes column 10 times the factor and
                    ' bypasses both reductions.
                    If TaiShindan = 1 And CadData(CadNoChk, 20) > 0 Then
                        KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = KabeSyuturyokuData1Y(KabeMaisuDataY(1), 10) * KabeSyuturyokuData1Y(KabeMaisuDataY(1), 15)
                    Else
                        ' Opening reduction first, then the smaller of the two other factors, so
                        ' the combined result is their product, e.g. 0.9 × 0.7 = 0.63.
                        If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * WKaikoTeigen
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * WKaikoTeigen
                        End If
                        ' Same override of the shared WRekaTeigen in TaiShindan 1.
                        If TaiShindan = 1 Then WRekaTeigen = 1
                        If WSetugoTeigen < WRekaTeigen Then
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * WSetugoTeigen
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * WSetugoTeigen
                        Else
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * WRekaTeigen
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * WRekaTeigen
                        End If
                    End If
                    ' Same truncation: 1.6666 gives 166.67, then 166, then 1.66; column 21 drops
                    ' its fraction.
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * 100 + 0.01) / 100
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21))
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 23) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * KabeSyuturyokuData1Y(KabeMaisuDataY(1), 0)) / 1000
                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 26) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * KabeSyuturyokuData1Y(KabeMaisuDataY(1), 0)) / 1000
                    ' TaiShindan 2 sums Y entries' column-21 moments about X, giving GosinX as the
                    ' weighted mean of their X midpoints.
                    If TaiShindan = 2 Then
                        WGosinY(1) = WGosinY(1) + Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * KabeSyuturyokuData1Y(KabeMaisuDataY(1), 0)) '耐力負担モーメント計算用Y1軸
                        KabeRyoY(1) = KabeRyoY(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) '壁量Y
                        If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoY(1) = SumZatuKabeRyoY(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21)
                        ' Zero total leaves GosinX as it was.
                        If KabeRyoY(1) > 0 Then GosinX(1) = Fix(WGosinY(1) / KabeRyoY(1)) '偏心計算用X
                        SumKabeRyoY(1) = KabeRyoY(1)
                    End If
                    ' Same option and mode split as the X branch, feeding WGosinYK, KabeRyoYK,
                    ' GosinXK and SumZatuKabeRyoYK.
                    If SonotaTrykChk = False Or Check偏心充足計算.Checked = False Then  '偏心及び充足率計算出力有
                        ' TaiShindan 1 flagged entries only reach the flagged sum, not the
                        ' weighted Y totals.
                        If TaiShindan = 1 And CadData(CadNoChk, 20) > 0 Then
                            SumZatuKabeRyoYK(1) = SumZatuKabeRyoYK(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20)
                        ElseIf TaiShindan = 2 And CadData(CadNoChk, 20) > 0 Then
                            SumZatuKabeRyoYK(1) = SumZatuKabeRyoYK(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20)
                            WGosinYK(1) = WGosinYK(1) + Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * KabeSyuturyokuData1Y(KabeMaisuDataY(1), 0)) '耐力負担モーメント計算用Y1軸(雑壁加算)
                            KabeRyoYK(1) = KabeRyoYK(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) '壁量Y(雑壁加算)
                            If KabeRyoYK(1) > 0 Then GosinXK(1) = Fix(WGosinYK(1) / KabeRyoYK(1)) '偏心計算用X(雑壁加算)
                        Else
                            WGosinYK(1) = WGosinYK(1) + Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * KabeSyuturyokuData1Y(KabeMaisuDataY(1), 0)) '耐力負担モーメント計算用Y1軸(雑壁加算)
                            KabeRyoYK(1) = KabeRyoYK(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) '壁量Y（雑壁加算）
                            If KabeRyoYK(1) > 0 Then GosinXK(1) = Fix(WGosinYK(1) / KabeRyoYK(1)) '偏心計算用X（雑壁加算）
                        End If
                    Else '偏心及び充足率計算出力無
                        ' Both options set: every Y entry enters the weighted totals, and flagged
                        ' ones also reach SumZatuKabeRyoYK.
                        If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoYK(1) = SumZatuKabeRyoYK(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20)
                        WGosinYK(1) = WGosinYK(1) + Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * KabeSyuturyokuData1Y(KabeMaisuDataY(1), 0))
                        KabeRyoYK(1) = KabeRyoYK(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20)
                        If KabeRyoYK(1) > 0 Then GosinXK(1) = Fix(WGosinYK(1) / KabeRyoYK(1))
                    End If
                    ' Refreshed after every Y entry so it equals the running KabeRyoYK.
                    SumKabeRyoYK(1) = KabeRyoYK(1)
                End If
            ' Group 2 repeats group 1 into the index-2 counters, KabeSyuturyokuData2X and
            ' KabeSyuturyokuData2Y, with an added minimum length per direction.
            Case 2
                If SyahenX >= SyahenY Then
                    'Xが長い
                    If Math.Abs(CadData(CadNoChk, 3) - CadData(CadNoChk, 1)) >= NanameGosa Then
                        ' A full group-2 X table returns from the method, so the Y branch does not
                        ' run for this element.
                        If KabeMaisuDataX(2) = 200 Then Exit Sub
                        KabeMaisuDataX(2) = KabeMaisuDataX(2) + 1
                        ' Column 0 is the Y midpoint that weights the group-2 X moments; column 8
                        ' is the X midpoint.
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 0) = (CadData(CadNoChk, 4) + CadData(CadNoChk, 2)) / 2
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 1) = CadData(CadNoChk, 9)
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 8) = (CadData(CadNoChk, 3) + CadData(CadNoChk, 1)) / 2
                        ' Column 2 is the truncated X projection, even though the threshold above
                        ' used the raw value.
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 2) = SyahenX
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 7) = 1
                        ' Flagged rows get column 10 from TaiShindan and a factor capped at 3;
                        ' unflagged rows take column 14 with an uncapped factor.
                        If CadData(CadNoChk, 20) > 0 Then '雑壁増減
                            If TaiShindan = 1 Then '剛性計算時雑壁耐力設定
                                ' Any source column 21 other than 1 or 2 leaves column 10 without
                                ' an assignment in TaiShindan 1.
                                If CadData(CadNoChk, 21) = 1 Then
                                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 10) = 0.6
                                End If
                                If CadData(CadNoChk, 21) = 2 Then
                                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 10) = 0.3
                                End If
                            Else
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 10) = CadData(CadNoChk, 14)
                            End If
                            ' Example: 3000 exactly is not above the ceiling and gives 3; 3001 is
                            ' capped to 3 as well.
                            If KabeSyuturyokuData2X(KabeMaisuDataX(2), 2) > 3000 Then
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 15) = 3
                            Else
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 15) = KabeSyuturyokuData2X(KabeMaisuDataX(2), 2) / 1000
                            End If
                        Else
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 10) = CadData(CadNoChk, 14)
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 15) = KabeSyuturyokuData2X(KabeMaisuDataX(2), 2) / 1000
                        End If
                        ' Records the source values and the current reduction inputs, before
                        ' reductions and before any WRekaTeigen override below.
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 11) = CadData(CadNoChk, 15)
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 12) = CadData(CadNoChk, 20)
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 13) = CadData(CadNoChk, 21)
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 22) = WKisoBunRui
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 29) = Math.Abs(CadData(CadNoChk, 3) - CadData(CadNoChk, 1))
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 30) = Math.Abs(CadData(CadNoChk, 4) - CadData(CadNoChk, 2))
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 16) = WSetugoNo
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 18) = CadData(CadNoChk, 18)
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 17) = WSetugoTeigen
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 19) = WRekaTeigen
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 14) = WKaikoTeigen
                        ' Starts both values as source columns 14 and 15 times the length factor.
                        If KabeSyuturyokuData2X(KabeMaisuDataX(2), 15) <> 1 Then
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = CadData(CadNoChk, 14) * KabeSyuturyokuData2X(KabeMaisuDataX(2), 15)
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = CadData(CadNoChk, 15) * KabeSyuturyokuData2X(KabeMaisuDataX(2), 15)
                        Else
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = CadData(CadNoChk, 14)
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = CadData(CadNoChk, 15)
                        End If
                        ' TaiShindan 1 flagged rows take column 10 times the factor and skip the
                        ' reductions; column 21 stays scaled only.
                        If TaiShindan = 1 And CadData(CadNoChk, 20) > 0 Then
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = KabeSyuturyokuData2X(KabeMaisuDataX(2), 10) * KabeSyuturyokuData2X(KabeMaisuDataX(2), 15)
                        Else
                            ' Opening reduction applies only for a value strictly between 0 and 1.
                            If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * WKaikoTeigen
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * WKaikoTeigen
                            End If
                            ' Shared WRekaTeigen becomes 1 in TaiShindan 1 and stays so for later
                            ' elements.
                            If TaiShindan = 1 Then WRekaTeigen = 1
                            ' The smaller of WSetugoTeigen and WRekaTeigen scales both values.
                            If WSetugoTeigen < WRekaTeigen Then
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * WSetugoTeigen
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * WSetugoTeigen
                            Else
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * WRekaTeigen
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * WRekaTeigen
                            End If
                        End If
                        ' Two-decimal truncation with the float-error nudge; column 21 becomes a
                        ' whole number.
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * 100 + 0.01) / 100
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21))
                        ' Moment columns are value times position, truncated, in thousandths.
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 23) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * KabeSyuturyokuData2X(KabeMaisuDataX(2), 0)) / 1000
                        KabeSyuturyokuData2X(KabeMaisuDataX(2), 26) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * KabeSyuturyokuData2X(KabeMaisuDataX(2), 0)) / 1000
                        ' TaiShindan 2 updates the group-2 column-21 totals and recomputes
                        ' GosinY(2) as their weighted mean.
                        If TaiShindan = 2 Then
                            WGosinX(2) = WGosinX(2) + Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * KabeSyuturyokuData2X(KabeMaisuDataX(2), 0)) '耐力負担モーメント計算用X2軸
                            KabeRyoX(2) = KabeRyoX(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) '壁量X
                            If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoX(2) = SumZatuKabeRyoX(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 21)
                            ' Division happens only once the total is positive.
                            If KabeRyoX(2) > 0 Then GosinY(2) = Fix(WGosinX(2) / KabeRyoX(2)) '偏心計算用Y
                            SumKabeRyoX(2) = KabeRyoX(2)
                        End If
                        ' Option split for the group-2 K totals, same rules as group 1.
                        If SonotaTrykChk = False Or Check偏心充足計算.Checked = False Then  '偏心及び充足率計算出力有
                            ' TaiShindan 1 flagged entries reach only SumZatuKabeRyoXK(2).
                            If TaiShindan = 1 And CadData(CadNoChk, 20) > 0 Then
                                SumZatuKabeRyoXK(2) = SumZatuKabeRyoXK(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 20)
                            ElseIf TaiShindan = 2 And CadData(CadNoChk, 20) > 0 Then
                                SumZatuKabeRyoXK(2) = SumZatuKabeRyoXK(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 20)
                                WGosinXK(2) = WGosinXK(2) + Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * KabeSyuturyokuData2X(KabeMaisuDataX(2), 0)) '耐力負担モーメント計算用X2軸（雑壁加算）
                                KabeRyoXK(2) = KabeRyoXK(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) '壁量X（雑壁加算）
                                If KabeRyoXK(2) > 0 Then GosinYK(2) = Fix(WGosinXK(2) / KabeRyoXK(2)) '偏心計算用Y(雑壁加算)
                            Else
                                ' Unflagged entries, or flagged ones in other modes, update only
                                ' the weighted totals and GosinYK(2).
                                WGosinXK(2) = WGosinXK(2) + Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * KabeSyuturyokuData2X(KabeMaisuDataX(2), 0)) '耐力負担モーメント計算用X2軸(雑壁加算)
                                KabeRyoXK(2) = KabeRyoXK(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) '壁量X（雑壁加算）
                                If KabeRyoXK(2) > 0 Then GosinYK(2) = Fix(WGosinXK(2) / KabeRyoXK(2)) '偏心計算用Y（雑壁加算）
                            End If
                        Else '偏心及び充足率計算出力無
                            ' With both options set, every entry updates the weighted totals;
                            ' flagged ones also update the flagged sum.
                            If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoXK(2) = SumZatuKabeRyoXK(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 20)
                            WGosinXK(2) = WGosinXK(2) + Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * KabeSyuturyokuData2X(KabeMaisuDataX(2), 0))
                            KabeRyoXK(2) = KabeRyoXK(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 20)
                            If KabeRyoXK(2) > 0 Then GosinYK(2) = Fix(WGosinXK(2) / KabeRyoXK(2))
                        End If
                        ' Kept equal to the running KabeRyoXK(2).
                        SumKabeRyoXK(2) = KabeRyoXK(2)
                    End If
                End If
                ' Group-2 Y direction, using the raw Y projection for its threshold and writing
                ' KabeSyuturyokuData2Y.
                If SyahenX <= SyahenY Then
                    'Yが長い
                    If Math.Abs(CadData(CadNoChk, 4) - CadData(CadNoChk, 2)) >= NanameGosa Then
                        ' A full group-2 Y table ends the method; the X entry of a tied element is
                        ' already stored.
                        If KabeMaisuDataY(2) = 200 Then Exit Sub
                        KabeMaisuDataY(2) = KabeMaisuDataY(2) + 1
                        ' Column 0 is the X midpoint, used to weight moments toward GosinX(2) and
                        ' GosinXK(2).
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 0) = (CadData(CadNoChk, 3) + CadData(CadNoChk, 1)) / 2
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 1) = CadData(CadNoChk, 9)
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 8) = (CadData(CadNoChk, 4) + CadData(CadNoChk, 2)) / 2
                        ' Column 2 is the truncated Y projection.
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 2) = SyahenY
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 7) = 1
                        ' Same flag rule: chosen column 10 and capped factor for flagged rows
                        ' only.
                        If CadData(CadNoChk, 20) > 0 Then '雑壁増減
                            If TaiShindan = 1 Then '剛性計算時雑壁耐力設定
                                If CadData(CadNoChk, 21) = 1 Then
                                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 10) = 0.6
                                End If
                                If CadData(CadNoChk, 21) = 2 Then
                                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 10) = 0.3
                                End If
                            Else
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 10) = CadData(CadNoChk, 14)
                            End If
                            ' Example: 4500 gives 3 with the flag, 4.5 without.
                            If KabeSyuturyokuData2Y(KabeMaisuDataY(2), 2) > 3000 Then
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 15) = 3
                            Else
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 15) = KabeSyuturyokuData2Y(KabeMaisuDataY(2), 2) / 1000
                            End If
                        Else
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 10) = CadData(CadNoChk, 14)
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 15) = KabeSyuturyokuData2Y(KabeMaisuDataY(2), 2) / 1000
                        End If
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 11) = CadData(CadNoChk, 15)
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 12) = CadData(CadNoChk, 20)
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 13) = CadData(CadNoChk, 21)
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 22) = WKisoBunRui
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 29) = Math.Abs(CadData(CadNoChk, 3) - CadData(CadNoChk, 1))
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 30) = Math.Abs(CadData(CadNoChk, 4) - CadData(CadNoChk, 2))
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 16) = WSetugoNo
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 18) = CadData(CadNoChk, 18)
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 17) = WSetugoTeigen
                        ' May already be 1 if an earlier entry ran the TaiShindan 1 override.
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 19) = WRekaTeigen
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 14) = WKaikoTeigen
                        ' Scales source columns 14 and 15 by the length factor.
                        If KabeSyuturyokuData2Y(KabeMaisuDataY(2), 15) <> 1 Then
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = CadData(CadNoChk, 14) * KabeSyuturyokuData2Y(KabeMaisuDataY(2), 15)
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = CadData(CadNoChk, 15) * KabeSyuturyokuData2Y(KabeMaisuDataY(2), 15)
                        Else
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = CadData(CadNoChk, 14)
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = CadData(CadNoChk, 15)
                        End If
                        ' TaiShindan 1 flagged rows replace column 20 with column 10 times the
                        ' factor and skip both reductions.
                        If TaiShindan = 1 And CadData(CadNoChk, 20) > 0 Then
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = KabeSyuturyokuData2Y(KabeMaisuDataY(2), 10) * KabeSyuturyokuData2Y(KabeMaisuDataY(2), 15)
                        Else
                            ' Opening reduction, then the smaller of the other two factors.
                            If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * WKaikoTeigen
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * WKaikoTeigen
                            End If
                            ' Shared WRekaTeigen overwritten with 1 in TaiShindan 1.
                            If TaiShindan = 1 Then WRekaTeigen = 1
                            If WSetugoTeigen < WRekaTeigen Then
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * WSetugoTeigen
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * WSetugoTeigen
                            Else
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * WRekaTeigen
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * WRekaTeigen
                            End If
                        End If
                        ' Truncation to two decimals and to a whole number; moments follow.
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * 100 + 0.01) / 100
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21))
                        ' Example: 1.5 at an X midpoint of 4000 gives 6000, stored as 6.
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 23) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * KabeSyuturyokuData2Y(KabeMaisuDataY(2), 0)) / 1000
                        KabeSyuturyokuData2Y(KabeMaisuDataY(2), 26) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * KabeSyuturyokuData2Y(KabeMaisuDataY(2), 0)) / 1000
                        ' TaiShindan 2 group-2 Y totals give GosinX(2).
                        If TaiShindan = 2 Then
                            WGosinY(2) = WGosinY(2) + Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * KabeSyuturyokuData2Y(KabeMaisuDataY(2), 0)) '耐力負担モーメント計算用Y2軸
                            KabeRyoY(2) = KabeRyoY(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) '壁量Y
                            If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoY(2) = SumZatuKabeRyoY(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21)
                            ' Zero total leaves GosinX(2) unchanged.
                            If KabeRyoY(2) > 0 Then GosinX(2) = Fix(WGosinY(2) / KabeRyoY(2)) '偏心計算用X
                            SumKabeRyoY(2) = KabeRyoY(2)
                        End If
                        ' Option split for the group-2 Y K totals.
                        If SonotaTrykChk = False Or Check偏心充足計算.Checked = False Then  '偏心及び充足率計算出力有
                            ' TaiShindan 1 flagged entries reach only SumZatuKabeRyoYK(2).
                            If TaiShindan = 1 And CadData(CadNoChk, 20) > 0 Then
                                SumZatuKabeRyoYK(2) = SumZatuKabeRyoYK(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20)
                            ElseIf TaiShindan = 2 And CadData(CadNoChk, 20) > 0 Then
                                SumZatuKabeRyoYK(2) = SumZatuKabeRyoYK(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20)
                                WGosinYK(2) = WGosinYK(2) + Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * KabeSyuturyokuData2Y(KabeMaisuDataY(2), 0)) '耐力負担モーメント計算用Y2軸(雑壁加算)
                                KabeRyoYK(2) = KabeRyoYK(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) '壁量Y(雑壁加算)
                                If KabeRyoYK(2) > 0 Then GosinXK(2) = Fix(WGosinYK(2) / KabeRyoYK(2)) '偏心計算用X(雑壁加算)
                            Else
                                ' Unflagged or other-mode entries go only into the weighted Y
                                ' totals.
                                WGosinYK(2) = WGosinYK(2) + Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * KabeSyuturyokuData2Y(KabeMaisuDataY(2), 0)) '耐力負担モーメント計算用Y2軸(雑壁加算)
                                KabeRyoYK(2) = KabeRyoYK(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) '壁量Y（雑壁加算）
                                If KabeRyoYK(2) > 0 Then GosinXK(2) = Fix(WGosinYK(2) / KabeRyoYK(2)) '偏心計算用X（雑壁加算）
                            End If
                        Else '偏心及び充足率計算出力無
                            ' Both options set: every entry goes into the weighted totals, and
                            ' flagged ones also into the flagged sum.
                            If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoYK(2) = SumZatuKabeRyoYK(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20)
                            WGosinYK(2) = WGosinYK(2) + Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * KabeSyuturyokuData2Y(KabeMaisuDataY(2), 0))
                            KabeRyoYK(2) = KabeRyoYK(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20)
                            If KabeRyoYK(2) > 0 Then GosinXK(2) = Fix(WGosinYK(2) / KabeRyoYK(2))
                        End If
                        ' Tracks KabeRyoYK(2) after every entry.
                        SumKabeRyoYK(2) = KabeRyoYK(2)
                    End If
                End If
            ' Group 3 repeats group 2, including the NanameGosa threshold, into the index-3
            ' counters and KabeSyuturyokuData3X and KabeSyuturyokuData3Y.
            Case 3
                If SyahenX >= SyahenY Then
                    'Xが長い
                    If Math.Abs(CadData(CadNoChk, 3) - CadData(CadNoChk, 1)) >= NanameGosa Then
                        ' A full group-3 X table returns from the method and skips the Y branch.
                        If KabeMaisuDataX(3) = 200 Then Exit Sub
                        KabeMaisuDataX(3) = KabeMaisuDataX(3) + 1
                        ' Column 0 is the Y midpoint that weights group-3 X moments.
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 0) = (CadData(CadNoChk, 4) + CadData(CadNoChk, 2)) / 2
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 1) = CadData(CadNoChk, 9)
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 8) = (CadData(CadNoChk, 3) + CadData(CadNoChk, 1)) / 2
                        ' Column 2 is the truncated X projection.
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 2) = SyahenX
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 7) = 1
                        ' Flagged rows take column 10 from TaiShindan and a capped factor.
                        If CadData(CadNoChk, 20) > 0 Then '雑壁増減
                            If TaiShindan = 1 Then '剛性計算時雑壁耐力設定
                                If CadData(CadNoChk, 21) = 1 Then
                                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 10) = 0.6
                                End If
                                If CadData(CadNoChk, 21) = 2 Then
                                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 10) = 0.3
                                End If
                            Else
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 10) = CadData(CadNoChk, 14)
                            End If
                            ' Factor is length in thousands, at most 3 on this path.
                            If KabeSyuturyokuData3X(KabeMaisuDataX(3), 2) > 3000 Then
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 15) = 3
                            Else
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 15) = KabeSyuturyokuData3X(KabeMaisuDataX(3), 2) / 1000
                            End If
                        Else
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 10) = CadData(CadNoChk, 14)
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 15) = KabeSyuturyokuData3X(KabeMaisuDataX(3), 2) / 1000
                        End If
                        ' Stores inputs and current reduction factors before they are applied.
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 11) = CadData(CadNoChk, 15)
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 12) = CadData(CadNoChk, 20)
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 13) = CadData(CadNoChk, 21)
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 22) = WKisoBunRui
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 29) = Math.Abs(CadData(CadNoChk, 3) - CadData(CadNoChk, 1))
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 30) = Math.Abs(CadData(CadNoChk, 4) - CadData(CadNoChk, 2))
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 16) = WSetugoNo
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 18) = CadData(CadNoChk, 18)
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 17) = WSetugoTeigen
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 19) = WRekaTeigen
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 14) = WKaikoTeigen
                        ' Scales source columns 14 and 15 by the factor.
                        If KabeSyuturyokuData3X(KabeMaisuDataX(3), 15) <> 1 Then
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = CadData(CadNoChk, 14) * KabeSyuturyokuData3X(KabeMaisuDataX(3), 15)
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = CadData(CadNoChk, 15) * KabeSyuturyokuData3X(KabeMaisuDataX(3), 15)
                        Else
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = CadData(CadNoChk, 14)
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = CadData(CadNoChk, 15)
                        End If
                        ' TaiShindan 1 flagged rows bypass the reductions.
                        If TaiShindan = 1 And CadData(CadNoChk, 20) > 0 Then
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = KabeSyuturyokuData3X(KabeMaisuDataX(3), 10) * KabeSyuturyokuData3X(KabeMaisuDataX(3), 15)
                        Else
                            ' Opening reduction for values strictly between 0 and 1.
                            If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * WKaikoTeigen
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * WKaikoTeigen
                            End If
                            ' Shared WRekaTeigen set to 1 in TaiShindan 1.
                            If TaiShindan = 1 Then WRekaTeigen = 1
                            ' The smaller of WSetugoTeigen and WRekaTeigen applies.
                            If WSetugoTeigen < WRekaTeigen Then
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * WSetugoTeigen
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * WSetugoTeigen
                            Else
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * WRekaTeigen
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * WRekaTeigen
                            End If
                        End If
                        ' Truncation to two decimals and to an integer, then the thousandth-scaled
                        ' moments.
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * 100 + 0.01) / 100
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21))
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 23) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * KabeSyuturyokuData3X(KabeMaisuDataX(3), 0)) / 1000
                        KabeSyuturyokuData3X(KabeMaisuDataX(3), 26) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * KabeSyuturyokuData3X(KabeMaisuDataX(3), 0)) / 1000
                        ' TaiShindan 2 group-3 X totals give GosinY(3).
                        If TaiShindan = 2 Then
                            WGosinX(3) = WGosinX(3) + Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * KabeSyuturyokuData3X(KabeMaisuDataX(3), 0)) '耐力負担モーメント計算用X3軸
                            KabeRyoX(3) = KabeRyoX(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) '壁量X
                            If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoX(3) = SumZatuKabeRyoX(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 21)
                            ' Only computed once the total is positive.
                            If KabeRyoX(3) > 0 Then GosinY(3) = Fix(WGosinX(3) / KabeRyoX(3)) '偏心計算用Y
                            SumKabeRyoX(3) = KabeRyoX(3)
                        End If
                        ' Option split for the group-3 X K totals.
                        If SonotaTrykChk = False Or Check偏心充足計算.Checked = False Then  '偏心及び充足率計算出力有
                            ' TaiShindan 1 flagged entries reach only the flagged sum.
                            If TaiShindan = 1 And CadData(CadNoChk, 20) > 0 Then
                                SumZatuKabeRyoXK(3) = SumZatuKabeRyoXK(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 20)
                            ElseIf TaiShindan = 2 And CadData(CadNoChk, 20) > 0 Then
                                SumZatuKabeRyoXK(3) = SumZatuKabeRyoXK(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 20)
                                WGosinXK(3) = WGosinXK(3) + Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * KabeSyuturyokuData3X(KabeMaisuDataX(3), 0)) '耐力負担モーメント計算用X3軸(雑壁加算)
                                KabeRyoXK(3) = KabeRyoXK(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) '壁量X(雑壁加算)
                                If KabeRyoXK(3) > 0 Then GosinYK(3) = Fix(WGosinXK(3) / KabeRyoXK(3)) '偏心計算用Y(雑壁加算)
                            Else
                                ' Unflagged or other-mode entries go only into the weighted
                                ' totals.
                                WGosinXK(3) = WGosinXK(3) + Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * KabeSyuturyokuData3X(KabeMaisuDataX(3), 0)) '耐力負担モーメント計算用X3軸(雑壁加算)
                                KabeRyoXK(3) = KabeRyoXK(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) '壁量X（雑壁加算）
                                If KabeRyoXK(3) > 0 Then GosinYK(3) = Fix(WGosinXK(3) / KabeRyoXK(3)) '偏心計算用Y（雑壁加算）
                            End If
                        Else '偏心及び充足率計算出力無
                            ' Both options set: every entry into the weighted totals, flagged ones
                            ' also into the flagged sum.
                            If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoXK(3) = SumZatuKabeRyoXK(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 20)
                            WGosinXK(3) = WGosinXK(3) + Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * KabeSyuturyokuData3X(KabeMaisuDataX(3), 0))
                            KabeRyoXK(3) = KabeRyoXK(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 20)
                            If KabeRyoXK(3) > 0 Then GosinYK(3) = Fix(WGosinXK(3) / KabeRyoXK(3))
                        End If
                        ' Tracks KabeRyoXK(3).
                        SumKabeRyoXK(3) = KabeRyoXK(3)
                    End If
                End If
                ' Group-3 Y direction with its own NanameGosa check on the raw Y projection.
                If SyahenX <= SyahenY Then
                    'Yが長い
                    If Math.Abs(CadData(CadNoChk, 4) - CadData(CadNoChk, 2)) >= NanameGosa Then
                        ' A full group-3 Y table ends the method.
                        If KabeMaisuDataY(3) = 200 Then Exit Sub
                        KabeMaisuDataY(3) = KabeMaisuDataY(3) + 1
                        ' Column 0 is the X midpoint that weights group-3 Y moments.
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 0) = (CadData(CadNoChk, 3) + CadData(CadNoChk, 1)) / 2
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 1) = CadData(CadNoChk, 9)
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 8) = (CadData(CadNoChk, 4) + CadData(CadNoChk, 2)) / 2
                        ' Column 2 is the truncated Y projection.
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 2) = SyahenY
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 7) = 1
                        ' Flag decides column 10 and the capped factor.
                        If CadData(CadNoChk, 20) > 0 Then '雑壁増減
                            If TaiShindan = 1 Then '剛性計算時雑壁耐力設定
                                If CadData(CadNoChk, 21) = 1 Then
                                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 10) = 0.6
                                End If
                                If CadData(CadNoChk, 21) = 2 Then
                                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 10) = 0.3
                                End If
                            Else
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 10) = CadData(CadNoChk, 14)
                            End If
                            ' Example: 2800 gives 2.8 either way; only lengths above 3000 differ.
                            If KabeSyuturyokuData3Y(KabeMaisuDataY(3), 2) > 3000 Then
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 15) = 3
                            Else
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 15) = KabeSyuturyokuData3Y(KabeMaisuDataY(3), 2) / 1000
                            End If
                        Else
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 10) = CadData(CadNoChk, 14)
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 15) = KabeSyuturyokuData3Y(KabeMaisuDataY(3), 2) / 1000
                        End If
                        ' Records inputs and current reduction factors.
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 11) = CadData(CadNoChk, 15)
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 12) = CadData(CadNoChk, 20)
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 13) = CadData(CadNoChk, 21)
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 22) = WKisoBunRui
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 29) = Math.Abs(CadData(CadNoChk, 3) - CadData(CadNoChk, 1))
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 30) = Math.Abs(CadData(CadNoChk, 4) - CadData(CadNoChk, 2))
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 16) = WSetugoNo
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 18) = CadData(CadNoChk, 18)
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 17) = WSetugoTeigen
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 19) = WRekaTeigen
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 14) = WKaikoTeigen
                        ' Scales source columns 14 and 15 by the factor.
                        If KabeSyuturyokuData3Y(KabeMaisuDataY(3), 15) <> 1 Then
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = CadData(CadNoChk, 14) * KabeSyuturyokuData3Y(KabeMaisuDataY(3), 15)
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = CadData(CadNoChk, 15) * KabeSyuturyokuData3Y(KabeMaisuDataY(3), 15)
                        Else
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = CadData(CadNoChk, 14)
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = CadData(CadNoChk, 15)
                        End If
                        ' TaiShindan 1 flagged rows bypass the reductions.
                        If TaiShindan = 1 And CadData(CadNoChk, 20) > 0 Then
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = KabeSyuturyokuData3Y(KabeMaisuDataY(3), 10) * KabeSyuturyokuData3Y(KabeMaisuDataY(3), 15)
                        Else
                            ' Opening reduction, then the smaller of the other two.
                            If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * WKaikoTeigen
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * WKaikoTeigen
                            End If
                            ' Shared WRekaTeigen set to 1 in TaiShindan 1.
                            If TaiShindan = 1 Then WRekaTeigen = 1
                            If WSetugoTeigen < WRekaTeigen Then
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * WSetugoTeigen
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * WSetugoTeigen
                            Else
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * WRekaTeigen
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * WRekaTeigen
                            End If
                        End If
                        ' Truncation and thousandth-scaled moments as in the other groups.
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * 100 + 0.01) / 100
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21))
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 23) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * KabeSyuturyokuData3Y(KabeMaisuDataY(3), 0)) / 1000
                        KabeSyuturyokuData3Y(KabeMaisuDataY(3), 26) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * KabeSyuturyokuData3Y(KabeMaisuDataY(3), 0)) / 1000
                        ' TaiShindan 2 group-3 Y totals give GosinX(3).
                        If TaiShindan = 2 Then
                            WGosinY(3) = WGosinY(3) + Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * KabeSyuturyokuData3Y(KabeMaisuDataY(3), 0)) '耐力負担モーメント計算用Y3軸
                            KabeRyoY(3) = KabeRyoY(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) '壁量Y
                            If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoY(3) = SumZatuKabeRyoY(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21)
                            ' Only computed once the total is positive.
                            If KabeRyoY(3) > 0 Then GosinX(3) = Fix(WGosinY(3) / KabeRyoY(3)) '偏心計算用X
                            SumKabeRyoY(3) = KabeRyoY(3)
                        End If
                        ' Option split for the group-3 Y K totals.
                        If SonotaTrykChk = False Or Check偏心充足計算.Checked = False Then  '偏心及び充足率計算出力有
                            ' TaiShindan 1 flagged entries reach only SumZatuKabeRyoYK(3).
                            If TaiShindan = 1 And CadData(CadNoChk, 20) > 0 Then
                                SumZatuKabeRyoYK(3) = SumZatuKabeRyoYK(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20)
                            ElseIf TaiShindan = 2 And CadData(CadNoChk, 20) > 0 Then
                                SumZatuKabeRyoYK(3) = SumZatuKabeRyoYK(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20)
                                WGosinYK(3) = WGosinYK(3) + Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * KabeSyuturyokuData3Y(KabeMaisuDataY(3), 0)) '耐力負担モーメント計算用Y3軸(雑壁加算)
                                KabeRyoYK(3) = KabeRyoYK(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) '壁量Y（雑壁加算）
                                If KabeRyoYK(3) > 0 Then GosinXK(3) = Fix(WGosinYK(3) / KabeRyoYK(3)) '偏心計算用X(雑壁加算)
                            Else
                                ' Unflagged or other-mode entries go only into the weighted
                                ' totals.
                                WGosinYK(3) = WGosinYK(3) + Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * KabeSyuturyokuData3Y(KabeMaisuDataY(3), 0)) '耐力負担モーメント計算用Y3軸(雑壁加算)
                                KabeRyoYK(3) = KabeRyoYK(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) '壁量Y（雑壁加算）
                                If KabeRyoYK(3) > 0 Then GosinXK(3) = Fix(WGosinYK(3) / KabeRyoYK(3)) '偏心計算用X（雑壁加算）
                            End If
                        Else '偏心及び充足率計算出力無
                            ' Both options set: every entry into the weighted totals, flagged ones
                            ' also into the flagged sum.
                            If CadData(CadNoChk, 20) > 0 Then SumZatuKabeRyoYK(3) = SumZatuKabeRyoYK(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20)
                            WGosinYK(3) = WGosinYK(3) + Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * KabeSyuturyokuData3Y(KabeMaisuDataY(3), 0))
                            KabeRyoYK(3) = KabeRyoYK(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20)
                            If KabeRyoYK(3) > 0 Then GosinXK(3) = Fix(WGosinYK(3) / KabeRyoYK(3))
                        End If
                        ' Tracks KabeRyoYK(3) after every group-3 Y entry.
                        SumKabeRyoYK(3) = KabeRyoYK(3)
                    End If
                End If
        End Select
    End Sub

End Class
