Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when Danper2UMUchk is True and there is at least one row. Rows with CadData(ii, 0)
    ''' = 201 are split by CadData(ii, 12): 2 goes to the Y tables, 1 goes to the X tables, and any
    ''' other value goes to the diagonal routines. The storey comes from CadData(ii, 8). A storey
    ''' other than 1, 2 or 3 adds nothing to the tables or totals.
    ''' </summary>
    Private Sub KabeRyoSantei12()
        ' The method only adds to the counts, tables and totals it touches and never clears them,
        ' so each storey and direction carries on from the values they held when it was called.
        ' Two calls in a row, with nothing resetting those values in between, would add every wall
        ' a second time.
        If Danper2UMUchk = False Then '2次壁のλ
            Exit Sub
        End If
        ' With LineCount at 0 the loop below would run no iterations anyway, so this exit leaves
        ' the same state as falling through. A negative count also runs no iterations.
        If LineCount = 0 Then '部材データがなし
            Exit Sub
        End If
        ' Rows are read from 1 to LineCount inclusive, so row 0 of CadData is never read here.
        For ii As Integer = 1 To LineCount
            ' Rows whose column 0 is anything other than 201 are passed over without touching any
            ' shared field. The W fields then keep the values of the last 201 row that was
            ' processed.
            If CadData(ii, 0) = 201 Then
                If CadData(ii, 12) = 2 Then
                    ' These shared fields are loaded from the row before the opening search and
                    ' KabeTairyokuTeigen are called, so any of those routines that reads them sees
                    ' the current wall and not the previous one. The same block is repeated in the
                    ' X and diagonal branches, and a change here must be made in all three.
                    WWKaisu = CadData(ii, 8)
                    WSetugoNo = CadData(ii, 16)
                    WRekaNo = CadData(ii, 18)
                    ' These shared fields are cleared for each wall so nothing from the previous
                    ' wall is left in them.
                    WKaikoHaba = 0
                    WKaikoBetu = 0
                    ' WKabeTiryoku takes the same column 14 value that is later copied into table
                    ' column 10 as the unit strength.
                    WKabeTiryoku = CadData(ii, 14)
                    '構造種別の取得
                    If Val(CadData(ii, 23)) = 0 Then
                        ' A column 23 value that Val reads as 0 falls back to the general
                        ' KisoBunRui. Any other value applies to this wall only and is written to
                        ' table column 22.
                        WKisoBunRui = KisoBunRui
                    Else
                        WKisoBunRui = CadData(ii, 23)
                    End If
                    ' When JokaiChk1 is False the search is skipped and JokaiChk2 is cleared, so
                    ' JokaiChk2 is False for this wall when the strength routine runs.
                    If JokaiChk1 = True Then
                        KabeNumber = ii '開口を領域チェックするために必要
                        '開口が領域内か
                        JokaiChk2 = True
                        ' The opening area search runs only on storey 1 when Kaidate = 1, and on
                        ' storeys 1 and 2 when Kaidate = 2. Storey 3 never reaches it. JokaiChk2
                        ' is set to True even when no search runs.
                        If Kaidate = 1 And CadData(ii, 8) = 1 Then
                            JokaiEriaSerch()
                        End If
                        ' The two tests are independent, but Kaidate cannot be 1 and 2 at once, so
                        ' the search runs at most once per wall. With Kaidate = 2, a storey value
                        ' of 0 or below also passes the <= 2 test. Any Kaidate other than 1 or 2
                        ' never searches.
                        If Kaidate = 2 And CadData(ii, 8) <= 2 Then
                            JokaiEriaSerch()
                        End If
                    Else
                        ' JokaiChk2 is written on every wall in both branches, so no value carries
                        ' over from the previous wall.
                        JokaiChk2 = False
                    End If
                    '種別ごとの終局耐力を計算する
                    KabeTairyokuTeigen()
                    ' Every storey case repeats the same steps: store the row, compute strength
                    ' from length, apply reductions, truncate, then add to the totals and the
                    ' rigidity centre. A change to one case must be matched in the other five.
                    Select Case CadData(ii, 8)
                        ' Storey 1 in the Y direction writes to KabeSyuturyokuData1Y, counted by
                        ' KabeMaisuDataY(1), and uses index 1 in every total. The opening, joint
                        ' and deterioration factors used below are not set in this method. They
                        ' are read as they stand after the calls above.
                        Case 1
                            ' Each storey and direction holds at most 200 rows. Once 200 is
                            ' reached, further walls are skipped entirely: they get no table row
                            ' and add nothing to any total or rigidity centre.
                            If KabeMaisuDataY(1) <> 200 Then
                                ' The count is raised before the row is written. The first wall
                                ' therefore lands in row 1, row 0 is never written, and the count
                                ' always equals the last filled row.
                                KabeMaisuDataY(1) = KabeMaisuDataY(1) + 1
                                ' Column 0 holds CadData(ii, 1), the same value later used as the
                                ' lever arm for columns 23 and 26 and for the weighted centre.
                                ' Column 8 keeps the other coordinate, CadData(ii, 2).
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 0) = CadData(ii, 1)
                                ' Column 1 is always 201, the same type code that admitted this
                                ' row. Column 7 is always 7 in every branch of this method.
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 1) = 201
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 8) = CadData(ii, 2)
                                ' For walls in the Y direction the length is the difference of
                                ' columns 29 and 27, and column 15 is that length divided by 1000.
                                ' For example, 1820 gives 1.82.
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 2) = Math.Abs(CadData(ii, 29) - CadData(ii, 27))
                                ' The raw length in column 2 keeps the input units. Only the
                                ' scaled value in column 15 enters the strength products.
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 15) = Math.Abs(CadData(ii, 29) - CadData(ii, 27)) / 1000
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 7) = 7
                                ' Columns 10 and 11 are the unit strengths copied straight from
                                ' CadData columns 14 and 15. Each is multiplied by the scaled
                                ' length to give columns 20 and 21.
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 10) = CadData(ii, 14)
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 11) = CadData(ii, 15)
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 22) = WKisoBunRui
                                ' Column 16 takes WSetugoNo, which equals CadData(ii, 16). Column
                                ' 18 is read straight from CadData(ii, 18), the same value held in
                                ' WRekaNo.
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 16) = WSetugoNo
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 18) = CadData(ii, 18)
                                ' Columns 17 and 19 keep the factors as they stand before the
                                ' override for TaiShindan = 1 below. Column 19 can therefore show
                                ' a deterioration factor other than the 1 actually applied for
                                ' that check.
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 17) = WSetugoTeigen
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 19) = WRekaTeigen
                                ' Column 20 is column 10 times the length, truncated to two
                                ' decimals: 2.5 * 1.82 = 4.55. Column 21 is column 11 times the
                                ' length, truncated to a whole number: 1960 * 1.82 = 3567.2,
                                ' stored as 3567.
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 10) * KabeSyuturyokuData1Y(KabeMaisuDataY(1), 15) * 100) / 100
                                ' Both products use the untruncated length in column 15, so the
                                ' two-decimal form and the whole-number form are truncated
                                ' independently. A zero length starts both columns at 0, and every
                                ' later reduction keeps them at 0.
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 11) * KabeSyuturyokuData1Y(KabeMaisuDataY(1), 15))
                                ' Continuing the example with an opening factor of 0.5, 4.55
                                ' becomes Fix(227.5) / 100 = 2.27 and 3567 becomes Fix(1783.5) =
                                ' 1783. Fix drops the fraction toward zero, so for positive
                                ' strengths each reduction step can only lose value.
                                If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * WKaikoTeigen * 100) / 100
                                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * WKaikoTeigen)
                                End If
                                ' This overwrites the shared field WRekaTeigen itself, not a local
                                ' copy. Code that reads WRekaTeigen before it is next set sees 1.
                                If TaiShindan = 1 Then '中地震・小地震
                                    WRekaTeigen = 1
                                End If
                                ' Only the smaller of the joint factor and the deterioration
                                ' factor is applied, never their product. With 0.8 and 0.9 the
                                ' value 4.55 becomes Fix(4.55 * 0.8 * 100) / 100 = 3.64, and 3567
                                ' becomes Fix(3567 * 0.8) = 2853. When the two factors are equal,
                                ' the Else branch gives the same result.
                                If WSetugoTeigen < WRekaTeigen Then
                                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * WSetugoTeigen * 100) / 100
                                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * WSetugoTeigen)
                                Else
                                    ' When TaiShindan = 1 the deterioration factor has just become
                                    ' 1. A joint factor below 1 then takes the If branch, while a
                                    ' joint factor of 1 or more lands here and multiplies by 1,
                                    ' which leaves both columns unchanged.
                                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * WRekaTeigen * 100) / 100
                                    KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * WRekaTeigen)
                                End If
                                ' The branch above already truncated both columns, so this pass
                                ' leaves them as they are. It fixes the form in which they enter
                                ' the products below.
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * 100) / 100
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21))
                                ' Column 23 is column 20 times the position CadData(ii, 1),
                                ' truncated and then divided by 1000. For example, 3.64 * 2730 =
                                ' 9937.2, truncated to 9937 and stored as 9.937. Column 26 does
                                ' the same with column 21.
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 23) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * CadData(ii, 1)) / 1000
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 26) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * CadData(ii, 1)) / 1000
                                ' The column 21 totals, the Zatu sums and GosinX change only for
                                ' TaiShindan = 2. For other values they keep what they held before
                                ' this method ran.
                                If TaiShindan = 2 Then '大地震
                                    ' The running sum adds each truncated product, so it forms the
                                    ' numerator of the weighted mean. It builds up over all walls
                                    ' of storey 1 and is never reset in this method.
                                    WGosinY(1) = WGosinY(1) + Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * CadData(ii, 1))
                                    ' KabeRyoY(1) totals the whole-number strengths from column 21
                                    ' and is the denominator for GosinX(1).
                                    KabeRyoY(1) = KabeRyoY(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21)
                                    If CadData(ii, 20) > 0 Then
                                        ' Column 20 of CadData, not of the table, decides whether
                                        ' the wall also joins the Zatu sum. Any value above 0
                                        ' qualifies, and 0 or a negative value does not.
                                        SumZatuKabeRyoY(1) = SumZatuKabeRyoY(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21)
                                    End If
                                    ' While the total is still 0, the division is skipped and
                                    ' GosinX(1) keeps whatever value it held before. This avoids
                                    ' dividing by zero when the first walls have no strength.
                                    If KabeRyoY(1) > 0 Then
                                        ' GosinX is the weighted mean of CadData(ii, 1), weighted
                                        ' by column 21 and truncated. Each product is truncated
                                        ' before it is summed. Walls of 3567 at 910 and 2000 at
                                        ' 2730 give (3245970 + 5460000) / 5567 = 1563.8, stored as
                                        ' 1563. It is recomputed after every wall, so the last
                                        ' wall on the storey leaves the final value.
                                        GosinX(1) = Fix(WGosinY(1) / KabeRyoY(1))
                                    End If
                                    ' This is an assignment, not a sum, so SumKabeRyoY(1) always
                                    ' mirrors the running KabeRyoY(1) after each wall.
                                    SumKabeRyoY(1) = KabeRyoY(1)
                                End If
                                ' The column 20 totals and GosinXK are accumulated for every
                                ' TaiShindan, unlike the column 21 totals above.
                                WGosinYK(1) = WGosinYK(1) + Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * CadData(ii, 1))
                                ' KabeRyoYK(1) totals the two-decimal strengths from column 20.
                                ' Their fractional parts are kept in the sum, because only the
                                ' products added to WGosinYK are truncated.
                                KabeRyoYK(1) = KabeRyoYK(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20)
                                ' Walls with CadData(ii, 20) > 0 are added to the Zatu sum as well
                                ' as to the ordinary total, so they are counted in both.
                                If CadData(ii, 20) > 0 Then
                                    SumZatuKabeRyoYK(1) = SumZatuKabeRyoYK(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20)
                                End If
                                ' This uses the two-decimal totals. With walls of 3.64 at 910 and
                                ' 2.0 at 2730, WGosinYK is Fix(3312.4) + 5460 = 8772, and 8772 /
                                ' 5.64 = 1555.3, stored as 1555. Like GosinX it is recomputed
                                ' after each wall, so the last wall on the storey sets the final
                                ' value.
                                GosinXK(1) = Fix(WGosinYK(1) / KabeRyoYK(1))
                                ' This is assigned, not added, so SumKabeRyoYK(1) always equals
                                ' the running KabeRyoYK(1).
                                SumKabeRyoYK(1) = KabeRyoYK(1)
                            End If
                        ' Storey 2 repeats storey 1 with KabeSyuturyokuData2Y, KabeMaisuDataY(2)
                        ' and index 2 in every total. Column 8 is written after the lengths here,
                        ' which changes nothing, because no step in this method reads it.
                        Case 2
                            ' When the storey 2 table already holds 200 rows, the wall is dropped
                            ' here even though the opening search and KabeTairyokuTeigen have
                            ' already run for it. The same holds for every storey and direction.
                            If KabeMaisuDataY(2) <> 200 Then
                                KabeMaisuDataY(2) = KabeMaisuDataY(2) + 1
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 0) = CadData(ii, 1)
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 1) = 201
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 2) = Math.Abs(CadData(ii, 29) - CadData(ii, 27))
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 15) = Math.Abs(CadData(ii, 29) - CadData(ii, 27)) / 1000
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 8) = CadData(ii, 2)
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 7) = 7
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 10) = CadData(ii, 14)
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 11) = CadData(ii, 15)
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 22) = WKisoBunRui
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 16) = WSetugoNo
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 18) = CadData(ii, 18)
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 17) = WSetugoTeigen
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 19) = WRekaTeigen
                                ' The same truncation as on storey 1 applies. For example, unit
                                ' strengths of 1.5 and 2450 with a scaled length of 0.91 give
                                ' Fix(136.5) / 100 = 1.36 and Fix(2229.5) = 2229.
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 10) * KabeSyuturyokuData2Y(KabeMaisuDataY(2), 15) * 100) / 100
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 11) * KabeSyuturyokuData2Y(KabeMaisuDataY(2), 15))
                                If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * WKaikoTeigen * 100) / 100
                                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * WKaikoTeigen)
                                End If
                                If TaiShindan = 1 Then '中地震・小地震
                                    WRekaTeigen = 1
                                End If
                                If WSetugoTeigen < WRekaTeigen Then
                                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * WSetugoTeigen * 100) / 100
                                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * WSetugoTeigen)
                                Else
                                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * WRekaTeigen * 100) / 100
                                    KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * WRekaTeigen)
                                End If
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * 100) / 100
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21))
                                ' For the Y direction the lever arm is CadData(ii, 1). Continuing
                                ' with 1.36 at 1820 gives 2475.2, truncated to 2475 and stored as
                                ' 2.475.
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 23) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * CadData(ii, 1)) / 1000
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 26) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * CadData(ii, 1)) / 1000
                                If TaiShindan = 2 Then '大地震
                                    WGosinY(2) = WGosinY(2) + Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * CadData(ii, 1))
                                    KabeRyoY(2) = KabeRyoY(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21)
                                    If CadData(ii, 20) > 0 Then
                                        SumZatuKabeRyoY(2) = SumZatuKabeRyoY(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21)
                                    End If
                                    If KabeRyoY(2) > 0 Then
                                        ' The same guard as on storey 1 applies: a zero running
                                        ' total leaves GosinX(2) at its earlier value.
                                        GosinX(2) = Fix(WGosinY(2) / KabeRyoY(2))
                                    End If
                                    SumKabeRyoY(2) = KabeRyoY(2)
                                End If
                                WGosinYK(2) = WGosinYK(2) + Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * CadData(ii, 1))
                                KabeRyoYK(2) = KabeRyoYK(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20)
                                If CadData(ii, 20) > 0 Then
                                    SumZatuKabeRyoYK(2) = SumZatuKabeRyoYK(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20)
                                End If
                                ' GosinXK(2) is the weighted mean of the column 20 values over the
                                ' storey 2 walls in the Y direction, refreshed after each wall.
                                GosinXK(2) = Fix(WGosinYK(2) / KabeRyoYK(2))
                                SumKabeRyoYK(2) = KabeRyoYK(2)
                            End If
                        ' Storey 3 walls never reach the opening search above. The opening
                        ' reduction below still applies whenever WKaikoTeigen lies strictly
                        ' between 0 and 1, using whatever value the shared field holds at this
                        ' point.
                        Case 3
                            ' Storey 3 has its own limit of 200 rows in KabeMaisuDataY(3),
                            ' independent of the other storeys.
                            If KabeMaisuDataY(3) <> 200 Then
                                KabeMaisuDataY(3) = KabeMaisuDataY(3) + 1
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 0) = CadData(ii, 1)
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 1) = 201
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 2) = Math.Abs(CadData(ii, 29) - CadData(ii, 27))
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 15) = Math.Abs(CadData(ii, 29) - CadData(ii, 27)) / 1000
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 8) = CadData(ii, 2)
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 7) = 7
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 10) = CadData(ii, 14)
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 11) = CadData(ii, 15)
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 22) = WKisoBunRui
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 16) = WSetugoNo
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 18) = CadData(ii, 18)
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 17) = WSetugoTeigen
                                ' As on the other storeys, column 19 records the deterioration
                                ' factor before the TaiShindan = 1 override. The reductions below
                                ' may therefore use 1 while the table shows the earlier value.
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 19) = WRekaTeigen
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 10) * KabeSyuturyokuData3Y(KabeMaisuDataY(3), 15) * 100) / 100
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 11) * KabeSyuturyokuData3Y(KabeMaisuDataY(3), 15))
                                ' The opening factor is used only when it lies strictly between 0
                                ' and 1. A value of 0, 1 or anything outside that range leaves
                                ' both strengths unchanged. It is applied before the joint or
                                ' deterioration factor, and each step truncates on its own.
                                If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * WKaikoTeigen * 100) / 100
                                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * WKaikoTeigen)
                                End If
                                If TaiShindan = 1 Then '中地震・小地震
                                    WRekaTeigen = 1
                                End If
                                If WSetugoTeigen < WRekaTeigen Then
                                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * WSetugoTeigen * 100) / 100
                                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * WSetugoTeigen)
                                Else
                                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * WRekaTeigen * 100) / 100
                                    KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * WRekaTeigen)
                                End If
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * 100) / 100
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21))
                                ' Column 23 uses the reduced two-decimal strength and column 26
                                ' the reduced whole-number strength. Both are divided by 1000 only
                                ' after the product has been truncated.
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 23) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * CadData(ii, 1)) / 1000
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 26) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * CadData(ii, 1)) / 1000
                                If TaiShindan = 2 Then '大地震
                                    ' Only the Y totals for storey 3 change here. The storey 1 and
                                    ' 2 sums are never touched by a storey 3 wall.
                                    WGosinY(3) = WGosinY(3) + Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * CadData(ii, 1))
                                    KabeRyoY(3) = KabeRyoY(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21)
                                    If CadData(ii, 20) > 0 Then
                                        SumZatuKabeRyoY(3) = SumZatuKabeRyoY(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21)
                                    End If
                                    ' A zero total leaves GosinX(3) unchanged, so a storey with no
                                    ' effective walls keeps its previous centre.
                                    If KabeRyoY(3) > 0 Then
                                        GosinX(3) = Fix(WGosinY(3) / KabeRyoY(3))
                                    End If
                                    SumKabeRyoY(3) = KabeRyoY(3)
                                End If
                                WGosinYK(3) = WGosinYK(3) + Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * CadData(ii, 1))
                                KabeRyoYK(3) = KabeRyoYK(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20)
                                If CadData(ii, 20) > 0 Then
                                    SumZatuKabeRyoYK(3) = SumZatuKabeRyoYK(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20)
                                End If
                                ' GosinXK(3) is recomputed from the running sums on every storey 3
                                ' wall in the Y direction, so only its value after the last such
                                ' wall survives.
                                GosinXK(3) = Fix(WGosinYK(3) / KabeRyoYK(3))
                                SumKabeRyoYK(3) = KabeRyoYK(3)
                            End If
                    End Select
                ElseIf CadData(ii, 12) = 1 Then
                    ' The X branch prepares the same shared fields in the same order as the Y
                    ' branch before the strength routine runs.
                    WWKaisu = CadData(ii, 8)
                    WSetugoNo = CadData(ii, 16)
                    WRekaNo = CadData(ii, 18)
                    WKaikoHaba = 0
                    WKaikoBetu = 0
                    WKabeTiryoku = CadData(ii, 14)
                    '構造種別の取得
                    If Val(CadData(ii, 23)) = 0 Then
                        WKisoBunRui = KisoBunRui
                    Else
                        WKisoBunRui = CadData(ii, 23)
                    End If
                    If JokaiChk1 = True Then
                        ' KabeNumber is set before the search in this branch too, so the search
                        ' works on the current row.
                        KabeNumber = ii
                        '開口が領域内か
                        JokaiChk2 = True
                        ' The search rules by storey and Kaidate are the same as in the Y branch.
                        If Kaidate = 1 And CadData(ii, 8) = 1 Then
                            JokaiEriaSerch()
                        End If
                        If Kaidate = 2 And CadData(ii, 8) <= 2 Then
                            JokaiEriaSerch()
                        End If
                    Else
                        JokaiChk2 = False
                    End If
                    '種別ごとの終局耐力を計算する
                    KabeTairyokuTeigen()
                    ' The X tables use the same storey split. A storey value outside 1 to 3
                    ' matches no case, so the wall gets no row and adds to no total.
                    Select Case CadData(ii, 8)
                        Case 1
                            If KabeMaisuDataX(1) <> 200 Then
                                ' KabeMaisuDataX counts are separate from the Y counts, so each
                                ' direction can hold up to 200 rows per storey.
                                KabeMaisuDataX(1) = KabeMaisuDataX(1) + 1
                                ' X-direction rows swap the coordinates relative to Y-direction
                                ' rows. Column 0 takes CadData(ii, 2), column 8 takes CadData(ii,
                                ' 1), and the length comes from columns 28 and 26.
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 0) = CadData(ii, 2)
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 1) = 201
                                ' Math.Abs makes the order of the end points irrelevant. Ends at
                                ' 3640 and 0 in columns 28 and 26 give a length of 3640 and a
                                ' scaled length of 3.64.
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 2) = Math.Abs(CadData(ii, 28) - CadData(ii, 26))
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 15) = Math.Abs(CadData(ii, 28) - CadData(ii, 26)) / 1000
                                ' Column 8 keeps CadData(ii, 1) here, the coordinate that column 0
                                ' holds for the Y direction.
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 8) = CadData(ii, 1)
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 7) = 7
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 10) = CadData(ii, 14)
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 11) = CadData(ii, 15)
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 22) = WKisoBunRui
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 16) = WSetugoNo
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 18) = CadData(ii, 18)
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 17) = WSetugoTeigen
                                ' Column 19 is captured before the TaiShindan override, as in
                                ' every other case.
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 19) = WRekaTeigen
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 10) * KabeSyuturyokuData1X(KabeMaisuDataX(1), 15) * 100) / 100
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 11) * KabeSyuturyokuData1X(KabeMaisuDataX(1), 15))
                                ' The opening reduction is applied to the length-based values
                                ' before the joint or deterioration step.
                                If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * WKaikoTeigen * 100) / 100
                                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * WKaikoTeigen)
                                End If
                                ' The override happens after columns 17 and 19 are recorded and
                                ' before the factor comparison, so it affects only the reductions
                                ' and not the stored factors.
                                If TaiShindan = 1 Then '中地震・小地震
                                    WRekaTeigen = 1
                                End If
                                If WSetugoTeigen < WRekaTeigen Then
                                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * WSetugoTeigen * 100) / 100
                                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * WSetugoTeigen)
                                Else
                                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * WRekaTeigen * 100) / 100
                                    KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * WRekaTeigen)
                                End If
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * 100) / 100
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21))
                                ' Columns 23 and 26 use CadData(ii, 2), the value stored in column
                                ' 0 for this direction, so the moment always pairs with the
                                ' table's own column 0. For example, 3.64 at 1820 gives 6624.8,
                                ' truncated to 6624 and stored as 6.624.
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 23) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * CadData(ii, 2)) / 1000
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 26) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * CadData(ii, 2)) / 1000
                                If TaiShindan = 2 Then '大地震
                                    ' The X numerator is WGosinX and the X total is KabeRyoX. Both
                                    ' are kept apart from the Y sums, so the two directions never
                                    ' mix.
                                    WGosinX(1) = WGosinX(1) + Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * CadData(ii, 2))
                                    KabeRyoX(1) = KabeRyoX(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 21)
                                    If CadData(ii, 20) > 0 Then
                                        SumZatuKabeRyoX(1) = SumZatuKabeRyoX(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 21)
                                    End If
                                    If KabeRyoX(1) > 0 Then
                                        ' Walls in the X direction are weighted by CadData(ii, 2),
                                        ' so they feed GosinY, and walls in the Y direction feed
                                        ' GosinX.
                                        GosinY(1) = Fix(WGosinX(1) / KabeRyoX(1))
                                    End If
                                    SumKabeRyoX(1) = KabeRyoX(1)
                                End If
                                ' The column 20 sums for X are updated for every TaiShindan value,
                                ' like the Y ones.
                                WGosinXK(1) = WGosinXK(1) + Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * CadData(ii, 2))
                                KabeRyoXK(1) = KabeRyoXK(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 20)
                                If CadData(ii, 20) > 0 Then
                                    SumZatuKabeRyoXK(1) = SumZatuKabeRyoXK(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 20)
                                End If
                                ' GosinYK(1) is the column 20 weighted mean for walls in the X
                                ' direction, set after every wall on storey 1.
                                GosinYK(1) = Fix(WGosinXK(1) / KabeRyoXK(1))
                                SumKabeRyoXK(1) = KabeRyoXK(1)
                            End If
                        ' Storey 2 in the X direction repeats storey 1 with KabeSyuturyokuData2X,
                        ' KabeMaisuDataX(2) and index 2.
                        Case 2
                            ' Rows beyond 200 are dropped after the shared fields and strength
                            ' routines have already been updated for them.
                            If KabeMaisuDataX(2) <> 200 Then
                                KabeMaisuDataX(2) = KabeMaisuDataX(2) + 1
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 0) = CadData(ii, 2)
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 1) = 201
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 2) = Math.Abs(CadData(ii, 28) - CadData(ii, 26))
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 15) = Math.Abs(CadData(ii, 28) - CadData(ii, 26)) / 1000
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 8) = CadData(ii, 1)
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 7) = 7
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 10) = CadData(ii, 14)
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 11) = CadData(ii, 15)
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 22) = WKisoBunRui
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 16) = WSetugoNo
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 18) = CadData(ii, 18)
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 17) = WSetugoTeigen
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 19) = WRekaTeigen
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 10) * KabeSyuturyokuData2X(KabeMaisuDataX(2), 15) * 100) / 100
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 11) * KabeSyuturyokuData2X(KabeMaisuDataX(2), 15))
                                ' Here the override for TaiShindan = 1 comes before the opening
                                ' reduction. The opening step does not read WRekaTeigen, so the
                                ' result is the same as in the other storeys.
                                If TaiShindan = 1 Then '中地震・小地震
                                    WRekaTeigen = 1
                                End If
                                ' This reduction reads only WKaikoTeigen, so moving the override
                                ' above it does not change either column.
                                If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * WKaikoTeigen * 100) / 100
                                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * WKaikoTeigen)
                                End If
                                If WSetugoTeigen < WRekaTeigen Then
                                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * WSetugoTeigen * 100) / 100
                                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * WSetugoTeigen)
                                Else
                                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * WRekaTeigen * 100) / 100
                                    KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * WRekaTeigen)
                                End If
                                ' The extra truncation pass leaves already truncated values as
                                ' they are before the moments are taken.
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * 100) / 100
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21))
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 23) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * CadData(ii, 2)) / 1000
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 26) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * CadData(ii, 2)) / 1000
                                If TaiShindan = 2 Then '大地震
                                    ' Each product is truncated before it is added, so the
                                    ' numerator can fall slightly below the untruncated sum.
                                    WGosinX(2) = WGosinX(2) + Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * CadData(ii, 2))
                                    KabeRyoX(2) = KabeRyoX(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 21)
                                    If CadData(ii, 20) > 0 Then
                                        SumZatuKabeRyoX(2) = SumZatuKabeRyoX(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 21)
                                    End If
                                    If KabeRyoX(2) > 0 Then
                                        ' The guard keeps GosinY(2) at its previous value while
                                        ' KabeRyoX(2) is still 0.
                                        GosinY(2) = Fix(WGosinX(2) / KabeRyoX(2))
                                    End If
                                    SumKabeRyoX(2) = KabeRyoX(2)
                                End If
                                ' The column 20 sums for X storey 2 build up regardless of
                                ' TaiShindan.
                                WGosinXK(2) = WGosinXK(2) + Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * CadData(ii, 2))
                                KabeRyoXK(2) = KabeRyoXK(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 20)
                                If CadData(ii, 20) > 0 Then
                                    SumZatuKabeRyoXK(2) = SumZatuKabeRyoXK(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 20)
                                End If
                                ' GosinYK(2) is recomputed from the running sums after each wall.
                                GosinYK(2) = Fix(WGosinXK(2) / KabeRyoXK(2))
                                SumKabeRyoXK(2) = KabeRyoXK(2)
                            End If
                        ' Storey 3 in the X direction never reaches the opening search, as in the
                        ' Y direction.
                        Case 3
                            ' The limit of 200 rows for storey 3 in the X direction is checked
                            ' against KabeMaisuDataX(3) alone.
                            If KabeMaisuDataX(3) <> 200 Then
                                KabeMaisuDataX(3) = KabeMaisuDataX(3) + 1
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 0) = CadData(ii, 2)
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 1) = 201
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 2) = Math.Abs(CadData(ii, 28) - CadData(ii, 26))
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 15) = Math.Abs(CadData(ii, 28) - CadData(ii, 26)) / 1000
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 8) = CadData(ii, 1)
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 7) = 7
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 10) = CadData(ii, 14)
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 11) = CadData(ii, 15)
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 22) = WKisoBunRui
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 16) = WSetugoNo
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 18) = CadData(ii, 18)
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 17) = WSetugoTeigen
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 19) = WRekaTeigen
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 10) * KabeSyuturyokuData3X(KabeMaisuDataX(3), 15) * 100) / 100
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 11) * KabeSyuturyokuData3X(KabeMaisuDataX(3), 15))
                                ' Only a factor strictly between 0 and 1 reduces the strengths. A
                                ' factor of exactly 1 would change nothing, so skipping it gives
                                ' the same result.
                                If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * WKaikoTeigen * 100) / 100
                                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * WKaikoTeigen)
                                End If
                                ' After this, WRekaTeigen stays at 1 for any later reader until it
                                ' is set again.
                                If TaiShindan = 1 Then '中地震・小地震
                                    WRekaTeigen = 1
                                End If
                                If WSetugoTeigen < WRekaTeigen Then
                                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * WSetugoTeigen * 100) / 100
                                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * WSetugoTeigen)
                                Else
                                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * WRekaTeigen * 100) / 100
                                    KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * WRekaTeigen)
                                End If
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * 100) / 100
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21))
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 23) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * CadData(ii, 2)) / 1000
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 26) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * CadData(ii, 2)) / 1000
                                ' Column 21 totals for storey 3 in the X direction are gathered
                                ' only when TaiShindan is 2.
                                If TaiShindan = 2 Then '大地震
                                    WGosinX(3) = WGosinX(3) + Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * CadData(ii, 2))
                                    KabeRyoX(3) = KabeRyoX(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 21)
                                    If CadData(ii, 20) > 0 Then
                                        SumZatuKabeRyoX(3) = SumZatuKabeRyoX(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 21)
                                    End If
                                    If KabeRyoX(3) > 0 Then
                                        ' A zero total leaves GosinY(3) at its earlier value.
                                        GosinY(3) = Fix(WGosinX(3) / KabeRyoX(3))
                                    End If
                                    SumKabeRyoX(3) = KabeRyoX(3)
                                End If
                                WGosinXK(3) = WGosinXK(3) + Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * CadData(ii, 2))
                                KabeRyoXK(3) = KabeRyoXK(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 20)
                                If CadData(ii, 20) > 0 Then
                                    SumZatuKabeRyoXK(3) = SumZatuKabeRyoXK(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 20)
                                End If
                                ' GosinYK(3) is the last of the six column 20 centres, and each
                                ' one follows the same pattern of running sum divided by running
                                ' total.
                                GosinYK(3) = Fix(WGosinXK(3) / KabeRyoXK(3))
                                SumKabeRyoXK(3) = KabeRyoXK(3)
                            End If
                    End Select
                Else '耐力壁（斜め壁)
                    ' The diagonal length is the straight-line distance between the two end
                    ' points, truncated. With both differences 910, the result is 1286.9, stored
                    ' as 1286. Diagonal walls get no row in the storey tables here.
                    SumSyahen = Fix(Math.Sqrt((CadData(ii, 28) - CadData(ii, 26)) ^ 2 + (CadData(ii, 29) - CadData(ii, 27)) ^ 2))
                    ' The usual preparation runs after the diagonal length is computed, so
                    ' SumSyahen already holds this wall's length when the search and strength
                    ' routines are called.
                    WWKaisu = CadData(ii, 8)
                    WSetugoNo = CadData(ii, 16)
                    WRekaNo = CadData(ii, 18)
                    WKaikoHaba = 0
                    WKaikoBetu = 0
                    ' Diagonal walls load WKabeTiryoku from column 14 just as straight walls do.
                    WKabeTiryoku = CadData(ii, 14)
                    '構造種別の取得
                    If Val(CadData(ii, 23)) = 0 Then
                        ' The same rule as for straight walls applies: a column 23 value that Val
                        ' reads as 0 falls back to KisoBunRui.
                        WKisoBunRui = KisoBunRui
                    Else
                        WKisoBunRui = CadData(ii, 23)
                    End If
                    ' Diagonal walls take part in the opening check under the same JokaiChk1 and
                    ' Kaidate rules.
                    If JokaiChk1 = True Then
                        KabeNumber = ii
                        '開口が領域内か
                        JokaiChk2 = True
                        ' The storey tests here are identical to those in the straight-wall
                        ' branches.
                        If Kaidate = 1 And CadData(ii, 8) = 1 Then
                            JokaiEriaSerch()
                        End If
                        If Kaidate = 2 And CadData(ii, 8) <= 2 Then
                            JokaiEriaSerch()
                        End If
                    Else
                        ' JokaiChk2 is cleared for diagonal walls too when the check is off.
                        JokaiChk2 = False
                    End If
                    '種別ごとの終局耐力を計算する
                    KabeTairyokuTeigen()
                    '斜め
                    NanameKabeUMU = True
                    ' CadNoChk passes the row index to the diagonal routine. TaiShindan = 1
                    ' selects NanameKabeSantei11, and any other value selects NanameKabeSantei12.
                    CadNoChk = ii
                    ' NanameKabeUMU is only ever set True in this method, never False, so once one
                    ' diagonal wall is met it stays True. Diagonal walls face no row limit and no
                    ' storey filter here: every storey value reaches the chosen routine.
                    If TaiShindan = 1 Then
                        ' This branch is taken when TaiShindan = 1. CadNoChk already points at the
                        ' current row.
                        NanameKabeSantei11()
                    Else
                        ' This branch covers every TaiShindan other than 1, including 2 and any
                        ' unexpected value.
                        NanameKabeSantei12()
                    End If
                End If
            End If
        Next ii
    End Sub

End Class
