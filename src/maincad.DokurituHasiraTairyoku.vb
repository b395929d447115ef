Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '柱の耐力取得（ZKijunTairyoku,ZSanteiTairyoku,ZKijunGosei,ZSanteiGosei)
    Private Sub DokurituHasiraTairyoku()
        '---------------------------------------------柱/個別耐力
        If TaiShindan = 1 Then
            ' Fills the standard and rated capacity (ZKijunTairyoku, ZSanteiTairyoku) and the
            ' standard and rated stiffness (ZKijunGosei, ZSanteiGosei) from fixed tables.
            ' TaiShindan = 1 takes the individual-capacity path, which has no stiffness and no
            ' reduction. Any other TaiShindan value takes the continuous-capacity path, which has
            ' stiffness and applies the deterioration reduction. All four outputs are fields, not
            ' locals, so each path must assign every one of them. Otherwise a value left by an
            ' earlier call would survive into the results.
            ZKijunGosei = 0
            ' Nothing later in this path reads or rewrites the two stiffness fields, because the
            ' step that derives ZSanteiGosei from ZKijunGosei lives only in the continuous branch.
            ' The zeros stored here are therefore exactly what this mode reports, whatever
            ' stiffness an earlier continuous call produced.
            ZSanteiGosei = 0

            ' Individual mode ignores the deterioration level. It forces the level and the factor
            ' to 1, overwriting whatever was selected before. These are Module1 members, so the
            ' overwrite is visible outside this form too, not only to this method.
            Module1.WRekaNo = 1
            ' Within this call the factor set here changes no figure. Every cell below writes the
            ' rated capacity as a literal, and the multiplication by WRekaTeigen happens only in
            ' the continuous branch. The assignment matters only to code that reads Module1 after
            ' this method returns.
            Module1.WRekaTeigen = 1

            ' The individual table is keyed only by ZHutanHaba, then ZHasiraHaba, then ZKabeAtu.
            ' ZHasiraZaisyu is not consulted, so every material gets the same figures here.
            ' ZHutanHaba = 1 selects this first block. Every other value, including 0 or an unset
            ' field, selects the second block further down.
            If ZHutanHaba = 1 Then
                ' ZHasiraHaba values 2 to 5 each have their own row. Any other value, including 1,
                ' 0 or anything above 5, falls through to the final Else row of the block.
                If ZHasiraHaba = 2 Then
                    ' Worked lookup: ZHutanHaba 1, ZHasiraHaba 4 and ZKabeAtu 3 pass the tests for
                    ' rows 2 and 3, enter the row for 4 and take its third column, so both
                    ' capacities become 0.59. The same row with ZKabeAtu 9 takes the Else column
                    ' instead and gives 1.02.
                    If ZKabeAtu = 1 Then
                        ' ZKabeAtu values 1 to 5 pick a column explicitly. Any other value lands
                        ' in the Else column, so an unset or out-of-range ZKabeAtu quietly gets
                        ' the last column rather than raising an error. Standard and rated
                        ' capacity receive the same literal in every cell of this mode, and
                        ' nothing else keeps them equal. When a figure is edited, both assignments
                        ' in the cell must change together.
                        ZKijunTairyoku = 0.2
                        ZSanteiTairyoku = 0.2
                    ElseIf ZKabeAtu = 2 Then
                        ' Along this row the capacity climbs to 0.7 at column 5, yet the Else
                        ' column holds 0.48, which is lower than columns 4 and 5. An out-of-range
                        ' ZKabeAtu here therefore yields less than a valid larger column, so no
                        ' code should assume the figures grow with ZKabeAtu.
                        ZKijunTairyoku = 0.36
                        ZSanteiTairyoku = 0.36
                    ElseIf ZKabeAtu = 3 Then
                        ZKijunTairyoku = 0.49
                        ZSanteiTairyoku = 0.49
                    ElseIf ZKabeAtu = 4 Then
                        ZKijunTairyoku = 0.6
                        ZSanteiTairyoku = 0.6
                    ElseIf ZKabeAtu = 5 Then
                        ZKijunTairyoku = 0.7
                        ZSanteiTairyoku = 0.7
                    Else '10
                        ZKijunTairyoku = 0.48
                        ZSanteiTairyoku = 0.48
                    End If
                ElseIf ZHasiraHaba = 3 Then
                    ' Unlike the row for 2 above, the rows for 3, 4 and 5 rise at every step from
                    ' column 1 to the Else column. This row, for example, goes 0.22, 0.39, 0.54,
                    ' 0.68, 0.8 and 0.92.
                    If ZKabeAtu = 1 Then
                        ZKijunTairyoku = 0.22
                        ZSanteiTairyoku = 0.22
                    ElseIf ZKabeAtu = 2 Then
                        ZKijunTairyoku = 0.39
                        ZSanteiTairyoku = 0.39
                    ElseIf ZKabeAtu = 3 Then
                        ZKijunTairyoku = 0.54
                        ZSanteiTairyoku = 0.54
                    ElseIf ZKabeAtu = 4 Then
                        ZKijunTairyoku = 0.68
                        ZSanteiTairyoku = 0.68
                    ElseIf ZKabeAtu = 5 Then
                        ZKijunTairyoku = 0.8
                        ZSanteiTairyoku = 0.8
                    Else
                        ZKijunTairyoku = 0.92
                        ZSanteiTairyoku = 0.92
                    End If
                ElseIf ZHasiraHaba = 4 Then
                    If ZKabeAtu = 1 Then
                        ZKijunTairyoku = 0.23
                        ZSanteiTairyoku = 0.23
                    ElseIf ZKabeAtu = 2 Then
                        ZKijunTairyoku = 0.42
                        ZSanteiTairyoku = 0.42
                    ElseIf ZKabeAtu = 3 Then
                        ZKijunTairyoku = 0.59
                        ZSanteiTairyoku = 0.59
                    ElseIf ZKabeAtu = 4 Then
                        ZKijunTairyoku = 0.75
                        ZSanteiTairyoku = 0.75
                    ElseIf ZKabeAtu = 5 Then
                        ZKijunTairyoku = 0.89
                        ZSanteiTairyoku = 0.89
                    Else '14
                        ZKijunTairyoku = 1.02
                        ZSanteiTairyoku = 1.02
                    End If
                ElseIf ZHasiraHaba = 5 Then
                    ' Column 5 of this row holds 1.02, the same figure as the Else column of the
                    ' row for 4 above. The two are separate literals, so changing one leaves the
                    ' other as it is.
                    If ZKabeAtu = 1 Then
                        ZKijunTairyoku = 0.24
                        ZSanteiTairyoku = 0.24
                    ElseIf ZKabeAtu = 2 Then
                        ZKijunTairyoku = 0.45
                        ZSanteiTairyoku = 0.45
                    ElseIf ZKabeAtu = 3 Then
                        ZKijunTairyoku = 0.65
                        ZSanteiTairyoku = 0.65
                    ElseIf ZKabeAtu = 4 Then
                        ZKijunTairyoku = 0.84
                        ZSanteiTairyoku = 0.84
                    ElseIf ZKabeAtu = 5 Then
                        ZKijunTairyoku = 1.02
                        ZSanteiTairyoku = 1.02
                    Else '16
                        ZKijunTairyoku = 1.19
                        ZSanteiTairyoku = 1.19
                    End If
                Else
                    If ZKabeAtu = 1 Then
                        ' The ZHasiraHaba=1 notes mark the row intended for 1, but the Else sends
                        ' every unmatched ZHasiraHaba here, not only 1.
                        ZKijunTairyoku = 0.24   'ZHasiraHaba=1
                        ZSanteiTairyoku = 0.24
                    ElseIf ZKabeAtu = 2 Then
                        ZKijunTairyoku = 0.48   'ZHasiraHaba=1
                        ZSanteiTairyoku = 0.48
                    ElseIf ZKabeAtu = 3 Then
                        ' For example, ZHasiraHaba 6 with ZKabeAtu 3 reaches this cell and gets
                        ' 0.71 for both capacities, exactly what ZHasiraHaba 1 would get.
                        ZKijunTairyoku = 0.71
                        ZSanteiTairyoku = 0.71
                    ElseIf ZKabeAtu = 4 Then
                        ZKijunTairyoku = 0.93
                        ZSanteiTairyoku = 0.93
                    ElseIf ZKabeAtu = 5 Then
                        ZKijunTairyoku = 1.15
                        ZSanteiTairyoku = 1.15
                    Else '18
                        ' With ZHasiraHaba and ZKabeAtu both left at 0, the first block ends here
                        ' and returns 1.36, the largest figure anywhere in that block.
                        ZKijunTairyoku = 1.36
                        ZSanteiTairyoku = 1.36
                    End If
                End If
            ElseIf ZHasiraHaba = 2 Then
                ' Second block of the individual table, reached for any ZHutanHaba other than 1.
                ' Its rows and columns follow the same fallthrough rules as the first block, and
                ' its figures are separate literals. A correction to the first block does not
                ' carry over here.
                If ZKabeAtu = 1 Then
                    ' This row does not rise steadily. It peaks at 0.48 in column 2, then falls to
                    ' 0.45, 0.44 and 0.43, and columns 5 and Else share 0.43. A larger ZKabeAtu
                    ' can therefore give a smaller capacity here.
                    ZKijunTairyoku = 0.36
                    ZSanteiTairyoku = 0.36
                ElseIf ZKabeAtu = 2 Then
                    ZKijunTairyoku = 0.48
                    ZSanteiTairyoku = 0.48
                ElseIf ZKabeAtu = 3 Then
                    ZKijunTairyoku = 0.45
                    ZSanteiTairyoku = 0.45
                ElseIf ZKabeAtu = 4 Then
                    ZKijunTairyoku = 0.44
                    ZSanteiTairyoku = 0.44
                ElseIf ZKabeAtu = 5 Then
                    ZKijunTairyoku = 0.43
                    ZSanteiTairyoku = 0.43
                Else '20
                    ZKijunTairyoku = 0.43
                    ZSanteiTairyoku = 0.43
                End If
            ElseIf ZHasiraHaba = 3 Then
                ' Here the peak moves to column 3 at 0.71. After it the figures fall to 0.66, then
                ' to 0.64 for both column 5 and the Else column.
                If ZKabeAtu = 1 Then
                    ZKijunTairyoku = 0.39
                    ZSanteiTairyoku = 0.39
                ElseIf ZKabeAtu = 2 Then
                    ZKijunTairyoku = 0.68
                    ZSanteiTairyoku = 0.68
                ElseIf ZKabeAtu = 3 Then
                    ZKijunTairyoku = 0.71
                    ZSanteiTairyoku = 0.71
                ElseIf ZKabeAtu = 4 Then
                    ZKijunTairyoku = 0.66
                    ZSanteiTairyoku = 0.66
                ElseIf ZKabeAtu = 5 Then
                    ZKijunTairyoku = 0.64
                    ZSanteiTairyoku = 0.64
                Else '24
                    ZKijunTairyoku = 0.64
                    ZSanteiTairyoku = 0.64
                End If
            ElseIf ZHasiraHaba = 4 Then
                ' Columns 3 and 4 both hold 1.02, and columns 5 and Else both hold 0.94, so four
                ' of the six cells share only two figures. Each is still its own literal and must
                ' be edited on its own.
                If ZKabeAtu = 1 Then
                    ZKijunTairyoku = 0.42
                    ZSanteiTairyoku = 0.42
                ElseIf ZKabeAtu = 2 Then
                    ZKijunTairyoku = 0.75
                    ZSanteiTairyoku = 0.75
                ElseIf ZKabeAtu = 3 Then
                    ZKijunTairyoku = 1.02
                    ZSanteiTairyoku = 1.02
                ElseIf ZKabeAtu = 4 Then
                    ZKijunTairyoku = 1.02
                    ZSanteiTairyoku = 1.02
                ElseIf ZKabeAtu = 5 Then
                    ZKijunTairyoku = 0.94
                    ZSanteiTairyoku = 0.94
                Else '28
                    ZKijunTairyoku = 0.94
                    ZSanteiTairyoku = 0.94
                End If
            ElseIf ZHasiraHaba = 5 Then
                ' This row and the fallback row below rise at every step, so the peak-then-fall
                ' shape seen in the rows for 2 to 4 of this block is limited to those rows.
                If ZKabeAtu = 1 Then
                    ZKijunTairyoku = 0.45
                    ZSanteiTairyoku = 0.45
                ElseIf ZKabeAtu = 2 Then
                    ZKijunTairyoku = 0.84
                    ZSanteiTairyoku = 0.84
                ElseIf ZKabeAtu = 3 Then
                    ZKijunTairyoku = 1.19
                    ZSanteiTairyoku = 1.19
                ElseIf ZKabeAtu = 4 Then
                    ZKijunTairyoku = 1.5
                    ZSanteiTairyoku = 1.5
                ElseIf ZKabeAtu = 5 Then
                    ZKijunTairyoku = 1.79
                    ZSanteiTairyoku = 1.79
                Else '32
                    ZKijunTairyoku = 2.06
                    ZSanteiTairyoku = 2.06
                End If
            Else
                ' Traced with all three keys left at 0: ZHutanHaba 0 is not 1, so the second block
                ' is taken; ZHasiraHaba 0 matches none of 2 to 5, so this row is taken; ZKabeAtu 0
                ' matches no column, so the Else cell gives 2.54, the largest figure in the
                ' individual table. This row's first three columns, 0.48, 0.93 and 1.36, equal
                ' columns 2, 4 and Else of the first block's fallback row.
                If ZKabeAtu = 1 Then
                    ZKijunTairyoku = 0.48
                    ZSanteiTairyoku = 0.48
                ElseIf ZKabeAtu = 2 Then
                    ZKijunTairyoku = 0.93
                    ZSanteiTairyoku = 0.93
                ElseIf ZKabeAtu = 3 Then
                    ZKijunTairyoku = 1.36
                    ZSanteiTairyoku = 1.36
                ElseIf ZKabeAtu = 4 Then
                    ZKijunTairyoku = 1.77
                    ZSanteiTairyoku = 1.77
                ElseIf ZKabeAtu = 5 Then
                    ZKijunTairyoku = 2.17
                    ZSanteiTairyoku = 2.17
                Else '36
                    ZKijunTairyoku = 2.54
                    ZSanteiTairyoku = 2.54
                End If
            End If
        Else

            '---------------------------------------------柱/連続耐力
            '≪H21手計算≫  Word変換表40,42,44

            '柱頭と柱脚のワイヤー本数の比較(早いもの優先)

            If WRekaNo = 1 Then
                ' The deterioration level maps to a reduction factor: 1 keeps the full value, 2
                ' halves it, and anything else zeroes it. WRekaNo is read in this branch but never
                ' assigned in it, so it must be set before the call. A level of 0, or any value
                ' above 3, drops the rated capacity and stiffness to zero. Only the literals 1,
                ' 0.5 and 0 are ever stored, and the exact equality tests in the final step depend
                ' on that. A new level with another factor would still work there, because that
                ' step's Else handles any other value.
                WRekaTeigen = 1
            ElseIf WRekaNo = 2 Then
                ' Level 2 is the only level whose factor is neither 1 nor 0. It is therefore the
                ' only level that reaches the truncating arithmetic at the end of the method.
                WRekaTeigen = 0.5
            Else    '50%以下(WRekaNo = 3)
                ' This catch-all covers level 3 and every unexpected value alike. An unset level
                ' therefore yields zero rated results rather than full ones.
                WRekaTeigen = 0
            End If

            ' The material selects one of three tables, and each also supplies the standard
            ' stiffness. ZHasiraZaisyu = 1 and 2 have their own tables. Every other value,
            ' including 0, uses the mixed-structure table in the final Else. Each table is keyed
            ' by ZHutanHaba, ZHasiraHaba and ZKabeAtu in the same way as the individual tables.
            ' Only ZHutanHaba 1, ZHasiraHaba 2 to 5 and ZKabeAtu 1 to 5 are matched explicitly.
            ' Everything else falls into the Else rows and columns.
            If ZHasiraZaisyu = 1 Then 'Word表40
                ' Every nested If here ends in an Else, so both ZKijunTairyoku and ZKijunGosei are
                ' always assigned before the reduction step reads them. A new ElseIf for an extra
                ' key value must set both fields. Otherwise the missing one keeps its value from
                ' an earlier call and is reduced as if it were current.
                If ZHutanHaba = 1 Then
                    ' Worked lookup for wood: ZHutanHaba 1, ZHasiraHaba 4 and ZKabeAtu 3 give a
                    ' capacity of 0.59 and a stiffness of 100. At level 2 the final step turns
                    ' these into 0.29, from 29.5 hundredths truncated, and 50.
                    If ZHasiraHaba = 2 Then
                        If ZKabeAtu = 1 Then
                            ' Capacities are stored to two decimals and stiffness as whole
                            ' numbers. The truncation in the reduction step keeps exactly that
                            ' precision, two decimals for capacity and none for stiffness.
                            ZKijunTairyoku = 0.2
                            ' In this row the stiffness rises through all six columns, from 34 to
                            ' 78. The capacity rises to 0.7 and then drops to 0.47 in the Else
                            ' column. No single ordering of the cells holds for both outputs.
                            ZKijunGosei = 34
                        ElseIf ZKabeAtu = 2 Then
                            ZKijunTairyoku = 0.35
                            ZKijunGosei = 54
                        ElseIf ZKabeAtu = 3 Then
                            ZKijunTairyoku = 0.48
                            ZKijunGosei = 64
                        ElseIf ZKabeAtu = 4 Then
                            ZKijunTairyoku = 0.6
                            ZKijunGosei = 70
                        ElseIf ZKabeAtu = 5 Then
                            ZKijunTairyoku = 0.7
                            ZKijunGosei = 74
                        Else '10
                            ' ZKabeAtu 0 and ZKabeAtu 6 both take this cell in this row, giving
                            ' 0.47 and 78.
                            ZKijunTairyoku = 0.47
                            ZKijunGosei = 78
                        End If
                    ElseIf ZHasiraHaba = 3 Then
                        ' The rows for 3, 4 and 5 and the fallback row of this block rise in both
                        ' capacity and stiffness at every step. Only the row for 2 has the
                        ' capacity drop at its Else column.
                        If ZKabeAtu = 1 Then
                            ZKijunTairyoku = 0.21
                            ZKijunGosei = 40
                        ElseIf ZKabeAtu = 2 Then
                            ZKijunTairyoku = 0.39
                            ZKijunGosei = 66
                        ElseIf ZKabeAtu = 3 Then
                            ZKijunTairyoku = 0.54
                            ZKijunGosei = 84
                        ElseIf ZKabeAtu = 4 Then
                            ZKijunTairyoku = 0.67
                            ZKijunGosei = 96
                        ElseIf ZKabeAtu = 5 Then
                            ZKijunTairyoku = 0.8
                            ZKijunGosei = 104
                        Else
                            ZKijunTairyoku = 0.91
                            ZKijunGosei = 110
                        End If
                    ElseIf ZHasiraHaba = 4 Then
                        If ZKabeAtu = 1 Then
                            ZKijunTairyoku = 0.22
                            ZKijunGosei = 42
                        ElseIf ZKabeAtu = 2 Then
                            ZKijunTairyoku = 0.41
                            ZKijunGosei = 74
                        ElseIf ZKabeAtu = 3 Then
                            ZKijunTairyoku = 0.59
                            ZKijunGosei = 100
                        ElseIf ZKabeAtu = 4 Then
                            ZKijunTairyoku = 0.74
                            ZKijunGosei = 118
                        ElseIf ZKabeAtu = 5 Then
                            ZKijunTairyoku = 0.88
                            ZKijunGosei = 134
                        Else '14
                            ZKijunTairyoku = 1.02
                            ZKijunGosei = 144
                        End If
                    ElseIf ZHasiraHaba = 5 Then
                        If ZKabeAtu = 1 Then
                            ZKijunTairyoku = 0.23
                            ZKijunGosei = 44
                        ElseIf ZKabeAtu = 2 Then
                            ZKijunTairyoku = 0.45
                            ZKijunGosei = 86
                        ElseIf ZKabeAtu = 3 Then
                            ZKijunTairyoku = 0.65
                            ZKijunGosei = 120
                        ElseIf ZKabeAtu = 4 Then
                            ZKijunTairyoku = 0.84
                            ZKijunGosei = 152
                        ElseIf ZKabeAtu = 5 Then
                            ZKijunTairyoku = 1.02
                            ZKijunGosei = 180
                        Else '16
                            ZKijunTairyoku = 1.18
                            ZKijunGosei = 202
                        End If
                    Else
                        ' Any ZHasiraHaba outside 2 to 5 lands here when ZHutanHaba is 1. For
                        ' example, ZHasiraHaba 0 with ZKabeAtu 3 gives 0.7 and 139.
                        If ZKabeAtu = 1 Then
                            ZKijunTairyoku = 0.24       'ZHasiraHaba=1
                            ZKijunGosei = 46
                        ElseIf ZKabeAtu = 2 Then
                            ZKijunTairyoku = 0.47       'ZHasiraHaba=1
                            ZKijunGosei = 92
                        ElseIf ZKabeAtu = 3 Then
                            ZKijunTairyoku = 0.7
                            ZKijunGosei = 139
                        ElseIf ZKabeAtu = 4 Then
                            ZKijunTairyoku = 0.93
                            ZKijunGosei = 180
                        ElseIf ZKabeAtu = 5 Then
                            ZKijunTairyoku = 1.15
                            ZKijunGosei = 220
                        Else '18
                            ZKijunTairyoku = 1.36
                            ZKijunGosei = 260
                        End If
                    End If
                ElseIf ZHasiraHaba = 2 Then
                    ' In every row of this second wood block, the first three columns repeat, as
                    ' capacity and stiffness pairs, the first block's columns 2, 4 and Else of the
                    ' same row. Here 0.35 and 54 match column 2 of the row for 2 above. The
                    ' figures are still separate literals, so editing one of a matching pair
                    ' leaves its twin as it was.
                    If ZKabeAtu = 1 Then
                        ZKijunTairyoku = 0.35
                        ZKijunGosei = 54
                    ElseIf ZKabeAtu = 2 Then
                        ZKijunTairyoku = 0.6
                        ZKijunGosei = 70
                    ElseIf ZKabeAtu = 3 Then
                        ' From column 3 on, the capacity falls through 0.47, 0.44, 0.43 and 0.43,
                        ' while the stiffness keeps climbing to 86. A larger ZKabeAtu here
                        ' therefore lowers the capacity but raises the stiffness.
                        ZKijunTairyoku = 0.47
                        ZKijunGosei = 78
                    ElseIf ZKabeAtu = 4 Then
                        ZKijunTairyoku = 0.44
                        ZKijunGosei = 82
                    ElseIf ZKabeAtu = 5 Then
                        ZKijunTairyoku = 0.43
                        ZKijunGosei = 84
                    Else '20
                        ZKijunTairyoku = 0.43
                        ZKijunGosei = 86
                    End If
                ElseIf ZHasiraHaba = 3 Then
                    If ZKabeAtu = 1 Then
                        ZKijunTairyoku = 0.39
                        ZKijunGosei = 66
                    ElseIf ZKabeAtu = 2 Then
                        ZKijunTairyoku = 0.67
                        ZKijunGosei = 96
                    ElseIf ZKabeAtu = 3 Then
                        ZKijunTairyoku = 0.91
                        ZKijunGosei = 110
                    ElseIf ZKabeAtu = 4 Then
                        ' The capacity peaks at 0.91 in column 3 and falls to 0.63 by the Else
                        ' column, while the stiffness rises from 66 to 130 across the same row.
                        ZKijunTairyoku = 0.7
                        ZKijunGosei = 120
                    ElseIf ZKabeAtu = 5 Then
                        ZKijunTairyoku = 0.65
                        ZKijunGosei = 126
                    Else '24
                        ZKijunTairyoku = 0.63
                        ZKijunGosei = 130
                    End If
                ElseIf ZHasiraHaba = 4 Then
                    If ZKabeAtu = 1 Then
                        ZKijunTairyoku = 0.41
                        ZKijunGosei = 74
                    ElseIf ZKabeAtu = 2 Then
                        ZKijunTairyoku = 0.74
                        ZKijunGosei = 118
                    ElseIf ZKabeAtu = 3 Then
                        ZKijunTairyoku = 1.02
                        ZKijunGosei = 144
                    ElseIf ZKabeAtu = 4 Then
                        ZKijunTairyoku = 1.26
                        ZKijunGosei = 162
                    ElseIf ZKabeAtu = 5 Then
                        ' Column 5 drops back to 1.02 from 1.26 in column 4, and the Else column
                        ' falls again to 0.94. Meanwhile the stiffness keeps rising to 182.
                        ZKijunTairyoku = 1.02
                        ZKijunGosei = 174
                    Else '28
                        ZKijunTairyoku = 0.94
                        ZKijunGosei = 182
                    End If
                ElseIf ZHasiraHaba = 5 Then
                    ' This row and the fallback row below rise at every step in both outputs,
                    ' unlike the rows for 2 to 4 in this block.
                    If ZKabeAtu = 1 Then
                        ZKijunTairyoku = 0.45
                        ZKijunGosei = 86
                    ElseIf ZKabeAtu = 2 Then
                        ZKijunTairyoku = 0.84
                        ZKijunGosei = 152
                    ElseIf ZKabeAtu = 3 Then
                        ZKijunTairyoku = 1.18
                        ZKijunGosei = 202
                    ElseIf ZKabeAtu = 4 Then
                        ZKijunTairyoku = 1.5
                        ZKijunGosei = 242
                    ElseIf ZKabeAtu = 5 Then
                        ZKijunTairyoku = 1.79
                        ZKijunGosei = 272
                    Else '32
                        ZKijunTairyoku = 2.06
                        ZKijunGosei = 296
                    End If
                Else
                    ' Wood with all three keys at 0 ends here. ZHutanHaba 0 skips the first block,
                    ' ZHasiraHaba 0 picks this row and ZKabeAtu 0 picks the Else cell, giving 2.54
                    ' and 464, the largest pair in the wood table.
                    If ZKabeAtu = 1 Then
                        ZKijunTairyoku = 0.47
                        ZKijunGosei = 92
                    ElseIf ZKabeAtu = 2 Then
                        ZKijunTairyoku = 0.93
                        ZKijunGosei = 180
                    ElseIf ZKabeAtu = 3 Then
                        ZKijunTairyoku = 1.36
                        ZKijunGosei = 260
                    ElseIf ZKabeAtu = 4 Then
                        ZKijunTairyoku = 1.77
                        ZKijunGosei = 334
                    ElseIf ZKabeAtu = 5 Then
                        ZKijunTairyoku = 2.16
                        ZKijunGosei = 402
                    Else '36
                        ZKijunTairyoku = 2.54
                        ZKijunGosei = 464
                    End If
                End If
            ElseIf ZHasiraZaisyu = 2 Then   '鉄骨造　Word表42
                ' Steel table. It uses the same key layout and fallthrough as the table above but
                ' has independent figures. An edit to one material's table does not carry to the
                ' others, even where cells happen to hold equal numbers.
                If ZHutanHaba = 1 Then
                    ' Worked lookup for steel: ZHutanHaba 1, ZHasiraHaba 2 and ZKabeAtu 1 give
                    ' 0.21 and 38. At level 2 the final step gives a capacity of 0.1, because 10.5
                    ' hundredths truncates to 10, and a stiffness of 19.
                    If ZHasiraHaba = 2 Then
                        If ZKabeAtu = 1 Then
                            ZKijunTairyoku = 0.21
                            ZKijunGosei = 38

                        ElseIf ZKabeAtu = 2 Then
                            ZKijunTairyoku = 0.37
                            ZKijunGosei = 60
                        ElseIf ZKabeAtu = 3 Then
                            ZKijunTairyoku = 0.51
                            ZKijunGosei = 74
                        ElseIf ZKabeAtu = 4 Then
                            ZKijunTairyoku = 0.64
                            ZKijunGosei = 84
                        ElseIf ZKabeAtu = 5 Then
                            ZKijunTairyoku = 0.75
                            ZKijunGosei = 90
                        Else  '10
                            ' Every row of this first steel block rises at each step in both
                            ' outputs, the Else column included. Here the Else cell, 0.86 and 94,
                            ' sits above column 5, whereas the wood table's matching cell drops to
                            ' 0.47. The same keys therefore do not order the cells alike across
                            ' materials.
                            ZKijunTairyoku = 0.86
                            ZKijunGosei = 94
                        End If
                    ElseIf ZHasiraHaba = 3 Then
                        If ZKabeAtu = 1 Then
                            ZKijunTairyoku = 0.22
                            ZKijunGosei = 40

                        ElseIf ZKabeAtu = 2 Then
                            ZKijunTairyoku = 0.4
                            ZKijunGosei = 72
                        ElseIf ZKabeAtu = 3 Then
                            ZKijunTairyoku = 0.57
                            ZKijunGosei = 94
                        ElseIf ZKabeAtu = 4 Then
                            ZKijunTairyoku = 0.71
                            ZKijunGosei = 110
                        ElseIf ZKabeAtu = 5 Then
                            ZKijunTairyoku = 0.85
                            ZKijunGosei = 122
                        Else '14
                            ZKijunTairyoku = 0.98
                            ZKijunGosei = 130
                        End If
                    ElseIf ZHasiraHaba = 4 Then
                        If ZKabeAtu = 1 Then
                            ZKijunTairyoku = 0.23
                            ZKijunGosei = 44

                        ElseIf ZKabeAtu = 2 Then
                            ZKijunTairyoku = 0.43
                            ZKijunGosei = 80
                        ElseIf ZKabeAtu = 3 Then
                            ZKijunTairyoku = 0.61
                            ZKijunGosei = 108
                        ElseIf ZKabeAtu = 4 Then
                            ZKijunTairyoku = 0.78
                            ZKijunGosei = 132
                        ElseIf ZKabeAtu = 5 Then
                            ZKijunTairyoku = 0.93
                            ZKijunGosei = 150
                        Else '18
                            ZKijunTairyoku = 1.08
                            ZKijunGosei = 166
                        End If
                    ElseIf ZHasiraHaba = 5 Then
                        If ZKabeAtu = 1 Then
                            ZKijunTairyoku = 0.23
                            ZKijunGosei = 46
                        ElseIf ZKabeAtu = 2 Then
                            ZKijunTairyoku = 0.46
                            ZKijunGosei = 88
                        ElseIf ZKabeAtu = 3 Then
                            ZKijunTairyoku = 0.67
                            ZKijunGosei = 126
                        ElseIf ZKabeAtu = 4 Then
                            ZKijunTairyoku = 0.86
                            ZKijunGosei = 160
                        ElseIf ZKabeAtu = 5 Then
                            ZKijunTairyoku = 1.05
                            ZKijunGosei = 192
                        Else    '25ammの場合
                            ZKijunTairyoku = 1.23
                            ZKijunGosei = 220
                        End If
                    Else
                        ' For example, ZHasiraHaba 1 with ZKabeAtu 4 reaches this row and gives
                        ' 0.94 and 182 for steel.
                        If ZKabeAtu = 1 Then
                            ZKijunTairyoku = 0.24       'ZHasiraHaba=1
                            ZKijunGosei = 48
                        ElseIf ZKabeAtu = 2 Then
                            ZKijunTairyoku = 0.48       'ZHasiraHaba=1
                            ZKijunGosei = 94
                        ElseIf ZKabeAtu = 3 Then
                            ZKijunTairyoku = 0.71
                            ZKijunGosei = 138
                        ElseIf ZKabeAtu = 4 Then
                            ZKijunTairyoku = 0.94
                            ZKijunGosei = 182
                        ElseIf ZKabeAtu = 5 Then
                            ZKijunTairyoku = 1.16
                            ZKijunGosei = 226
                        Else '20
                            ZKijunTairyoku = 1.38
                            ZKijunGosei = 266
                        End If
                    End If
                ElseIf ZHasiraHaba = 2 Then
                    ' The steel second block follows the same repetition as the wood one. Here
                    ' 0.37 and 60 match column 2 of the first block's row for 2, the next column
                    ' matches its column 4, and the third matches its Else cell.
                    If ZKabeAtu = 1 Then
                        ZKijunTairyoku = 0.37
                        ZKijunGosei = 60
                    ElseIf ZKabeAtu = 2 Then
                        ZKijunTairyoku = 0.64
                        ZKijunGosei = 84
                    ElseIf ZKabeAtu = 3 Then
                        ZKijunTairyoku = 0.86
                        ZKijunGosei = 94
                    ElseIf ZKabeAtu = 4 Then
                        ' The capacity drops to 0.56 at column 4 after 0.86 in column 3, while the
                        ' stiffness still rises to 100.
                        ZKijunTairyoku = 0.56
                        ZKijunGosei = 100
                    ElseIf ZKabeAtu = 5 Then
                        ZKijunTairyoku = 0.53
                        ZKijunGosei = 104
                    Else '22
                        ZKijunTairyoku = 0.52
                        ZKijunGosei = 106
                    End If
                ElseIf ZHasiraHaba = 3 Then
                    If ZKabeAtu = 1 Then
                        ZKijunTairyoku = 0.4
                        ZKijunGosei = 72
                    ElseIf ZKabeAtu = 2 Then
                        ZKijunTairyoku = 0.71
                        ZKijunGosei = 110
                    ElseIf ZKabeAtu = 3 Then
                        ZKijunTairyoku = 0.98
                        ZKijunGosei = 130
                    ElseIf ZKabeAtu = 4 Then
                        ZKijunTairyoku = 1.21
                        ZKijunGosei = 144
                    ElseIf ZKabeAtu = 5 Then
                        ' Column 5 falls to 0.84 after 1.21 in column 4, and the Else column to
                        ' 0.79, while the stiffness continues up to 160.
                        ZKijunTairyoku = 0.84
                        ZKijunGosei = 152
                    Else '26
                        ZKijunTairyoku = 0.79
                        ZKijunGosei = 160
                    End If
                ElseIf ZHasiraHaba = 4 Then
                    If ZKabeAtu = 1 Then
                        ZKijunTairyoku = 0.43
                        ZKijunGosei = 80
                    ElseIf ZKabeAtu = 2 Then
                        ZKijunTairyoku = 0.78
                        ZKijunGosei = 132
                    ElseIf ZKabeAtu = 3 Then
                        ZKijunTairyoku = 1.08
                        ZKijunGosei = 166
                    ElseIf ZKabeAtu = 4 Then
                        ZKijunTairyoku = 1.35
                        ZKijunGosei = 190
                    ElseIf ZKabeAtu = 5 Then
                        ZKijunTairyoku = 1.59
                        ZKijunGosei = 206
                    Else '30
                        ' In this row the capacity rises through column 5 to 1.59 and drops only
                        ' at the Else column, to 1.24. The stiffness reaches 218 there.
                        ZKijunTairyoku = 1.24
                        ZKijunGosei = 218
                    End If
                ElseIf ZHasiraHaba = 5 Then
                    ' This row and the fallback row below rise at every step in both outputs.
                    If ZKabeAtu = 1 Then
                        ZKijunTairyoku = 0.46
                        ZKijunGosei = 88
                    ElseIf ZKabeAtu = 2 Then
                        ZKijunTairyoku = 0.86
                        ZKijunGosei = 160
                    ElseIf ZKabeAtu = 3 Then
                        ZKijunTairyoku = 1.23
                        ZKijunGosei = 220
                    ElseIf ZKabeAtu = 4 Then
                        ZKijunTairyoku = 1.57
                        ZKijunGosei = 268
                    ElseIf ZKabeAtu = 5 Then
                        ZKijunTairyoku = 1.88
                        ZKijunGosei = 306
                    Else
                        ZKijunTairyoku = 2.18
                        ZKijunGosei = 338
                    End If
                Else
                    ' Steel with all three keys at 0 ends in this row's Else cell with 2.62 and
                    ' 488, the largest pair in the steel table.
                    If ZKabeAtu = 1 Then
                        ZKijunTairyoku = 0.48
                        ZKijunGosei = 94
                    ElseIf ZKabeAtu = 2 Then
                        ZKijunTairyoku = 0.94
                        ZKijunGosei = 182
                    ElseIf ZKabeAtu = 3 Then
                        ZKijunTairyoku = 1.38
                        ZKijunGosei = 266
                    ElseIf ZKabeAtu = 4 Then
                        ZKijunTairyoku = 1.81
                        ZKijunGosei = 346
                    ElseIf ZKabeAtu = 5 Then
                        ZKijunTairyoku = 2.22
                        ZKijunGosei = 418
                    Else '26
                        ZKijunTairyoku = 2.62
                        ZKijunGosei = 488
                    End If
                End If
            Else 'Word表44 混構造  木材→'001212　　鉄骨→001221
                ' Mixed-structure table, reached for any ZHasiraZaisyu other than 1 or 2. It has
                ' the same layout and fallthrough as the two tables above.
                If ZHutanHaba = 1 Then
                    ' ZHasiraZaisyu 0 and ZHasiraZaisyu 3 both reach this table. For example,
                    ' ZHasiraZaisyu 3 with ZHutanHaba 1, ZHasiraHaba 3 and ZKabeAtu 2 gives 0.4
                    ' and 68.
                    If ZHasiraHaba = 2 Then
                        If ZKabeAtu = 1 Then
                            ZKijunTairyoku = 0.2
                            ZKijunGosei = 36

                        ElseIf ZKabeAtu = 2 Then
                            ZKijunTairyoku = 0.36
                            ZKijunGosei = 56
                        ElseIf ZKabeAtu = 3 Then
                            ZKijunTairyoku = 0.5
                            ZKijunGosei = 70
                        ElseIf ZKabeAtu = 4 Then
                            ZKijunTairyoku = 0.62
                            ZKijunGosei = 76
                        ElseIf ZKabeAtu = 5 Then
                            ZKijunTairyoku = 0.73
                            ZKijunGosei = 82
                        Else  '10
                            ' As in the steel table, every row of this first mixed block rises at
                            ' each step in both outputs, so the Else cell, here 0.83 and 86, is
                            ' the row's largest.
                            ZKijunTairyoku = 0.83
                            ZKijunGosei = 86
                        End If
                    ElseIf ZHasiraHaba = 3 Then
                        If ZKabeAtu = 1 Then
                            ZKijunTairyoku = 0.21
                            ZKijunGosei = 40

                        ElseIf ZKabeAtu = 2 Then
                            ZKijunTairyoku = 0.4
                            ZKijunGosei = 68
                        ElseIf ZKabeAtu = 3 Then
                            ZKijunTairyoku = 0.55
                            ZKijunGosei = 88
                        ElseIf ZKabeAtu = 4 Then
                            ZKijunTairyoku = 0.7
                            ZKijunGosei = 102
                        ElseIf ZKabeAtu = 5 Then
                            ZKijunTairyoku = 0.83
                            ZKijunGosei = 114
                        Else '14
                            ZKijunTairyoku = 0.95
                            ZKijunGosei = 120
                        End If
                    ElseIf ZHasiraHaba = 4 Then
                        If ZKabeAtu = 1 Then
                            ZKijunTairyoku = 0.22
                            ZKijunGosei = 42

                        ElseIf ZKabeAtu = 2 Then
                            ZKijunTairyoku = 0.42
                            ZKijunGosei = 78
                        ElseIf ZKabeAtu = 3 Then
                            ZKijunTairyoku = 0.6
                            ZKijunGosei = 104
                        ElseIf ZKabeAtu = 4 Then
                            ZKijunTairyoku = 0.76
                            ZKijunGosei = 126
                        ElseIf ZKabeAtu = 5 Then
                            ZKijunTairyoku = 0.91
                            ZKijunGosei = 142
                        Else '18
                            ZKijunTairyoku = 1.05
                            ZKijunGosei = 156
                        End If
                    ElseIf ZHasiraHaba = 5 Then
                        If ZKabeAtu = 1 Then
                            ZKijunTairyoku = 0.23
                            ZKijunGosei = 46

                        ElseIf ZKabeAtu = 2 Then
                            ZKijunTairyoku = 0.45
                            ZKijunGosei = 86
                        ElseIf ZKabeAtu = 3 Then
                            ZKijunTairyoku = 0.66
                            ZKijunGosei = 124
                        ElseIf ZKabeAtu = 4 Then
                            ZKijunTairyoku = 0.85
                            ZKijunGosei = 156
                        ElseIf ZKabeAtu = 5 Then
                            ZKijunTairyoku = 1.04
                            ZKijunGosei = 186
                        Else
                            ZKijunTairyoku = 1.21
                            ZKijunGosei = 212
                        End If
                    Else
                        ' This row's first cell, 0.24 and 46, is the same pair as the first cell
                        ' of the wood table's fallback row. The two are independent literals in
                        ' different tables.
                        If ZKabeAtu = 1 Then
                            ZKijunTairyoku = 0.24       'ZHasiraHaba=1
                            ZKijunGosei = 46
                        ElseIf ZKabeAtu = 2 Then
                            ZKijunTairyoku = 0.48       'ZHasiraHaba=1
                            ZKijunGosei = 94
                        ElseIf ZKabeAtu = 3 Then
                            ZKijunTairyoku = 0.71
                            ZKijunGosei = 138
                        ElseIf ZKabeAtu = 4 Then
                            ZKijunTairyoku = 0.93
                            ZKijunGosei = 182
                        ElseIf ZKabeAtu = 5 Then
                            ZKijunTairyoku = 1.16
                            ZKijunGosei = 224
                        Else '20
                            ZKijunTairyoku = 1.37
                            ZKijunGosei = 264
                        End If
                    End If
                ElseIf ZHasiraHaba = 2 Then
                    ' The second mixed block repeats the same column pattern. Here 0.36 and 56
                    ' match column 2 of the first block's row for 2, the next column matches its
                    ' column 4, and the third matches its Else cell.
                    If ZKabeAtu = 1 Then
                        ZKijunTairyoku = 0.36
                        ZKijunGosei = 56
                    ElseIf ZKabeAtu = 2 Then
                        ZKijunTairyoku = 0.62
                        ZKijunGosei = 76
                    ElseIf ZKabeAtu = 3 Then
                        ZKijunTairyoku = 0.83
                        ZKijunGosei = 86
                    ElseIf ZKabeAtu = 4 Then
                        ' The capacity drops to 0.62 at column 4 after 0.83 in column 3, while the
                        ' stiffness rises to 90.
                        ZKijunTairyoku = 0.62
                        ZKijunGosei = 90
                    ElseIf ZKabeAtu = 5 Then
                        ZKijunTairyoku = 0.59
                        ZKijunGosei = 94
                    Else '22
                        ZKijunTairyoku = 0.58
                        ZKijunGosei = 96
                    End If
                ElseIf ZHasiraHaba = 3 Then
                    If ZKabeAtu = 1 Then
                        ZKijunTairyoku = 0.4
                        ZKijunGosei = 68
                    ElseIf ZKabeAtu = 2 Then
                        ZKijunTairyoku = 0.7
                        ZKijunGosei = 102
                    ElseIf ZKabeAtu = 3 Then
                        ZKijunTairyoku = 0.95
                        ZKijunGosei = 120
                    ElseIf ZKabeAtu = 4 Then
                        ZKijunTairyoku = 1.17
                        ZKijunGosei = 132
                    ElseIf ZKabeAtu = 5 Then
                        ' Column 5 falls to 0.94 after 1.17 in column 4, and the Else column to
                        ' 0.88, while the stiffness rises to 144.
                        ZKijunTairyoku = 0.94
                        ZKijunGosei = 140
                    Else '26
                        ZKijunTairyoku = 0.88
                        ZKijunGosei = 144
                    End If
                ElseIf ZHasiraHaba = 4 Then
                    ' Unlike the steel table's row for 4 in its second block, this row rises at
                    ' every step to 1.77 and 200 in the Else column.
                    If ZKabeAtu = 1 Then
                        ZKijunTairyoku = 0.42
                        ZKijunGosei = 78
                    ElseIf ZKabeAtu = 2 Then
                        ZKijunTairyoku = 0.76
                        ZKijunGosei = 126
                    ElseIf ZKabeAtu = 3 Then
                        ZKijunTairyoku = 1.05
                        ZKijunGosei = 156
                    ElseIf ZKabeAtu = 4 Then
                        ZKijunTairyoku = 1.31
                        ZKijunGosei = 176
                    ElseIf ZKabeAtu = 5 Then
                        ZKijunTairyoku = 1.54
                        ZKijunGosei = 190
                    Else '30
                        ZKijunTairyoku = 1.77
                        ZKijunGosei = 200
                    End If
                ElseIf ZHasiraHaba = 5 Then
                    If ZKabeAtu = 1 Then
                        ZKijunTairyoku = 0.45
                        ZKijunGosei = 86
                    ElseIf ZKabeAtu = 2 Then
                        ZKijunTairyoku = 0.85
                        ZKijunGosei = 156
                    ElseIf ZKabeAtu = 3 Then
                        ZKijunTairyoku = 1.21
                        ZKijunGosei = 212
                    ElseIf ZKabeAtu = 4 Then
                        ZKijunTairyoku = 1.54
                        ZKijunGosei = 256
                    ElseIf ZKabeAtu = 5 Then
                        ZKijunTairyoku = 1.84
                        ZKijunGosei = 290
                    Else '34
                        ZKijunTairyoku = 2.12
                        ZKijunGosei = 318
                    End If
                Else
                    ' Mixed structure with all three keys at 0 ends in this row's Else cell with
                    ' 2.58 and 476, the largest pair in the mixed table.
                    If ZKabeAtu = 1 Then
                        ZKijunTairyoku = 0.48
                        ZKijunGosei = 94
                    ElseIf ZKabeAtu = 2 Then
                        ZKijunTairyoku = 0.93
                        ZKijunGosei = 182
                    ElseIf ZKabeAtu = 3 Then
                        ZKijunTairyoku = 1.37
                        ZKijunGosei = 264
                    ElseIf ZKabeAtu = 4 Then
                        ZKijunTairyoku = 1.79
                        ZKijunGosei = 340
                    ElseIf ZKabeAtu = 5 Then
                        ZKijunTairyoku = 2.19
                        ZKijunGosei = 412
                    Else '26
                        ZKijunTairyoku = 2.58
                        ZKijunGosei = 476
                    End If
                End If
            End If
            '柱頭(柱脚)の壁倍率が小さい場合は安全側の耐力をとるように
            If WRekaTeigen = 1 Then
                ' A factor of exactly 1 copies the table values unchanged. This skips the
                ' truncating arithmetic below, so the rated values match the standard ones
                ' exactly.
                ZSanteiTairyoku = ZKijunTairyoku
                ' The rated values come from the standard fields that the material tables have
                ' just filled. This step therefore has to stay after those tables, because placed
                ' earlier it would reduce the previous call's figures.
                ZSanteiGosei = ZKijunGosei
            ElseIf WRekaTeigen = 0 Then
                ' A factor of exactly 0 sets both rated values to exactly 0. No multiplication is
                ' needed, and no fractional residue can result.
                ZSanteiTairyoku = 0
                ' Level 3, and any unexpected level, ends here with both rated values at 0. The
                ' standard fields still hold their unreduced table figures alongside them.
                ZSanteiGosei = 0
            Else
                ' Partial reduction truncates rather than rounds. Capacity is cut to two decimals
                ' and stiffness to a whole number. For example, factor 0.5 on a capacity of 1.15
                ' gives 57.5 hundredths, cut to 0.57. The same factor on a stiffness of 139 gives
                ' 69.5, cut to 69. Fix truncates toward zero, and every table value and factor
                ' here is non-negative. The rated results therefore never exceed the exact
                ' product.
                ZSanteiTairyoku = Fix((WRekaTeigen * ZKijunTairyoku) * 100) / 100
                ' Since 0.5 is the only partial factor stored, the rated stiffness is half the
                ' table figure, and the truncation changes it only when that figure is odd. Across
                ' the three continuous tables, 139 in the wood fallback row is the only odd
                ' stiffness, so every other cell halves exactly, for example 38 to 19.
                ZSanteiGosei = Fix(WRekaTeigen * ZKijunGosei)
            End If
        End If
    End Sub

End Class
