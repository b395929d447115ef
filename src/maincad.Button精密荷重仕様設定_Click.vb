Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to 0, 1 or 2 for light, heavy and very heavy. The same digit is the tens place of the
    ''' WorkSeko index that is read.
    ''' </summary>
    Dim WYaneSyuruiKaju

    ''' <summary>
    ''' One handler serves all three buttons through the button's Tag, which must be 1, 2 or 3. Any
    ''' other Tag leaves the class, the label and every box unchanged.
    ''' </summary>
    Private Sub Button精密荷重仕様設定_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button精密荷非常重.Click, Button精密荷重い.Click, Button精密荷軽い.Click

        '--------------------------------------------------------------------------------
        ' 　精密な地震荷重仕様を設定する（軽き、重き、非常重き）
        ' 引数        : なし
        '        
        ' 戻り値      : なし
        '--------------------------------------------------------------------------------

        Select Case sender.tag
            ' Light class: box k on each filled floor reads WorkSeko(k), so the seven boxes take
            ' indexes 1 through 7.
            Case 1  ' 軽き
                ' This is stored before any Kaidate check, so the class is recorded even when only
                ' the first floor gets filled.
                WYaneSyuruiKaju = 0

                ' The label is set for every valid Tag, whatever Kaidate is, so it names the class
                ' of the last button pressed.
                Label精密設定荷.Text = "軽い建物"
                ' Val turns non-numeric text into 0, and "0.00" always shows two decimals, so 1800
                ' becomes "1800.00" and unreadable text becomes "0.00".
                Text精荷設１階１.Text = Format(Val(WorkSeko(1)), "0.00")
                ' If that entry holds text such as "12kg", Val reads only the leading digits and
                ' this box shows 12.00.
                Text精荷設１階２.Text = Format(Val(WorkSeko(2)), "0.00")
                Text精荷設１階３.Text = Format(Val(WorkSeko(3)), "0.00")
                Text精荷設１階４.Text = Format(Val(WorkSeko(4)), "0.00")
                Text精荷設１階５.Text = Format(Val(WorkSeko(5)), "0.00")
                Text精荷設１階６.Text = Format(Val(WorkSeko(6)), "0.00")
                Text精荷設１階７.Text = Format(Val(WorkSeko(7)), "0.00")
                ' Kaidate 0 fills only the first floor. The second and third floor boxes keep
                ' whatever they already held.
                If Kaidate = 0 Then
                    ' Exit Select ends the handler's only statement, so nothing below runs for
                    ' this click.
                    Exit Select
                End If

                ' The second floor gets the very same seven values as the first; no index differs
                ' between floors.
                Text精荷設２階１.Text = Format(Val(WorkSeko(1)), "0.00")
                Text精荷設２階２.Text = Format(Val(WorkSeko(2)), "0.00")
                Text精荷設２階３.Text = Format(Val(WorkSeko(3)), "0.00")
                Text精荷設２階４.Text = Format(Val(WorkSeko(4)), "0.00")
                Text精荷設２階５.Text = Format(Val(WorkSeko(5)), "0.00")
                Text精荷設２階６.Text = Format(Val(WorkSeko(6)), "0.00")
                Text精荷設２階７.Text = Format(Val(WorkSeko(7)), "0.00")
                ' Kaidate 1 stops after two floors, and any value other than 0 or 1 fills all
                ' three.
                If Kaidate = 1 Then
                    Exit Select
                End If

                ' This is reached when Kaidate is neither 0 nor 1, so 2, 3 or a negative value all
                ' fill this third set.
                Text精荷設３階１.Text = Format(Val(WorkSeko(1)), "0.00")
                Text精荷設３階２.Text = Format(Val(WorkSeko(2)), "0.00")
                Text精荷設３階３.Text = Format(Val(WorkSeko(3)), "0.00")
                Text精荷設３階４.Text = Format(Val(WorkSeko(4)), "0.00")
                Text精荷設３階５.Text = Format(Val(WorkSeko(5)), "0.00")
                Text精荷設３階６.Text = Format(Val(WorkSeko(6)), "0.00")
                Text精荷設３階７.Text = Format(Val(WorkSeko(7)), "0.00")

            ' Heavy class adds 10 to each index, so box 3 reads WorkSeko(13). Across the three
            ' cases, indexes 0, 8 to 10 and 18 to 20 are never read by this handler.
            Case 2  ' 重き
                WYaneSyuruiKaju = 1

                ' Only the label text and the index offset differ from the light case; the floor
                ' checks run the same way.
                Label精密設定荷.Text = "重い建物"
                Text精荷設１階１.Text = Format(Val(WorkSeko(11)), "0.00")
                Text精荷設１階２.Text = Format(Val(WorkSeko(12)), "0.00")
                Text精荷設１階３.Text = Format(Val(WorkSeko(13)), "0.00")
                Text精荷設１階４.Text = Format(Val(WorkSeko(14)), "0.00")
                Text精荷設１階５.Text = Format(Val(WorkSeko(15)), "0.00")
                Text精荷設１階６.Text = Format(Val(WorkSeko(16)), "0.00")
                Text精荷設１階７.Text = Format(Val(WorkSeko(17)), "0.00")
                ' Floors skipped by an early exit keep the text of an earlier click. That text may
                ' belong to a different class than the one the label now names.
                If Kaidate = 0 Then
                    Exit Select
                End If

                Text精荷設２階１.Text = Format(Val(WorkSeko(11)), "0.00")
                Text精荷設２階２.Text = Format(Val(WorkSeko(12)), "0.00")
                Text精荷設２階３.Text = Format(Val(WorkSeko(13)), "0.00")
                Text精荷設２階４.Text = Format(Val(WorkSeko(14)), "0.00")
                Text精荷設２階５.Text = Format(Val(WorkSeko(15)), "0.00")
                Text精荷設２階６.Text = Format(Val(WorkSeko(16)), "0.00")
                ' This is the last second-floor box for the heavy class, fed from WorkSeko(17)
                ' just like first-floor box 7.
                Text精荷設２階７.Text = Format(Val(WorkSeko(17)), "0.00")
                If Kaidate = 1 Then
                    Exit Select
                End If

                Text精荷設３階１.Text = Format(Val(WorkSeko(11)), "0.00")
                Text精荷設３階２.Text = Format(Val(WorkSeko(12)), "0.00")
                Text精荷設３階３.Text = Format(Val(WorkSeko(13)), "0.00")
                Text精荷設３階４.Text = Format(Val(WorkSeko(14)), "0.00")
                Text精荷設３階５.Text = Format(Val(WorkSeko(15)), "0.00")
                Text精荷設３階６.Text = Format(Val(WorkSeko(16)), "0.00")
                Text精荷設３階７.Text = Format(Val(WorkSeko(17)), "0.00")

            ' Very heavy class adds 20, so box 1 reads WorkSeko(21) and box 7 reads WorkSeko(27).
            Case 3  ' 非常重き
                ' Value 2 matches the tens digit of the indexes 21 to 27 read below.
                WYaneSyuruiKaju = 2

                Label精密設定荷.Text = "非常重建物"
                Text精荷設１階１.Text = Format(Val(WorkSeko(21)), "0.00")
                Text精荷設１階２.Text = Format(Val(WorkSeko(22)), "0.00")
                Text精荷設１階３.Text = Format(Val(WorkSeko(23)), "0.00")
                Text精荷設１階４.Text = Format(Val(WorkSeko(24)), "0.00")
                Text精荷設１階５.Text = Format(Val(WorkSeko(25)), "0.00")
                Text精荷設１階６.Text = Format(Val(WorkSeko(26)), "0.00")
                Text精荷設１階７.Text = Format(Val(WorkSeko(27)), "0.00")
                If Kaidate = 0 Then
                    Exit Select
                End If

                Text精荷設２階１.Text = Format(Val(WorkSeko(21)), "0.00")
                Text精荷設２階２.Text = Format(Val(WorkSeko(22)), "0.00")
                Text精荷設２階３.Text = Format(Val(WorkSeko(23)), "0.00")
                Text精荷設２階４.Text = Format(Val(WorkSeko(24)), "0.00")
                Text精荷設２階５.Text = Format(Val(WorkSeko(25)), "0.00")
                Text精荷設２階６.Text = Format(Val(WorkSeko(26)), "0.00")
                Text精荷設２階７.Text = Format(Val(WorkSeko(27)), "0.00")

                ' Nothing in this handler changes Kaidate, so this check and the one above always
                ' see the same value.
                If Kaidate = 1 Then
                    Exit Select
                End If

                Text精荷設３階１.Text = Format(Val(WorkSeko(21)), "0.00")
                Text精荷設３階２.Text = Format(Val(WorkSeko(22)), "0.00")
                Text精荷設３階３.Text = Format(Val(WorkSeko(23)), "0.00")
                Text精荷設３階４.Text = Format(Val(WorkSeko(24)), "0.00")
                Text精荷設３階５.Text = Format(Val(WorkSeko(25)), "0.00")
                Text精荷設３階６.Text = Format(Val(WorkSeko(26)), "0.00")
                ' This is the last box of the third floor. The handler then ends without writing
                ' anything back to WorkSeko.
                Text精荷設３階７.Text = Format(Val(WorkSeko(27)), "0.00")

        End Select
    End Sub
End Class
