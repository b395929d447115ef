' Turns the damper lines drawn on the CAD plan into equivalent wall entries, grouped by floor and
' direction, and adds them to the same per-floor wall tables and running totals used for the
' wall-quantity and eccentricity figures. KabeRyoSantei11 scans every CadData row of kind 200. It
' splits those rows into Y-direction and X-direction groups by the code in column 10, and files
' each under floor 1 to 3 from column 8. Each accepted damper appends one row to its floor's
' KabeSyuturyokuData table, raises the row count in KabeMaisuData and the DumperKasyo tally, and
' adds its lengths into sums from which centroid coordinates are recomputed. None of those sums
' are cleared here, so the results build on whatever values they already hold when the method is
' called.
Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' The tally arrays are cleared first, then each drawn line is examined once in CadData order,
    ''' so table rows are appended in drawing order. DanperBairitu and DanperBairitu1 act as
    ''' per-fitting multipliers, and TaiShindan decides whether the first set of totals is updated.
    ''' </summary>
    Private Sub KabeRyoSantei11()

        ' With DanperUMUchk off the method returns before touching DumperKasyo, so the counts left
        ' by an earlier run stay as they were.
        If DanperUMUchk = False Then Exit Sub       'ダンパーなしの場合

        '段RC壁ダンパー有の場合

        For I = 0 To 1
            ' Resets all eight counters. By the assignments below, index 0 holds X and 1 holds Y,
            ' and the second index is the floor from 0 to 3. Only floors 1 to 3 are incremented
            ' here, so slot 0 stays zero.
            For kai = 0 To 3
                DumperKasyo(I, kai) = 0             'ダンパー仮想個数
            Next kai
        Next I

        '--------------------------------------
        '       Ｙ方向線より抽出 
        '--------------------------------------
        For jj = 1 To LineCount
            ' Only rows whose kind code in column 0 is 200 are treated as dampers, and every other
            ' row is skipped. The same value 200 is written into column 1 of each output row.
            If CadData(jj, 0) = 200 Then
                'Y方向計算
                If CadData(jj, 10) = 0 Or CadData(jj, 10) = 2 Or CadData(jj, 10) = 4 Or CadData(jj, 10) = 6 Then
                    ' Codes 0 and 2 count as one fitting and 4 and 6 as two. The fitting count
                    ' KanaguKazu multiplies both rates, so a two-fitting line contributes twice
                    ' the length of a one-fitting line.
                    If CadData(jj, 10) = 0 Or CadData(jj, 10) = 2 Then
                        KanaguKazu = 1
                    Else
                        KanaguKazu = 2
                    End If
                    ' These working values are set for every matching row, even when column 8
                    ' holds a floor outside 1 to 3 and nothing is recorded. Within this method
                    ' only WKisoBunRui and WSetugoNo are read back, into columns 22 and 16.
                    WWKaisu = CadData(jj, 8)
                    WSetugoNo = 1
                    WRekaNo = 1
                    WKaikoHaba = 0
                    WKaikoBetu = 0
                    WKabeTiryoku = KanaguKazu * DanperBairitu
                    WKisoBunRui = 1
                    ' Column 8 selects the floor. Each floor has its own output table and its own
                    ' slot in the per-floor arrays, and the three branches differ only in that
                    ' index and table, so a change to one branch needs the same change in the
                    ' others.
                    Select Case CadData(jj, 8)
                        Case 1
                            ' Dampers for this floor are taken only while the count is not 200.
                            ' The count is raised before the row is written, so rows occupy
                            ' indices 1 upward and the count equals the last filled index.
                            If KabeMaisuDataY(1) <> 200 Then
                                DumperKasyo(1, 1) = DumperKasyo(1, 1) + KanaguKazu

                                '設置箇所数
                                KabeMaisuDataY(1) = KabeMaisuDataY(1) + 1
                                '壁の出力用データ
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 0) = CadData(jj, 1) '座標
                                ' For Y-direction lines, column 0 takes the coordinate from
                                ' CadData column 1 and column 8 takes the position from CadData
                                ' column 2. The X branch below swaps the two.
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 1) = 200           '区分1
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 7) = 8             '方向
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 8) = CadData(jj, 2) '法線方向の位置
                                ' Columns 10 and 20 get the same value, fittings times
                                ' DanperBairitu, and columns 11 and 21 get fittings times
                                ' DanperBairitu1. The moment and length sums below read columns 20
                                ' and 21.
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 10) = KanaguKazu * DanperBairitu '耐力壁の設置相当長さ

                                '新たに加えたデータ
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 11) = KanaguKazu * DanperBairitu1
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 22) = WKisoBunRui
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 16) = WSetugoNo
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 18) = 1
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 17) = 1
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 19) = 1
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) = KanaguKazu * DanperBairitu
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) = KanaguKazu * DanperBairitu1
                                ' Length times coordinate, truncated toward zero by Fix and then
                                ' divided by 1000. For example, 2 fittings with DanperBairitu 1.5
                                ' give 3, and at coordinate 4550 this is Fix(13650) / 1000 =
                                ' 13.65. Column 26 does the same with column 21.
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 23) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * CadData(jj, 1)) / 1000 '壁自重長さ
                                KabeSyuturyokuData1Y(KabeMaisuDataY(1), 26) = Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * CadData(jj, 1)) / 1000 '壁水平力負担長さ
                                ' The totals built from column 21 (rate DanperBairitu1) are
                                ' updated only when TaiShindan is 2. The totals built from column
                                ' 20 below are updated in every case.
                                If TaiShindan = 2 Then
                                    ' WGosinY collects length times coordinate and KabeRyoY
                                    ' collects length, so their ratio is the length-weighted mean
                                    ' coordinate stored in GosinX. For example, lengths 3 at 0 and
                                    ' 3 at 9100 give a moment of 27300 over a length of 6, so
                                    ' GosinX is 4550. Each term is truncated by Fix before it is
                                    ' added.
                                    WGosinY(1) = WGosinY(1) + Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21) * CadData(jj, 1))
                                    KabeRyoY(1) = KabeRyoY(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21)
                                    ' Rows with a positive value in CadData column 20 are also
                                    ' counted in the separate SumZatu total. The main total
                                    ' includes them either way.
                                    If CadData(jj, 20) > 0 Then
                                        SumZatuKabeRyoY(1) = SumZatuKabeRyoY(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 21)
                                    End If
                                    ' The mean is recomputed after each row from the running sums,
                                    ' so after the loop it reflects every damper plus whatever the
                                    ' sums already held. While the length total is not positive,
                                    ' GosinX keeps its previous value.
                                    If KabeRyoY(1) > 0 Then
                                        GosinX(1) = Fix(WGosinY(1) / KabeRyoY(1))
                                    End If
                                    ' SumKabeRyoY is overwritten with the running total rather
                                    ' than added to, so it ends equal to KabeRyoY.
                                    SumKabeRyoY(1) = KabeRyoY(1)
                                End If
                                ' The same accumulation using column 20 feeds WGosinYK, KabeRyoYK
                                ' and GosinXK for this floor.
                                WGosinYK(1) = WGosinYK(1) + Fix(KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20) * CadData(jj, 1))
                                KabeRyoYK(1) = KabeRyoYK(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20)
                                If CadData(jj, 20) > 0 Then
                                    SumZatuKabeRyoYK(1) = SumZatuKabeRyoYK(1) + KabeSyuturyokuData1Y(KabeMaisuDataY(1), 20)
                                End If
                                ' Fix truncates the mean toward zero, so 27301 / 6 gives 4550. A
                                ' Y-direction line moves the centroid GosinXK, because its
                                ' coordinate is the one taken from CadData column 1.
                                GosinXK(1) = Fix(WGosinYK(1) / KabeRyoYK(1)) 'Y方向偏心量
                                SumKabeRyoYK(1) = KabeRyoYK(1)

                            End If
                        Case 2
                            If KabeMaisuDataY(2) <> 200 Then
                                ' DumperKasyo row 1 holds Y-direction counts. Adding KanaguKazu
                                ' rather than 1 counts fittings, so a code 4 line adds 2 here
                                ' while KabeMaisuDataY rises by only 1.
                                DumperKasyo(1, 2) = DumperKasyo(1, 2) + KanaguKazu

                                '設置箇所数
                                KabeMaisuDataY(2) = KabeMaisuDataY(2) + 1
                                '壁の出力用データ
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 0) = CadData(jj, 1) '座標
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 1) = 200           '区分1
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 7) = 8             '方向
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 8) = CadData(jj, 2) '法線方向の位置
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 10) = KanaguKazu * DanperBairitu '耐力壁の設置相当長さ

                                '新たに加えたデータ
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 11) = KanaguKazu * DanperBairitu1
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 22) = WKisoBunRui
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 16) = WSetugoNo
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 18) = 1
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 17) = 1
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 19) = 1
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) = KanaguKazu * DanperBairitu
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) = KanaguKazu * DanperBairitu1
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 23) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * CadData(jj, 1)) / 1000 '壁自重長さ
                                KabeSyuturyokuData2Y(KabeMaisuDataY(2), 26) = Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * CadData(jj, 1)) / 1000 '壁水平力負担長さ
                                If TaiShindan = 2 Then
                                    WGosinY(2) = WGosinY(2) + Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21) * CadData(jj, 1))
                                    KabeRyoY(2) = KabeRyoY(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21)
                                    If CadData(jj, 20) > 0 Then
                                        SumZatuKabeRyoY(2) = SumZatuKabeRyoY(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 21)
                                    End If
                                    If KabeRyoY(2) > 0 Then
                                        GosinX(2) = Fix(WGosinY(2) / KabeRyoY(2))
                                    End If
                                    SumKabeRyoY(2) = KabeRyoY(2)
                                End If
                                WGosinYK(2) = WGosinYK(2) + Fix(KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20) * CadData(jj, 1))
                                KabeRyoYK(2) = KabeRyoYK(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20)
                                If CadData(jj, 20) > 0 Then
                                    SumZatuKabeRyoYK(2) = SumZatuKabeRyoYK(2) + KabeSyuturyokuData2Y(KabeMaisuDataY(2), 20)
                                End If
                                GosinXK(2) = Fix(WGosinYK(2) / KabeRyoYK(2)) 'Y方向偏心量
                                SumKabeRyoYK(2) = KabeRyoYK(2)
                            End If
                        Case 3
                            ' Floor 3 repeats the floor 1 steps with index 3, table
                            ' KabeSyuturyokuData3Y and tally DumperKasyo(1, 3).
                            If KabeMaisuDataY(3) <> 200 Then
                                DumperKasyo(1, 3) = DumperKasyo(1, 3) + KanaguKazu

                                '設置箇所数
                                KabeMaisuDataY(3) = KabeMaisuDataY(3) + 1
                                '壁の出力用データ
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 0) = CadData(jj, 1) '座標
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 1) = 200           '区分1
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 7) = 8             '方向
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 8) = CadData(jj, 2) '法線方向の位置
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 10) = KanaguKazu * DanperBairitu '耐力壁の設置相当長さ

                                '新たに加えたデータ
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 11) = KanaguKazu * DanperBairitu1
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 22) = WKisoBunRui
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 16) = WSetugoNo
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 18) = 1
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 17) = 1
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 19) = 1
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) = KanaguKazu * DanperBairitu
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) = KanaguKazu * DanperBairitu1
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 23) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * CadData(jj, 1)) / 1000 '壁自重長さ
                                KabeSyuturyokuData3Y(KabeMaisuDataY(3), 26) = Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * CadData(jj, 1)) / 1000 '壁水平力負担長さ
                                If TaiShindan = 2 Then
                                    WGosinY(3) = WGosinY(3) + Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21) * CadData(jj, 1))
                                    KabeRyoY(3) = KabeRyoY(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21)
                                    If CadData(jj, 20) > 0 Then
                                        SumZatuKabeRyoY(3) = SumZatuKabeRyoY(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 21)
                                    End If
                                    If KabeRyoY(3) > 0 Then
                                        GosinX(3) = Fix(WGosinY(3) / KabeRyoY(3))
                                    End If
                                    SumKabeRyoY(3) = KabeRyoY(3)
                                End If
                                WGosinYK(3) = WGosinYK(3) + Fix(KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20) * CadData(jj, 1))
                                KabeRyoYK(3) = KabeRyoYK(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20)
                                If CadData(jj, 20) > 0 Then
                                    SumZatuKabeRyoYK(3) = SumZatuKabeRyoYK(3) + KabeSyuturyokuData3Y(KabeMaisuDataY(3), 20)
                                End If
                                GosinXK(3) = Fix(WGosinYK(3) / KabeRyoYK(3)) 'Y方向偏心量
                                ' The column 20 totals for floor 3 are final only once the loop
                                ' ends, because later rows keep adding to them.
                                SumKabeRyoYK(3) = KabeRyoYK(3)
                            End If
                    End Select
                End If
                '-------------------------------------
                '           Ｘ方向    
                ' ------------------------------------
                'X方向計算
                If CadData(jj, 10) = 1 Or CadData(jj, 10) = 3 Or CadData(jj, 10) = 5 Or CadData(jj, 10) = 7 Then
                    ' Odd codes mark X-direction lines: 1 and 3 count one fitting, and 5 and 7
                    ' count two. The even and odd sets do not overlap, so a row enters at most one
                    ' of the two direction blocks, and codes outside 0 to 7 enter neither.
                    If CadData(jj, 10) = 1 Or CadData(jj, 10) = 3 Then
                        KanaguKazu = 1
                    Else
                        KanaguKazu = 2
                    End If
                    WWKaisu = CadData(jj, 8)
                    WSetugoNo = 1
                    WRekaNo = 1
                    WKaikoHaba = 0
                    WKaikoBetu = 0
                    WKabeTiryoku = KanaguKazu * DanperBairitu
                    WKisoBunRui = 1
                    ' Floor dispatch works as for Y, but every row goes to the X tables, the X
                    ' counts and DumperKasyo row 0.
                    Select Case CadData(jj, 8)
                        Case 1
                            If KabeMaisuDataX(1) <> 200 Then
                                DumperKasyo(0, 1) = DumperKasyo(0, 1) + KanaguKazu
                                '設置箇所数
                                KabeMaisuDataX(1) = KabeMaisuDataX(1) + 1
                                '壁の出力用データ
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 0) = CadData(jj, 2) '座標
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 1) = 200           '区分1
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 7) = 8             '方向
                                ' Here column 0 takes its coordinate from CadData column 2 and
                                ' column 8 takes its position from CadData column 1, the reverse
                                ' of the Y branch. The moments below multiply by CadData column 2.
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 8) = CadData(jj, 1) '法線方向の位置
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 10) = KanaguKazu * DanperBairitu '耐力壁の設置相当長さ

                                '新たに加えたデータ
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 11) = KanaguKazu * DanperBairitu1
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 22) = WKisoBunRui
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 16) = WSetugoNo
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 18) = 1
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 17) = 1
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 19) = 1
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) = KanaguKazu * DanperBairitu
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) = KanaguKazu * DanperBairitu1
                                ' Same truncate-then-divide as in the Y rows, but with the
                                ' coordinate from CadData column 2.
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 23) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * CadData(jj, 2)) / 1000 '壁自重長さ
                                KabeSyuturyokuData1X(KabeMaisuDataX(1), 26) = Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * CadData(jj, 2)) / 1000 '壁水平力負担長さ

                                ' X-direction moments go into WGosinX and produce GosinY, the mean
                                ' along the other axis. The TaiShindan check works as it does for
                                ' Y.
                                If TaiShindan = 2 Then
                                    WGosinX(1) = WGosinX(1) + Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 21) * CadData(jj, 2))
                                    KabeRyoX(1) = KabeRyoX(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 21)
                                    If CadData(jj, 20) > 0 Then
                                        SumZatuKabeRyoX(1) = SumZatuKabeRyoX(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 21)
                                    End If
                                    If KabeRyoX(1) > 0 Then
                                        GosinY(1) = Fix(WGosinX(1) / KabeRyoX(1))
                                    End If
                                    SumKabeRyoX(1) = KabeRyoX(1)
                                End If
                                ' The column 20 sums run whatever the value of TaiShindan and
                                ' yield GosinYK for floor 1.
                                WGosinXK(1) = WGosinXK(1) + Fix(KabeSyuturyokuData1X(KabeMaisuDataX(1), 20) * CadData(jj, 2))
                                KabeRyoXK(1) = KabeRyoXK(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 20)
                                If CadData(jj, 20) > 0 Then
                                    SumZatuKabeRyoXK(1) = SumZatuKabeRyoXK(1) + KabeSyuturyokuData1X(KabeMaisuDataX(1), 20)
                                End If
                                GosinYK(1) = Fix(WGosinXK(1) / KabeRyoXK(1))
                                SumKabeRyoXK(1) = KabeRyoXK(1)

                            End If
                        Case 2
                            If KabeMaisuDataX(2) <> 200 Then
                                DumperKasyo(0, 2) = DumperKasyo(0, 2) + KanaguKazu
                                ' Floor 2 follows the same order: tally, raise the count, then
                                ' write the row at the new count.
                                KabeMaisuDataX(2) = KabeMaisuDataX(2) + 1
                                '壁の出力用データ
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 0) = CadData(jj, 2) '座標
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 1) = 200           '区分1
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 7) = 8             '方向
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 8) = CadData(jj, 1) '法線方向の位置
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 10) = KanaguKazu * DanperBairitu '耐力壁の設置相当長さ

                                '新たに加えたデータ
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 11) = KanaguKazu * DanperBairitu1
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 22) = WKisoBunRui
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 16) = WSetugoNo
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 18) = 1
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 17) = 1
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 19) = 1
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) = KanaguKazu * DanperBairitu
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) = KanaguKazu * DanperBairitu1
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 23) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * CadData(jj, 2)) / 1000 '壁自重長さ
                                KabeSyuturyokuData2X(KabeMaisuDataX(2), 26) = Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * CadData(jj, 2)) / 1000 '壁水平力負担長さ

                                If TaiShindan = 2 Then
                                    WGosinX(2) = WGosinX(2) + Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 21) * CadData(jj, 2))
                                    KabeRyoX(2) = KabeRyoX(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 21)
                                    If CadData(jj, 20) > 0 Then
                                        SumZatuKabeRyoX(2) = SumZatuKabeRyoX(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 21)
                                    End If
                                    If KabeRyoX(2) > 0 Then
                                        ' As on floor 1, GosinY(2) keeps its old value until
                                        ' KabeRyoX(2) is positive.
                                        GosinY(2) = Fix(WGosinX(2) / KabeRyoX(2))
                                    End If
                                    SumKabeRyoX(2) = KabeRyoX(2)
                                End If

                                WGosinXK(2) = WGosinXK(2) + Fix(KabeSyuturyokuData2X(KabeMaisuDataX(2), 20) * CadData(jj, 2))
                                KabeRyoXK(2) = KabeRyoXK(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 20)
                                If CadData(jj, 20) > 0 Then
                                    SumZatuKabeRyoXK(2) = SumZatuKabeRyoXK(2) + KabeSyuturyokuData2X(KabeMaisuDataX(2), 20)
                                End If
                                GosinYK(2) = Fix(WGosinXK(2) / KabeRyoXK(2))
                                SumKabeRyoXK(2) = KabeRyoXK(2)
                            End If
                        Case 3
                            If KabeMaisuDataX(3) <> 200 Then
                                ' Floor 3 X-direction entries are tallied into DumperKasyo(0, 3),
                                ' in fittings, not rows.
                                DumperKasyo(0, 3) = DumperKasyo(0, 3) + KanaguKazu
                                '設置箇所数
                                KabeMaisuDataX(3) = KabeMaisuDataX(3) + 1
                                '壁の出力用データ
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 0) = CadData(jj, 2) '座標
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 1) = 200           '区分1
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 7) = 8             '方向
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 8) = CadData(jj, 1) '法線方向の位置
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 10) = KanaguKazu * DanperBairitu '耐力壁の設置相当長さ

                                '新たに加えたデータ
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 11) = KanaguKazu * DanperBairitu1
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 22) = WKisoBunRui
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 16) = WSetugoNo
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 18) = 1
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 17) = 1
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 19) = 1
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) = KanaguKazu * DanperBairitu
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) = KanaguKazu * DanperBairitu1
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 23) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * CadData(jj, 2)) / 1000 '壁自重長さ
                                KabeSyuturyokuData3X(KabeMaisuDataX(3), 26) = Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * CadData(jj, 2)) / 1000 '壁水平力負担長さ

                                If TaiShindan = 2 Then
                                    WGosinX(3) = WGosinX(3) + Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 21) * CadData(jj, 2))
                                    KabeRyoX(3) = KabeRyoX(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 21)
                                    If CadData(jj, 20) > 0 Then
                                        SumZatuKabeRyoX(3) = SumZatuKabeRyoX(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 21)
                                    End If
                                    If KabeRyoX(3) > 0 Then
                                        ' The same guarded mean applies for floor 3, reading the
                                        ' sums accumulated so far.
                                        GosinY(3) = Fix(WGosinX(3) / KabeRyoX(3))
                                    End If
                                    SumKabeRyoX(3) = KabeRyoX(3)
                                End If
                                WGosinXK(3) = WGosinXK(3) + Fix(KabeSyuturyokuData3X(KabeMaisuDataX(3), 20) * CadData(jj, 2))
                                KabeRyoXK(3) = KabeRyoXK(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 20)
                                If CadData(jj, 20) > 0 Then
                                    SumZatuKabeRyoXK(3) = SumZatuKabeRyoXK(3) + KabeSyuturyokuData3X(KabeMaisuDataX(3), 20)
                                End If
                                ' After the last row, GosinYK(3) and SumKabeRyoXK(3) hold values
                                ' computed from the complete running sums, as for every other
                                ' floor and direction.
                                GosinYK(3) = Fix(WGosinXK(3) / KabeRyoXK(3))
                                SumKabeRyoXK(3) = KabeRyoXK(3)
                            End If
                    End Select
                End If
            End If
        Next jj
    End Sub
End Class
