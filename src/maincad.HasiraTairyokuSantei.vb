' Builds per-direction column strength records: each CadData row with code 6 may add one row to a
' Y-direction table (when column 22 is 1 or 2), one row to an X-direction table (when column 15 is
' 1 or 2), or one row to each. For each row added, the column's inputs are loaded into shared
' fields, DokurituHasiraTairyoku or DokurituHasiraTairyoku2 runs, and the shared result fields are
' copied into one of three tables chosen by column 8. Each new row also updates running totals and
' a strength-weighted average coordinate for that table. Table counts and totals are never reset
' here, so every call appends to what is already stored.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; all input comes from LineCount and CadData, and all
    ''' output goes to the shared KabeSyuturyokuData tables, their counters and the running totals,
    ''' so calling it twice without clearing those elsewhere records each column twice.
    ''' </summary>
    Private Sub HasiraTairyokuSantei()
        ' Row index into CadData, starting at 1, so row 0 of CadData is never visited.
        Dim i As Integer

        '壁線に沿った柱がある場合の壁X,Y方向耐力集計
        For i = 1 To LineCount
            ' Only rows whose column 0 holds 6 are handled; every other row is passed over without
            ' any effect.
            If CadData(i, 0) = 6 Then
                ' Column 22 drives the Y-direction record: 1 or 2 adds a row and also picks the
                ' routine and the column 7 marker, while any other value skips this whole block.
                If CadData(i, 22) = 1 Or CadData(i, 22) = 2 Then
                    '完全独立柱の場合
                    WRekaNo = CadData(i, 11)
                    ' The Y block reads wall thickness and load width from columns 24 and 23,
                    ' whereas the X block reads them from columns 17 and 16; width and material
                    ' (columns 9 and 10) are shared by both.
                    ZHasiraHaba = CadData(i, 9)
                    ZHasiraZaisyu = CadData(i, 10)
                    ZKabeAtu = CadData(i, 24)
                    ZHutanHaba = CadData(i, 23)
                    ' ZKijunTairyoku, ZKijunGosei, WRekaTeigen, ZSanteiTairyoku and ZSanteiGosei
                    ' are copied below but never assigned in this method, so the row records
                    ' whatever they hold after this call; keep the call after the input fields are
                    ' loaded and before the copies.
                    If CadData(i, 22) = 2 Then
                        DokurituHasiraTairyoku2()
                    Else
                        DokurituHasiraTairyoku()
                    End If

                    ' Column 8 chooses which of the three table sets and totals receive the row; a
                    ' value other than 1, 2 or 3 stores nothing, even though the strength routine
                    ' has already run.
                    Select Case CadData(i, 8)
                        Case 1
                            ' Each table holds at most 200 rows, indexed from 1. When it is full,
                            ' Exit Select skips this Y row only, and the X-direction block still
                            ' runs.
                            If KabeMaisuDataY(1) = 200 Then
                                Exit Select
                            End If
                            ' The counter is raised before the write, so the first row lands at
                            ' index 1, index 0 stays unused and the last usable index is 200.
                            KabeMaisuDataY(1) = KabeMaisuDataY(1) + 1
                            ' For Y records column 0 gets CadData(i, 1) and column 8 gets
                            ' CadData(i, 2); the X records store the same two values the other way
                            ' round.
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 0) = CadData(i, 1)
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 8) = CadData(i, 2)
                            ' Column 1 is always 100 for column-derived rows.
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 1) = 100
                            ' Column 7 shows which routine produced the row: 30 for
                            ' DokurituHasiraTairyoku2 (flag 2) and 3 for DokurituHasiraTairyoku
                            ' (flag 1).
                            If CadData(i, 22) = 2 Then
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 7) = 30
                            Else
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 7) = 3
                            End If
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 3) = ZHasiraHaba
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 4) = ZHasiraZaisyu
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 5) = ZKabeAtu
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 6) = ZHutanHaba
                            ' Columns 20 and 21 first receive the raw results and are then reduced
                            ' in place below, so every later read of them gets the reduced value.
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 10) = ZKijunTairyoku
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 11) = ZKijunGosei
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 18) = WRekaNo
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 19) = WRekaTeigen
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = ZSanteiTairyoku
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = ZSanteiGosei

                            ' Keeps two decimals by truncation, with 0.1 added to absorb
                            ' floating-point error: 2.5678 gives 256.78 + 0.1 = 256.88, Fix 256,
                            ' so 2.56, while a stored 1.2299999 gives 122.99999 + 0.1, Fix 123, so
                            ' 1.23.
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * 100 + 0.1) / 100
                            ' Fix drops the fraction toward zero, so 12.9 becomes 12.
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21))
                            ' Column 23 multiplies the two-decimal value by the row's coordinate
                            ' and scales by 1/1000 after truncation: 2.56 × 3640 = 9318.4, Fix
                            ' 9318, giving 9.318.
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 23) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * CadData(i, 1)) / 1000
                            ' Column 26 does the same with the integer value in column 21, e.g. 12
                            ' × 3640 = 43680, giving 43.68.
                            KabeSyuturyokuData1Y(KabeMaisuDataY(1), 26) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * CadData(i, 1)) / 1000
                            ' The integer-based totals are built only when TaiShindan is 2; the K
                            ' totals that follow are updated for every row regardless.
                            If TaiShindan = 2 Then
                                ' WGosinY accumulates strength times coordinate, truncated per
                                ' row, so the sum of truncations can differ slightly from
                                ' truncating a single grand total.
                                WGosinY(1) = WGosinY(1) + Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * CadData(i, 1))
                                KabeRyoY(1) = KabeRyoY(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21)
                                SumHasiraRyoY(1) = SumHasiraRyoY(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21)
                                ' The weighted average coordinate for a Y table is stored in
                                ' GosinX: rows with strength 10 at coordinate 1000 and 20 at 4000
                                ' give (10000 + 80000) / 30 = 3000. The divisor is the running
                                ' total including this row.
                                GosinX(1) = Fix(WGosinY(1) / KabeRyoY(1))
                                ' SumHasiraRyoY grows only by the column amounts added here, while
                                ' SumKabeRyoY is overwritten with the whole running KabeRyoY,
                                ' which includes whatever it held before this routine ran.
                                SumKabeRyoY(1) = KabeRyoY(1)
                            End If
                            ' The K totals use the two-decimal value from column 20 rather than
                            ' the integer in column 21, so strengths 2.56 at 1000 and 1.5 at 4000
                            ' give WGosinYK 2560 + 6000 = 8560, KabeRyoYK 4.06 and GosinXK
                            ' Fix(2108.37) = 2108.
                            WGosinYK(1) = WGosinYK(1) + Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * CadData(i, 1))
                            KabeRyoYK(1) = KabeRyoYK(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20)
                            SumHasiraRyoYK(1) = SumHasiraRyoYK(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20)
                            GosinXK(1) = Fix(WGosinYK(1) / KabeRyoYK(1))
                            SumKabeRyoYK(1) = KabeRyoYK(1)
                        Case 2
                            ' Case 2 repeats Case 1 using table 2 and index 2 of every counter and
                            ' total; a full table skips only this Y row.
                            If KabeMaisuDataY(2) = 200 Then
                                Exit Select
                            End If
                            KabeMaisuDataY(2) = KabeMaisuDataY(2) + 1
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 0) = CadData(i, 1)
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 8) = CadData(i, 2)
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 1) = 100
                            If CadData(i, 22) = 2 Then
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 7) = 30
                            Else
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 7) = 3
                            End If
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 3) = ZHasiraHaba
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 4) = ZHasiraZaisyu
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 5) = ZKabeAtu
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 6) = ZHutanHaba
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 10) = ZKijunTairyoku
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 11) = ZKijunGosei
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 18) = WRekaNo
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 19) = WRekaTeigen
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = ZSanteiTairyoku
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = ZSanteiGosei

                            ' Same two-decimal truncation with the 0.1 nudge as in table 1.
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * 100 + 0.1) / 100
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21))
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 23) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * CadData(i, 1)) / 1000
                            KabeSyuturyokuData2Y(KabeMaisuDataY(2), 26) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * CadData(i, 1)) / 1000
                            ' Integer-based totals for table 2, again built only when TaiShindan
                            ' is 2.
                            If TaiShindan = 2 Then
                                WGosinY(2) = WGosinY(2) + Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * CadData(i, 1))
                                KabeRyoY(2) = KabeRyoY(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21)
                                SumHasiraRyoY(2) = SumHasiraRyoY(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21)
                                GosinX(2) = Fix(WGosinY(2) / KabeRyoY(2))
                                SumKabeRyoY(2) = KabeRyoY(2)
                            End If
                            ' K totals for table 2 are updated whatever TaiShindan holds.
                            WGosinYK(2) = WGosinYK(2) + Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * CadData(i, 1))
                            KabeRyoYK(2) = KabeRyoYK(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20)
                            SumHasiraRyoYK(2) = SumHasiraRyoYK(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20)
                            GosinXK(2) = Fix(WGosinYK(2) / KabeRyoYK(2))
                            SumKabeRyoYK(2) = KabeRyoYK(2)
                        Case 3
                            ' Case 3 repeats the same steps for table 3 and index 3 of every
                            ' counter and total.
                            If KabeMaisuDataY(3) = 200 Then
                                Exit Select
                            End If
                            KabeMaisuDataY(3) = KabeMaisuDataY(3) + 1
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 0) = CadData(i, 1)
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 8) = CadData(i, 2)
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 1) = 100
                            If CadData(i, 22) = 2 Then
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 7) = 30
                            Else
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 7) = 3
                            End If
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 3) = ZHasiraHaba
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 4) = ZHasiraZaisyu
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 5) = ZKabeAtu
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 6) = ZHutanHaba
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 10) = ZKijunTairyoku
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 11) = ZKijunGosei
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 18) = WRekaNo
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 19) = WRekaTeigen
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = ZSanteiTairyoku
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = ZSanteiGosei

                            ' Same rounding as the other tables: two decimals for column 20, whole
                            ' number for column 21.
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * 100 + 0.1) / 100
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21))
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 23) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * CadData(i, 1)) / 1000
                            KabeSyuturyokuData3Y(KabeMaisuDataY(3), 26) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * CadData(i, 1)) / 1000
                            If TaiShindan = 2 Then
                                WGosinY(3) = WGosinY(3) + Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * CadData(i, 1))
                                KabeRyoY(3) = KabeRyoY(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21)
                                SumHasiraRyoY(3) = SumHasiraRyoY(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21)
                                GosinX(3) = Fix(WGosinY(3) / KabeRyoY(3))
                                SumKabeRyoY(3) = KabeRyoY(3)
                            End If
                            ' Unconditional K totals for table 3, weighted by CadData(i, 1) like
                            ' the other Y tables.
                            WGosinYK(3) = WGosinYK(3) + Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * CadData(i, 1))
                            KabeRyoYK(3) = KabeRyoYK(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20)
                            SumHasiraRyoYK(3) = SumHasiraRyoYK(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20)
                            GosinXK(3) = Fix(WGosinYK(3) / KabeRyoYK(3))
                            SumKabeRyoYK(3) = KabeRyoYK(3)
                    End Select
                End If
                ' Column 15 drives the X-direction record independently of column 22, so one row
                ' can add to both directions. The shared fields are reloaded and the routine runs
                ' again, replacing every value the Y block left behind.
                If CadData(i, 15) = 1 Or CadData(i, 15) = 2 Then
                    '完全独立柱の場合
                    WRekaNo = CadData(i, 11)
                    ZHasiraHaba = CadData(i, 9)
                    ZHasiraZaisyu = CadData(i, 10)
                    ' Wall thickness and load width for the X direction come from columns 17 and
                    ' 16.
                    ZKabeAtu = CadData(i, 17)
                    ZHutanHaba = CadData(i, 16)
                    ' Same choice of routine as in the Y block, now driven by column 15.
                    If CadData(i, 15) = 2 Then
                        DokurituHasiraTairyoku2()
                    Else
                        DokurituHasiraTairyoku()
                    End If
                    ' Column 8 again selects table 1, 2 or 3; any other value leaves the X tables
                    ' and totals untouched.
                    Select Case CadData(i, 8)
                        Case 1
                            If KabeMaisuDataX(1) = 200 Then
                                ' Continue For jumps to the next CadData row; nothing in the loop
                                ' body follows this block, so the effect matches the Exit Select
                                ' used by the Y block.
                                Continue For
                            End If
                            KabeMaisuDataX(1) = KabeMaisuDataX(1) + 1
                            ' Swapped relative to the Y tables: column 0 holds CadData(i, 2) and
                            ' column 8 holds CadData(i, 1).
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 0) = CadData(i, 2)
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 8) = CadData(i, 1)
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 1) = 100
                            ' The X record's marker follows column 15: 30 for flag 2, 3 for flag
                            ' 1.
                            If CadData(i, 15) = 2 Then
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 7) = 30
                            Else
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 7) = 3
                            End If
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 3) = ZHasiraHaba
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 4) = ZHasiraZaisyu
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 5) = ZKabeAtu
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 6) = ZHutanHaba
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 10) = ZKijunTairyoku
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 11) = ZKijunGosei
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 18) = WRekaNo
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 19) = WRekaTeigen
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = ZSanteiTairyoku
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = ZSanteiGosei

                            ' Two-decimal truncation, e.g. 3.0 stored as 2.9999999 gives 299.99999
                            ' + 0.1, Fix 300, so 3.00.
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * 100 + 0.1) / 100
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21))
                            ' X records are weighted by CadData(i, 2), the value stored in column
                            ' 0, instead of CadData(i, 1).
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 23) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * CadData(i, 2)) / 1000
                            KabeSyuturyokuData1X(KabeMaisuDataX(1), 26) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * CadData(i, 2)) / 1000
                            ' Integer-based X totals are built only when TaiShindan is 2.
                            If TaiShindan = 2 Then
                                WGosinX(1) = WGosinX(1) + Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * CadData(i, 2))
                                KabeRyoX(1) = KabeRyoX(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 21)
                                SumHasiraRyoX(1) = SumHasiraRyoX(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 21)
                                ' The weighted average of an X table is stored in GosinY,
                                ' mirroring the Y tables feeding GosinX.
                                GosinY(1) = Fix(WGosinX(1) / KabeRyoX(1))
                                SumKabeRyoX(1) = KabeRyoX(1)
                            End If
                            ' The K totals for X are always updated from the two-decimal value in
                            ' column 20.
                            WGosinXK(1) = WGosinXK(1) + Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * CadData(i, 2))
                            KabeRyoXK(1) = KabeRyoXK(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 20)
                            SumHasiraRyoXK(1) = SumHasiraRyoXK(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 20)
                            GosinYK(1) = Fix(WGosinXK(1) / KabeRyoXK(1))
                            SumKabeRyoXK(1) = KabeRyoXK(1)
                        Case 2
                            ' Table 2 of the X direction is also capped at 200 rows; when full,
                            ' processing moves to the next CadData row.
                            If KabeMaisuDataX(2) = 200 Then
                                Continue For
                            End If
                            KabeMaisuDataX(2) = KabeMaisuDataX(2) + 1
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 0) = CadData(i, 2)
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 8) = CadData(i, 1)
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 1) = 100
                            If CadData(i, 15) = 2 Then
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 7) = 30
                            Else
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 7) = 3
                            End If
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 3) = ZHasiraHaba
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 4) = ZHasiraZaisyu
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 5) = ZKabeAtu
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 6) = ZHutanHaba
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 10) = ZKijunTairyoku
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 11) = ZKijunGosei
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 18) = WRekaNo
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 19) = WRekaTeigen
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = ZSanteiTairyoku
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = ZSanteiGosei

                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * 100 + 0.1) / 100
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21))
                            ' Same scaling as table 1: two-decimal strength times CadData(i, 2),
                            ' truncated, then divided by 1000.
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 23) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * CadData(i, 2)) / 1000
                            KabeSyuturyokuData2X(KabeMaisuDataX(2), 26) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * CadData(i, 2)) / 1000
                            If TaiShindan = 2 Then
                                WGosinX(2) = WGosinX(2) + Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * CadData(i, 2))
                                KabeRyoX(2) = KabeRyoX(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 21)
                                SumHasiraRyoX(2) = SumHasiraRyoX(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 21)
                                ' Weighted average for X table 2, divided by the running
                                ' KabeRyoX(2) that already includes this row.
                                GosinY(2) = Fix(WGosinX(2) / KabeRyoX(2))
                                SumKabeRyoX(2) = KabeRyoX(2)
                            End If
                            WGosinXK(2) = WGosinXK(2) + Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * CadData(i, 2))
                            KabeRyoXK(2) = KabeRyoXK(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 20)
                            SumHasiraRyoXK(2) = SumHasiraRyoXK(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 20)
                            GosinYK(2) = Fix(WGosinXK(2) / KabeRyoXK(2))
                            SumKabeRyoXK(2) = KabeRyoXK(2)
                        Case 3
                            ' Table 3 of the X direction has the same 200-row limit and skip.
                            If KabeMaisuDataX(3) = 200 Then
                                Continue For
                            End If
                            KabeMaisuDataX(3) = KabeMaisuDataX(3) + 1
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 0) = CadData(i, 2)
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 8) = CadData(i, 1)
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 1) = 100
                            If CadData(i, 15) = 2 Then
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 7) = 30
                            Else
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 7) = 3
                            End If
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 3) = ZHasiraHaba
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 4) = ZHasiraZaisyu
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 5) = ZKabeAtu
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 6) = ZHutanHaba
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 10) = ZKijunTairyoku
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 11) = ZKijunGosei
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 18) = WRekaNo
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 19) = WRekaTeigen
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = ZSanteiTairyoku
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = ZSanteiGosei

                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * 100 + 0.1) / 100
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21))
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 23) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * CadData(i, 2)) / 1000
                            KabeSyuturyokuData3X(KabeMaisuDataX(3), 26) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * CadData(i, 2)) / 1000
                            If TaiShindan = 2 Then
                                ' Truncated integer strength times CadData(i, 2) is added to the
                                ' table 3 moment sum.
                                WGosinX(3) = WGosinX(3) + Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * CadData(i, 2))
                                KabeRyoX(3) = KabeRyoX(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 21)
                                SumHasiraRyoX(3) = SumHasiraRyoX(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 21)
                                GosinY(3) = Fix(WGosinX(3) / KabeRyoX(3))
                                SumKabeRyoX(3) = KabeRyoX(3)
                            End If
                            WGosinXK(3) = WGosinXK(3) + Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * CadData(i, 2))
                            KabeRyoXK(3) = KabeRyoXK(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 20)
                            SumHasiraRyoXK(3) = SumHasiraRyoXK(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 20)
                            ' GosinYK(3) is recomputed after each added row, so it holds the
                            ' average over all rows stored so far.
                            GosinYK(3) = Fix(WGosinXK(3) / KabeRyoXK(3))
                            SumKabeRyoXK(3) = KabeRyoXK(3)
                    End Select
                End If
            End If
        Next

    End Sub

End Class
