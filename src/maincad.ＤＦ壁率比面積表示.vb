' Computes an area total for each floor and each of four sides, then keeps those totals and a set
' of per-floor, per-side numeric controls in step. ＤＦ壁率比面積表示 sums several area tables, adds
' truncated extra terms for floors 1 and 2, and loads each total into its control, bounded to ±0.1
' of the total. It also stores each total in MaxKaberituMenseki. Numeric壁率面積_ValueChanged handles
' edits to any of the twelve controls. It writes the edited value back into MaxKaberituMenseki,
' highlights controls that differ from their label, and sets CheckＤＦ壁率比面積 when any control on an
' existing floor differs. Kaidate limits both routines to floors 1 through Kaidate+1.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "壁率比面積算定"
    ''' <summary>
    ''' Floors whose index is above Kaidate+1 are left untouched, so their controls keep whatever
    ''' state they had before.
    ''' </summary>
    Private Sub ＤＦ壁率比面積表示()
        Dim ii As Integer
        Dim jj As Integer
        ' Index 0 is not used for floors, and the bound of 3 means Kaidate must be at most 2, or
        ' the first loop goes out of range. The side index maps as 0 left, 1 right, 2 bottom, 3
        ' top throughout.
        Dim mm(3, 3) As Single

        ' The integer 0 converts to False. This clears the box before the Value assignments below,
        ' which may raise the ValueChanged handler and set it again.
        CheckＤＦ壁率比面積.Checked = 0

        For ii = 1 To Kaidate + 1
            For jj = 0 To 3

                ' JusokuChk picks which of the two base tables feeds the sum; the other two terms
                ' are added in both cases.
                If JusokuChk Then
                    mm(ii, jj) = TakakuMenseki(ii, jj) + JusikuKoyaMenseki(ii, jj) + JusikuBalMenseki(ii, jj)
                Else
                    mm(ii, jj) = JusokuTakakuMenseki(ii, jj) + JusikuKoyaMenseki(ii, jj) + JusikuBalMenseki(ii, jj)
                End If

            Next
        Next

        '１階屋根荷重小数点第３位以下は切り捨て
        For jj = 0 To 3
            ' Fix cuts toward zero, so a term of 3.456 becomes Fix(345.6)/100 = 3.45, and a term
            ' of -3.456 becomes -3.45.
            mm(1, jj) = mm(1, jj) + Fix(JusikuKoyaMensekiTA1(2, jj) * 100) / 100 + Fix(JusikuKoyaMensekiTA1(3, jj) * 100) / 100
        Next

        ' Everything is re-enabled first, so a side whose total became positive since the last
        ' call is usable again.
        Numeric１階壁率面積上.Enabled = True
        Numeric１階壁率面積下.Enabled = True
        Numeric１階壁率面積左.Enabled = True
        Numeric１階壁率面積右.Enabled = True

        ' A total of zero or below disables that side's control, but the control still receives
        ' the range and value below.
        If mm(1, 3) > 0 Then
        Else
            Numeric１階壁率面積上.Enabled = False
        End If
        If mm(1, 2) > 0 Then
        Else
            Numeric１階壁率面積下.Enabled = False
        End If
        If mm(1, 0) > 0 Then
        Else
            Numeric１階壁率面積左.Enabled = False
        End If
        If mm(1, 1) > 0 Then
        Else
            Numeric１階壁率面積右.Enabled = False
        End If

        ' The window is ±0.1 around the total. For example, 12.34 allows 12.24 to 12.44. Minimum
        ' is set before Maximum, and Value last, so Value always lies inside the new range and no
        ' range exception is raised.
        Numeric１階壁率面積上.Minimum = mm(1, 3) - 0.1
        Numeric１階壁率面積下.Minimum = mm(1, 2) - 0.1
        Numeric１階壁率面積左.Minimum = mm(1, 0) - 0.1
        Numeric１階壁率面積右.Minimum = mm(1, 1) - 0.1
        Numeric１階壁率面積上.Maximum = mm(1, 3) + 0.1
        Numeric１階壁率面積下.Maximum = mm(1, 2) + 0.1
        Numeric１階壁率面積左.Maximum = mm(1, 0) + 0.1
        Numeric１階壁率面積右.Maximum = mm(1, 1) + 0.1
        ' Assigning Value raises ValueChanged when the value actually changes. Unless
        ' KaberituSiyoChk is set, the handler then recolours the control and re-evaluates the
        ' check box.
        Numeric１階壁率面積上.Value = mm(1, 3)
        Numeric１階壁率面積下.Value = mm(1, 2)
        Numeric１階壁率面積左.Value = mm(1, 0)
        Numeric１階壁率面積右.Value = mm(1, 1)

        ' The stored totals are what the handler later overwrites with user edits.
        MaxKaberituMenseki(1, 3) = mm(1, 3)
        MaxKaberituMenseki(1, 2) = mm(1, 2)
        MaxKaberituMenseki(1, 0) = mm(1, 0)
        MaxKaberituMenseki(1, 1) = mm(1, 1)

        ' With a single floor, nothing for floors 2 and 3 is touched.
        If Kaidate = 0 Then Exit Sub


        '２階、屋根荷重小数点第３位以下は切り捨て
        For jj = 0 To 3
            ' Floor 2 adds only the index 3 entry of its own table, truncated to two decimals in
            ' the same way as floor 1.
            mm(2, jj) = mm(2, jj) + Fix(JusikuKoyaMensekiTA2(3, jj) * 100) / 100
        Next

        Numeric２階壁率面積上.Enabled = True
        Numeric２階壁率面積下.Enabled = True
        Numeric２階壁率面積左.Enabled = True
        Numeric２階壁率面積右.Enabled = True


        If mm(2, 3) > 0 Then
        Else
            Numeric２階壁率面積上.Enabled = False
        End If
        If mm(2, 2) > 0 Then
        Else
            Numeric２階壁率面積下.Enabled = False
        End If
        If mm(2, 0) > 0 Then
        Else
            Numeric２階壁率面積左.Enabled = False
        End If
        If mm(2, 1) > 0 Then
        Else
            Numeric２階壁率面積右.Enabled = False
        End If

        Numeric２階壁率面積上.Minimum = mm(2, 3) - 0.1
        Numeric２階壁率面積下.Minimum = mm(2, 2) - 0.1
        Numeric２階壁率面積左.Minimum = mm(2, 0) - 0.1
        Numeric２階壁率面積右.Minimum = mm(2, 1) - 0.1
        Numeric２階壁率面積上.Maximum = mm(2, 3) + 0.1
        Numeric２階壁率面積下.Maximum = mm(2, 2) + 0.1
        Numeric２階壁率面積左.Maximum = mm(2, 0) + 0.1
        Numeric２階壁率面積右.Maximum = mm(2, 1) + 0.1

        Numeric２階壁率面積上.Value = mm(2, 3)
        Numeric２階壁率面積下.Value = mm(2, 2)
        Numeric２階壁率面積左.Value = mm(2, 0)
        Numeric２階壁率面積右.Value = mm(2, 1)

        MaxKaberituMenseki(2, 3) = mm(2, 3)
        MaxKaberituMenseki(2, 2) = mm(2, 2)
        MaxKaberituMenseki(2, 0) = mm(2, 0)
        MaxKaberituMenseki(2, 1) = mm(2, 1)

        ' Floor 3 receives no extra term; its totals are the plain sums from the first loop.
        If Kaidate = 1 Then Exit Sub


        '３階

        Numeric３階壁率面積上.Enabled = True
        ' Same pattern as floors 1 and 2: enable, disable non-positive sides, set the ±0.1 window,
        ' then the value, then store.
        Numeric３階壁率面積下.Enabled = True
        Numeric３階壁率面積左.Enabled = True
        Numeric３階壁率面積右.Enabled = True

        If mm(3, 3) > 0 Then
        Else
            Numeric３階壁率面積上.Enabled = False
        End If
        If mm(3, 2) > 0 Then
        Else
            Numeric３階壁率面積下.Enabled = False
        End If
        If mm(3, 0) > 0 Then
        Else
            Numeric３階壁率面積左.Enabled = False
        End If
        If mm(3, 1) > 0 Then
        Else
            Numeric３階壁率面積右.Enabled = False
        End If

        Numeric３階壁率面積上.Minimum = mm(3, 3) - 0.1
        Numeric３階壁率面積下.Minimum = mm(3, 2) - 0.1
        Numeric３階壁率面積左.Minimum = mm(3, 0) - 0.1
        Numeric３階壁率面積右.Minimum = mm(3, 1) - 0.1
        Numeric３階壁率面積上.Maximum = mm(3, 3) + 0.1
        Numeric３階壁率面積下.Maximum = mm(3, 2) + 0.1
        Numeric３階壁率面積左.Maximum = mm(3, 0) + 0.1
        Numeric３階壁率面積右.Maximum = mm(3, 1) + 0.1
        Numeric３階壁率面積上.Value = mm(3, 3)
        Numeric３階壁率面積下.Value = mm(3, 2)
        Numeric３階壁率面積左.Value = mm(3, 0)
        Numeric３階壁率面積右.Value = mm(3, 1)

        ' These entries are written only when Kaidate is 2 or more.
        MaxKaberituMenseki(3, 3) = mm(3, 3)
        MaxKaberituMenseki(3, 2) = mm(3, 2)
        MaxKaberituMenseki(3, 0) = mm(3, 0)
        MaxKaberituMenseki(3, 1) = mm(3, 1)

    End Sub

    ''' <summary>
    ''' The Tag of each control selects the slot. Tags 1 to 4 are floor 1, 5 to 8 floor 2 and 9 to
    ''' 12 floor 3, each group in the order top, bottom, left, right.
    ''' </summary>
    Private Sub Numeric壁率面積_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Numeric３階壁率面積右.ValueChanged, Numeric３階壁率面積左.ValueChanged, Numeric３階壁率面積下.ValueChanged, Numeric３階壁率面積上.ValueChanged, Numeric２階壁率面積右.ValueChanged, Numeric２階壁率面積左.ValueChanged, Numeric２階壁率面積下.ValueChanged, Numeric２階壁率面積上.ValueChanged, Numeric１階壁率面積右.ValueChanged, Numeric１階壁率面積左.ValueChanged, Numeric１階壁率面積下.ValueChanged, Numeric１階壁率面積上.ValueChanged

        ' While KaberituSiyoChk is True, edits, including the Value assignments made by ＤＦ壁率比面積表示,
        ' neither update MaxKaberituMenseki nor change colours or the check box.
        If KaberituSiyoChk Then Exit Sub

        ' Tag is read late-bound from the sender object. A Tag outside 1 to 12 skips the slot
        ' update but still runs the summary check below.
        Select Case sender.tag
            Case 1
                MaxKaberituMenseki(1, 3) = Numeric１階壁率面積上.Value
                If Val(Numeric１階壁率面積上.Value) <> Val(Label１階壁率面積上.Text) Then
                    ' Val turns both sides into numbers. A label whose text does not start with a
                    ' number counts as 0, so the control is highlighted whenever its value is
                    ' non-zero.
                    Numeric１階壁率面積上.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                Else
                    Numeric１階壁率面積上.BackColor = Color.White
                End If
            Case 2
                MaxKaberituMenseki(1, 2) = Numeric１階壁率面積下.Value
                If Val(Numeric１階壁率面積下.Value) <> Val(Label１階壁率面積下.Text) Then
                    Numeric１階壁率面積下.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                Else
                    Numeric１階壁率面積下.BackColor = Color.White
                End If
            Case 3
                MaxKaberituMenseki(1, 0) = Numeric１階壁率面積左.Value
                If Val(Numeric１階壁率面積左.Value) <> Val(Label１階壁率面積左.Text) Then
                    Numeric１階壁率面積左.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                Else
                    Numeric１階壁率面積左.BackColor = Color.White
                End If
            Case 4
                MaxKaberituMenseki(1, 1) = Numeric１階壁率面積右.Value
                If Val(Numeric１階壁率面積右.Value) <> Val(Label１階壁率面積右.Text) Then
                    Numeric１階壁率面積右.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                Else
                    Numeric１階壁率面積右.BackColor = Color.White
                End If
            Case 5
                MaxKaberituMenseki(2, 3) = Numeric２階壁率面積上.Value
                If Val(Numeric２階壁率面積上.Value) <> Val(Label２階壁率面積上.Text) Then
                    Numeric２階壁率面積上.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                Else
                    Numeric２階壁率面積上.BackColor = Color.White
                End If
            Case 6
                MaxKaberituMenseki(2, 2) = Numeric２階壁率面積下.Value
                If Val(Numeric２階壁率面積下.Value) <> Val(Label２階壁率面積下.Text) Then
                    Numeric２階壁率面積下.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                Else
                    Numeric２階壁率面積下.BackColor = Color.White
                End If
            Case 7
                MaxKaberituMenseki(2, 0) = Numeric２階壁率面積左.Value
                If Val(Numeric２階壁率面積左.Value) <> Val(Label２階壁率面積左.Text) Then
                    Numeric２階壁率面積左.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                Else
                    Numeric２階壁率面積左.BackColor = Color.White
                End If
            Case 8
                MaxKaberituMenseki(2, 1) = Numeric２階壁率面積右.Value
                If Val(Numeric２階壁率面積右.Value) <> Val(Label２階壁率面積右.Text) Then
                    Numeric２階壁率面積右.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                Else
                    Numeric２階壁率面積右.BackColor = Color.White
                End If
            Case 9
                MaxKaberituMenseki(3, 3) = Numeric３階壁率面積上.Value
                If Val(Numeric３階壁率面積上.Value) <> Val(Label３階壁率面積上.Text) Then
                    Numeric３階壁率面積上.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                Else
                    Numeric３階壁率面積上.BackColor = Color.White
                End If
            Case 10
                MaxKaberituMenseki(3, 2) = Numeric３階壁率面積下.Value
                If Val(Numeric３階壁率面積下.Value) <> Val(Label３階壁率面積下.Text) Then
                    Numeric３階壁率面積下.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                Else
                    Numeric３階壁率面積下.BackColor = Color.White
                End If
            Case 11
                MaxKaberituMenseki(3, 0) = Numeric３階壁率面積左.Value
                If Val(Numeric３階壁率面積左.Value) <> Val(Label３階壁率面積左.Text) Then
                    Numeric３階壁率面積左.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                Else
                    Numeric３階壁率面積左.BackColor = Color.White
                End If
            Case 12
                MaxKaberituMenseki(3, 1) = Numeric３階壁率面積右.Value
                If Val(Numeric３階壁率面積右.Value) <> Val(Label３階壁率面積右.Text) Then
                    Numeric３階壁率面積右.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                Else
                    Numeric３階壁率面積右.BackColor = Color.White
                End If
        End Select


        ' The chain stops at the first difference found, so the box is checked if any control on
        ' floors 1 to Kaidate+1 differs from its label.
        If Val(Numeric１階壁率面積上.Value) <> Val(Label１階壁率面積上.Text) Then
            CheckＤＦ壁率比面積.Checked = 1
        ElseIf Val(Numeric１階壁率面積下.Value) <> Val(Label１階壁率面積下.Text) Then
            CheckＤＦ壁率比面積.Checked = 1
        ElseIf Val(Numeric１階壁率面積左.Value) <> Val(Label１階壁率面積左.Text) Then
            CheckＤＦ壁率比面積.Checked = 1
        ElseIf Val(Numeric１階壁率面積右.Value) <> Val(Label１階壁率面積右.Text) Then
            CheckＤＦ壁率比面積.Checked = 1

        ElseIf Kaidate = 0 Then
            ' When Kaidate gates out the higher floors, reaching this branch means every checked
            ' control matched, so the box is cleared. The controls on the higher floors are
            ' ignored even if they hold different values.
            CheckＤＦ壁率比面積.Checked = 0

        ElseIf Val(Numeric２階壁率面積上.Value) <> Val(Label２階壁率面積上.Text) Then
            CheckＤＦ壁率比面積.Checked = 1
        ElseIf Val(Numeric２階壁率面積下.Value) <> Val(Label２階壁率面積下.Text) Then
            CheckＤＦ壁率比面積.Checked = 1
        ElseIf Val(Numeric２階壁率面積左.Value) <> Val(Label２階壁率面積左.Text) Then
            CheckＤＦ壁率比面積.Checked = 1
        ElseIf Val(Numeric２階壁率面積右.Value) <> Val(Label２階壁率面積右.Text) Then
            CheckＤＦ壁率比面積.Checked = 1

        ElseIf Kaidate = 1 Then
            CheckＤＦ壁率比面積.Checked = 0

        ElseIf Val(Numeric３階壁率面積上.Value) <> Val(Label３階壁率面積上.Text) Then
            CheckＤＦ壁率比面積.Checked = 1
        ElseIf Val(Numeric３階壁率面積下.Value) <> Val(Label３階壁率面積下.Text) Then
            CheckＤＦ壁率比面積.Checked = 1
        ElseIf Val(Numeric３階壁率面積左.Value) <> Val(Label３階壁率面積左.Text) Then
            CheckＤＦ壁率比面積.Checked = 1
        ElseIf Val(Numeric３階壁率面積右.Value) <> Val(Label３階壁率面積右.Text) Then
            CheckＤＦ壁率比面積.Checked = 1
        Else
            CheckＤＦ壁率比面積.Checked = 0
        End If

        ' Focus moves to the check box after every handled change, including those triggered by
        ' the display routine.
        Me.CheckＤＦ壁率比面積.Focus()

    End Sub
#End Region

End Class
