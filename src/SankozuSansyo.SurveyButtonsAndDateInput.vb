' Handles the survey-input part of the report form: it converts Japanese era years to Western
' years, totals floor areas, and computes building age from the two converted labels. It also
' keeps the diagnostic-engineer entries in the shared KankyoSettei array and writes grid-line
' edits back into SinData before the form closes. Every TextChanged and radio handler raises the
' shared HozonCHK flag. Button築年数 reads the year labels that the era handlers fill, so those
' handlers must run first. Button調査診断面 writes the per-floor boxes, which fires the floor-area
' handler, so the total stays current without a separate call.
Imports System.IO.Stream
Imports System.Security.Cryptography
Imports System.Text.Encoding
Partial Public Class SankozuSansyo
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Asks before closing. Button2 (No) is the default, so pressing Enter on the dialog leaves the
    ''' form open.
    ''' </summary>
    Private Sub Button終了_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button終了.Click
        Dim ret As DialogResult

        ret = MessageBox.Show("「報告書作成」を、終了します。" & vbCr & vbCr & "よろしいですか？", _
                                "設定確認", _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2)

        ' Only an explicit Yes closes the form. No, or closing the dialog, returns without doing
        ' anything.
        If ret = Windows.Forms.DialogResult.Yes Then


            Close()
        End If


    End Sub

    '*************************************************************************************
    Private Sub Text数字以外_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles Text調査階数地下.KeyPress, Text調査階数地上.KeyPress, Text調査柱径.KeyPress, Text調査柱スパン.KeyPress, _
    Text調査竣工築年.KeyPress, Text調査竣工月.KeyPress, Text調査竣工年.KeyPress, Text調査短辺スパン.KeyPress, _
    Text聞取土塗厚.KeyPress, Text聞取筋２.KeyPress, Text聞取筋１.KeyPress, Text伝統柱寸法.KeyPress


        ' Typed characters outside 0–9 are discarded by setting Handled, except backspace and
        ' period. That lets the shared boxes take decimals such as 12.5 and still be edited.
        If e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Converts the survey year in the era chosen in Combo調査年 to a Western year. For example, 平成 5
    ''' gives 5 + 1988 = 1993, and 令和 3 gives 2021. Str puts a leading space before positive
    ''' numbers, so the label reads " 1993 年", and Val still parses it later. If the combo holds any
    ''' other era, the label keeps its previous text.
    ''' </summary>
    Private Sub Text調査年_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
              Handles Text調査年.TextChanged

        ' Raised on every edit, the same as in the other TextChanged handlers here.
        HozonCHK = True

        If Combo調査年.Text = "平成" Then
            If Text調査年.Text <> "" Then
                Label調査西暦年.Text = Str(Val(Text調査年.Text) + 1988) & " 年"
            Else
                Label調査西暦年.Text = ""
            End If
        ElseIf Combo調査年.Text = "令和" Then
            If Text調査年.Text <> "" Then
                Label調査西暦年.Text = Str(Val(Text調査年.Text) + 2018) & " 年"
            Else
                Label調査西暦年.Text = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checks the completion year against the last year of the selected era and then adds that
    ''' era's offset. For example, 昭和 50 becomes 1975. An out-of-range year shows a notice and
    ''' clears the box. Clearing re-enters this handler with an empty string, which Val reads as 0,
    ''' so the label then shows the bare offset, such as 1925 for 昭和.
    ''' </summary>
    Private Sub Text調査竣工年_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
              Handles Text調査竣工年.TextChanged

        HozonCHK = True

        If Radio調査竣工明治.Checked = True Then

            If Val(Text調査竣工年.Text) > 45 Then

                MessageBox.Show("明治は、４５年までです。", "年代確認", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Text調査竣工年.Text = ""

            Else
                Label調査竣工西暦年.Text = Str(Val(Text調査竣工年.Text) + 1867) & " 年"
            End If

        ElseIf Radio調査竣工大正.Checked = True Then

            If Val(Text調査竣工年.Text) > 15 Then

                MessageBox.Show("大正は、１５年までです。", "年代確認", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Text調査竣工年.Text = ""

            Else
                Label調査竣工西暦年.Text = Str(Val(Text調査竣工年.Text) + 1911) & " 年"
            End If

        ElseIf Radio調査竣工昭和.Checked = True Then


            If Val(Text調査竣工年.Text) > 64 Then

                MessageBox.Show("昭和は、６４年までです。", "年代確認", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Text調査竣工年.Text = ""

            Else
                Label調査竣工西暦年.Text = Str(Val(Text調査竣工年.Text) + 1925) & " 年"
            End If

        ElseIf Radio調査竣工平成.Checked = True Then

            ' Typing 平成 years enforces the 31-year limit. The radio handler below does not repeat
            ' this check for 平成.
            If Val(Text調査竣工年.Text) > 31 Then

                MessageBox.Show("平成は、３１年４月までです。", "年代確認", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Text調査竣工年.Text = ""

            Else
                Label調査竣工西暦年.Text = Str(Val(Text調査竣工年.Text) + 1988) & " 年"
            End If

        ElseIf Radio調査竣工令和.Checked = True Then


            ' 令和 has no upper limit, so any number is converted.
            Label調査竣工西暦年.Text = Str(Val(Text調査竣工年.Text) + 2018) & " 年"


        End If

    End Sub

    ''' <summary>
    ''' The total is the plain sum of the four floor boxes, and blank boxes count as 0. For example,
    ''' 50.5 + 40 + 0 + 0 gives "90.50". Writing the total box does not re-enter this handler,
    ''' because that box is not in the Handles list.
    ''' </summary>
    Private Sub Text調査床面積_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
         Handles Text調査地階床.TextChanged _
               , Text調査１階床.TextChanged _
              , Text調査２階床.TextChanged _
              , Text調査３階床.TextChanged

        HozonCHK = True

        Text調査延べ床.Text = Format(Val(Text調査３階床.Text) + Val(Text調査２階床.Text) + Val(Text調査１階床.Text) + Val(Text調査地階床.Text), "0.00")

    End Sub


    ''' <summary>
    ''' Re-runs the conversion whenever an era radio changes, so the Western year follows the newly
    ''' selected era. For example, 50 under 昭和 is 1975 and becomes 1961 under 大正. CheckedChanged is
    ''' raised for the button being cleared and for the one being set, so this body can run twice
    ''' for one switch.
    ''' </summary>
    Private Sub Radio調査竣工年_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
              Handles Radio調査竣工平成.CheckedChanged _
              , Radio調査竣工昭和.CheckedChanged _
              , Radio調査竣工大正.CheckedChanged _
              , Radio調査竣工明治.CheckedChanged _
              , Radio調査竣工令和.CheckedChanged


        HozonCHK = True

        If Radio調査竣工明治.Checked = True Then

            If Val(Text調査竣工年.Text) > 45 Then

                MessageBox.Show("明治は、４５年までです。", "年代確認", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Text調査竣工年.Text = ""

            Else
                Label調査竣工西暦年.Text = Str(Val(Text調査竣工年.Text) + 1867) & " 年"
            End If

        ElseIf Radio調査竣工大正.Checked = True Then

            If Val(Text調査竣工年.Text) > 15 Then

                MessageBox.Show("大正は、１５年までです。", "年代確認", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Text調査竣工年.Text = ""

            Else
                Label調査竣工西暦年.Text = Str(Val(Text調査竣工年.Text) + 1911) & " 年"
            End If

        ElseIf Radio調査竣工昭和.Checked = True Then


            If Val(Text調査竣工年.Text) > 64 Then

                MessageBox.Show("昭和は、６４年までです。", "年代確認", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Text調査竣工年.Text = ""

            Else
                Label調査竣工西暦年.Text = Str(Val(Text調査竣工年.Text) + 1925) & " 年"
            End If


        ElseIf Radio調査竣工平成.Checked = True Then


            ' Switching to 平成 converts directly, with no 31-year check in this handler.
            Label調査竣工西暦年.Text = Str(Val(Text調査竣工年.Text) + 1988) & " 年"


        ElseIf Radio調査竣工令和.Checked = True Then

            Label調査竣工西暦年.Text = Str(Val(Text調査竣工年.Text) + 2018) & " 年"


        End If

    End Sub

    '築年数の計算　調査年（西暦）－竣工年（西暦）
    Private Sub Button築年数_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button築年数.Click
        ' Needs both labels to parse as positive numbers. Val reads the leading digits of text
        ' such as " 2021 年". For example, 2021 − 1975 writes 46 into the age box.
        If Val(Label調査西暦年.Text) > 0 And Val(Label調査竣工西暦年.Text) > 0 Then
            Text調査竣工築年.Text = Val(Label調査西暦年.Text) - Val(Label調査竣工西暦年.Text)
        End If
    End Sub

    Private Sub Button診断技術者登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button診断技術者登録.Click


        ' Slots 480–493 hold the fourteen engineer text boxes in order. Button診断技術者読込 reads the
        ' same slots back, so the two methods must keep the same index mapping.
        KankyoSettei(480) = Text診断技術者１.Text
        KankyoSettei(481) = Text診断技術者２.Text
        KankyoSettei(482) = Text診断技術者３.Text
        KankyoSettei(483) = Text診断技術者４.Text
        KankyoSettei(484) = Text診断技術者５.Text
        KankyoSettei(485) = Text診断技術者６.Text
        KankyoSettei(486) = Text診断技術者７.Text
        KankyoSettei(487) = Text診断技術者８.Text
        KankyoSettei(488) = Text診断技術者９.Text
        KankyoSettei(489) = Text診断技術者１０.Text
        KankyoSettei(490) = Text診断技術者１１.Text
        KankyoSettei(491) = Text診断技術者１２.Text
        KankyoSettei(492) = Text診断技術者１３.Text
        KankyoSettei(493) = Text診断技術者１４.Text

        ' Slot 494 stores the architect class as "1", "2" or "3". If no radio is checked, the slot
        ' keeps whatever it held before.
        If Radio建築士１.Checked = True Then
            KankyoSettei(494) = CStr(1)
        End If
        If Radio建築士２.Checked = True Then
            KankyoSettei(494) = CStr(2)
        End If
        If Radio建築士３.Checked = True Then
            KankyoSettei(494) = CStr(3)
        End If

        ' Slots 495–498 store the era text of the four date combos.
        KankyoSettei(495) = Combo事務所登録.Text
        KankyoSettei(496) = Combo診断事務所登録.Text
        KankyoSettei(497) = Combo診断技術者登録.Text
        KankyoSettei(498) = Combo受付年月日.Text


    End Sub

    Private Sub Button診断技術者読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button診断技術者読込.Click

        ' Fills the fourteen engineer boxes from the same slots 480–493 that the register button
        ' writes.
        Text診断技術者１.Text = KankyoSettei(480)
        Text診断技術者２.Text = KankyoSettei(481)
        Text診断技術者３.Text = KankyoSettei(482)
        Text診断技術者４.Text = KankyoSettei(483)
        Text診断技術者５.Text = KankyoSettei(484)
        Text診断技術者６.Text = KankyoSettei(485)
        Text診断技術者７.Text = KankyoSettei(486)
        Text診断技術者８.Text = KankyoSettei(487)
        Text診断技術者９.Text = KankyoSettei(488)
        Text診断技術者１０.Text = KankyoSettei(489)
        Text診断技術者１１.Text = KankyoSettei(490)
        Text診断技術者１２.Text = KankyoSettei(491)
        Text診断技術者１３.Text = KankyoSettei(492)
        Text診断技術者１４.Text = KankyoSettei(493)

        ' Picks the radio matching the stored class. If the slot holds another value, every radio
        ' keeps its current state.
        If KankyoSettei(494) = 1 Then
            Radio建築士１.Checked = True
        End If
        If KankyoSettei(494) = 2 Then
            Radio建築士２.Checked = True
        End If
        If KankyoSettei(494) = 3 Then
            Radio建築士３.Checked = True
        End If

        ' An empty era slot is set to 平成 in KankyoSettei itself, not only in the combo, so later
        ' reads of the array also see 平成.
        If KankyoSettei(495) = "" Then
            KankyoSettei(495) = "平成"
        End If
        If KankyoSettei(496) = "" Then
            KankyoSettei(496) = "平成"
        End If
        If KankyoSettei(497) = "" Then
            KankyoSettei(497) = "平成"
        End If
        If KankyoSettei(498) = "" Then
            KankyoSettei(498) = "平成"
        End If

        Combo事務所登録.Text = KankyoSettei(495)
        Combo診断事務所登録.Text = KankyoSettei(496)
        Combo診断技術者登録.Text = KankyoSettei(497)
        Combo受付年月日.Text = KankyoSettei(498)


    End Sub

    ''' <summary>
    ''' Both buttons share this handler, and their Tag decides the action. Tag 1 disables the tab
    ''' control and the button panel, then shows Panel7 centred horizontally, for example at (1000 −
    ''' 400) / 2 = 300. Tag 2 hides Panel7 and re-enables both controls. DoEvents lets the disabled
    ''' state repaint before the panel appears.
    ''' </summary>
    Private Sub Button短辺割増１_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button短辺割増１.Click, Button短辺割増２.Click

        Select Case sender.tag

            Case 1
                TabControl1.Enabled = False
                Panel設定ボタン.Enabled = False
                Application.DoEvents()

                Panel7.Left = Int((Me.Width - Panel7.Width) / 2)
                Panel7.Top = 100

                Panel7.Visible = True

            Case 2
                Panel7.Visible = False
                TabControl1.Enabled = True
                Panel設定ボタン.Enabled = True

        End Select

    End Sub

    ''' <summary>
    ''' The loft area per floor is the floor area minus the declared area, using indexes 1–3 for
    ''' floors 1–3. TyokuYukaMensekiChk chooses which pair of arrays is used. Only positive
    ''' differences are shown. For example, 60.25 − 50 gives "10.25", while zero or a negative
    ''' result leaves the box blank.
    ''' </summary>
    Private Sub Button調査小屋面_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button調査小屋面.Click

        If TyokuYukaMensekiChk = True Then

            If TyokuYukaMenseki(3) - TyokuSinseiMenseki(3) > 0 Then
                Text調査３階小屋.Text = Format(TyokuYukaMenseki(3) - TyokuSinseiMenseki(3), "0.00")
            Else
                Text調査３階小屋.Text = ""
            End If
            If TyokuYukaMenseki(2) - TyokuSinseiMenseki(2) > 0 Then
                Text調査２階小屋.Text = Format(TyokuYukaMenseki(2) - TyokuSinseiMenseki(2), "0.00")
            Else
                Text調査２階小屋.Text = ""
            End If
            If TyokuYukaMenseki(1) - TyokuSinseiMenseki(1) > 0 Then
                Text調査１階小屋.Text = Format(TyokuYukaMenseki(1) - TyokuSinseiMenseki(1), "0.00")
            Else
                Text調査１階小屋.Text = ""
            End If

        Else

            If SumYukaMensekiB(3) - SumSinseiMenseki(3) > 0 Then
                Text調査３階小屋.Text = Format(SumYukaMensekiB(3) - SumSinseiMenseki(3), "0.00")
            Else
                Text調査３階小屋.Text = ""
            End If
            If SumYukaMensekiB(2) - SumSinseiMenseki(2) > 0 Then
                Text調査２階小屋.Text = Format(SumYukaMensekiB(2) - SumSinseiMenseki(2), "0.00")
            Else
                Text調査２階小屋.Text = ""
            End If
            If SumYukaMensekiB(1) - SumSinseiMenseki(1) > 0 Then
                Text調査１階小屋.Text = Format(SumYukaMensekiB(1) - SumSinseiMenseki(1), "0.00")
            Else
                Text調査１階小屋.Text = ""
            End If

        End If

    End Sub


    ''' <summary>
    ''' Writing these boxes fires Text調査床面積_TextChanged, so the total floor area updates as well.
    ''' The basement box is not touched.
    ''' </summary>
    Private Sub Button調査診断面_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button調査診断面.Click

        If TyokuYukaMensekiChk = True Then

            If TyokuYukaMenseki(3) > 0 Then
                Text調査３階床.Text = Format(TyokuYukaMenseki(3), "0.00")
            Else
                Text調査３階床.Text = ""
            End If
            If TyokuYukaMenseki(2) > 0 Then
                Text調査２階床.Text = Format(TyokuYukaMenseki(2), "0.00")
            Else
                Text調査２階床.Text = ""
            End If
            If TyokuYukaMenseki(1) > 0 Then
                Text調査１階床.Text = Format(TyokuYukaMenseki(1), "0.00")
            Else
                Text調査１階床.Text = ""
            End If

        Else

            If SumYukaMensekiB(3) > 0 Then
                ' Adds 0.9 hundredths before truncating, so any remainder of at least 0.001 rounds
                ' up to the next hundredth. For example, 45.123 becomes 4512.3 + 0.9 = 4513.2,
                ' which truncates to 45.13. The value 45.1205 becomes 4512.95, which truncates to
                ' 45.12. The direct branch above relies on Format's own rounding instead.
                Text調査３階床.Text = Format(Fix(SumYukaMensekiB(3) * 100 + 0.9) / 100, "0.00")
            Else
                Text調査３階床.Text = ""
            End If
            If SumYukaMensekiB(2) > 0 Then
                Text調査２階床.Text = Format(Fix(SumYukaMensekiB(2) * 100 + 0.9) / 100, "0.00")
            Else
                Text調査２階床.Text = ""
            End If
            If SumYukaMensekiB(1) > 0 Then
                Text調査１階床.Text = Format(Fix(SumYukaMensekiB(1) * 100 + 0.9) / 100, "0.00")
            Else
                Text調査１階床.Text = ""
            End If

        End If

    End Sub

    '*************************************************************************************
    'セットされた値を、反映します。

    Private Sub Button設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button戻る.Click, Button設定.Click

        Dim i_x As Integer
        Dim i_y As Integer
        Dim str_TutinName As String = ""
        Dim tut_name As String
        Dim tut_chg As String
        ' Nothing assigned to an Integer is 0. The variable serves as a 0/1 flag for the checks
        ' below.
        Dim bS_chk As Integer = Nothing

        Dim torisin_name As String = ""
        Dim torisin_chg As String = ""

        ' Tag 1 applies the grid edits. Tag 2 does nothing here, but both tags reach Me.Close at
        ' the end.
        Select Case sender.tag

            Case 1

                '通り名
                If Sankozu = 10 Then

                    '使い方が分からないので、0で設定された場合　取り敢えず 確認してから値を修正させる
                    '　軸名

                    If DataGridView任意Ｘ.Rows.Count > 0 Then
                        ' Any X row whose new name, in column 1, is "0" blocks the whole apply.
                        ' Exit Sub returns before Me.Close, so the user stays on the form to
                        ' correct it.
                        bS_chk = 0
                        For i_x = 0 To DataGridView任意Ｘ.Rows.Count - 1
                            If DataGridView任意Ｘ.Rows(i_x).Cells(1).Value.ToString() = "0" Then
                                bS_chk = 1
                            End If
                        Next i_x
                    End If
                    If bS_chk = 1 Then
                        MessageBox.Show("Ｘ通り軸名に、「0」は指定できません。" & vbCr & vbCr & "再度、入力して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        Exit Sub
                    End If

                    If DataGridView任意Ｙ.Rows.Count > 0 Then
                        bS_chk = 0
                        For i_x = 0 To DataGridView任意Ｙ.Rows.Count - 1
                            tut_name = Mid(DataGridView任意Ｙ.Rows(i_x).Cells(0).Value.ToString(), 2)
                            If DataGridView任意Ｙ.Rows(i_x).Cells(1).Value.ToString() = "0" Then
                                bS_chk = 1
                            End If
                        Next i_x
                    End If
                    If bS_chk = 1 Then
                        MessageBox.Show("Ｙ通り軸名に、「0」は指定できません。" & vbCr & vbCr & "再度、入力して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        Exit Sub
                    End If

                    ' The X-grid names are applied only after both the X and Y validations have
                    ' passed, so a rejected entry changes nothing in SinData.
                    If DataGridView任意Ｘ.Rows.Count > 0 Then


                        For i_x = 0 To DataGridView任意Ｘ.Rows.Count - 1

                            ' Drops the first character of the column-0 text before comparing it
                            ' with the name held in SinData(i_y, 9).
                            tut_name = Mid(DataGridView任意Ｘ.Rows(i_x).Cells(0).Value.ToString(), 2)
                            tut_chg = DataGridView任意Ｘ.Rows(i_x).Cells(1).Value.ToString()


                            For i_y = 1 To SinCount
                                str_TutinName = SinData(i_y, 9)

                                ' Only kind-1 rows are matched, where SinData(i_y, 0) = 1. Every
                                ' matching row gets the new name in column 18, not just the first
                                ' one.
                                If SinData(i_y, 0) = 1 And tut_name = str_TutinName Then
                                    SinData(i_y, 18) = tut_chg
                                End If

                            Next i_y

                        Next i_x
                    End If

                    If DataGridView任意Ｙ.Rows.Count > 0 Then

                        For i_x = 0 To DataGridView任意Ｙ.Rows.Count - 1

                            tut_name = Mid(DataGridView任意Ｙ.Rows(i_x).Cells(0).Value.ToString(), 2)
                            tut_chg = DataGridView任意Ｙ.Rows(i_x).Cells(1).Value.ToString()

                            For i_y = 1 To SinCount
                                str_TutinName = SinData(i_y, 9)

                                ' Same renaming for the Y grid, restricted to kind-2 rows.
                                If SinData(i_y, 0) = 2 And tut_name = str_TutinName Then
                                    SinData(i_y, 18) = tut_chg
                                End If

                            Next i_y

                        Next i_x

                    End If


                    MMM = 3


                ElseIf Sankozu = 11 Then

                    ' In this mode the grids hold coordinates, not names. Row i_x is paired with
                    ' item i_x of ListBox1, which holds the old coordinate, so the list must have
                    ' at least as many items as the grid has rows.
                    bS_chk = 0

                    If DataGridView任意Ｘ.Rows.Count > 0 Then

                        For i_x = 0 To DataGridView任意Ｘ.Rows.Count - 1

                            torisin_name = ListBox1.Items(i_x).ToString()
                            torisin_chg = DataGridView任意Ｘ.Rows(i_x).Cells(1).Value.ToString()

                            For i_y = 1 To SinCount

                                ' A kind-1 line matches when its column-1 coordinate lies within
                                ' ±SakuzuGosa of the old value and the change is at most 100. For
                                ' example, with an old value of 3640, a tolerance of 5 and a new
                                ' value of 3700, a line at 3642 matches, because the change is 60.
                                ' Exit For then moves only that first matching line, updating
                                ' columns 1 and 3.
                                If (SinData(i_y, 0) = 1 And (Val(SinData(i_y, 1)) >= Val(torisin_name) - Val(SakuzuGosa)) _
                                                   And (Val(SinData(i_y, 1)) <= Val(torisin_name) + Val(SakuzuGosa)) _
                                                   And Math.Abs(Val(torisin_name) - Val(torisin_chg)) <= 100) Then

                                    SinData(i_y, 1) = Val(torisin_chg)
                                    SinData(i_y, 3) = Val(torisin_chg)
                                    Exit For

                                End If

                            Next i_y

                            ' When no line matched, the loop ran to the end and i_y is SinCount +
                            ' 1. That is how the rejection is detected. A new value of 3800
                            ' against 3640 (a change of 160) ends up here.
                            If i_y > SinCount Then
                                bS_chk = 1
                            End If

                        Next i_x
                    End If

                    ' The Y grid uses ListBox2, columns 2 and 4, and its own flag, so X and Y
                    ' rejections are reported separately.
                    Dim msg_cng As Integer = 0
                    If DataGridView任意Ｙ.Rows.Count > 0 Then

                        For i_x = 0 To DataGridView任意Ｙ.Rows.Count - 1

                            torisin_name = ListBox2.Items(i_x).ToString()
                            torisin_chg = DataGridView任意Ｙ.Rows(i_x).Cells(1).Value.ToString()

                            For i_y = 1 To SinCount
                                If (SinData(i_y, 0) = 2 And (Val(SinData(i_y, 2)) >= Val(torisin_name) - Val(SakuzuGosa)) _
                                                  And (Val(SinData(i_y, 2)) <= Val(torisin_name) + Val(SakuzuGosa)) _
                                                  And Math.Abs(Val(torisin_name) - Val(torisin_chg)) <= 100) Then

                                    SinData(i_y, 2) = Val(torisin_chg)
                                    SinData(i_y, 4) = Val(torisin_chg)
                                    Exit For

                                End If

                            Next i_y

                            If i_y > SinCount Then
                                msg_cng = 1
                            End If

                        Next i_x

                    End If

                    ' Warnings appear only after every row has been processed. Rows that did match
                    ' stay changed even when another row is rejected.
                    If bS_chk = 1 Then
                        MessageBox.Show("Ｘ軸名通り芯座標の数値が、今までの値と 100mm 以上" & vbCr & _
                                        "違っていますので、変更しません。" & vbCr & vbCr & _
                                        "大きく違う場合は、通り芯を削除・新規入力して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    End If
                    If msg_cng = 1 Then
                        MessageBox.Show("Ｙ軸名通り芯座標の数値が、今までの値と 100mm 以上" & vbCr & _
                                        "違っていますので、変更しません。" & vbCr & vbCr & _
                                        "大きく違う場合は、通り芯を削除・新規入力して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    End If

                    ' Re-classifies every line. The index is passed to Ippan_TorisinChk through
                    ' the shared TorisinHenNO, and the result is read back from the same variable.
                    ' A value of 1000 sets column 7 to 2, and anything else sets it to 9.
                    For i_y = 1 To SinCount
                        TorisinHenNO = i_y

                        Call Ippan_TorisinChk()

                        If TorisinHenNO = 1000 Then
                            SinData(i_y, 7) = 2
                        Else
                            SinData(i_y, 7) = 9 '他
                        End If

                    Next i_y

                End If

            Case 2

        End Select


        ' Reached for tag 2, after a successful tag-1 apply, and also when Sankozu is neither 10
        ' nor 11. Only the zero-name checks return early.
        Me.Close()
    End Sub

End Class
