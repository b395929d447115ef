' Keeps the Check劣化 score checkboxes, their total labels and the Radio地盤 buttons on the maincad
' form consistent with user input. Three shared CheckedChanged handlers decide which Check劣化点数
' boxes are enabled and visible, depending on whether Radio劣化１０年未満 or Radio劣化１０年以上 is selected.
' Each of those handlers sets HozonCHK and then calls RekkaKeisan. RekkaKeisan adds up the numeric
' captions of the ticked boxes and computes a factor of 1 minus points over total, floored at
' 0.70. Unless RekkaKensyoKeisanChk is True, it then reruns four other routines with SaiKeisanCHK
' raised. A handler that clears a box can raise another handler, so one click may cause several
' nested recalculations.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared handler for the thirteen Check劣化１０未満 boxes. Under Radio劣化１０年未満, a ticked box enables
    ''' its paired Check劣化点数 box, and a cleared box disables and clears it. The pairing is not by
    ''' number. Boxes 1 to 5 drive 点数 1 to 5, boxes 6 to 9 drive 点数 9, 10, 11 and 13, and boxes 10
    ''' to 13 drive 点数 6, 7, 8 and 12.
    ''' </summary>
    Private Sub Check劣化１０未満_CheckedChanged(sender As Object, e As EventArgs) Handles Check劣化１０未満１.CheckedChanged, Check劣化１０未満２.CheckedChanged, Check劣化１０未満３.CheckedChanged, Check劣化１０未満４.CheckedChanged, Check劣化１０未満５.CheckedChanged, Check劣化１０未満６.CheckedChanged, Check劣化１０未満７.CheckedChanged, Check劣化１０未満８.CheckedChanged, Check劣化１０未満９.CheckedChanged, Check劣化１０未満１０.CheckedChanged, Check劣化１０未満１１.CheckedChanged, Check劣化１０未満１２.CheckedChanged, Check劣化１０未満１３.CheckedChanged
        ' While SaisyoChk is False this handler does nothing, and HozonCHK is not set either.
        If SaisyoChk = False Then Exit Sub

        ' With Radio劣化１０年以上 selected, the 点数 boxes are left as they are and only the flag and
        ' recalculation at the end run.
        If Radio劣化１０年未満.Checked = True Then
            If Check劣化１０未満１.Checked = True Then
                Check劣化点数１.Enabled = True
            Else
                Check劣化点数１.Enabled = False
                ' Clearing the box raises Check劣化点数_CheckedChanged when its state actually
                ' changes, which recalculates before this handler's own call further down.
                Check劣化点数１.Checked = False
            End If
            If Check劣化１０未満２.Checked = True Then
                Check劣化点数２.Enabled = True
            Else
                Check劣化点数２.Enabled = False
                Check劣化点数２.Checked = False
            End If
            If Check劣化１０未満３.Checked = True Then
                Check劣化点数３.Enabled = True
            Else
                Check劣化点数３.Enabled = False
                Check劣化点数３.Checked = False
            End If
            If Check劣化１０未満４.Checked = True Then
                Check劣化点数４.Enabled = True
            Else
                Check劣化点数４.Enabled = False
                Check劣化点数４.Checked = False
            End If
            If Check劣化１０未満５.Checked = True Then
                Check劣化点数５.Enabled = True
            Else
                Check劣化点数５.Enabled = False
                Check劣化点数５.Checked = False
            End If
            If Check劣化１０未満６.Checked = True Then
                ' From box 6 on, the pairing shifts to 点数 9, 10, 11 and 13.
                Check劣化点数９.Enabled = True
            Else
                Check劣化点数９.Enabled = False
                Check劣化点数９.Checked = False
            End If
            If Check劣化１０未満７.Checked = True Then
                Check劣化点数１０.Enabled = True
            Else
                Check劣化点数１０.Enabled = False
                Check劣化点数１０.Checked = False
            End If
            If Check劣化１０未満８.Checked = True Then
                Check劣化点数１１.Enabled = True
            Else
                Check劣化点数１１.Enabled = False
                Check劣化点数１１.Checked = False
            End If
            If Check劣化１０未満９.Checked = True Then
                Check劣化点数１３.Enabled = True
            Else
                Check劣化点数１３.Enabled = False
                Check劣化点数１３.Checked = False
            End If
            If Check劣化１０未満１０.Checked = True Then
                ' Boxes 10 to 13 drive 点数 6, 7, 8 and 12, the four boxes that
                ' Check劣化点数_CheckedChanged hides unless one of the first nine pairs is ticked.
                Check劣化点数６.Enabled = True
            Else
                Check劣化点数６.Enabled = False
                Check劣化点数６.Checked = False
            End If
            If Check劣化１０未満１１.Checked = True Then
                Check劣化点数７.Enabled = True
            Else
                Check劣化点数７.Enabled = False
                Check劣化点数７.Checked = False
            End If
            If Check劣化１０未満１２.Checked = True Then
                Check劣化点数８.Enabled = True
            Else
                Check劣化点数８.Enabled = False
                Check劣化点数８.Checked = False
            End If
            If Check劣化１０未満１３.Checked = True Then
                Check劣化点数１２.Enabled = True
            Else
                Check劣化点数１２.Enabled = False
                Check劣化点数１２.Checked = False
            End If
        End If

        ' HozonCHK is set for any change that gets past the SaisyoChk guard, whichever radio is
        ' selected.
        HozonCHK = True
        RekkaKeisan()

    End Sub

    ''' <summary>
    ''' Same gating for the thirteen Check劣化１０以上 boxes, but with a one-to-one pairing where 以上 n
    ''' enables 点数 n. This handler has no SaisyoChk check, so HozonCHK is set even when SaisyoChk is
    ''' False. RekkaKeisan still exits early in that case.
    ''' </summary>
    Private Sub Check劣化１０以上_CheckedChanged(sender As Object, e As EventArgs) Handles Check劣化１０以上１.CheckedChanged, Check劣化１０以上２.CheckedChanged, Check劣化１０以上３.CheckedChanged, Check劣化１０以上４.CheckedChanged, Check劣化１０以上５.CheckedChanged, Check劣化１０以上６.CheckedChanged, Check劣化１０以上７.CheckedChanged, Check劣化１０以上８.CheckedChanged, Check劣化１０以上９.CheckedChanged, Check劣化１０以上１０.CheckedChanged, Check劣化１０以上１１.CheckedChanged, Check劣化１０以上１２.CheckedChanged, Check劣化１０以上１３.CheckedChanged
        If Radio劣化１０年以上.Checked = True Then
            If Check劣化１０以上１.Checked = True Then
                Check劣化点数１.Enabled = True
            Else
                Check劣化点数１.Enabled = False
                Check劣化点数１.Checked = False
            End If
            If Check劣化１０以上２.Checked = True Then
                Check劣化点数２.Enabled = True
            Else
                Check劣化点数２.Enabled = False
                Check劣化点数２.Checked = False
            End If
            If Check劣化１０以上３.Checked = True Then
                Check劣化点数３.Enabled = True
            Else
                Check劣化点数３.Enabled = False
                Check劣化点数３.Checked = False
            End If
            If Check劣化１０以上４.Checked = True Then
                Check劣化点数４.Enabled = True
            Else
                Check劣化点数４.Enabled = False
                Check劣化点数４.Checked = False
            End If
            If Check劣化１０以上５.Checked = True Then
                Check劣化点数５.Enabled = True
            Else
                Check劣化点数５.Enabled = False
                Check劣化点数５.Checked = False
            End If
            If Check劣化１０以上６.Checked = True Then
                Check劣化点数６.Enabled = True
            Else
                Check劣化点数６.Enabled = False
                Check劣化点数６.Checked = False
            End If
            If Check劣化１０以上７.Checked = True Then
                Check劣化点数７.Enabled = True
            Else
                Check劣化点数７.Enabled = False
                Check劣化点数７.Checked = False
            End If
            If Check劣化１０以上８.Checked = True Then
                Check劣化点数８.Enabled = True
            Else
                Check劣化点数８.Enabled = False
                Check劣化点数８.Checked = False
            End If
            If Check劣化１０以上９.Checked = True Then
                Check劣化点数９.Enabled = True
            Else
                Check劣化点数９.Enabled = False
                Check劣化点数９.Checked = False
            End If
            If Check劣化１０以上１０.Checked = True Then
                Check劣化点数１０.Enabled = True
            Else
                Check劣化点数１０.Enabled = False
                Check劣化点数１０.Checked = False
            End If
            If Check劣化１０以上１１.Checked = True Then
                Check劣化点数１１.Enabled = True
            Else
                Check劣化点数１１.Enabled = False
                Check劣化点数１１.Checked = False
            End If
            If Check劣化１０以上１２.Checked = True Then
                Check劣化点数１２.Enabled = True
            Else
                Check劣化点数１２.Enabled = False
                Check劣化点数１２.Checked = False
            End If
            If Check劣化１０以上１３.Checked = True Then
                Check劣化点数１３.Enabled = True
            Else
                Check劣化点数１３.Enabled = False
                Check劣化点数１３.Checked = False
            End If
        End If

        HozonCHK = True
        RekkaKeisan()
    End Sub

    ''' <summary>
    ''' Runs on any Check劣化点数 change, including changes made by the two handlers above. Under
    ''' Radio劣化１０年未満, 未満 boxes 10 to 13 and 点数 6, 7, 8 and 12 are shown only while at least one of
    ''' 点数 1 to 5, 9, 10, 11 or 13 is ticked. Otherwise LineShape133 to 136 are shown instead. Under
    ''' Radio劣化１０年以上, visibility is not touched.
    ''' </summary>
    Private Sub Check劣化点数_CheckedChanged(sender As Object, e As EventArgs) Handles Check劣化点数１.CheckedChanged, Check劣化点数２.CheckedChanged, Check劣化点数３.CheckedChanged, Check劣化点数４.CheckedChanged, Check劣化点数５.CheckedChanged, Check劣化点数６.CheckedChanged, Check劣化点数７.CheckedChanged, Check劣化点数８.CheckedChanged, Check劣化点数９.CheckedChanged, Check劣化点数１０.CheckedChanged, Check劣化点数１１.CheckedChanged, Check劣化点数１２.CheckedChanged, Check劣化点数１３.CheckedChanged
        If Radio劣化１０年未満.Checked = True Then
            ' These nine 点数 boxes are exactly the ones paired with 未満 boxes 1 to 9.
            If Check劣化点数１.Checked = True Or Check劣化点数２.Checked = True Or Check劣化点数３.Checked = True Or Check劣化点数４.Checked = True Or Check劣化点数５.Checked = True Or Check劣化点数９.Checked = True Or Check劣化点数１０.Checked = True Or Check劣化点数１１.Checked = True Or Check劣化点数１３.Checked = True Then
                Check劣化１０未満１０.Visible = True
                Check劣化１０未満１１.Visible = True
                Check劣化１０未満１２.Visible = True
                Check劣化１０未満１３.Visible = True
                Check劣化点数６.Visible = True
                Check劣化点数７.Visible = True
                Check劣化点数８.Visible = True
                Check劣化点数１２.Visible = True
                LineShape133.Visible = False
                LineShape134.Visible = False
                LineShape135.Visible = False
                LineShape136.Visible = False
            Else
                Check劣化１０未満１０.Visible = False
                Check劣化１０未満１１.Visible = False
                Check劣化１０未満１２.Visible = False
                Check劣化１０未満１３.Visible = False
                ' Hidden boxes are also cleared, so a hidden tick cannot still add to the totals.
                ' Each change here raises the 未満 handler, which disables and clears the paired 点数
                ' box.
                Check劣化１０未満１０.Checked = False
                Check劣化１０未満１１.Checked = False
                Check劣化１０未満１２.Checked = False
                Check劣化１０未満１３.Checked = False
                Check劣化点数６.Visible = False
                Check劣化点数７.Visible = False
                Check劣化点数８.Visible = False
                Check劣化点数１２.Visible = False
                ' Cleared directly as well. If the nested handler already cleared a box, this
                ' assignment changes nothing and raises no further event.
                Check劣化点数６.Checked = False
                Check劣化点数７.Checked = False
                Check劣化点数８.Checked = False
                Check劣化点数１２.Checked = False
                LineShape133.Visible = True
                LineShape134.Visible = True
                LineShape135.Visible = True
                LineShape136.Visible = True
            End If
        End If
        ' No SaisyoChk check here either, so HozonCHK is set on every 点数 change.
        HozonCHK = True
        RekkaKeisan()

    End Sub

    ''' <summary>
    ''' Rebuilds the totals and the factor in Label劣化計算値 from the current ticks. Only the total
    ''' label of the selected radio is reset and rebuilt, and the other keeps whatever it last
    ''' showed. Every Val call reads the leading number of a control's Text and gives 0 when there
    ''' is none, so a box whose caption has no leading digits adds nothing.
    ''' </summary>
    Private Sub RekkaKeisan()
        ' While SaisyoChk is False, no label changes and the follow-up routines are skipped.
        If SaisyoChk = False Then Exit Sub
        If Radio劣化１０年未満.Checked = True Then
            ' Assigning 0 stores the text "0". Each line below reads the label back with Val, adds
            ' the box's caption value and writes the sum back as text. For example, ticked boxes
            ' with captions 5 and 3 take the label from 0 to 5 to 8.
            Label劣化１０未満計.Text = 0
            If Check劣化１０未満１.Checked = True Then Label劣化１０未満計.Text = Val(Label劣化１０未満計.Text) + Val(Check劣化１０未満１.Text)
            If Check劣化１０未満２.Checked = True Then Label劣化１０未満計.Text = Val(Label劣化１０未満計.Text) + Val(Check劣化１０未満２.Text)
            If Check劣化１０未満３.Checked = True Then Label劣化１０未満計.Text = Val(Label劣化１０未満計.Text) + Val(Check劣化１０未満３.Text)
            If Check劣化１０未満４.Checked = True Then Label劣化１０未満計.Text = Val(Label劣化１０未満計.Text) + Val(Check劣化１０未満４.Text)
            If Check劣化１０未満５.Checked = True Then Label劣化１０未満計.Text = Val(Label劣化１０未満計.Text) + Val(Check劣化１０未満５.Text)
            If Check劣化１０未満９.Checked = True Then Label劣化１０未満計.Text = Val(Label劣化１０未満計.Text) + Val(Check劣化１０未満９.Text)
            If Check劣化１０未満１０.Checked = True Then Label劣化１０未満計.Text = Val(Label劣化１０未満計.Text) + Val(Check劣化１０未満１０.Text)
            If Check劣化１０未満１１.Checked = True Then Label劣化１０未満計.Text = Val(Label劣化１０未満計.Text) + Val(Check劣化１０未満１１.Text)
            If Check劣化１０未満１３.Checked = True Then Label劣化１０未満計.Text = Val(Label劣化１０未満計.Text) + Val(Check劣化１０未満１３.Text)
            ' The addition order differs from the box numbers but does not change the sum.
            If Check劣化１０未満６.Checked = True Then Label劣化１０未満計.Text = Val(Label劣化１０未満計.Text) + Val(Check劣化１０未満６.Text)
            If Check劣化１０未満７.Checked = True Then Label劣化１０未満計.Text = Val(Label劣化１０未満計.Text) + Val(Check劣化１０未満７.Text)
            If Check劣化１０未満８.Checked = True Then Label劣化１０未満計.Text = Val(Label劣化１０未満計.Text) + Val(Check劣化１０未満８.Text)
            If Check劣化１０未満１２.Checked = True Then Label劣化１０未満計.Text = Val(Label劣化１０未満計.Text) + Val(Check劣化１０未満１２.Text)
        ElseIf Radio劣化１０年以上.Checked = True Then
            ' Same running sum for the 以上 boxes, in box order.
            Label劣化１０以上計.Text = 0
            If Check劣化１０以上１.Checked = True Then Label劣化１０以上計.Text = Val(Label劣化１０以上計.Text) + Val(Check劣化１０以上１.Text)
            If Check劣化１０以上２.Checked = True Then Label劣化１０以上計.Text = Val(Label劣化１０以上計.Text) + Val(Check劣化１０以上２.Text)
            If Check劣化１０以上３.Checked = True Then Label劣化１０以上計.Text = Val(Label劣化１０以上計.Text) + Val(Check劣化１０以上３.Text)
            If Check劣化１０以上４.Checked = True Then Label劣化１０以上計.Text = Val(Label劣化１０以上計.Text) + Val(Check劣化１０以上４.Text)
            If Check劣化１０以上５.Checked = True Then Label劣化１０以上計.Text = Val(Label劣化１０以上計.Text) + Val(Check劣化１０以上５.Text)
            If Check劣化１０以上６.Checked = True Then Label劣化１０以上計.Text = Val(Label劣化１０以上計.Text) + Val(Check劣化１０以上６.Text)
            If Check劣化１０以上７.Checked = True Then Label劣化１０以上計.Text = Val(Label劣化１０以上計.Text) + Val(Check劣化１０以上７.Text)
            If Check劣化１０以上８.Checked = True Then Label劣化１０以上計.Text = Val(Label劣化１０以上計.Text) + Val(Check劣化１０以上８.Text)
            If Check劣化１０以上９.Checked = True Then Label劣化１０以上計.Text = Val(Label劣化１０以上計.Text) + Val(Check劣化１０以上９.Text)
            If Check劣化１０以上１０.Checked = True Then Label劣化１０以上計.Text = Val(Label劣化１０以上計.Text) + Val(Check劣化１０以上１０.Text)
            If Check劣化１０以上１１.Checked = True Then Label劣化１０以上計.Text = Val(Label劣化１０以上計.Text) + Val(Check劣化１０以上１１.Text)
            If Check劣化１０以上１２.Checked = True Then Label劣化１０以上計.Text = Val(Label劣化１０以上計.Text) + Val(Check劣化１０以上１２.Text)
            If Check劣化１０以上１３.Checked = True Then Label劣化１０以上計.Text = Val(Label劣化１０以上計.Text) + Val(Check劣化１０以上１３.Text)
        End If

        ' The 点数 sum covers all thirteen boxes, whichever radio is selected.
        Label劣化点数.Text = 0
        If Check劣化点数１.Checked = True Then Label劣化点数.Text = Val(Label劣化点数.Text) + Val(Check劣化点数１.Text)
        If Check劣化点数２.Checked = True Then Label劣化点数.Text = Val(Label劣化点数.Text) + Val(Check劣化点数２.Text)
        If Check劣化点数３.Checked = True Then Label劣化点数.Text = Val(Label劣化点数.Text) + Val(Check劣化点数３.Text)
        If Check劣化点数４.Checked = True Then Label劣化点数.Text = Val(Label劣化点数.Text) + Val(Check劣化点数４.Text)
        If Check劣化点数５.Checked = True Then Label劣化点数.Text = Val(Label劣化点数.Text) + Val(Check劣化点数５.Text)
        If Check劣化点数６.Checked = True Then Label劣化点数.Text = Val(Label劣化点数.Text) + Val(Check劣化点数６.Text)
        If Check劣化点数７.Checked = True Then Label劣化点数.Text = Val(Label劣化点数.Text) + Val(Check劣化点数７.Text)
        If Check劣化点数８.Checked = True Then Label劣化点数.Text = Val(Label劣化点数.Text) + Val(Check劣化点数８.Text)
        If Check劣化点数９.Checked = True Then Label劣化点数.Text = Val(Label劣化点数.Text) + Val(Check劣化点数９.Text)
        If Check劣化点数１０.Checked = True Then Label劣化点数.Text = Val(Label劣化点数.Text) + Val(Check劣化点数１０.Text)
        If Check劣化点数１１.Checked = True Then Label劣化点数.Text = Val(Label劣化点数.Text) + Val(Check劣化点数１１.Text)
        If Check劣化点数１２.Checked = True Then Label劣化点数.Text = Val(Label劣化点数.Text) + Val(Check劣化点数１２.Text)
        If Check劣化点数１３.Checked = True Then Label劣化点数.Text = Val(Label劣化点数.Text) + Val(Check劣化点数１３.Text)

        ' Defaults are an empty formula and a factor of 1.00. These remain when the selected total
        ' is 0 or less, or when neither radio is selected. The total check below also keeps the
        ' division from ever using a zero divisor.
        Label劣化計算.Text = ""
        Label劣化計算値.Text = "1.00"
        If Radio劣化１０年未満.Checked = True Then
            If Val(Label劣化１０未満計.Text) > 0 Then
                ' With Check劣化切捨 ticked, Fix cuts the factor to two decimals. For example, total
                ' 30 and points 7 give 1 − 7/30 = 0.7666…, and Fix(76.66…) / 100 shows 0.76.
                ' Without the tick, Format rounds the same value to 0.77.
                If Check劣化切捨.Checked = True Then
                    Label劣化計算値.Text = Format(Fix((1 - Val(Label劣化点数.Text) / Val(Label劣化１０未満計.Text)) * 100) / 100, "0.00")
                Else
                    Label劣化計算値.Text = Format((1 - Val(Label劣化点数.Text) / Val(Label劣化１０未満計.Text)), "0.00")
                End If
                ' Below 0.7, the formula line shows the computed value, the factor is floored to
                ' 0.70 and Check劣化切捨 is ticked. For example, total 20 and points 7 give 1 − 0.35 =
                ' 0.65, shown as "1 - ( 7 / 20 ) = 0.65" with a factor of 0.70.
                If Val(Label劣化計算値.Text) < 0.7 Then
                    Label劣化計算.Text = "1 - ( " & Label劣化点数.Text & " / " & Label劣化１０未満計.Text & " ) = " & Label劣化計算値.Text
                    Label劣化計算値.Text = "0.70"
                    ' After this, later recalculations truncate rather than round until the box is
                    ' cleared again.
                    Check劣化切捨.Checked = True
                Else
                    ' At or above 0.7 the formula is shown without a result, since the factor
                    ' label already holds it.
                    Label劣化計算.Text = "1 - ( " & Label劣化点数.Text & " / " & Label劣化１０未満計.Text & " )"
                End If
            End If
        ElseIf Radio劣化１０年以上.Checked = True Then
            ' Same calculation as above, using the 以上 total as the divisor.
            If Val(Label劣化１０以上計.Text) > 0 Then
                If Check劣化切捨.Checked = True Then
                    Label劣化計算値.Text = Format(Fix((1 - Val(Label劣化点数.Text) / Val(Label劣化１０以上計.Text)) * 100) / 100, "0.00")
                Else
                    Label劣化計算値.Text = Format((1 - Val(Label劣化点数.Text) / Val(Label劣化１０以上計.Text)), "0.00")
                End If
                If Val(Label劣化計算値.Text) < 0.7 Then
                    Label劣化計算.Text = "1 - ( " & Label劣化点数.Text & " / " & Label劣化１０以上計.Text & " ) = " & Label劣化計算値.Text
                    Label劣化計算値.Text = "0.70"
                    Check劣化切捨.Checked = True
                Else
                    Label劣化計算.Text = "1 - ( " & Label劣化点数.Text & " / " & Label劣化１０以上計.Text & " )"
                End If
            End If
        End If
        ' The colour of Check劣化補強後09 is updated only while it is ticked: red at a factor of 0.9 or
        ' more, black below. When it is unticked, its colour is left as it was.
        If Check劣化補強後09.Checked = True Then
            If Val(Label劣化計算値.Text) >= 0.9 Then
                Check劣化補強後09.ForeColor = Color.Red
            Else
                Check劣化補強後09.ForeColor = Color.Black
            End If
        End If

        ' When RekkaKensyoKeisanChk is True, only the labels above change and the four routines
        ' below are skipped.
        If RekkaKensyoKeisanChk = True Then
        Else
            ' SaiKeisanCHK is True only while these four routines run in this fixed order. It is
            ' reset to False right after them.
            SaiKeisanCHK = True
            GaiyoSettei2()
            DataSeiri()
            YukaMensekiSantei()
            KabeRyoSantei()
            SaiKeisanCHK = False
        End If

    End Sub
    ''' <summary>
    ''' Highlights whichever of the five Radio地盤 buttons is selected with a light cyan background
    ''' and a "○" caption. The other four are reset to the system Control colour with empty text. A
    ''' change of selection raises this handler for more than one button, but each run reads the
    ''' current Checked states rather than the sender, so repeated runs give the same display.
    ''' Nothing here sets HozonCHK or recalculates.
    ''' </summary>
    Private Sub Radio地盤_CheckedChanged(sender As Object, e As EventArgs) Handles Radio地盤良い.CheckedChanged, Radio地盤普通.CheckedChanged, Radio地盤悪い１.CheckedChanged, Radio地盤悪い２.CheckedChanged, Radio地盤悪い３.CheckedChanged
        ' Branches are tested in order, so if no button is selected none runs and the previous
        ' marks stay.
        If Radio地盤良い.Checked = True Then
            Radio地盤良い.BackColor = Color.FromArgb(192, 255, 255)
            Radio地盤普通.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤悪い１.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤悪い２.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤悪い３.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤良い.Text = "○"
            Radio地盤普通.Text = ""
            Radio地盤悪い１.Text = ""
            Radio地盤悪い２.Text = ""
            Radio地盤悪い３.Text = ""
        ElseIf Radio地盤普通.Checked = True Then
            Radio地盤良い.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤普通.BackColor = Color.FromArgb(192, 255, 255)
            Radio地盤悪い１.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤悪い２.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤悪い３.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤良い.Text = ""
            Radio地盤普通.Text = "○"
            Radio地盤悪い１.Text = ""
            Radio地盤悪い２.Text = ""
            Radio地盤悪い３.Text = ""
        ElseIf Radio地盤悪い１.Checked = True Then
            Radio地盤良い.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤普通.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤悪い１.BackColor = Color.FromArgb(192, 255, 255)
            Radio地盤悪い２.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤悪い３.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤良い.Text = ""
            Radio地盤普通.Text = ""
            Radio地盤悪い１.Text = "○"
            Radio地盤悪い２.Text = ""
            Radio地盤悪い３.Text = ""
        ElseIf Radio地盤悪い２.Checked = True Then
            Radio地盤良い.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤普通.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤悪い１.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤悪い２.BackColor = Color.FromArgb(192, 255, 255)
            Radio地盤悪い３.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤良い.Text = ""
            Radio地盤普通.Text = ""
            Radio地盤悪い１.Text = ""
            Radio地盤悪い２.Text = "○"
            Radio地盤悪い３.Text = ""
        ElseIf Radio地盤悪い３.Checked = True Then
            Radio地盤良い.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤普通.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤悪い１.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤悪い２.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地盤悪い３.BackColor = Color.FromArgb(192, 255, 255)
            Radio地盤良い.Text = ""
            Radio地盤普通.Text = ""
            Radio地盤悪い１.Text = ""
            Radio地盤悪い２.Text = ""
            Radio地盤悪い３.Text = "○"
        End If
    End Sub

End Class
