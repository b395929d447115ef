Partial Module Module1

    ''' <summary>
    ''' Sets WKaikoTeigen, KaikoKijunTairyoku, WSetugoTeigen and WRekaTeigen for one wall from
    ''' module-level inputs. The opening step must run first because every joint and deterioration
    ''' band is chosen by KaikoKijunTairyoku. WSetugoTeigen and WRekaTeigen are not reset here; each
    ''' path below assigns them.
    ''' </summary>
    Public Sub KabeTairyokuTeigen()
        KaikoKijunTairyoku = 0
        ' TaityokuRitu is written only on interpolated bands. Resetting it leaves 0 after a
        ' fixed-table path instead of a value from an earlier call.
        TaityokuRitu = 0

        ' A zero WKaikoHaba leaves the factor at 1. For any other value the factor depends only on
        ' WKaikoBetu and WKabeNagasa, and the width does not enter the number.
        If WKaikoHaba = 0 Then
            ' With no opening width the factor stays 1. KaikoKijunTairyoku then equals
            ' WKabeTiryoku even when KaikoKijunTairyokuChk is 1, so the opening step cannot move
            ' the wall into a lower band. Example: WKabeTiryoku 5 stays exactly 5 and uses the
            ' exact-5 rows.
            WKaikoTeigen = 1
        ElseIf WKaikoBetu = 1 Then
            ' Fix truncates. WKabeNagasa 0.9 gives 40 / 0.9 = 44.4, kept as 44, so the factor is
            ' 0.44. A WKabeNagasa above 40 gives 0.
            WKaikoTeigen = Fix(40 / WKabeNagasa) / 100

        Else
            ' Same with 20: WKabeNagasa 0.9 gives 22.2, so 0.22. Anything above 20 gives 0.
            WKaikoTeigen = Fix(20 / WKabeNagasa) / 100

        End If

        ' Only KaikoKijunTairyokuChk = 1 applies the opening factor. All band tests below read
        ' this value, so the opening reduction can move a wall into a lower band. Example:
        ' WKabeTiryoku 5 with WKaikoTeigen 0.44 gives 2.2, which lands in the 2-to-3 band instead
        ' of the exact-5 row.
        If KaikoKijunTairyokuChk = 1 Then
            ' The factor is not capped at 1. With WKaikoBetu 1, a WKabeNagasa of 0.25 gives 40 /
            ' 0.25 = 160, so the factor is 1.6 and this product raises the strength instead of
            ' reducing it. With WKaikoBetu other than 1, the same length gives 20 / 0.25 = 80, so
            ' the factor is 0.8.
            KaikoKijunTairyoku = WKaikoTeigen * WKabeTiryoku

        Else
            ' On this path the raw WKabeTiryoku chooses every band. WKaikoTeigen is still computed
            ' above and left set, but it has no effect on the joint or deterioration factors
            ' chosen here.
            KaikoKijunTairyoku = WKabeTiryoku

        End If

        ' TasetuTiku 2 calls KabeTairyokuTeigen2 in place of the joint tables below. This method
        ' does not assign WSetugoTeigen on that path. The deterioration step at KAI_2 still runs
        ' afterwards, using the KaikoKijunTairyoku computed above.
        If TasetuTiku = 2 Then  '横
            KabeTairyokuTeigen2()

        Else

            ' Kaidate and WWKaisu choose the joint table. Kaidate 0, and any Kaidate other than 1
            ' or 2, falls through to KAI_1. For WWKaisu 1 (Kaidate 1 or 2), both JokaiChk1 and
            ' JokaiChk2 True gives KAI_1, otherwise KAI_1_2. For Kaidate 2 with WWKaisu 2, both
            ' True gives KAI_1_1, otherwise KAI_1_2. Every other WWKaisu under Kaidate 1 or 2 goes
            ' to KAI_1_1.
            If Kaidate = 0 Then
            ElseIf Kaidate = 1 Then
                ' Under Kaidate 1, only WWKaisu 1 looks at JokaiChk1 and JokaiChk2. WWKaisu 2, 3
                ' or any other value reaches the GoTo KAI_1_1 below without testing either flag.
                If WWKaisu = 1 Then
                    If JokaiChk1 = True AndAlso JokaiChk2 = True Then
                        ' KAI_1 is the label right after this If block. Kaidate 0 reaches it by
                        ' falling through, so this jump and the fall-through share one table.
                        GoTo KAI_1

                    End If
                    ' Reached when either flag is False, for example JokaiChk1 True and JokaiChk2
                    ' False. KAI_1_2 then gives 1 for every strength up to 2.
                    GoTo KAI_1_2

                End If
                GoTo KAI_1_1

            ElseIf Kaidate = 2 Then
                If WWKaisu = 1 Then
                    If JokaiChk1 = True AndAlso JokaiChk2 = True Then
                        GoTo KAI_1

                    End If
                    GoTo KAI_1_2

                ElseIf WWKaisu = 2 Then
                    ' For Kaidate 2 with WWKaisu 2, the flags only choose between KAI_1_1 and
                    ' KAI_1_2 and never lead to KAI_1. From Kaidate 1 or 2, only WWKaisu 1 with
                    ' both flags True reaches KAI_1.
                    If JokaiChk1 = True AndAlso JokaiChk2 = True Then
                        GoTo KAI_1_1

                    End If
                    GoTo KAI_1_2

                End If
                ' Kaidate 2 with WWKaisu 3, 0 or any value other than 1 or 2 reaches KAI_1_1 here
                ' without a flag test.
                GoTo KAI_1_1

            End If

' KAI_1 picks WSetugoTeigen by strength band, then by the WKisoBunRui column, then by the
' WSetugoNo row. The bands are tested in this order: below 1, up to and including 2, below 3,
' exactly 3, below 5, exactly 5, below 7, and all the rest. Each branch therefore sees only values
' that failed every earlier test, and a negative strength takes the first branch.
KAI_1:

            ' Below 1 the joint factor is 1 for every foundation and joint type.
            If KaikoKijunTairyoku < 1 Then
                ' Example: WKabeTiryoku 2 with WKaikoTeigen 0.44 under KaikoKijunTairyokuChk 1
                ' gives 0.88. That value lands here and yields 1 whatever WKisoBunRui and
                ' WSetugoNo are.
                WSetugoTeigen = 1

            ElseIf KaikoKijunTairyoku <= 2 Then
                ' WKisoBunRui 1 and 2 have their own columns, and any other value uses the last
                ' one. Throughout KAI_1 and KAI_1_2, WSetugoNo 3 and every value other than 1 or 2
                ' get the same factor.
                If WKisoBunRui = 1 Then
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 1

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 1

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.7

                    Else
                        WSetugoTeigen = 0.7

                    End If
                ElseIf WKisoBunRui = 2 Then
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 0.85

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 0.85

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.7

                    Else
                        WSetugoTeigen = 0.7

                    End If
                Else
                    ' Any other WKisoBunRui gets 0.7 for every WSetugoNo in this band. That
                    ' includes WSetugoNo 1, which is 1 in the first column.
                    WSetugoTeigen = 0.7

                End If
            ElseIf KaikoKijunTairyoku < 3 Then
                If WKisoBunRui = 1 Then
                    If WSetugoNo = 1 Then
                        ' With WKisoBunRui 1, WSetugoNo 1 is 1 in every band of KAI_1, so its row
                        ' never needs interpolation.
                        WSetugoTeigen = 1

                    ElseIf WSetugoNo = 2 Then
                        TaityokuRitu = KaikoKijunTairyoku - 2
                        ' Between the fixed rows at 2 and 3 the factor is interpolated linearly.
                        ' The coefficient is the drop between the two row values as a Double (here
                        ' 1 - 0.9), so the formula meets the exact-3 row at 3. Fix(v * 100 + 0.01)
                        ' / 100 truncates to whole hundredths. The added 0.01 stops a value such
                        ' as 0.8, computed as 0.7999..., from dropping to 0.79. Example: 2.5 gives
                        ' 1 - 0.05 = 0.95.
                        WSetugoTeigen = Fix((1 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    ElseIf WSetugoNo = 3 Then
                        TaityokuRitu = KaikoKijunTairyoku - 2
                        ' WSetugoNo 3 falls from 0.7 at 2 to the exact-3 value of 0.6. Example:
                        ' 2.3 gives TaityokuRitu near 0.3, then 0.7 - 0.03 = 0.67, and 67.01
                        ' truncates to 0.67.
                        WSetugoTeigen = Fix((0.7 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    Else
                        TaityokuRitu = KaikoKijunTairyoku - 2
                        WSetugoTeigen = Fix((0.7 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    End If
                ElseIf WKisoBunRui = 2 Then
                    If WSetugoNo = 1 Then
                        ' For WKisoBunRui 2, WSetugoNo 1 is 0.85 at both 2 and 3. The value is
                        ' therefore fixed across this band, and TaityokuRitu is not written.
                        WSetugoTeigen = 0.85

                    ElseIf WSetugoNo = 2 Then
                        TaityokuRitu = KaikoKijunTairyoku - 2
                        ' Falls from 0.85 at 2 to 0.75 at 3. Example: 2.5 gives 0.85 - 0.05 = 0.8.
                        ' The added 0.01 keeps any tiny Double error below 80 from truncating the
                        ' result to 0.79.
                        WSetugoTeigen = Fix((0.85 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    ElseIf WSetugoNo = 3 Then
                        TaityokuRitu = KaikoKijunTairyoku - 2
                        WSetugoTeigen = Fix((0.7 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    Else
                        TaityokuRitu = KaikoKijunTairyoku - 2
                        WSetugoTeigen = Fix((0.7 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    End If
                Else
                    If WSetugoNo = 1 Then
                        ' In the last foundation column, WSetugoNo 1 and 2 are 0.7 at both 2 and
                        ' 3, so they stay fixed here. Only WSetugoNo 3 and the other values are
                        ' interpolated.
                        WSetugoTeigen = 0.7

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 0.7

                    ElseIf WSetugoNo = 3 Then
                        TaityokuRitu = KaikoKijunTairyoku - 2
                        ' In every band of KAI_1, the WSetugoNo 3 row and the row for other values
                        ' do not depend on WKisoBunRui. They give 0.7, then 0.7 falling to 0.6,
                        ' 0.6, 0.6 falling to 0.5, 0.5, 0.5 falling to 0.3, and 0.3, in the same
                        ' order in each column.
                        WSetugoTeigen = Fix((0.7 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    Else
                        TaityokuRitu = KaikoKijunTairyoku - 2
                        WSetugoTeigen = Fix((0.7 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    End If
                End If
            ElseIf KaikoKijunTairyoku = 3 Then
                ' At exactly 3 the table value is used directly. It equals what the formulas on
                ' both sides give at 3, so the exact Double comparison only skips the arithmetic
                ' and no step appears.
                If WKisoBunRui = 1 Then
                    If WSetugoNo = 1 Then
                        ' A product that misses 3 by a rounding error goes to a neighbouring
                        ' interpolated band. The formula there, with its added 0.01, truncates to
                        ' the same hundredth as this row. Example: 2.9999999999999996 with
                        ' WSetugoNo 2 still gives 0.9.
                        WSetugoTeigen = 1

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 0.9

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.6

                    Else
                        WSetugoTeigen = 0.6

                    End If
                ElseIf WKisoBunRui = 2 Then
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 0.85

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 0.75

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.6

                    Else
                        WSetugoTeigen = 0.6

                    End If
                Else
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 0.7

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 0.7

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.6

                    Else
                        WSetugoTeigen = 0.6

                    End If
                End If
            ElseIf KaikoKijunTairyoku < 5 Then
                If WKisoBunRui = 1 Then
                    If WSetugoNo = 1 Then
                        ' For the first column, WSetugoNo 1 stays at 1 from 3 to 5, so nothing is
                        ' interpolated.
                        WSetugoTeigen = 1

                    ElseIf WSetugoNo = 2 Then
                        ' The band from 3 to 5 is twice as wide, so dividing by 2 keeps
                        ' TaityokuRitu between 0 and 1. Example: 4 gives 0.5, then 0.9 - 0.025 =
                        ' 0.875, and 87.51 truncates to 0.87. A half hundredth is dropped, not
                        ' rounded up.
                        TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                        WSetugoTeigen = Fix((0.9 - (0.050000000000000044 * TaityokuRitu)) * 100 + 0.01) / 100

                    ElseIf WSetugoNo = 3 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                        ' WSetugoNo 3 goes from 0.6 at 3 down to 0.5 at 5. Example: 3.5 gives
                        ' TaityokuRitu 0.25, then 0.6 - 0.025 = 0.575, and 57.51 truncates to
                        ' 0.57.
                        WSetugoTeigen = Fix((0.6 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    Else
                        TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                        WSetugoTeigen = Fix((0.6 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    End If
                ElseIf WKisoBunRui = 2 Then
                    If WSetugoNo = 1 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                        ' For WKisoBunRui 2, even WSetugoNo 1 is interpolated in this band, from
                        ' 0.85 at 3 to 0.8 at 5. The coefficient 0.04999999999999993 is that drop
                        ' as a Double. Example: 4 gives 0.825, kept as 0.82.
                        WSetugoTeigen = Fix((0.85 - (0.04999999999999993 * TaityokuRitu)) * 100 + 0.01) / 100

                    ElseIf WSetugoNo = 2 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                        ' Falls from 0.75 at 3 to 0.7 at 5. Example: 4 gives 0.725, kept as 0.72.
                        WSetugoTeigen = Fix((0.75 - (0.050000000000000044 * TaityokuRitu)) * 100 + 0.01) / 100

                    ElseIf WSetugoNo = 3 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                        WSetugoTeigen = Fix((0.6 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    Else
                        TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                        WSetugoTeigen = Fix((0.6 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    End If

                Else
                    If WSetugoNo = 1 Then
                        ' In the last column, WSetugoNo 1 is 0.7 at both 3 and 5, so it stays
                        ' fixed.
                        WSetugoTeigen = 0.7

                    ElseIf WSetugoNo = 2 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                        ' Falls from 0.7 at 3 to 0.65 at 5. Example: 4.6 gives TaityokuRitu 0.8,
                        ' then 0.7 - 0.04 = 0.66.
                        WSetugoTeigen = Fix((0.7 - (0.04999999999999993 * TaityokuRitu)) * 100 + 0.01) / 100

                    ElseIf WSetugoNo = 3 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                        WSetugoTeigen = Fix((0.6 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    Else
                        TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                        WSetugoTeigen = Fix((0.6 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    End If
                End If

            ElseIf KaikoKijunTairyoku = 5 Then
                ' Exactly 5 works the same way: these values match the ends of the neighbouring
                ' formulas.
                If WKisoBunRui = 1 Then
                    If WSetugoNo = 1 Then
                        ' This row is reached only when the strength equals 5 exactly as a Double.
                        ' Two ways are WKabeTiryoku 5 with KaikoKijunTairyokuChk other than 1, or
                        ' a zero WKaikoHaba, which keeps the factor at 1.
                        WSetugoTeigen = 1

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 0.85

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.5

                    Else
                        WSetugoTeigen = 0.5

                    End If
                ElseIf WKisoBunRui = 2 Then
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 0.8

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 0.7

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.5

                    Else
                        WSetugoTeigen = 0.5

                    End If
                Else
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 0.7

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 0.65

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.5

                    Else
                        WSetugoTeigen = 0.5

                    End If
                End If

            ElseIf KaikoKijunTairyoku < 7 Then
                If WKisoBunRui = 1 Then
                    If WSetugoNo = 1 Then
                        ' For the first column, WSetugoNo 1 is still 1 between 5 and 7.
                        WSetugoTeigen = 1

                    ElseIf WSetugoNo = 2 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                        ' Same pattern from 5 to 7. At 7 the formula reaches the value of the
                        ' 7-and-above row, here 0.8.
                        WSetugoTeigen = Fix((0.85 - (0.04999999999999993 * TaityokuRitu)) * 100 + 0.01) / 100

                    ElseIf WSetugoNo = 3 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                        ' WSetugoNo 3 falls from 0.5 at 5 to 0.3 at 7, so the coefficient is 0.2.
                        ' Example: 6 gives TaityokuRitu 0.5, then 0.5 - 0.1 = 0.4.
                        WSetugoTeigen = Fix((0.5 - (0.2 * TaityokuRitu)) * 100 + 0.01) / 100

                    Else
                        TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                        WSetugoTeigen = Fix((0.5 - (0.2 * TaityokuRitu)) * 100 + 0.01) / 100

                    End If

                ElseIf WKisoBunRui = 2 Then
                    If WSetugoNo = 1 Then
                        ' For WKisoBunRui 2, WSetugoNo 1 and 2 are 0.8 and 0.7 at both 5 and 7, so
                        ' they stay fixed across this band.
                        WSetugoTeigen = 0.8

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 0.7

                    ElseIf WSetugoNo = 3 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                        WSetugoTeigen = Fix((0.5 - (0.2 * TaityokuRitu)) * 100 + 0.01) / 100

                    Else
                        TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                        WSetugoTeigen = Fix((0.5 - (0.2 * TaityokuRitu)) * 100 + 0.01) / 100

                    End If
                Else
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 0.7

                    ElseIf WSetugoNo = 2 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                        ' Falls from 0.65 at 5 to 0.6 at 7. Example: 6 gives 0.625, truncated to
                        ' 0.62.
                        WSetugoTeigen = Fix((0.65 - (0.050000000000000044 * TaityokuRitu)) * 100 + 0.01) / 100

                    ElseIf WSetugoNo = 3 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                        WSetugoTeigen = Fix((0.5 - (0.2 * TaityokuRitu)) * 100 + 0.01) / 100

                    Else
                        TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                        WSetugoTeigen = Fix((0.5 - (0.2 * TaityokuRitu)) * 100 + 0.01) / 100

                    End If
                End If
            Else
                ' From 7 upward the factors are fixed and do not fall further.
                If WKisoBunRui = 1 Then
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 1

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 0.8

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.3

                    Else
                        WSetugoTeigen = 0.3

                    End If
                ElseIf WKisoBunRui = 2 Then
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 0.8

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 0.7

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.3

                    Else
                        WSetugoTeigen = 0.3

                    End If
                Else
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 0.7

                    ElseIf WSetugoNo = 2 Then
                        ' In the last column, WSetugoNo 2 ends at 0.6 here, which is the end of
                        ' the 0.65-to-0.6 line above.
                        WSetugoTeigen = 0.6

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.3

                    Else
                        WSetugoTeigen = 0.3

                    End If
                End If
            End If
            ' GoTo KAI_2 skips KAI_1_1 and KAI_1_2. Falling through would overwrite WSetugoTeigen
            ' with a value from another table.
            GoTo KAI_2

' KAI_1_1 ignores WKisoBunRui. Unlike KAI_1 and KAI_1_2, it gives WSetugoNo values other than 1, 2
' and 3 their own, lower column: 0.35 at exactly 3, 0.2 at 7 and above. WSetugoNo 1 stays at 1 at
' every strength.
KAI_1_1:
            ' Like KAI_1, KAI_1_1 begins with a below-1 band that gives 1. Its band up to 2
            ' repeats the first column of KAI_1: 1, 1, 0.7 and 0.7.
            If KaikoKijunTairyoku < 1 Then
                WSetugoTeigen = 1

            ElseIf KaikoKijunTairyoku <= 2 Then
                If WSetugoNo = 1 Then
                    WSetugoTeigen = 1

                ElseIf WSetugoNo = 2 Then
                    WSetugoTeigen = 1

                ElseIf WSetugoNo = 3 Then
                    WSetugoTeigen = 0.7

                Else
                    WSetugoTeigen = 0.7

                End If
            ElseIf KaikoKijunTairyoku < 3 Then
                If WSetugoNo = 1 Then
                    WSetugoTeigen = 1

                ElseIf WSetugoNo = 2 Then
                    TaityokuRitu = KaikoKijunTairyoku - 2
                    ' WSetugoNo 2 falls twice as fast as in KAI_1, from 1 at 2 to 0.8 at 3.
                    ' Example: 2.5 gives 1 - 0.1 = 0.9.
                    WSetugoTeigen = Fix((1 - (0.19999999999999996 * TaityokuRitu)) * 100 + 0.01) / 100

                ElseIf WSetugoNo = 3 Then
                    TaityokuRitu = KaikoKijunTairyoku - 2
                    ' This is the same 0.7-to-0.6 line as the WSetugoNo 3 row of KAI_1.
                    WSetugoTeigen = Fix((0.7 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                Else
                    TaityokuRitu = KaikoKijunTairyoku - 2
                    ' This is the steepest slope: 0.7 at 2 down to 0.35 at 3. Example: 2.5 gives
                    ' 0.525, truncated to 0.52.
                    WSetugoTeigen = Fix((0.7 - (0.35 * TaityokuRitu)) * 100 + 0.01) / 100

                End If
            ElseIf KaikoKijunTairyoku = 3 Then
                If WSetugoNo = 1 Then
                    WSetugoTeigen = 1

                ElseIf WSetugoNo = 2 Then
                    WSetugoTeigen = 0.8

                ElseIf WSetugoNo = 3 Then
                    WSetugoTeigen = 0.6

                Else
                    ' This 0.35 is the end point of the steep 0.7-to-0.35 line in the band just
                    ' below.
                    WSetugoTeigen = 0.35

                End If
            ElseIf KaikoKijunTairyoku < 5 Then
                If WSetugoNo = 1 Then
                    WSetugoTeigen = 1

                ElseIf WSetugoNo = 2 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                    ' Falls from 0.8 at 3 to 0.65 at 5. Example: 4 gives 0.8 - 0.075 = 0.725, kept
                    ' as 0.72.
                    WSetugoTeigen = Fix((0.8 - (0.15000000000000002 * TaityokuRitu)) * 100 + 0.01) / 100

                ElseIf WSetugoNo = 3 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                    ' Falls from 0.6 at 3 to 0.45 at 5. Example: 4 gives 0.525, kept as 0.52.
                    WSetugoTeigen = Fix((0.6 - (0.14999999999999997 * TaityokuRitu)) * 100 + 0.01) / 100

                Else
                    TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                    ' Falls from 0.35 at 3 to 0.25 at 5. Example: 4 gives 0.3. If the Double lands
                    ' just under 30 after the multiply, the added 0.01 stops it from dropping to
                    ' 0.29.
                    WSetugoTeigen = Fix((0.35 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                End If
            ElseIf KaikoKijunTairyoku = 5 Then
                If WSetugoNo = 1 Then
                    WSetugoTeigen = 1

                ElseIf WSetugoNo = 2 Then
                    WSetugoTeigen = 0.65

                ElseIf WSetugoNo = 3 Then
                    WSetugoTeigen = 0.45

                Else
                    ' This 0.25 is where the line above ends and where the shallower line to 7
                    ' begins.
                    WSetugoTeigen = 0.25

                End If
            ElseIf KaikoKijunTairyoku < 7 Then
                If WSetugoNo = 1 Then
                    WSetugoTeigen = 1

                ElseIf WSetugoNo = 2 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    ' Falls from 0.65 at 5 to 0.5 at 7. Example: 6 gives 0.575, kept as 0.57.
                    WSetugoTeigen = Fix((0.65 - (0.15000000000000002 * TaityokuRitu)) * 100 + 0.01) / 100

                ElseIf WSetugoNo = 3 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    ' Falls from 0.45 at 5 to 0.35 at 7. Example: 6 gives 0.4.
                    WSetugoTeigen = Fix((0.45 - (0.10000000000000003 * TaityokuRitu)) * 100 + 0.01) / 100

                Else
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    ' This is the shallowest slope in KAI_1_1, from 0.25 at 5 to 0.2 at 7.
                    ' Example: 6 gives 0.225, kept as 0.22.
                    WSetugoTeigen = Fix((0.25 - (0.04999999999999999 * TaityokuRitu)) * 100 + 0.01) / 100

                End If
            Else
                If WSetugoNo = 1 Then
                    WSetugoTeigen = 1

                ElseIf WSetugoNo = 2 Then
                    WSetugoTeigen = 0.5

                ElseIf WSetugoNo = 3 Then
                    WSetugoTeigen = 0.35

                Else
                    ' This 0.2 is the lowest joint factor any table in this method assigns.
                    WSetugoTeigen = 0.2

                End If
            End If
            ' Skips KAI_1_2 for the same reason.
            GoTo KAI_2

' KAI_1_2 has no separate band below 1. Anything up to 2, including 0, gives 1.
KAI_1_2:
            ' KAI_1_2 is the mildest joint table. At 7 and above its lowest value is 0.6, where
            ' KAI_1 reaches 0.3 and KAI_1_1 reaches 0.2.
            If KaikoKijunTairyoku <= 2 Then
                WSetugoTeigen = 1

            ElseIf KaikoKijunTairyoku < 3 Then
                If WKisoBunRui = 1 Then
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 1

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 1

                    ElseIf WSetugoNo = 3 Then
                        TaityokuRitu = KaikoKijunTairyoku - 2
                        ' For WKisoBunRui 1, WSetugoNo 3 and the other values fall from 1 at 2 to
                        ' 0.8 at 3. Example: 2.5 gives 0.9.
                        WSetugoTeigen = Fix((1 - (0.19999999999999996 * TaityokuRitu)) * 100 + 0.01) / 100

                    Else
                        TaityokuRitu = KaikoKijunTairyoku - 2
                        WSetugoTeigen = Fix((1 - (0.19999999999999996 * TaityokuRitu)) * 100 + 0.01) / 100

                    End If
                ElseIf WKisoBunRui = 2 Then
                    If WSetugoNo = 1 Then
                        TaityokuRitu = KaikoKijunTairyoku - 2
                        ' For WKisoBunRui 2, WSetugoNo 1 and 2 fall from 1 to 0.9, while WSetugoNo
                        ' 3 and the other values fall from 1 to 0.8.
                        WSetugoTeigen = Fix((1 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    ElseIf WSetugoNo = 2 Then
                        TaityokuRitu = KaikoKijunTairyoku - 2
                        WSetugoTeigen = Fix((1 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    ElseIf WSetugoNo = 3 Then
                        TaityokuRitu = KaikoKijunTairyoku - 2
                        WSetugoTeigen = Fix((1 - (0.19999999999999996 * TaityokuRitu)) * 100 + 0.01) / 100

                    Else
                        TaityokuRitu = KaikoKijunTairyoku - 2
                        WSetugoTeigen = Fix((1 - (0.19999999999999996 * TaityokuRitu)) * 100 + 0.01) / 100

                    End If
                Else
                    ' In the last foundation column, every WSetugoNo uses the same formula, from 1
                    ' down to 0.8. The exact-3 row below is 0.8 for all of them.
                    If WSetugoNo = 1 Then
                        TaityokuRitu = KaikoKijunTairyoku - 2
                        WSetugoTeigen = Fix((1 - (0.19999999999999996 * TaityokuRitu)) * 100 + 0.01) / 100

                    ElseIf WSetugoNo = 2 Then
                        TaityokuRitu = KaikoKijunTairyoku - 2
                        WSetugoTeigen = Fix((1 - (0.19999999999999996 * TaityokuRitu)) * 100 + 0.01) / 100

                    ElseIf WSetugoNo = 3 Then
                        TaityokuRitu = KaikoKijunTairyoku - 2
                        WSetugoTeigen = Fix((1 - (0.19999999999999996 * TaityokuRitu)) * 100 + 0.01) / 100

                    Else
                        TaityokuRitu = KaikoKijunTairyoku - 2
                        WSetugoTeigen = Fix((1 - (0.19999999999999996 * TaityokuRitu)) * 100 + 0.01) / 100

                    End If
                End If
            ElseIf KaikoKijunTairyoku = 3 Then
                If WKisoBunRui = 1 Then
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 1

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 1

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.8

                    Else
                        WSetugoTeigen = 0.8

                    End If
                ElseIf WKisoBunRui = 2 Then
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 0.9

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 0.9

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.8

                    Else
                        WSetugoTeigen = 0.8

                    End If
                Else
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 0.8

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 0.8

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.8

                    Else
                        WSetugoTeigen = 0.8

                    End If
                End If
            ElseIf KaikoKijunTairyoku < 5 Then
                If WKisoBunRui = 1 Then
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 1

                    ElseIf WSetugoNo = 2 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                        ' Falls from 1 at 3 to 0.9 at 5. Example: 4 gives 0.95.
                        WSetugoTeigen = Fix((1 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    ElseIf WSetugoNo = 3 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                        ' Falls from 0.8 at 3 to 0.7 at 5. The coefficient 0.10000000000000009 is
                        ' 0.8 - 0.7 as a Double. Example: 4 gives 0.75.
                        WSetugoTeigen = Fix((0.8 - (0.10000000000000009 * TaityokuRitu)) * 100 + 0.01) / 100

                    Else
                        TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                        WSetugoTeigen = Fix((0.8 - (0.10000000000000009 * TaityokuRitu)) * 100 + 0.01) / 100

                    End If
                ElseIf WKisoBunRui = 2 Then
                    If WSetugoNo = 1 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                        ' Falls from 0.9 at 3 to 0.85 at 5. Example: 4 gives 0.875, kept as 0.87.
                        WSetugoTeigen = Fix((0.9 - (0.050000000000000044 * TaityokuRitu)) * 100 + 0.01) / 100

                    ElseIf WSetugoNo = 2 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                        WSetugoTeigen = Fix((0.9 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    ElseIf WSetugoNo = 3 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                        WSetugoTeigen = Fix((0.8 - (0.10000000000000009 * TaityokuRitu)) * 100 + 0.01) / 100

                    Else
                        TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                        WSetugoTeigen = Fix((0.8 - (0.10000000000000009 * TaityokuRitu)) * 100 + 0.01) / 100

                    End If
                Else
                    ' Here the last column skips the WSetugoNo test: every joint falls from 0.8 at
                    ' 3 to 0.7 at 5.
                    TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                    WSetugoTeigen = Fix((0.8 - (0.10000000000000009 * TaityokuRitu)) * 100 + 0.01) / 100

                End If
            ElseIf KaikoKijunTairyoku = 5 Then
                If WKisoBunRui = 1 Then
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 1

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 0.9

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.7

                    Else
                        WSetugoTeigen = 0.7

                    End If
                ElseIf WKisoBunRui = 2 Then
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 0.85

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 0.8

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.7

                    Else
                        WSetugoTeigen = 0.7

                    End If
                Else
                    If WSetugoNo = 1 Then
                        ' At exactly 5 the last column is 0.7 for every joint. This matches the
                        ' end of the shared formula in the band below.
                        WSetugoTeigen = 0.7

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 0.7

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.7

                    Else
                        WSetugoTeigen = 0.7

                    End If
                End If
            ElseIf KaikoKijunTairyoku < 7 Then
                If WKisoBunRui = 1 Then
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 1

                    ElseIf WSetugoNo = 2 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                        ' Falls from 0.9 at 5 to 0.8 at 7. Example: 6 gives 0.85.
                        WSetugoTeigen = Fix((0.9 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    ElseIf WSetugoNo = 3 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                        WSetugoTeigen = Fix((0.7 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    Else
                        TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                        WSetugoTeigen = Fix((0.7 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    End If
                ElseIf WKisoBunRui = 2 Then
                    If WSetugoNo = 1 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                        ' Falls from 0.85 at 5 to 0.8 at 7. Example: 6 gives 0.825, kept as 0.82.
                        WSetugoTeigen = Fix((0.85 - (0.04999999999999993 * TaityokuRitu)) * 100 + 0.01) / 100

                    ElseIf WSetugoNo = 2 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                        WSetugoTeigen = Fix((0.8 - (0.10000000000000009 * TaityokuRitu)) * 100 + 0.01) / 100

                    ElseIf WSetugoNo = 3 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                        WSetugoTeigen = Fix((0.7 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    Else
                        TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                        WSetugoTeigen = Fix((0.7 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                    End If
                Else
                    ' For the last column, every joint falls from 0.7 at 5 to 0.6 at 7 with one
                    ' formula.
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    WSetugoTeigen = Fix((0.7 - (0.09999999999999998 * TaityokuRitu)) * 100 + 0.01) / 100

                End If
            Else
                If WKisoBunRui = 1 Then
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 1

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 0.8

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.6

                    Else
                        WSetugoTeigen = 0.6

                    End If
                ElseIf WKisoBunRui = 2 Then
                    If WSetugoNo = 1 Then
                        WSetugoTeigen = 0.8

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 0.7

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.6

                    Else
                        WSetugoTeigen = 0.6

                    End If
                Else
                    If WSetugoNo = 1 Then
                        ' From 7 upward, the last column is 0.6 for every joint. That value is
                        ' also the floor of the whole KAI_1_2 table.
                        WSetugoTeigen = 0.6

                    ElseIf WSetugoNo = 2 Then
                        WSetugoTeigen = 0.6

                    ElseIf WSetugoNo = 3 Then
                        WSetugoTeigen = 0.6

                    Else
                        WSetugoTeigen = 0.6

                    End If
                End If
            End If

        End If

' KAI_2 is reached by GoTo from KAI_1 and KAI_1_1. It is reached by falling through End If from
' KAI_1_2 and from the TasetuTiku 2 path. It sets only WRekaTeigen and does not read
' WSetugoTeigen, so the deterioration factor depends on the strength band and the routing flags
' alone.
KAI_2:

        ' Both branches use the same two deterioration tables, a stricter one and a milder one.
        ' Only the rule that picks between the tables differs.
        If RekkaTeigenChk = False Then
            ' With RekkaTeigenChk False, the choice ignores JokaiChk1 and JokaiChk2. Kaidate 0, or
            ' WWKaisu one above Kaidate (1 and 2, or 2 and 3), takes the stricter table. Any other
            ' pairing takes the milder one, where everything below 2.5 stays at 1.
            If Kaidate = 0 Or (Kaidate = 1 And WWKaisu = 2) Or (Kaidate = 2 And WWKaisu = 3) Then
                ' Example: Kaidate 1 with WWKaisu 2, strength 3 and WRekaNo 3 gives 0.35 here,
                ' where the milder table would give 0.8.
                If KaikoKijunTairyoku < 2.5 Then
                    ' Deterioration works in steps, with no interpolation. The bands are below
                    ' 2.5, 2.5 to under 4, 4 to under 6, and 6 and above, and each value holds
                    ' across its whole band. WRekaNo 3 and any value other than 1 or 2 take the
                    ' Else value.
                    If WRekaNo = 1 Then
                        WRekaTeigen = 1

                    ElseIf WRekaNo = 2 Then
                        WRekaTeigen = 0.85
                    Else
                        WRekaTeigen = 0.7

                    End If
                ElseIf KaikoKijunTairyoku < 4 Then
                    If WRekaNo = 1 Then
                        WRekaTeigen = 1
                    ElseIf WRekaNo = 2 Then
                        WRekaTeigen = 0.7
                    Else
                        WRekaTeigen = 0.35

                    End If
                ElseIf KaikoKijunTairyoku < 6 Then
                    If WRekaNo = 1 Then
                        WRekaTeigen = 1
                    ElseIf WRekaNo = 2 Then
                        WRekaTeigen = 0.6
                    Else
                        WRekaTeigen = 0.25

                    End If
                Else
                    If WRekaNo = 1 Then
                        WRekaTeigen = 1
                    ElseIf WRekaNo = 2 Then
                        WRekaTeigen = 0.6
                    Else
                        ' This 0.2 is the lowest deterioration factor, used for strength 6 and
                        ' above with WRekaNo other than 1 or 2.
                        WRekaTeigen = 0.2

                    End If
                End If
            Else
                ' Milder table: below 2.5 there is no reduction for any WRekaNo.
                If KaikoKijunTairyoku < 2.5 Then
                    ' Example: Kaidate 1 with WWKaisu 1 and strength 3 lands in the next band, so
                    ' WRekaNo 2 gives 0.9.
                    WRekaTeigen = 1

                ElseIf KaikoKijunTairyoku < 4 Then
                    If WRekaNo = 1 Then
                        WRekaTeigen = 1
                    ElseIf WRekaNo = 2 Then
                        WRekaTeigen = 0.9
                    Else
                        WRekaTeigen = 0.8

                    End If
                ElseIf KaikoKijunTairyoku < 6 Then
                    If WRekaNo = 1 Then
                        WRekaTeigen = 1
                    ElseIf WRekaNo = 2 Then
                        WRekaTeigen = 0.8
                    Else
                        WRekaTeigen = 0.7

                    End If

                Else
                    If WRekaNo = 1 Then
                        WRekaTeigen = 1
                    ElseIf WRekaNo = 2 Then
                        WRekaTeigen = 0.8
                    Else
                        WRekaTeigen = 0.6
                    End If
                End If
            End If
        Else

            ' With RekkaTeigenChk True, the table follows the same JokaiChk test as the joint
            ' routing. Kaidate 1 with WWKaisu 1, or Kaidate 2 with WWKaisu 1 or 2, goes to the
            ' milder KAI_2_1 unless JokaiChk1 and JokaiChk2 are both True. Everything else,
            ' including Kaidate 0, uses the stricter table below.
            If Kaidate = 0 Then
            ElseIf Kaidate = 1 Then
                ' Kaidate 1 with WWKaisu 2 or more has no GoTo here and stays in the stricter
                ' table. The joint routing sends those same cases to KAI_1_1.
                If WWKaisu = 1 Then
                    If Not (JokaiChk1 = True AndAlso JokaiChk2 = True) Then
                        GoTo KAI_2_1

                    End If
                End If
            ElseIf Kaidate = 2 Then
                If WWKaisu = 1 Then
                    If Not (JokaiChk1 = True AndAlso JokaiChk2 = True) Then
                        GoTo KAI_2_1

                    End If
                ElseIf WWKaisu = 2 Then
                    ' Kaidate 2 with WWKaisu 3 or any other value has no test here, so it also
                    ' uses the stricter table.
                    If Not (JokaiChk1 = True AndAlso JokaiChk2 = True) Then
                        GoTo KAI_2_1

                    End If
                End If
            End If

            ' Stricter table, with the same values as the one used when RekkaTeigenChk is False.
            If KaikoKijunTairyoku < 2.5 Then
                ' Reached by Kaidate 0, by any Kaidate other than 1 or 2, and by the Kaidate 1 or
                ' 2 cases where both flags are True or where WWKaisu has no GoTo above.
                If WRekaNo = 1 Then
                    WRekaTeigen = 1

                ElseIf WRekaNo = 2 Then
                    WRekaTeigen = 0.85

                Else
                    WRekaTeigen = 0.7

                End If
            ElseIf KaikoKijunTairyoku < 4 Then
                If WRekaNo = 1 Then
                    WRekaTeigen = 1

                ElseIf WRekaNo = 2 Then
                    WRekaTeigen = 0.7

                Else
                    WRekaTeigen = 0.35

                End If
            ElseIf KaikoKijunTairyoku < 6 Then
                If WRekaNo = 1 Then
                    WRekaTeigen = 1

                ElseIf WRekaNo = 2 Then
                    WRekaTeigen = 0.6

                Else
                    WRekaTeigen = 0.25

                End If
            Else
                If WRekaNo = 1 Then
                    WRekaTeigen = 1

                ElseIf WRekaNo = 2 Then
                    WRekaTeigen = 0.6

                Else
                    WRekaTeigen = 0.2

                End If
            End If
            ' Exit Sub keeps control from falling into KAI_2_1, which would overwrite WRekaTeigen
            ' with the milder table.
            Exit Sub
' KAI_2_1 is reached only by the three GoTo statements above. After its table, control runs
' through End If to the end of the method.
KAI_2_1:

            ' Milder table, with the same values as the one used when RekkaTeigenChk is False.
            If KaikoKijunTairyoku < 2.5 Then
                ' Below 2.5 the factor is 1 for any WRekaNo. This includes zero and negative
                ' strengths.
                WRekaTeigen = 1

            ElseIf KaikoKijunTairyoku < 4 Then
                If WRekaNo = 1 Then
                    WRekaTeigen = 1

                ElseIf WRekaNo = 2 Then
                    WRekaTeigen = 0.9

                Else
                    WRekaTeigen = 0.8

                End If
            ElseIf KaikoKijunTairyoku < 6 Then
                If WRekaNo = 1 Then
                    WRekaTeigen = 1

                ElseIf WRekaNo = 2 Then
                    WRekaTeigen = 0.8

                Else
                    WRekaTeigen = 0.7

                End If
            Else
                If WRekaNo = 1 Then
                    WRekaTeigen = 1

                ElseIf WRekaNo = 2 Then
                    WRekaTeigen = 0.8

                Else
                    WRekaTeigen = 0.6

                End If
            End If

        End If

    End Sub

End Module
