' Reacts to edits of the storey-by-storey floor-area breakdown on this form. One handler serves
' seventeen numeric inputs and uses the sender's Tag to pick the storey and item. It stores the
' typed value in the matching Tyoku array when the computed Sum for that item is positive,
' recolours the input by whether the two agree, and recomputes that storey's result label. It then
' rescans every stored value against its sum: the first difference ticks CheckＤＦ床面積, sets
' TyokuYukaMensekiChk and calls SijijuryoYoMenseki, and no difference clears both.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub Numeric内訳床面積算定_ValueChanged(sender As Object, e As EventArgs) Handles Numeric３階考無床.ValueChanged, _
            Numeric３階吹抜.ValueChanged, Numeric３階小屋裏.ValueChanged, Numeric３階床面積.ValueChanged, _
            Numeric２階考無置換床.ValueChanged, Numeric２階考無床.ValueChanged, Numeric２階吹抜.ValueChanged, _
            Numeric２階ＯＨ.ValueChanged, Numeric２階ＢＡＬ.ValueChanged, Numeric２階小屋裏.ValueChanged, _
            Numeric２階床面積.ValueChanged, Numeric１階考無置換床.ValueChanged, Numeric１階ポーチ.ValueChanged, _
            Numeric１階ＯＨ.ValueChanged, Numeric１階ＢＡＬ.ValueChanged, Numeric１階小屋裏.ValueChanged, _
            Numeric１階床面積.ValueChanged
        ' While UtiwakeYukaSiyoChk is True, an edit does nothing at all: no array is updated, no
        ' colour changes, no label is recomputed, and the check box keeps its state.
        If UtiwakeYukaSiyoChk = True Then Exit Sub

        ' Tag ranges split the inputs by storey: 0–5 are storey 1, 6–12 are storey 2 and 13–16 are
        ' storey 3. Tag is read late-bound from the Object sender. A tag outside 0–16 skips all
        ' three blocks, but the full rescan below still runs.
        If sender.tag >= 0 And sender.tag <= 5 Then
            Select Case sender.tag
                Case 0
                    ' The typed value is recorded only when the computed sum is positive. With a
                    ' zero sum the edit is not stored, and the comparison below uses whatever
                    ' TyokuYukaMenseki(1) already held.
                    If SumYukaMenseki(1) > 0 Then
                        TyokuYukaMenseki(1) = Numeric１階床面積.Value
                    End If
                    ' The floor-area comparison uses the raw sum with a ±0.001 window. For
                    ' example, sum 12.3456 against value 12.35 differs by 0.0044, so the box turns
                    ' light cyan.
                    If TyokuYukaMenseki(1) > SumYukaMenseki(1) - 0.001 And TyokuYukaMenseki(1) < SumYukaMenseki(1) + 0.001 Then
                        Numeric１階床面積.BackColor = System.Drawing.Color.White
                    Else
                        ' Light cyan (192,255,255) marks an input whose stored value differs from
                        ' the computed figure, and white marks agreement. Every case below uses
                        ' the same two colours.
                        Numeric１階床面積.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    End If
                Case 1
                    ' The attic figure is compared with the attic sum plus the
                    ' SumKoyauraSakujoMenseki amount for the same storey, not with the attic sum
                    ' alone.
                    If SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1) > 0 Then
                        TyokuKoyaMenseki(1) = Numeric１階小屋裏.Value
                    End If
                    ' Except for the floor-area items, the computed sum is first truncated toward
                    ' zero to two decimals by Fix(x*100)/100. For example, 12.3456 becomes 12.34,
                    ' so an input of 12.34 is white and 12.35 is cyan.
                    If TyokuKoyaMenseki(1) > (Fix((SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1)) * 100) / 100) - 0.001 And TyokuKoyaMenseki(1) < (Fix((SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1)) * 100) / 100) + 0.001 Then
                        Numeric１階小屋裏.BackColor = System.Drawing.Color.White
                    Else
                        Numeric１階小屋裏.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    End If
                Case 2
                    If SumBalMenseki(1) > 0 Then
                        TyokuBalMenseki(1) = Numeric１階ＢＡＬ.Value
                    End If
                    If TyokuBalMenseki(1) > (Fix(SumBalMenseki(1) * 100) / 100) - 0.001 And TyokuBalMenseki(1) < (Fix(SumBalMenseki(1) * 100) / 100) + 0.001 Then
                        Numeric１階ＢＡＬ.BackColor = System.Drawing.Color.White
                    Else
                        Numeric１階ＢＡＬ.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    End If
                Case 3
                    If SumOHMenseki(1) > 0 Then
                        TyokuOHMenseki(1) = Numeric１階ＯＨ.Value
                    End If
                    If TyokuOHMenseki(1) > (Fix(SumOHMenseki(1) * 100) / 100) - 0.001 And TyokuOHMenseki(1) < (Fix(SumOHMenseki(1) * 100) / 100) + 0.001 Then
                        Numeric１階ＯＨ.BackColor = System.Drawing.Color.White
                    Else
                        Numeric１階ＯＨ.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    End If
                Case 4
                    If SumPochMenseki(1) > 0 Then
                        TyokuPochMenseki(1) = Numeric１階ポーチ.Value
                    End If
                    If TyokuPochMenseki(1) > (Fix(SumPochMenseki(1) * 100) / 100) - 0.001 And TyokuPochMenseki(1) < (Fix(SumPochMenseki(1) * 100) / 100) + 0.001 Then
                        Numeric１階ポーチ.BackColor = System.Drawing.Color.White
                    Else
                        Numeric１階ポーチ.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    End If
                Case 5
                    If SumKoryoHoseiMenseki(1) > 0 Then
                        TyokuKoryoHoseiMenseki(1) = Numeric１階考無置換床.Value
                    End If
                    If TyokuKoryoHoseiMenseki(1) > (Fix(SumKoryoHoseiMenseki(1) * 100) / 100) - 0.001 And TyokuKoryoHoseiMenseki(1) < (Fix(SumKoryoHoseiMenseki(1) * 100) / 100) + 0.001 Then
                        Numeric１階考無置換床.BackColor = System.Drawing.Color.White
                    Else
                        Numeric１階考無置換床.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    End If
            End Select
            If YukamensekiKoryoChk = True Then
                ' With YukamensekiKoryoChk set, the replacement floor is added back. For example,
                ' floor 100, BAL 5, attic 3, OH 2, porch 1.5 and replacement 4 give 92.50, or
                ' 88.50 without the flag. Val turns each Decimal into a Double.
                TyokuSinseiMenseki(1) = Val(Numeric１階床面積.Value) - Val(Numeric１階ＢＡＬ.Value) - Val(Numeric１階小屋裏.Value) - Val(Numeric１階ＯＨ.Value) - Val(Numeric１階ポーチ.Value) + Val(Numeric１階考無置換床.Value)
            Else
                TyokuSinseiMenseki(1) = Val(Numeric１階床面積.Value) - Val(Numeric１階ＢＡＬ.Value) - Val(Numeric１階小屋裏.Value) - Val(Numeric１階ＯＨ.Value) - Val(Numeric１階ポーチ.Value)
            End If
            ' The result shows with two fixed decimals. It is read from the live controls, not
            ' from the Tyoku arrays, so a value that was not stored above still counts here.
            Label１階申請床.Text = Format(TyokuSinseiMenseki(1), "0.00")

        ElseIf sender.tag >= 6 And sender.tag <= 12 Then
            ' Storey 2 has a void (吹抜) input and an excluded floor (考無床) input, which storey 1
            ' lacks. It has no porch input.
            Select Case sender.tag
                Case 6
                    If SumYukaMenseki(2) > 0 Then
                        TyokuYukaMenseki(2) = Numeric２階床面積.Value
                    End If
                    If TyokuYukaMenseki(2) > SumYukaMenseki(2) - 0.001 And TyokuYukaMenseki(2) < SumYukaMenseki(2) + 0.001 Then
                        Numeric２階床面積.BackColor = System.Drawing.Color.White
                    Else
                        Numeric２階床面積.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    End If

                Case 7

                    If SumKoyauraMenseki(2) + SumKoyauraSakujoMenseki(2) > 0 Then
                        TyokuKoyaMenseki(2) = Numeric２階小屋裏.Value
                    End If
                    If TyokuKoyaMenseki(2) > (Fix((SumKoyauraMenseki(2) + SumKoyauraSakujoMenseki(2)) * 100) / 100) - 0.001 And TyokuKoyaMenseki(2) < (Fix((SumKoyauraMenseki(2) + SumKoyauraSakujoMenseki(2)) * 100) / 100) + 0.001 Then
                        Numeric２階小屋裏.BackColor = System.Drawing.Color.White
                    Else
                        Numeric２階小屋裏.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    End If
                Case 8
                    If SumBalMenseki(2) > 0 Then
                        TyokuBalMenseki(2) = Numeric２階ＢＡＬ.Value
                    End If
                    If TyokuBalMenseki(2) > (Fix(SumBalMenseki(2) * 100) / 100) - 0.001 And TyokuBalMenseki(2) < (Fix(SumBalMenseki(2) * 100) / 100) + 0.001 Then
                        Numeric２階ＢＡＬ.BackColor = System.Drawing.Color.White
                    Else
                        Numeric２階ＢＡＬ.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    End If
                Case 9
                    If SumOHMenseki(2) > 0 Then
                        TyokuOHMenseki(2) = Numeric２階ＯＨ.Value
                    End If
                    If TyokuOHMenseki(2) > (Fix(SumOHMenseki(2) * 100) / 100) - 0.001 And TyokuOHMenseki(2) < (Fix(SumOHMenseki(2) * 100) / 100) + 0.001 Then
                        Numeric２階ＯＨ.BackColor = System.Drawing.Color.White
                    Else
                        Numeric２階ＯＨ.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    End If
                Case 10
                    If SumHukiMenseki(2) > 0 Then
                        TyokuHukiMenseki(2) = Numeric２階吹抜.Value
                    End If
                    If TyokuHukiMenseki(2) > (Fix(SumHukiMenseki(2) * 100) / 100) - 0.001 And TyokuHukiMenseki(2) < (Fix(SumHukiMenseki(2) * 100) / 100) + 0.001 Then
                        Numeric２階吹抜.BackColor = System.Drawing.Color.White
                    Else
                        Numeric２階吹抜.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    End If
                Case 11
                    If SumKoryoMenseki(2) > 0 Then
                        TyokuKoryoMenseki(2) = Numeric２階考無床.Value
                    End If
                    If TyokuKoryoMenseki(2) > (Fix(SumKoryoMenseki(2) * 100) / 100) - 0.001 And TyokuKoryoMenseki(2) < (Fix(SumKoryoMenseki(2) * 100) / 100) + 0.001 Then
                        Numeric２階考無床.BackColor = System.Drawing.Color.White
                    Else
                        Numeric２階考無床.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    End If
                Case 12
                    If SumKoryoHoseiMenseki(2) > 0 Then
                        TyokuKoryoHoseiMenseki(2) = Numeric２階考無置換床.Value
                    End If
                    If TyokuKoryoHoseiMenseki(2) > (Fix(SumKoryoHoseiMenseki(2) * 100) / 100) - 0.001 And TyokuKoryoHoseiMenseki(2) < (Fix(SumKoryoHoseiMenseki(2) * 100) / 100) + 0.001 Then
                        Numeric２階考無置換床.BackColor = System.Drawing.Color.White
                    Else
                        Numeric２階考無置換床.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    End If
            End Select
            ' For storey 2 the flag adds both the excluded-floor deduction and, depending on
            ' Kaidate, the replacement term.
            If YukamensekiKoryoChk = True Then
                ' With Kaidate 1 the replacement floor is left out. With Kaidate 2 it is added.
                ' Any other Kaidate leaves TyokuSinseiMenseki(2) unchanged, and the label shows
                ' its previous value.
                If Kaidate = 1 Then
                    TyokuSinseiMenseki(2) = Val(Numeric２階床面積.Value) - Val(Numeric２階考無床.Value) - Val(Numeric２階ＢＡＬ.Value) - Val(Numeric２階小屋裏.Value) - Val(Numeric２階ＯＨ.Value) - Val(Numeric２階吹抜.Value)
                ElseIf Kaidate = 2 Then
                    TyokuSinseiMenseki(2) = Val(Numeric２階床面積.Value) - Val(Numeric２階考無床.Value) - Val(Numeric２階ＢＡＬ.Value) - Val(Numeric２階小屋裏.Value) - Val(Numeric２階ＯＨ.Value) - Val(Numeric２階吹抜.Value) + Val(Numeric２階考無置換床.Value)
                End If
            Else
                TyokuSinseiMenseki(2) = Val(Numeric２階床面積.Value) - Val(Numeric２階ＢＡＬ.Value) - Val(Numeric２階小屋裏.Value) - Val(Numeric２階ＯＨ.Value) - Val(Numeric２階吹抜.Value)
            End If
            Label２階申請床.Text = Format(TyokuSinseiMenseki(2), "0.00")
        ElseIf sender.tag >= 13 And sender.tag <= 16 Then
            ' Storey 3 has only floor, attic, void and excluded-floor inputs, so its result has no
            ' balcony, OH, porch or replacement terms.
            Select Case sender.tag
                Case 13
                    If SumYukaMenseki(3) > 0 Then
                        TyokuYukaMenseki(3) = Numeric３階床面積.Value
                    End If
                    If TyokuYukaMenseki(3) > SumYukaMenseki(3) - 0.001 And TyokuYukaMenseki(3) < SumYukaMenseki(3) + 0.001 Then
                        Numeric３階床面積.BackColor = System.Drawing.Color.White
                    Else
                        Numeric３階床面積.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    End If
                Case 14
                    If SumKoyauraMenseki(3) + SumKoyauraSakujoMenseki(3) > 0 Then
                        TyokuKoyaMenseki(3) = Numeric３階小屋裏.Value
                    End If
                    If TyokuKoyaMenseki(3) > (Fix((SumKoyauraMenseki(3) + SumKoyauraSakujoMenseki(3)) * 100) / 100) - 0.001 And TyokuKoyaMenseki(3) < (Fix((SumKoyauraMenseki(3) + SumKoyauraSakujoMenseki(3)) * 100) / 100) + 0.001 Then
                        Numeric３階小屋裏.BackColor = System.Drawing.Color.White
                    Else
                        Numeric３階小屋裏.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    End If
                Case 15
                    If SumHukiMenseki(3) > 0 Then
                        TyokuHukiMenseki(3) = Numeric３階吹抜.Value
                    End If
                    If TyokuHukiMenseki(3) > (Fix(SumHukiMenseki(3) * 100) / 100) - 0.001 And TyokuHukiMenseki(3) < (Fix(SumHukiMenseki(3) * 100) / 100) + 0.001 Then
                        Numeric３階吹抜.BackColor = System.Drawing.Color.White
                    Else
                        Numeric３階吹抜.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    End If
                Case 16
                    If SumKoryoMenseki(3) > 0 Then
                        TyokuKoryoMenseki(3) = Numeric３階考無床.Value
                    End If
                    If TyokuKoryoMenseki(3) > (Fix(SumKoryoMenseki(3) * 100) / 100) - 0.001 And TyokuKoryoMenseki(3) < (Fix(SumKoryoMenseki(3) * 100) / 100) + 0.001 Then
                        Numeric３階考無床.BackColor = System.Drawing.Color.White
                    Else
                        Numeric３階考無床.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    End If
            End Select
            If YukamensekiKoryoChk = True Then
                ' With the flag set, storey 3 also subtracts the excluded floor area, unlike the
                ' branch below.
                TyokuSinseiMenseki(3) = Val(Numeric３階床面積.Value) - Val(Numeric３階考無床.Value) - Val(Numeric３階小屋裏.Value) - Val(Numeric３階吹抜.Value)
            Else
                ' Without the flag, storey 3 subtracts the attic but not the excluded floor
                ' area. This is the same as storeys 1 and 2, where the flag only controls the
                ' excluded and replacement terms.
                TyokuSinseiMenseki(3) = Val(Numeric３階床面積.Value) - Val(Numeric３階小屋裏.Value) - Val(Numeric３階吹抜.Value)
            End If
            Label３階申請床.Text = Format(TyokuSinseiMenseki(3), "0.00")
        End If

        '床面積View
        If TyokuYukaMenseki(1) > SumYukaMenseki(1) - 0.001 And TyokuYukaMenseki(1) < SumYukaMenseki(1) + 0.001 Then
        Else
            ' The rescan stops at the first item whose stored value falls outside the ±0.001
            ' window of its sum. It sets the check box and TyokuYukaMensekiChk, then jumps to
            ' JimuSetu, so later items are not examined.
            CheckＤＦ床面積.Checked = True
            TyokuYukaMensekiChk = True
            GoTo JimuSetu
        End If

        ' The rescan repeats the same tests as the per-item cases above, with the same truncation
        ' rules. It covers all storeys, not only the one just edited.
        If TyokuKoyaMenseki(1) > (Fix((SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1)) * 100) / 100) - 0.001 And TyokuKoyaMenseki(1) < (Fix((SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1)) * 100) / 100) + 0.001 Then
        Else
            CheckＤＦ床面積.Checked = True
            TyokuYukaMensekiChk = True
            GoTo JimuSetu
        End If
        If TyokuPochMenseki(1) > (Fix(SumPochMenseki(1) * 100) / 100) - 0.001 And TyokuPochMenseki(1) < (Fix(SumPochMenseki(1) * 100) / 100) + 0.001 Then
        Else
            CheckＤＦ床面積.Checked = True
            TyokuYukaMensekiChk = True
            GoTo JimuSetu
        End If

        ' With Kaidate 0, only storey 1's floor, attic and porch are checked. Its balcony, OH and
        ' replacement items and both upper storeys are skipped.
        If Kaidate = 0 Then
        Else
            If TyokuBalMenseki(1) > (Fix(SumBalMenseki(1) * 100) / 100) - 0.001 And TyokuBalMenseki(1) < (Fix(SumBalMenseki(1) * 100) / 100) + 0.001 Then
            Else
                CheckＤＦ床面積.Checked = True
                TyokuYukaMensekiChk = True
                GoTo JimuSetu
            End If
            If TyokuOHMenseki(1) > (Fix(SumOHMenseki(1) * 100) / 100) - 0.001 And TyokuOHMenseki(1) < (Fix(SumOHMenseki(1) * 100) / 100) + 0.001 Then
            Else
                CheckＤＦ床面積.Checked = True
                TyokuYukaMensekiChk = True
                GoTo JimuSetu
            End If

            If TyokuKoryoHoseiMenseki(1) > (Fix(SumKoryoHoseiMenseki(1) * 100) / 100) - 0.001 And TyokuKoryoHoseiMenseki(1) < (Fix(SumKoryoHoseiMenseki(1) * 100) / 100) + 0.001 Then
            Else
                CheckＤＦ床面積.Checked = True
                TyokuYukaMensekiChk = True
                GoTo JimuSetu
            End If

            ' These four storey 2 checks (floor, attic, void, excluded floor) run for every
            ' Kaidate other than 0.
            If TyokuYukaMenseki(2) > SumYukaMenseki(2) - 0.001 And TyokuYukaMenseki(2) < SumYukaMenseki(2) + 0.001 Then
            Else
                CheckＤＦ床面積.Checked = True
                TyokuYukaMensekiChk = True
                GoTo JimuSetu
            End If

            If TyokuKoyaMenseki(2) > (Fix((SumKoyauraMenseki(2) + SumKoyauraSakujoMenseki(2)) * 100) / 100) - 0.001 And TyokuKoyaMenseki(2) < (Fix((SumKoyauraMenseki(2) + SumKoyauraSakujoMenseki(2)) * 100) / 100) + 0.001 Then
            Else
                CheckＤＦ床面積.Checked = True
                TyokuYukaMensekiChk = True
                GoTo JimuSetu
            End If


            If TyokuHukiMenseki(2) > (Fix(SumHukiMenseki(2) * 100) / 100) - 0.001 And TyokuHukiMenseki(2) < (Fix(SumHukiMenseki(2) * 100) / 100) + 0.001 Then
            Else
                CheckＤＦ床面積.Checked = True
                TyokuYukaMensekiChk = True
                GoTo JimuSetu
            End If
            If TyokuKoryoMenseki(2) > (Fix(SumKoryoMenseki(2) * 100) / 100) - 0.001 And TyokuKoryoMenseki(2) < (Fix(SumKoryoMenseki(2) * 100) / 100) + 0.001 Then
                '5/13追加
            Else
                CheckＤＦ床面積.Checked = True
                TyokuYukaMensekiChk = True
                GoTo JimuSetu
            End If
            ' With Kaidate 1, the rescan ends after those four storey 2 items. Storey 2's balcony,
            ' OH and replacement items and all of storey 3 are checked only for other Kaidate
            ' values.
            If Kaidate = 1 Then
            Else
                If TyokuBalMenseki(2) > (Fix(SumBalMenseki(2) * 100) / 100) - 0.001 And TyokuBalMenseki(2) < (Fix(SumBalMenseki(2) * 100) / 100) + 0.001 Then
                Else
                    CheckＤＦ床面積.Checked = True
                    TyokuYukaMensekiChk = True
                    GoTo JimuSetu
                End If

                If TyokuOHMenseki(2) > (Fix(SumOHMenseki(2) * 100) / 100) - 0.001 And TyokuOHMenseki(2) < (Fix(SumOHMenseki(2) * 100) / 100) + 0.001 Then
                Else
                    CheckＤＦ床面積.Checked = True
                    TyokuYukaMensekiChk = True
                    GoTo JimuSetu
                End If

                If TyokuKoryoHoseiMenseki(2) > (Fix(SumKoryoHoseiMenseki(2) * 100) / 100) - 0.001 And TyokuKoryoHoseiMenseki(2) < (Fix(SumKoryoHoseiMenseki(2) * 100) / 100) + 0.001 Then
                Else
                    CheckＤＦ床面積.Checked = True
                    TyokuYukaMensekiChk = True
                    GoTo JimuSetu
                End If

                ' Like storeys 1 and 2, storey 3's floor area is compared against the untruncated
                ' sum.
                If TyokuYukaMenseki(3) > SumYukaMenseki(3) - 0.001 And TyokuYukaMenseki(3) < SumYukaMenseki(3) + 0.001 Then
                Else
                    CheckＤＦ床面積.Checked = True
                    TyokuYukaMensekiChk = True
                    GoTo JimuSetu
                End If

                If TyokuKoyaMenseki(3) > (Fix((SumKoyauraMenseki(3) + SumKoyauraSakujoMenseki(3)) * 100) / 100) - 0.001 And TyokuKoyaMenseki(3) < (Fix((SumKoyauraMenseki(3) + SumKoyauraSakujoMenseki(3)) * 100) / 100) + 0.001 Then
                Else
                    CheckＤＦ床面積.Checked = True
                    TyokuYukaMensekiChk = True
                    GoTo JimuSetu
                End If

                If TyokuHukiMenseki(3) > (Fix(SumHukiMenseki(3) * 100) / 100) - 0.001 And TyokuHukiMenseki(3) < (Fix(SumHukiMenseki(3) * 100) / 100) + 0.001 Then
                Else
                    CheckＤＦ床面積.Checked = True
                    TyokuYukaMensekiChk = True
                    GoTo JimuSetu
                End If

                If TyokuKoryoMenseki(3) > (Fix(SumKoryoMenseki(3) * 100) / 100) - 0.001 And TyokuKoryoMenseki(3) < (Fix(SumKoryoMenseki(3) * 100) / 100) + 0.001 Then
                Else
                    CheckＤＦ床面積.Checked = True
                    TyokuYukaMensekiChk = True
                    GoTo JimuSetu
                End If
            End If

        End If

        ' This point is reached only when every checked item matches its sum, so both indicators
        ' are cleared. SijijuryoYoMenseki is not called on this path.
        CheckＤＦ床面積.Checked = False
        TyokuYukaMensekiChk = False

        ' Focus moves to the check box on both the matching path and the mismatch path.
        CheckＤＦ床面積.Focus()
        Exit Sub

JimuSetu:
        ' SijijuryoYoMenseki runs only after a mismatch, and after CheckＤＦ床面積 and
        ' TyokuYukaMensekiChk have already been set to True.
        SijijuryoYoMenseki()
        CheckＤＦ床面積.Focus()
    End Sub

End Class
