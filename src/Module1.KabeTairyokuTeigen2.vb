Option Strict Off
Option Explicit On
Partial Module Module1

    ''' <summary>
    ''' Fills a(0), a(1) and a(2) with the factor at SekisetuHukasa 1 or less, exactly 2, and 2.5 or
    ''' more, then blends them by SekisetuHukasa into WSetugoTeigen. There are three table sets. The
    ''' first is the unlabelled Select after the dispatch, followed by labels 60 and 80. The second
    ''' is labels 20, 65 and 85, and the third is labels 40, 70 and 90. All three end at label 100.
    ''' Each value comes from table points at KaikoKijunTairyoku 2 or less, 3, 5 and 7 or more, with
    ''' linear interpolation in between.
    ''' </summary>
    Public Sub KabeTairyokuTeigen2()
        ' These are Object-typed, so under Option Strict Off the arithmetic below is late-bound.
        ' It mixes the Integer 1 with the Double table values stored here.
        Dim a(2) As Object
        ' b holds the fraction used by the snow-depth blend at label 100, as TaityokuRitu does for
        ' the table lookups. Unlike TaityokuRitu it is local, so nothing outside the method sees
        ' it.
        Dim b As Object
        ' These zeros never reach the result. Every block ends in a catch-all arm that sets its
        ' element of a.
        a(0) = 0
        a(1) = 0
        a(2) = 0
        ' b is read only in the two interpolating arms of the blend, and each of them sets it
        ' first, so this start value never reaches WSetugoTeigen.
        b = 0
        ' Chooses the table set. Kaidate 1 with WWKaisu other than 1 goes to label 20 whatever the
        ' JokaiChk flags are. With WWKaisu 1, under Kaidate 1 or 2, both JokaiChk flags must be
        ' true to stay in the first set; otherwise control goes to label 40. Kaidate 2 with
        ' WWKaisu 2 goes to label 40 unless both flags are true, in which case it goes to label
        ' 20. Any other WWKaisu under Kaidate 2 goes to label 20. Kaidate 0 and any Kaidate other
        ' than 1 or 2 use the first set.
        Select Case Kaidate
            ' Kaidate 0 matches this empty arm and does nothing, which has the same effect as
            ' matching no arm at all.
            Case 0
            Case 1
                If WWKaisu <> 1 Then GoTo 20
                ' When both flags are true no jump is taken, so control leaves the Select and
                ' drops into the first set's Select on KaikoKijunTairyoku.
                If Not (JokaiChk1 = True AndAlso JokaiChk2 = True) Then GoTo 40
            Case 2
                ' This test is the same one the Kaidate 1 arm applies, so with WWKaisu 1, Kaidate
                ' 1 and Kaidate 2 route the same way.
                If WWKaisu = 1 Then
                    If Not (JokaiChk1 = True AndAlso JokaiChk2 = True) Then GoTo 40
                Else
                    ' Under Kaidate 2, the JokaiChk flags are read only when WWKaisu is 1 or 2.
                    ' With WWKaisu 2 both outcomes leave the first set.
                    If WWKaisu <> 2 Then GoTo 20
                    If Not (JokaiChk1 = True AndAlso JokaiChk2 = True) Then GoTo 40
                    ' Without this jump, the both-flags case for WWKaisu 2 would leave the Select
                    ' and run the first table set instead of label 20.
                    GoTo 20
                End If
        End Select
        ' This is the first set, and a(0) holds the value for snow depth 1 or less. Case order
        ' matters here, because each Is test only catches values not taken by an earlier Case. Is
        ' < 5 sees only 3 < KaikoKijunTairyoku < 5, because exactly 3 is matched first. Moving a
        ' Case changes which formula runs.
        Select Case KaikoKijunTairyoku
            ' KaikoKijunTairyoku at or below 2, including zero and negatives, gives a flat 1
            ' whatever WKisoBunRui and WSetugoNo are. All nine table blocks give 1 at this bound.
            Case Is <= 2
                a(0) = 1
            ' Only 2 < KaikoKijunTairyoku < 3 arrives here, so the ratio KaikoKijunTairyoku - 2
            ' stays strictly between 0 and 1.
            Case Is < 3
                ' In this block, a WSetugoNo other than 1, 2 or 3 gets the same value as 3. A
                ' WKisoBunRui other than 1 or 2 takes the Case Else row.
                Select Case WKisoBunRui
                    ' The table value at 2 is 1 for every combination, so each formula in this
                    ' range starts at 1 and subtracts part of the drop to the Case 3 value.
                    Case 1
                        Select Case WSetugoNo
                            Case 1
                                ' The Case 3 row also gives 1 for this pair, so there is nothing
                                ' to interpolate.
                                a(0) = 1
                            Case 2
                                ' TaityokuRitu is not declared in this method, so it lives outside
                                ' it. Every interpolating branch overwrites it, and the value from
                                ' the last one run remains after the call.
                                TaityokuRitu = KaikoKijunTairyoku - 2
                                ' This interpolates from 1 at KaikoKijunTairyoku 2 to 0.9 at 3,
                                ' and the slope constant is 1 - 0.9 as a double. Fix(100 * x +
                                ' 0.01) / 100 cuts the result to two decimals. The added 0.01
                                ' carries a product that lands just under a whole number, such as
                                ' 94.99999999, up to 95 before Fix, so it is not cut to 94. It
                                ' truncates rather than rounds: at 2.5 with the 0.25 slope below,
                                ' 0.875 becomes 87.51, then 87, then 0.87.
                                a(0) = Fix(100 * (1 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                            Case 3
                                TaityokuRitu = KaikoKijunTairyoku - 2
                                ' KaikoKijunTairyoku 2.4 gives a ratio of 0.4 and 1 - 0.25 * 0.4 =
                                ' 0.9. Then 100 times that plus 0.01 is 90.01, Fix gives 90, and
                                ' a(0) is 0.9. At 3 the line would reach 0.75, the Case 3 value
                                ' for this pair.
                                a(0) = Fix(100 * (1 - 0.25 * TaityokuRitu) + 0.01) / 100
                            Case Else
                                TaityokuRitu = KaikoKijunTairyoku - 2
                                ' This is the same formula as WSetugoNo 3, so any unlisted
                                ' WSetugoNo is treated as 3 in this range.
                                a(0) = Fix(100 * (1 - 0.25 * TaityokuRitu) + 0.01) / 100
                        End Select
                    Case 2
                        Select Case WSetugoNo
                            Case 1
                                TaityokuRitu = KaikoKijunTairyoku - 2
                                ' The slope is 1 - 0.85, so the line meets 0.85, the Case 3 value
                                ' for WKisoBunRui 2 with WSetugoNo 1.
                                a(0) = Fix(100 * (1 - 0.15000000000000002 * TaityokuRitu) + 0.01) / 100
                            Case 2
                                TaityokuRitu = KaikoKijunTairyoku - 2
                                ' The slope is 1 - 0.8, ending at the Case 3 value 0.8 for this
                                ' pair.
                                a(0) = Fix(100 * (1 - 0.19999999999999996 * TaityokuRitu) + 0.01) / 100
                            Case 3
                                TaityokuRitu = KaikoKijunTairyoku - 2
                                a(0) = Fix(100 * (1 - 0.25 * TaityokuRitu) + 0.01) / 100
                            Case Else
                                TaityokuRitu = KaikoKijunTairyoku - 2
                                a(0) = Fix(100 * (1 - 0.25 * TaityokuRitu) + 0.01) / 100
                        End Select
                    Case Else
                        TaityokuRitu = KaikoKijunTairyoku - 2
                        ' When WKisoBunRui is neither 1 nor 2, WSetugoNo is not read in this
                        ' range. The line ends at the flat 0.75 of the matching Case 3 arm.
                        a(0) = Fix(100 * (1 - 0.25 * TaityokuRitu) + 0.01) / 100
                End Select
            ' Exact 3 takes the table values directly, with no truncation step. A value only
            ' slightly below or above 3 takes the neighbouring interpolating arm instead.
            Case 3
                Select Case WKisoBunRui
                    Case 1
                        Select Case WSetugoNo
                            Case 1
                                a(0) = 1
                            Case 2
                                a(0) = 0.9
                            Case 3
                                a(0) = 0.75
                            Case Else
                                ' An unlisted WSetugoNo gets the same value as 3, as in every row
                                ' of this set.
                                a(0) = 0.75
                        End Select
                    Case 2
                        Select Case WSetugoNo
                            Case 1
                                a(0) = 0.85
                            Case 2
                                a(0) = 0.8
                            Case 3
                                a(0) = 0.75
                            Case Else
                                a(0) = 0.75
                        End Select
                    Case Else
                        ' Any WKisoBunRui other than 1 or 2 gets 0.75 for every WSetugoNo at this
                        ' point.
                        a(0) = 0.75
                End Select
            Case Is < 5
                Select Case WKisoBunRui
                    Case 1
                        Select Case WSetugoNo
                            Case 1
                                ' In this set, WKisoBunRui 1 with WSetugoNo 1 gives 1 at every
                                ' table point, so its branches never interpolate.
                                a(0) = 1
                            Case 2
                                ' Between 3 and 5 the table step is 2, so the distance is halved.
                                ' KaikoKijunTairyoku 4 gives 0.5, and 0.9 - 0.05 * 0.5 = 0.875 is
                                ' cut to 0.87.
                                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                                a(0) = Fix(100 * (0.9 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
                            Case 3
                                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                                ' The slope is 0.75 - 0.65. KaikoKijunTairyoku 4.5 gives a ratio
                                ' of 0.75, and 0.75 - 0.075 = 0.675, which is cut to 0.67.
                                a(0) = Fix(100 * (0.75 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                            Case Else
                                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                                a(0) = Fix(100 * (0.75 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                        End Select
                    Case 2
                        Select Case WSetugoNo
                            Case 1
                                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                                ' The slope is 0.85 - 0.8, reaching 0.8, the Case 5 value for this
                                ' pair.
                                a(0) = Fix(100 * (0.85 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
                            Case 2
                                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                                ' The slope is 0.8 - 0.7. At 4 the ratio is 0.5, giving 0.75,
                                ' which is 75.01 before Fix and 0.75 after.
                                a(0) = Fix(100 * (0.8 - 0.10000000000000009 * TaityokuRitu) + 0.01) / 100
                            Case 3
                                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                                a(0) = Fix(100 * (0.75 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                            Case Else
                                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                                a(0) = Fix(100 * (0.75 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                        End Select
                    Case Else
                        ' This arm splits on WSetugoNo with If/ElseIf, and it picks the same
                        ' branch that a Select on those values would.
                        If WSetugoNo = 1 Then
                            TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                            ' The slope is 0.75 - 0.7, ending at 0.7, the Case 5 value for this
                            ' row.
                            a(0) = Fix(100 * (0.75 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
                        ElseIf WSetugoNo = 2 Then
                            TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                            a(0) = Fix(100 * (0.75 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                        ElseIf WSetugoNo = 3 Then
                            TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                            a(0) = Fix(100 * (0.75 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                        Else
                            TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                            ' An unlisted WSetugoNo takes the same formula as WSetugoNo 3.
                            a(0) = Fix(100 * (0.75 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                        End If
                End Select
            ' Exact 5 again uses the table values without Fix. Only a value equal to 5 lands here.
            Case 5
                Select Case WKisoBunRui
                    Case 1
                        Select Case WSetugoNo
                            Case 1
                                a(0) = 1
                            Case 2
                                a(0) = 0.85
                            Case 3
                                a(0) = 0.65
                            Case Else
                                a(0) = 0.65
                        End Select
                    Case 2
                        Select Case WSetugoNo
                            Case 1
                                a(0) = 0.8
                            Case 2
                                a(0) = 0.7
                            Case 3
                                a(0) = 0.65
                            Case Else
                                a(0) = 0.65
                        End Select
                    ' At 3 the row for other WKisoBunRui is a flat 0.75. At 5 that row depends on
                    ' WSetugoNo.
                    Case Else
                        Select Case WSetugoNo
                            Case 1
                                a(0) = 0.7
                            Case 2
                                a(0) = 0.65
                            Case 3
                                a(0) = 0.65
                            Case Else
                                a(0) = 0.65
                        End Select
                End Select
            ' Only 5 < KaikoKijunTairyoku < 7 arrives here, because exact 5 is matched above. The
            ' ratio (KaikoKijunTairyoku - 5) / 2 therefore lies between 0 and 1.
            Case Is < 7
                Select Case WKisoBunRui
                    Case 1
                        Select Case WSetugoNo
                            Case 1
                                a(0) = 1
                            Case 2
                                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                                ' The slope is 0.85 - 0.8. KaikoKijunTairyoku 6 gives a ratio of
                                ' 0.5 and 0.825, which is cut to 0.82.
                                a(0) = Fix(100 * (0.85 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
                            Case 3
                                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                                ' The slope is 0.65 - 0.35, so at 7 this reaches the 0.35 used
                                ' from 7 upward.
                                a(0) = Fix(100 * (0.65 - 0.30000000000000004 * TaityokuRitu) + 0.01) / 100
                            Case Else
                                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                                a(0) = Fix(100 * (0.65 - 0.30000000000000004 * TaityokuRitu) + 0.01) / 100
                        End Select
                    Case 2
                        Select Case WSetugoNo
                            Case 1
                                ' This stays constant because the table value is 0.8 both at 5 and
                                ' at 7 or more for this combination. There is nothing to
                                ' interpolate.
                                a(0) = 0.8
                            Case 2
                                ' The table value is 0.7 both at 5 and from 7 upward for this
                                ' pair, so it is constant.
                                a(0) = 0.7
                            Case 3
                                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                                a(0) = Fix(100 * (0.65 - 0.30000000000000004 * TaityokuRitu) + 0.01) / 100
                            Case Else
                                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                                a(0) = Fix(100 * (0.65 - 0.30000000000000004 * TaityokuRitu) + 0.01) / 100
                        End Select
                    Case Else
                        If WSetugoNo = 1 Then
                            ' The value is a flat 0.7, because this row holds 0.7 both at 5 and
                            ' from 7 upward.
                            a(0) = 0.7
                        ElseIf WSetugoNo = 2 Then
                            TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                            ' The slope is 0.65 - 0.6, ending at the flat 0.6 used from 7 upward
                            ' for this row.
                            a(0) = Fix(100 * (0.65 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
                        ElseIf WSetugoNo = 3 Then
                            TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                            a(0) = Fix(100 * (0.65 - 0.30000000000000004 * TaityokuRitu) + 0.01) / 100
                        Else
                            TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                            a(0) = Fix(100 * (0.65 - 0.30000000000000004 * TaityokuRitu) + 0.01) / 100
                        End If
                End Select
            ' KaikoKijunTairyoku of 7 or more, including values well above 7, takes these flat
            ' values. Nothing extrapolates past the last table point.
            Case Else
                ' These arms use If/ElseIf, but each one still ends in an Else, so a(0) is set for
                ' every WSetugoNo.
                Select Case WKisoBunRui
                    Case 1
                        If WSetugoNo = 1 Then
                            a(0) = 1
                        ElseIf WSetugoNo = 2 Then
                            a(0) = 0.8
                        ElseIf WSetugoNo = 3 Then
                            a(0) = 0.35
                        Else
                            a(0) = 0.35
                        End If
                    Case 2
                        If WSetugoNo = 1 Then
                            a(0) = 0.8
                        ElseIf WSetugoNo = 2 Then
                            a(0) = 0.7
                        ElseIf WSetugoNo = 3 Then
                            a(0) = 0.35
                        Else
                            a(0) = 0.35
                        End If
                    Case Else
                        If WSetugoNo = 1 Then
                            a(0) = 0.7
                        ElseIf WSetugoNo = 2 Then
                            a(0) = 0.6
                        ElseIf WSetugoNo = 3 Then
                            a(0) = 0.35
                        Else
                            a(0) = 0.35
                        End If
                End Select
        End Select
        ' Skips the label 20 and label 40 blocks, which belong to the other sets. Falling through
        ' would overwrite a(0) with another set's value.
        GoTo 60
20:     If KaikoKijunTairyoku <= 2 Then
            ' This is label 20, the second set. It is keyed only on WSetugoNo, and WKisoBunRui is
            ' not read in any of this set's three blocks.
            a(0) = 1
        ElseIf KaikoKijunTairyoku < 3 Then
            ' In the second set, WSetugoNo 1 gives 1 at every table point.
            If WSetugoNo = 1 Then
                a(0) = 1
            ElseIf WSetugoNo = 2 Then
                TaityokuRitu = KaikoKijunTairyoku - 2
                ' This is the first set's WKisoBunRui 1 formula for this range, applied here
                ' whatever WKisoBunRui is.
                a(0) = Fix(100 * (1 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
            ElseIf WSetugoNo = 3 Then
                TaityokuRitu = KaikoKijunTairyoku - 2
                ' The line runs from 1 down to 0.75, the exact-3 value for WSetugoNo 3 in this
                ' set.
                a(0) = Fix(100 * (1 - 0.25 * TaityokuRitu) + 0.01) / 100
            Else
                TaityokuRitu = KaikoKijunTairyoku - 2
                a(0) = Fix(100 * (1 - 0.25 * TaityokuRitu) + 0.01) / 100
            End If
        ElseIf KaikoKijunTairyoku = 3 Then
            If WSetugoNo = 1 Then
                a(0) = 1
            ElseIf WSetugoNo = 2 Then
                a(0) = 0.9
            ElseIf WSetugoNo = 3 Then
                a(0) = 0.75
            Else
                a(0) = 0.75
            End If
        ElseIf KaikoKijunTairyoku < 5 Then
            If WSetugoNo = 1 Then
                a(0) = 1
            ElseIf WSetugoNo = 2 Then
                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                ' The slope is 0.9 - 0.85, ending at 0.85, the label 20 value at 5 for WSetugoNo
                ' 2.
                a(0) = Fix(100 * (0.9 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
            ElseIf WSetugoNo = 3 Then
                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                ' The slope is 0.75 - 0.65. KaikoKijunTairyoku 4.5 gives 0.675, which is cut to
                ' 0.67.
                a(0) = Fix(100 * (0.75 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
            Else
                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                ' Unlike the first set, the Else arm here has its own values rather than repeating
                ' those of WSetugoNo 3.
                a(0) = Fix(100 * (0.75 - 0.15000000000000002 * TaityokuRitu) + 0.01) / 100
            End If
        ElseIf KaikoKijunTairyoku = 5 Then
            If WSetugoNo = 1 Then
                a(0) = 1
            ElseIf WSetugoNo = 2 Then
                a(0) = 0.85
            ElseIf WSetugoNo = 3 Then
                a(0) = 0.65
            Else
                ' An unlisted WSetugoNo gets 0.6 at 5, which is below the 0.65 of WSetugoNo 3.
                a(0) = 0.6
            End If
        ElseIf KaikoKijunTairyoku < 7 Then
            If WSetugoNo = 1 Then
                a(0) = 1
            ElseIf WSetugoNo = 2 Then
                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                ' The slope is 0.85 - 0.75. KaikoKijunTairyoku 6 gives a ratio of 0.5 and 0.8,
                ' which is 80.01 before Fix.
                a(0) = Fix(100 * (0.85 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
            ElseIf WSetugoNo = 3 Then
                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                ' The slope is 0.65 - 0.55, ending at the 0.55 used from 7 upward.
                a(0) = Fix(100 * (0.65 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
            Else
                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                ' The slope is 0.6 - 0.5, ending at the 0.5 used from 7 upward for unlisted
                ' WSetugoNo.
                a(0) = Fix(100 * (0.6 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
            End If
        Else
            ' The If chain's final Else catches every KaikoKijunTairyoku from 7 upward, however
            ' large.
            If WSetugoNo = 1 Then
                a(0) = 1
            ElseIf WSetugoNo = 2 Then
                a(0) = 0.75
            ElseIf WSetugoNo = 3 Then
                a(0) = 0.55
            Else
                a(0) = 0.5
            End If
        End If
        ' Continues this set at label 65. Without it, control would run the label 40 block and
        ' replace a(0).
        GoTo 65
40:     Select Case KaikoKijunTairyoku
            Case Is <= 2
                ' This is label 40, the third set. Every KaikoKijunTairyoku up to and including 3
                ' gives 1, so interpolation starts only above 3.
                a(0) = 1
            ' All three arms up to 3 give 1, so merging them would change no result.
            Case Is < 3
                a(0) = 1
            Case 3
                a(0) = 1
            Case Is < 5
                ' Between 3 and 5 every formula in this set starts from 1, the value at 3.
                Select Case WKisoBunRui
                    Case 1
                        Select Case WSetugoNo
                            Case 1
                                a(0) = 1
                            Case 2
                                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                                ' The slope is 1 - 0.95. KaikoKijunTairyoku 4 gives 0.975, which
                                ' is cut to 0.97.
                                a(0) = Fix(100 * (1 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
                            Case 3
                                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                                ' The slope is 1 - 0.85, ending at 0.85, this set's Case 5 value
                                ' for WSetugoNo 3.
                                a(0) = Fix(100 * (1 - 0.15000000000000002 * TaityokuRitu) + 0.01) / 100
                            Case Else
                                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                                a(0) = Fix(100 * (1 - 0.15000000000000002 * TaityokuRitu) + 0.01) / 100
                        End Select
                    Case 2
                        Select Case WSetugoNo
                            Case 1
                                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                                ' Under WKisoBunRui 2, WSetugoNo 1 and 2 share this line, which
                                ' runs from 1 down to 0.9.
                                a(0) = Fix(100 * (1 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                            Case 2
                                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                                a(0) = Fix(100 * (1 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                            Case 3
                                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                                a(0) = Fix(100 * (1 - 0.15000000000000002 * TaityokuRitu) + 0.01) / 100
                            Case Else
                                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                                a(0) = Fix(100 * (1 - 0.15000000000000002 * TaityokuRitu) + 0.01) / 100
                        End Select
                    Case Else
                        TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                        ' In this set, any WKisoBunRui other than 1 or 2 ignores WSetugoNo above
                        ' 3. This line runs from 1 down to 0.85.
                        a(0) = Fix(100 * (1 - 0.15000000000000002 * TaityokuRitu) + 0.01) / 100
                End Select
            Case 5
                Select Case WKisoBunRui
                    Case 1
                        Select Case WSetugoNo
                            Case 1
                                a(0) = 1
                            Case 2
                                ' At 5 the value for WKisoBunRui 1 with WSetugoNo 2 is 0.95, and
                                ' it stays at 0.95 up through 7.
                                a(0) = 0.95
                            Case 3
                                a(0) = 0.85
                            Case Else
                                a(0) = 0.85
                        End Select
                    Case 2
                        Select Case WSetugoNo
                            Case 1
                                a(0) = 0.9
                            Case 2
                                a(0) = 0.9
                            Case 3
                                a(0) = 0.85
                            Case Else
                                a(0) = 0.85
                        End Select
                    Case Else
                        ' This row gives 0.85 for every WSetugoNo at 5.
                        a(0) = 0.85
                End Select
            Case Is < 7
                Select Case WKisoBunRui
                    Case 1
                        Select Case WSetugoNo
                            Case 1
                                a(0) = 1
                            Case 2
                                ' The value is a constant 0.95, because the table gives 0.95 both
                                ' at 5 and from 7 upward.
                                a(0) = 0.95
                            Case 3
                                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                                ' The slope is 0.85 - 0.75, ending at the 0.75 used from 7 upward.
                                a(0) = Fix(100 * (0.85 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                            Case Else
                                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                                a(0) = Fix(100 * (0.85 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                        End Select
                    Case 2
                        Select Case WSetugoNo
                            Case 1
                                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                                ' WSetugoNo 1 and 2 share this line under WKisoBunRui 2. It runs
                                ' from 0.9 at 5 to 0.85 from 7 upward.
                                a(0) = Fix(100 * (0.9 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
                            Case 2
                                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                                a(0) = Fix(100 * (0.9 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
                            Case 3
                                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                                a(0) = Fix(100 * (0.85 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                            Case Else
                                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                                a(0) = Fix(100 * (0.85 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                        End Select
                    Case Else
                        TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                        ' The line runs from 0.85 at 5 to 0.75 from 7 upward, with no dependence
                        ' on WSetugoNo.
                        a(0) = Fix(100 * (0.85 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                End Select
            Case Else
                Select Case WKisoBunRui
                    Case 1
                        If WSetugoNo = 1 Then
                            a(0) = 1
                        ElseIf WSetugoNo = 2 Then
                            a(0) = 0.95
                        ElseIf WSetugoNo = 3 Then
                            a(0) = 0.75
                        Else
                            a(0) = 0.75
                        End If
                    Case 2
                        If WSetugoNo = 1 Then
                            a(0) = 0.85
                        ElseIf WSetugoNo = 2 Then
                            a(0) = 0.85
                        ElseIf WSetugoNo = 3 Then
                            a(0) = 0.75
                        Else
                            a(0) = 0.75
                        End If
                    Case Else
                        ' Every WSetugoNo in this row gets 0.75 from 7 upward.
                        a(0) = 0.75
                End Select
        End Select
        ' Continues at label 70, past labels 60 and 65, which belong to the other sets.
        GoTo 70
60:     If KaikoKijunTairyoku <= 2 Then
            ' First set, a(1), for snow depth exactly 2. The exact tests on 3 and 5 come after the
            ' < tests, so only values from 3 upward reach them. A value just above 3 takes the < 5
            ' branch with a ratio near 0, which gives nearly the value at 3.
            a(1) = 1
        ElseIf KaikoKijunTairyoku < 3 Then
            ' In this block the value at 3 is below 1 for most combinations, so the formulas in
            ' the 2-to-3 range interpolate from 1 toward it.
            Select Case WKisoBunRui
                Case 1
                    Select Case WSetugoNo
                        Case 1
                            a(1) = 1
                        Case 2
                            ' Here KaikoKijunTairyoku - 2 is already the ratio, because the step
                            ' from 2 to 3 has width 1. For example, 2.4 gives 0.4, and 1 - 0.05 *
                            ' 0.4 = 0.98.
                            TaityokuRitu = KaikoKijunTairyoku - 2
                            a(1) = Fix(100 * (1 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
                        Case 3
                            TaityokuRitu = KaikoKijunTairyoku - 2
                            ' The slope is 1 - 0.85, ending at the exact-3 value 0.85.
                            a(1) = Fix(100 * (1 - 0.15000000000000002 * TaityokuRitu) + 0.01) / 100
                        Case Else
                            TaityokuRitu = KaikoKijunTairyoku - 2
                            a(1) = Fix(100 * (1 - 0.15000000000000002 * TaityokuRitu) + 0.01) / 100
                    End Select
                Case 2
                    Select Case WSetugoNo
                        Case 1
                            TaityokuRitu = KaikoKijunTairyoku - 2
                            ' WSetugoNo 1 and 2 share this line, which runs from 1 down to 0.9.
                            a(1) = Fix(100 * (1 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                        Case 2
                            TaityokuRitu = KaikoKijunTairyoku - 2
                            a(1) = Fix(100 * (1 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                        Case 3
                            TaityokuRitu = KaikoKijunTairyoku - 2
                            a(1) = Fix(100 * (1 - 0.15000000000000002 * TaityokuRitu) + 0.01) / 100
                        Case Else
                            TaityokuRitu = KaikoKijunTairyoku - 2
                            a(1) = Fix(100 * (1 - 0.15000000000000002 * TaityokuRitu) + 0.01) / 100
                    End Select
                Case Else
                    TaityokuRitu = KaikoKijunTairyoku - 2
                    ' Any other WKisoBunRui ignores WSetugoNo here. The line ends at the flat 0.85
                    ' of its exact-3 row.
                    a(1) = Fix(100 * (1 - 0.15000000000000002 * TaityokuRitu) + 0.01) / 100
            End Select
        ElseIf KaikoKijunTairyoku = 3 Then
            Select Case WKisoBunRui
                Case 1
                    Select Case WSetugoNo
                        Case 1
                            a(1) = 1
                        Case 2
                            a(1) = 0.95
                        Case 3
                            a(1) = 0.85
                        Case Else
                            a(1) = 0.85
                    End Select
                Case 2
                    Select Case WSetugoNo
                        Case 1
                            a(1) = 0.9
                        Case 2
                            a(1) = 0.9
                        Case 3
                            a(1) = 0.85
                        Case Else
                            a(1) = 0.85
                    End Select
                Case Else
                    ' Every WSetugoNo gets 0.85 at 3 in this row.
                    a(1) = 0.85
            End Select
        ElseIf KaikoKijunTairyoku < 5 Then
            Select Case WKisoBunRui
                Case 1
                    Select Case WSetugoNo
                        Case 1
                            a(1) = 1
                        Case 2
                            TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                            ' The slope is 0.95 - 0.85. KaikoKijunTairyoku 3.5 gives a ratio of
                            ' 0.25 and 0.925, which is cut to 0.92.
                            a(1) = Fix(100 * (0.95 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                        Case 3
                            TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                            ' The slope is 0.85 - 0.8, ending at 0.8 at 5.
                            a(1) = Fix(100 * (0.85 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
                        Case Else
                            TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                            a(1) = Fix(100 * (0.85 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
                    End Select
                Case 2
                    Select Case WSetugoNo
                        Case 1
                            TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                            ' The slope is 0.9 - 0.85, ending at the 0.85 that this pair has at 5.
                            a(1) = Fix(100 * (0.9 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
                        Case 2
                            TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                            ' The slope is 0.9 - 0.8. KaikoKijunTairyoku 4 gives 0.85.
                            a(1) = Fix(100 * (0.9 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                        Case 3
                            TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                            a(1) = Fix(100 * (0.85 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
                        Case Else
                            TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                            a(1) = Fix(100 * (0.85 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
                    End Select
                Case Else
                    TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                    ' The line runs from 0.85 at 3 to 0.75 at 5, whatever WSetugoNo is.
                    a(1) = Fix(100 * (0.85 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
            End Select
        ElseIf KaikoKijunTairyoku = 5 Then
            Select Case WKisoBunRui
                Case 1
                    Select Case WSetugoNo
                        Case 1
                            a(1) = 1
                        Case 2
                            a(1) = 0.85
                        Case 3
                            a(1) = 0.8
                        Case Else
                            a(1) = 0.8
                    End Select
                Case 2
                    Select Case WSetugoNo
                        Case 1
                            a(1) = 0.85
                        Case 2
                            a(1) = 0.8
                        Case 3
                            a(1) = 0.8
                        Case Else
                            a(1) = 0.8
                    End Select
                Case Else
                    ' At 5 this row gives 0.75 for every WSetugoNo.
                    a(1) = 0.75
            End Select
        ElseIf KaikoKijunTairyoku < 7 Then
            Select Case WKisoBunRui
                Case 1
                    Select Case WSetugoNo
                        Case 1
                            a(1) = 1
                        Case 2
                            TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                            ' The slope is 0.85 - 0.8, ending at 0.8 from 7 upward.
                            a(1) = Fix(100 * (0.85 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
                        Case 3
                            TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                            ' The slope is 0.8 - 0.5. KaikoKijunTairyoku 6 gives a ratio of 0.5
                            ' and 0.65, which is 65.01 before Fix.
                            a(1) = Fix(100 * (0.8 - 0.30000000000000004 * TaityokuRitu) + 0.01) / 100
                        Case Else
                            TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                            a(1) = Fix(100 * (0.85 - 0.35 * TaityokuRitu) + 0.01) / 100
                    End Select
                Case 2
                    Select Case WSetugoNo
                        Case 1
                            ' The value is constant, because this pair holds 0.85 both at 5 and
                            ' from 7 upward.
                            a(1) = 0.85
                        Case 2
                            TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                            ' The slope is 0.8 - 0.75, ending at 0.75 from 7 upward.
                            a(1) = Fix(100 * (0.8 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
                        Case 3
                            TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                            a(1) = Fix(100 * (0.8 - 0.30000000000000004 * TaityokuRitu) + 0.01) / 100
                        Case Else
                            TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                            a(1) = Fix(100 * (0.85 - 0.35 * TaityokuRitu) + 0.01) / 100
                    End Select
                Case Else
                    If WSetugoNo = 1 Then
                        ' The value is constant, because this row holds 0.75 both at 5 and from 7
                        ' upward.
                        a(1) = 0.75
                    ElseIf WSetugoNo = 2 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                        a(1) = Fix(100 * (0.75 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
                    ElseIf WSetugoNo = 3 Then
                        TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                        ' The slope is 0.75 - 0.5. KaikoKijunTairyoku 6 gives 0.625, which is cut
                        ' to 0.62.
                        a(1) = Fix(100 * (0.75 - 0.25 * TaityokuRitu) + 0.01) / 100
                    Else
                        TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                        a(1) = Fix(100 * (0.75 - 0.25 * TaityokuRitu) + 0.01) / 100
                    End If
            End Select
        Else
            ' From 7 upward, WSetugoNo 3 and any unlisted WSetugoNo both give 0.5 in every row of
            ' this block.
            Select Case WKisoBunRui
                Case 1
                    If WSetugoNo = 1 Then
                        a(1) = 1
                    ElseIf WSetugoNo = 2 Then
                        a(1) = 0.8
                    ElseIf WSetugoNo = 3 Then
                        a(1) = 0.5
                    Else
                        a(1) = 0.5
                    End If
                Case 2
                    If WSetugoNo = 1 Then
                        a(1) = 0.85
                    ElseIf WSetugoNo = 2 Then
                        a(1) = 0.75
                    ElseIf WSetugoNo = 3 Then
                        a(1) = 0.5
                    Else
                        a(1) = 0.5
                    End If
                Case Else
                    If WSetugoNo = 1 Then
                        a(1) = 0.75
                    ElseIf WSetugoNo = 2 Then
                        a(1) = 0.7
                    ElseIf WSetugoNo = 3 Then
                        a(1) = 0.5
                    Else
                        a(1) = 0.5
                    End If
            End Select
        End If
        ' Jumps to label 80 to fill a(2) for the first set.
        GoTo 80
65:     If KaikoKijunTairyoku <= 2 Then
            ' Second set, a(1). It has the same breakpoints as the label 20 block and is again
            ' keyed on WSetugoNo alone.
            a(1) = 1
        ElseIf KaikoKijunTairyoku < 3 Then
            ' As in label 20, WSetugoNo 1 gives 1 at every table point of the second set's a(1).
            If WSetugoNo = 1 Then
                a(1) = 1
            ElseIf WSetugoNo = 2 Then
                TaityokuRitu = KaikoKijunTairyoku - 2
                ' The slope is 1 - 0.95, ending at 0.95 at 3.
                a(1) = Fix(100 * (1 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
            ElseIf WSetugoNo = 3 Then
                TaityokuRitu = KaikoKijunTairyoku - 2
                ' The slope is 1 - 0.85. KaikoKijunTairyoku 2.5 gives 0.925, which is cut to 0.92.
                a(1) = Fix(100 * (1 - 0.15000000000000002 * TaityokuRitu) + 0.01) / 100
            Else
                TaityokuRitu = KaikoKijunTairyoku - 2
                a(1) = Fix(100 * (1 - 0.15000000000000002 * TaityokuRitu) + 0.01) / 100
            End If
        ElseIf KaikoKijunTairyoku = 3 Then
            If WSetugoNo = 1 Then
                a(1) = 1
            ElseIf WSetugoNo = 2 Then
                a(1) = 0.95
            ElseIf WSetugoNo = 3 Then
                a(1) = 0.85
            Else
                a(1) = 0.85
            End If
        ElseIf KaikoKijunTairyoku < 5 Then
            If WSetugoNo = 1 Then
                a(1) = 1
            ElseIf WSetugoNo = 2 Then
                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                ' The slope is 0.95 - 0.85, ending at 0.85 at 5.
                a(1) = Fix(100 * (0.95 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
            ElseIf WSetugoNo = 3 Then
                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                ' The slope is 0.85 - 0.75, ending at 0.75 at 5.
                a(1) = Fix(100 * (0.85 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
            Else
                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                a(1) = Fix(100 * (0.85 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
            End If
        ElseIf KaikoKijunTairyoku = 5 Then
            If WSetugoNo = 1 Then
                a(1) = 1
            ElseIf WSetugoNo = 2 Then
                a(1) = 0.85
            ElseIf WSetugoNo = 3 Then
                a(1) = 0.75
            Else
                a(1) = 0.75
            End If
        ElseIf KaikoKijunTairyoku < 7 Then
            If WSetugoNo = 1 Then
                a(1) = 1
            ElseIf WSetugoNo = 2 Then
                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                ' The slope is 0.85 - 0.8, ending at the 0.8 used from 7 upward.
                a(1) = Fix(100 * (0.85 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
            ElseIf WSetugoNo = 3 Then
                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                ' The slope is 0.75 - 0.7. KaikoKijunTairyoku 6 gives 0.725, which is cut to 0.72.
                a(1) = Fix(100 * (0.75 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
            Else
                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                a(1) = Fix(100 * (0.75 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
            End If
        Else
            If WSetugoNo = 1 Then
                a(1) = 1
            ElseIf WSetugoNo = 2 Then
                a(1) = 0.8
            ElseIf WSetugoNo = 3 Then
                a(1) = 0.7
            Else
                a(1) = 0.7
            End If
        End If
        ' Jumps to label 85 to fill a(2) for the second set.
        GoTo 85
70:     If KaikoKijunTairyoku <= 2 Then
            ' Third set, a(1). As in the label 40 block, everything up to 3 gives 1.
            a(1) = 1
        ElseIf KaikoKijunTairyoku < 3 Then
            a(1) = 1
        ElseIf KaikoKijunTairyoku = 3 Then
            a(1) = 1
        ElseIf KaikoKijunTairyoku < 5 Then
            ' From here on, WKisoBunRui is tested with If/ElseIf, and a nested If covers
            ' WSetugoNo.
            If WKisoBunRui = 1 Then
                If WSetugoNo = 1 Then
                    a(1) = 1
                ElseIf WSetugoNo = 2 Then
                    ' Under WKisoBunRui 1, WSetugoNo 2 gives 1 throughout this block, just as
                    ' WSetugoNo 1 does.
                    a(1) = 1
                ElseIf WSetugoNo = 3 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                    ' The slope is 1 - 0.95, ending at 0.95 at 5.
                    a(1) = Fix(100 * (1 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
                Else
                    TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                    a(1) = Fix(100 * (1 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
                End If
            ElseIf WKisoBunRui = 2 Then
                ' For WKisoBunRui 2, and for any value other than 1, WSetugoNo is not consulted in
                ' this range.
                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                a(1) = Fix(100 * (1 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
            Else
                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                a(1) = Fix(100 * (1 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
            End If
        ElseIf KaikoKijunTairyoku = 5 Then
            If WKisoBunRui = 1 Then
                If WSetugoNo = 1 Then
                    a(1) = 1
                ElseIf WSetugoNo = 2 Then
                    a(1) = 1
                ElseIf WSetugoNo = 3 Then
                    ' At 5, WSetugoNo 3 and unlisted values give 0.95.
                    a(1) = 0.95
                Else
                    a(1) = 0.95
                End If
            ElseIf WKisoBunRui = 2 Then
                a(1) = 0.95
            Else
                a(1) = 0.95
            End If
        ElseIf KaikoKijunTairyoku < 7 Then
            If WKisoBunRui = 1 Then
                If WSetugoNo = 1 Then
                    a(1) = 1
                ElseIf WSetugoNo = 2 Then
                    a(1) = 1
                ElseIf WSetugoNo = 3 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    ' The slope is 0.95 - 0.9. KaikoKijunTairyoku 6 gives 0.925, which is cut to
                    ' 0.92.
                    a(1) = Fix(100 * (0.95 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
                Else
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    a(1) = Fix(100 * (0.95 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
                End If
            ElseIf WKisoBunRui = 2 Then
                If WSetugoNo = 1 Then
                    ' The value is constant, because WKisoBunRui 2 with WSetugoNo 1 or 2 is 0.95
                    ' both at 5 and from 7 upward.
                    a(1) = 0.95
                ElseIf WSetugoNo = 2 Then
                    a(1) = 0.95
                ElseIf WSetugoNo = 3 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    a(1) = Fix(100 * (0.95 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
                Else
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    a(1) = Fix(100 * (0.95 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
                End If
            Else
                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                ' Other WKisoBunRui ignore WSetugoNo. The line runs from 0.95 to 0.9.
                a(1) = Fix(100 * (0.95 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
            End If
        Else
            If WKisoBunRui = 1 Then
                If WSetugoNo = 1 Then
                    a(1) = 1
                ElseIf WSetugoNo = 2 Then
                    a(1) = 1
                ElseIf WSetugoNo = 3 Then
                    a(1) = 0.9
                Else
                    a(1) = 0.9
                End If
            ElseIf WKisoBunRui = 2 Then
                If WSetugoNo = 1 Then
                    a(1) = 0.95
                ElseIf WSetugoNo = 2 Then
                    a(1) = 0.95
                ElseIf WSetugoNo = 3 Then
                    a(1) = 0.9
                Else
                    a(1) = 0.9
                End If
            Else
                ' From 7 upward, this row gives 0.9 for every WSetugoNo.
                a(1) = 0.9
            End If
        End If
        ' Jumps to label 90. That block has no jump of its own and falls straight into label 100.
        GoTo 90
80:     If KaikoKijunTairyoku <= 2 Then
            ' First set, a(2), for snow depth 2.5 or more.
            a(2) = 1
        ElseIf KaikoKijunTairyoku < 3 Then
            a(2) = 1
        ElseIf KaikoKijunTairyoku = 3 Then
            a(2) = 1
        ElseIf KaikoKijunTairyoku < 5 Then
            ' In this range every formula starts from 1, the value this block gives at 3.
            If WKisoBunRui = 1 Then
                If WSetugoNo = 1 Then
                    a(2) = 1
                ElseIf WSetugoNo = 2 Then
                    a(2) = 1
                ElseIf WSetugoNo = 3 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                    ' KaikoKijunTairyoku 4 gives a ratio of 0.5 and 1 - 0.05 = 0.95. That is 95.01
                    ' before Fix and 0.95 after.
                    a(2) = Fix(100 * (1 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                Else
                    TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                    a(2) = Fix(100 * (1 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                End If
            ElseIf WKisoBunRui = 2 Then
                If WSetugoNo = 1 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                    ' KaikoKijunTairyoku 4 gives 0.975, which is cut to 0.97.
                    a(2) = Fix(100 * (1 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
                ElseIf WSetugoNo = 2 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                    a(2) = Fix(100 * (1 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
                ElseIf WSetugoNo = 3 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                    a(2) = Fix(100 * (1 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                Else
                    TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                    a(2) = Fix(100 * (1 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                End If
            Else
                If WSetugoNo = 1 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                    a(2) = Fix(100 * (1 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
                ElseIf WSetugoNo = 2 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                    a(2) = Fix(100 * (1 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
                ElseIf WSetugoNo = 3 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                    a(2) = Fix(100 * (1 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                Else
                    TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                    a(2) = Fix(100 * (1 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
                End If
            End If
        ElseIf KaikoKijunTairyoku = 5 Then
            If WKisoBunRui = 1 Then
                If WSetugoNo = 1 Then
                    a(2) = 1
                ElseIf WSetugoNo = 2 Then
                    a(2) = 0.85
                ElseIf WSetugoNo = 3 Then
                    a(2) = 0.8
                Else
                    a(2) = 0.8
                End If
            ElseIf WKisoBunRui = 2 Then
                If WSetugoNo = 1 Then
                    a(2) = 0.85
                ElseIf WSetugoNo = 2 Then
                    a(2) = 0.8
                ElseIf WSetugoNo = 3 Then
                    a(2) = 0.8
                Else
                    a(2) = 0.8
                End If
            Else
                ' At 5 this row gives 0.75 for every WSetugoNo.
                a(2) = 0.75
            End If
        ElseIf KaikoKijunTairyoku < 7 Then
            If WKisoBunRui = 1 Then
                If WSetugoNo = 1 Then
                    a(2) = 1
                ElseIf WSetugoNo = 2 Then
                    a(2) = 1
                ElseIf WSetugoNo = 3 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    a(2) = Fix(100 * (0.9 - 0.30000000000000004 * TaityokuRitu) + 0.01) / 100
                Else
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    a(2) = Fix(100 * (0.9 - 0.30000000000000004 * TaityokuRitu) + 0.01) / 100
                End If
            ElseIf WKisoBunRui = 2 Then
                If WSetugoNo = 1 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    a(2) = Fix(100 * (0.95 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
                ElseIf WSetugoNo = 2 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    ' KaikoKijunTairyoku 6 gives a ratio of 0.5 and 0.95 - 0.1 = 0.85, which is
                    ' 85.01 before Fix and 0.85 after.
                    a(2) = Fix(100 * (0.95 - 0.19999999999999996 * TaityokuRitu) + 0.01) / 100
                ElseIf WSetugoNo = 3 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    a(2) = Fix(100 * (0.9 - 0.30000000000000004 * TaityokuRitu) + 0.01) / 100
                Else
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    a(2) = Fix(100 * (0.9 - 0.30000000000000004 * TaityokuRitu) + 0.01) / 100
                End If
            Else
                If WSetugoNo = 1 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    ' KaikoKijunTairyoku 6 gives 0.95 - 0.075 = 0.875, which is cut to 0.87.
                    a(2) = Fix(100 * (0.95 - 0.1499999999999999 * TaityokuRitu) + 0.01) / 100
                ElseIf WSetugoNo = 2 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    ' KaikoKijunTairyoku 6 gives 0.95 - 0.125 = 0.825, which is cut to 0.82.
                    a(2) = Fix(100 * (0.95 - 0.25 * TaityokuRitu) + 0.01) / 100
                ElseIf WSetugoNo = 3 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    a(2) = Fix(100 * (0.9 - 0.30000000000000004 * TaityokuRitu) + 0.01) / 100
                Else
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    a(2) = Fix(100 * (0.9 - 0.30000000000000004 * TaityokuRitu) + 0.01) / 100
                End If
            End If
        Else
            ' These flat values match the first set's a(1) values from 7 upward, except that
            ' WKisoBunRui 1 with WSetugoNo 2 gives 0.9 here rather than 0.8.
            If WKisoBunRui = 1 Then
                If WSetugoNo = 1 Then
                    a(2) = 1
                ElseIf WSetugoNo = 2 Then
                    a(2) = 0.9
                ElseIf WSetugoNo = 3 Then
                    a(2) = 0.5
                Else
                    a(2) = 0.5
                End If
            ElseIf WKisoBunRui = 2 Then
                If WSetugoNo = 1 Then
                    a(2) = 0.85
                ElseIf WSetugoNo = 2 Then
                    a(2) = 0.75
                ElseIf WSetugoNo = 3 Then
                    a(2) = 0.5
                Else
                    a(2) = 0.5
                End If
            Else
                If WSetugoNo = 1 Then
                    a(2) = 0.75
                ElseIf WSetugoNo = 2 Then
                    a(2) = 0.7
                ElseIf WSetugoNo = 3 Then
                    a(2) = 0.5
                Else
                    a(2) = 0.5
                End If
            End If
        End If
        ' Skips the second and third sets' a(2) blocks to reach the snow-depth blend.
        GoTo 100
85:     If KaikoKijunTairyoku <= 2 Then
            ' Second set, a(2), keyed on WSetugoNo alone.
            a(2) = 1
        ElseIf KaikoKijunTairyoku < 3 Then
            ' In the second set's a(2), WSetugoNo 1 gives 1 at every table point.
            If WSetugoNo = 1 Then
                a(2) = 1
            ElseIf WSetugoNo = 2 Then
                TaityokuRitu = KaikoKijunTairyoku - 2
                ' The slope is 1 - 0.95, ending at 0.95 at 3.
                a(2) = Fix(100 * (1 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
            ElseIf WSetugoNo = 3 Then
                TaityokuRitu = KaikoKijunTairyoku - 2
                ' The slope is 1 - 0.9. KaikoKijunTairyoku 2.5 gives 0.95, which is 95.01 before
                ' Fix.
                a(2) = Fix(100 * (1 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
            Else
                TaityokuRitu = KaikoKijunTairyoku - 2
                a(2) = Fix(100 * (1 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
            End If
        ElseIf KaikoKijunTairyoku = 3 Then
            If WSetugoNo = 1 Then
                a(2) = 1
            ElseIf WSetugoNo = 2 Then
                a(2) = 0.95
            ElseIf WSetugoNo = 3 Then
                a(2) = 0.9
            Else
                a(2) = 0.9
            End If
        ElseIf KaikoKijunTairyoku < 5 Then
            If WSetugoNo = 1 Then
                a(2) = 1
            ElseIf WSetugoNo = 2 Then
                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                ' The slope is 0.95 - 0.9, ending at 0.9 at 5.
                a(2) = Fix(100 * (0.95 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
            ElseIf WSetugoNo = 3 Then
                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                ' The slope is 0.9 - 0.8. KaikoKijunTairyoku 4 gives 0.85.
                a(2) = Fix(100 * (0.9 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
            Else
                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                a(2) = Fix(100 * (0.9 - 0.09999999999999998 * TaityokuRitu) + 0.01) / 100
            End If
        ElseIf KaikoKijunTairyoku = 5 Then
            If WSetugoNo = 1 Then
                a(2) = 1
            ElseIf WSetugoNo = 2 Then
                a(2) = 0.9
            ElseIf WSetugoNo = 3 Then
                a(2) = 0.8
            Else
                a(2) = 0.8
            End If
        ElseIf KaikoKijunTairyoku < 7 Then
            If WSetugoNo = 1 Then
                a(2) = 1
            ElseIf WSetugoNo = 2 Then
                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                ' The slope is 0.9 - 0.85, ending at the 0.85 used from 7 upward.
                a(2) = Fix(100 * (0.9 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
            ElseIf WSetugoNo = 3 Then
                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                ' The slope is 0.8 - 0.75, ending at the 0.75 used from 7 upward.
                a(2) = Fix(100 * (0.8 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
            Else
                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                a(2) = Fix(100 * (0.8 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
            End If
        Else
            If WSetugoNo = 1 Then
                a(2) = 1
            ElseIf WSetugoNo = 2 Then
                a(2) = 0.85
            ElseIf WSetugoNo = 3 Then
                a(2) = 0.75
            Else
                a(2) = 0.75
            End If
        End If
        ' Skips the label 90 block, which would otherwise overwrite a(2) with the third set's
        ' value.
        GoTo 100
90:     If KaikoKijunTairyoku <= 2 Then
            ' Third set, a(2). It falls through to label 100 without a jump.
            a(2) = 1
        ElseIf KaikoKijunTairyoku < 3 Then
            ' Every value in this block equals the label 70 value for the same inputs. In the
            ' third set a(1) and a(2) therefore agree, and the blend between depths 2 and 2.5
            ' returns that same value.
            a(2) = 1
        ElseIf KaikoKijunTairyoku = 3 Then
            a(2) = 1
        ElseIf KaikoKijunTairyoku < 5 Then
            If WKisoBunRui = 1 Then
                If WSetugoNo = 1 Then
                    a(2) = 1
                ElseIf WSetugoNo = 2 Then
                    a(2) = 1
                ElseIf WSetugoNo = 3 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                    ' The slope is 1 - 0.95, ending at 0.95 at 5.
                    a(2) = Fix(100 * (1 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
                Else
                    TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                    a(2) = Fix(100 * (1 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
                End If
            ElseIf WKisoBunRui = 2 Then
                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                ' WKisoBunRui 2 ignores WSetugoNo in this range. The line runs from 1 down to
                ' 0.95.
                a(2) = Fix(100 * (1 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
            Else
                TaityokuRitu = (KaikoKijunTairyoku - 3) / 2
                a(2) = Fix(100 * (1 - 0.050000000000000044 * TaityokuRitu) + 0.01) / 100
            End If
        ElseIf KaikoKijunTairyoku = 5 Then
            If WKisoBunRui = 1 Then
                If WSetugoNo = 1 Then
                    a(2) = 1
                ElseIf WSetugoNo = 2 Then
                    a(2) = 1
                ElseIf WSetugoNo = 3 Then
                    a(2) = 0.95
                Else
                    a(2) = 0.95
                End If
            ElseIf WKisoBunRui = 2 Then
                a(2) = 0.95
            Else
                a(2) = 0.95
            End If
        ElseIf KaikoKijunTairyoku < 7 Then
            If WKisoBunRui = 1 Then
                If WSetugoNo = 1 Then
                    a(2) = 1
                ElseIf WSetugoNo = 2 Then
                    a(2) = 1
                ElseIf WSetugoNo = 3 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    ' The slope is 0.95 - 0.9. KaikoKijunTairyoku 6 gives 0.925, which is cut to
                    ' 0.92.
                    a(2) = Fix(100 * (0.95 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
                Else
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    a(2) = Fix(100 * (0.95 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
                End If
            ElseIf WKisoBunRui = 2 Then
                If WSetugoNo = 1 Then
                    ' The value is constant, because this pair holds 0.95 both at 5 and from 7
                    ' upward.
                    a(2) = 0.95
                ElseIf WSetugoNo = 2 Then
                    a(2) = 0.95
                ElseIf WSetugoNo = 3 Then
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    a(2) = Fix(100 * (0.95 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
                Else
                    TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                    a(2) = Fix(100 * (0.95 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
                End If
            Else
                TaityokuRitu = (KaikoKijunTairyoku - 5) / 2
                ' The line runs from 0.95 at 5 to 0.9 from 7 upward, whatever WSetugoNo is.
                a(2) = Fix(100 * (0.95 - 0.04999999999999993 * TaityokuRitu) + 0.01) / 100
            End If
        Else
            If WKisoBunRui = 1 Then
                If WSetugoNo = 1 Then
                    a(2) = 1
                ElseIf WSetugoNo = 2 Then
                    a(2) = 1
                ElseIf WSetugoNo = 3 Then
                    a(2) = 0.9
                Else
                    a(2) = 0.9
                End If
            ElseIf WKisoBunRui = 2 Then
                If WSetugoNo = 1 Then
                    a(2) = 0.95
                ElseIf WSetugoNo = 2 Then
                    a(2) = 0.95
                ElseIf WSetugoNo = 3 Then
                    a(2) = 0.9
                Else
                    a(2) = 0.9
                End If
            Else
                ' From 7 upward, any WKisoBunRui other than 1 or 2 gives 0.9 for every WSetugoNo.
                a(2) = 0.9
            End If
        End If
100:    If SekisetuHukasa <= 1 Then
            ' This is label 100, the blend by SekisetuHukasa. Up to 1, and from 2.5 upward, the
            ' end values are used flat. Between 1 and 2, and between 2 and 2.5, the factor is
            ' interpolated linearly. Every path arrives here with all three elements of a set,
            ' because each block ends in a catch-all arm.
            WSetugoTeigen = a(0)
        ElseIf SekisetuHukasa < 2 Then
            ' The step from 1 to 2 has width 1, so b is simply the distance past 1. Depth 1.5 with
            ' a(0) = 0.9 and a(1) = 0.8 gives 0.9 + (-0.1) * 0.5 = 0.85.
            b = SekisetuHukasa - 1
            ' The same two-decimal truncation as in the tables is applied again. The result can
            ' therefore come out almost 0.01 below the exact blend.
            WSetugoTeigen = Fix(100 * (a(0) + (a(1) - a(0)) * b) + 0.01) / 100
        ElseIf SekisetuHukasa = 2 Then
            ' Exactly 2 uses a(1) as stored, without a second truncation.
            WSetugoTeigen = a(1)
        ElseIf SekisetuHukasa < 2.5 Then
            ' This step is only 0.5 wide, hence the division. Depth 2.25 gives b = 0.5, and with
            ' a(1) = 0.95 and a(2) = 0.8 the blend is 0.875, cut to 0.87.
            b = (SekisetuHukasa - 2) / 0.5
            ' Depth 2.4 gives b = 0.8. With a(1) = 0.9 and a(2) = 0.8 the blend is 0.82, which is
            ' 82.01 before Fix.
            WSetugoTeigen = Fix(100 * (a(1) + (a(2) - a(1)) * b) + 0.01) / 100
        ElseIf SekisetuHukasa >= 2.5 Then
            ' Exactly 2.5 and above take a(2) directly. The chain has no final Else, so an input
            ' that fails every comparison leaves WSetugoTeigen with its earlier value.
            WSetugoTeigen = a(2)
        End If
        ' WSetugoTeigen and TaityokuRitu are the only values outside the method that it writes.
        Exit Sub

    End Sub


End Module
