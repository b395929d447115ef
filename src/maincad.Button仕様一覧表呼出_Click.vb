' Handles the twenty wall-spec buttons on the main form by opening an inline wall-spec editing
' panel for the chosen slot. The click computes a slot index into the shared KabeYoso table,
' disables the menus and the other input areas, and labels the panel with that slot's marker. It
' then runs two element loaders in turn, and a True YosoUmuChk after either one closes the form.
' Otherwise it fills the three combos and the joint-reduction radios from that slot's row and
' shows the panel.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "Button 壁仕様表(壁仕様選択)"
    '***********************************************************************************************************
    '			壁仕様クリック処理
    '***********************************************************************************************************
    Private Sub Button仕様一覧表呼出_Click(sender As System.Object, e As System.EventArgs) Handles Button壁仕様Ａ.Click, Button壁仕様Ｂ.Click, Button壁仕様Ｃ.Click, Button壁仕様Ｄ.Click, Button壁仕様Ｅ.Click, Button壁仕様Ｆ.Click, Button壁仕様Ｇ.Click, Button壁仕様Ｈ.Click, Button壁仕様Ｉ.Click, Button壁仕様Ｊ.Click, Button壁仕様Ｋ.Click, Button壁仕様Ｌ.Click, Button壁仕様Ｍ.Click, Button壁仕様Ｎ.Click, Button壁仕様Ｏ.Click, Button壁仕様Ｐ.Click, Button壁仕様Ｑ.Click, Button壁仕様Ｒ.Click, Button壁仕様Ｓ.Click, Button壁仕様Ｔ.Click

        ' The slot index is the button's Tag offset by KirikaeNO, so Tag 1 with KirikaeNO 1 gives
        ' slot 0. Slots 0 to 39 get a label below, and any other value leaves the label unchanged.
        KabeShiyoSentaku = sender.tag + KirikaeNO - 1
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        表示２ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ' Pending window messages are processed here, after the two group boxes are disabled and
        ' before the remaining controls are disabled.
        System.Windows.Forms.Application.DoEvents()
        Panel入力状態.Enabled = False
        ToolStrip1.Enabled = False
        TabControl1.Enabled = False
        ' When TaiShindanKOHO is 3, the second combo and its button stay locked. Any other value
        ' re-enables them, because they may have been left disabled by an earlier click.
        If TaiShindanKOHO = 3 Then
            Combo壁仕設新２.Enabled = False
            Button壁仕設新２１.Enabled = False
        Else
            Combo壁仕設新２.Enabled = True
            Button壁仕設新２１.Enabled = True
        End If
        ' Slots 0 to 19 are labeled with circled numbers ① to ⑳, and slots 20 to 39 with
        ' full-width letters Ａ to Ｔ.
        If KabeShiyoSentaku = 0 Then Label壁仕設新.Text = "壁仕様 ①"
        If KabeShiyoSentaku = 1 Then Label壁仕設新.Text = "壁仕様 ②"
        If KabeShiyoSentaku = 2 Then Label壁仕設新.Text = "壁仕様 ③"
        If KabeShiyoSentaku = 3 Then Label壁仕設新.Text = "壁仕様 ④"
        If KabeShiyoSentaku = 4 Then Label壁仕設新.Text = "壁仕様 ⑤"
        If KabeShiyoSentaku = 5 Then Label壁仕設新.Text = "壁仕様 ⑥"
        If KabeShiyoSentaku = 6 Then Label壁仕設新.Text = "壁仕様 ⑦"
        If KabeShiyoSentaku = 7 Then Label壁仕設新.Text = "壁仕様 ⑧"
        If KabeShiyoSentaku = 8 Then Label壁仕設新.Text = "壁仕様 ⑨"
        If KabeShiyoSentaku = 9 Then Label壁仕設新.Text = "壁仕様 ⑩"
        If KabeShiyoSentaku = 10 Then Label壁仕設新.Text = "壁仕様 ⑪"
        If KabeShiyoSentaku = 11 Then Label壁仕設新.Text = "壁仕様 ⑫"
        If KabeShiyoSentaku = 12 Then Label壁仕設新.Text = "壁仕様 ⑬"
        If KabeShiyoSentaku = 13 Then Label壁仕設新.Text = "壁仕様 ⑭"
        If KabeShiyoSentaku = 14 Then Label壁仕設新.Text = "壁仕様 ⑮"
        If KabeShiyoSentaku = 15 Then Label壁仕設新.Text = "壁仕様 ⑯"
        If KabeShiyoSentaku = 16 Then Label壁仕設新.Text = "壁仕様 ⑰"
        If KabeShiyoSentaku = 17 Then Label壁仕設新.Text = "壁仕様 ⑱"
        If KabeShiyoSentaku = 18 Then Label壁仕設新.Text = "壁仕様 ⑲"
        If KabeShiyoSentaku = 19 Then Label壁仕設新.Text = "壁仕様 ⑳"
        If KabeShiyoSentaku = 20 Then Label壁仕設新.Text = "壁仕様 Ａ"
        If KabeShiyoSentaku = 21 Then Label壁仕設新.Text = "壁仕様 Ｂ"
        If KabeShiyoSentaku = 22 Then Label壁仕設新.Text = "壁仕様 Ｃ"
        If KabeShiyoSentaku = 23 Then Label壁仕設新.Text = "壁仕様 Ｄ"
        If KabeShiyoSentaku = 24 Then Label壁仕設新.Text = "壁仕様 Ｅ"
        If KabeShiyoSentaku = 25 Then Label壁仕設新.Text = "壁仕様 Ｆ"
        If KabeShiyoSentaku = 26 Then Label壁仕設新.Text = "壁仕様 Ｇ"
        If KabeShiyoSentaku = 27 Then Label壁仕設新.Text = "壁仕様 Ｈ"
        If KabeShiyoSentaku = 28 Then Label壁仕設新.Text = "壁仕様 Ｉ"
        If KabeShiyoSentaku = 29 Then Label壁仕設新.Text = "壁仕様 Ｊ"
        If KabeShiyoSentaku = 30 Then Label壁仕設新.Text = "壁仕様 Ｋ"
        If KabeShiyoSentaku = 31 Then Label壁仕設新.Text = "壁仕様 Ｌ"
        If KabeShiyoSentaku = 32 Then Label壁仕設新.Text = "壁仕様 Ｍ"
        If KabeShiyoSentaku = 33 Then Label壁仕設新.Text = "壁仕様 Ｎ"
        If KabeShiyoSentaku = 34 Then Label壁仕設新.Text = "壁仕様 Ｏ"
        If KabeShiyoSentaku = 35 Then Label壁仕設新.Text = "壁仕様 Ｐ"
        If KabeShiyoSentaku = 36 Then Label壁仕設新.Text = "壁仕様 Ｑ"
        If KabeShiyoSentaku = 37 Then Label壁仕設新.Text = "壁仕様 Ｒ"
        If KabeShiyoSentaku = 38 Then Label壁仕設新.Text = "壁仕様 Ｓ"
        If KabeShiyoSentaku = 39 Then Label壁仕設新.Text = "壁仕様 Ｔ"

        Button壁仕設新12.Text = "外要素"
        Button壁仕設新32.Text = "内要素"
        ToolTip1.SetToolTip(Button壁仕設新12, "内壁要素読込")
        ToolTip1.SetToolTip(Button壁仕設新32, "外壁要素読込")

        ' The same TaiShindanKOHO test also gates both element-read buttons.
        If TaiShindanKOHO = 3 Then
            Button壁仕設新12.Enabled = False
            Button壁仕設新32.Enabled = False
        Else
            Button壁仕設新12.Enabled = True
            Button壁仕設新32.Enabled = True
        End If

        ' Only combos 1 and 3 have their item lists cleared here. Combo 2 keeps its items.
        Combo壁仕設新１.Items.Clear()
        Combo壁仕設新３.Items.Clear()

        ' The flag must be False before the loaders run. If either loader leaves it True, the
        ' panel is never shown and execution falls through to Me.Close.
        YosoUmuChk = False
        壁要素ファイル１()
        If YosoUmuChk = True Then
        Else
            壁要素ファイル３()
            If YosoUmuChk = True Then
            Else
                ' Columns 0 to 2 of the slot's KabeYoso row feed the three combos in order.
                Combo壁仕設新１.Text = KabeYoso(KabeShiyoSentaku, 0)
                Combo壁仕設新２.Text = KabeYoso(KabeShiyoSentaku, 1)
                Combo壁仕設新３.Text = KabeYoso(KabeShiyoSentaku, 2)
                ' The prompt appears only when combo 2 holds "壁仕様不明" and at least one other combo
                ' is non-empty. Answering Yes clears combo 2, and answering No keeps all three
                ' values as loaded.
                If Combo壁仕設新２.Text = "壁仕様不明" And (Combo壁仕設新１.Text <> "" Or Combo壁仕設新３.Text <> "") Then
                    If MessageBox.Show("壁仕様不明の要素が含まれる場合、" & vbCr & "他の要素は、設定できません。" & vbCr & vbCr & "壁仕様不明を削除します。" & vbCr & vbCr & "よろしいですか？", "壁仕様不明", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = vbYes Then
                        Combo壁仕設新２.Text = ""
                    End If


                End If

                ' When TaiShindan is 1, the joint-reduction choice is unused. All four radios are
                ' cleared and the group is disabled, whatever column 12 holds.
                If TaiShindan = 1 Then
                    Radio壁仕設新１.Checked = False
                    Radio壁仕設新２.Checked = False
                    Radio壁仕設新３.Checked = False
                    Radio壁仕設新４.Checked = False
                    Group接合仕様低減.Enabled = False
                Else
                    Group接合仕様低減.Enabled = True
                    ' Column 12 holds the reduction choice, and values 1 to 4 check the matching
                    ' radio.
                    If KabeYoso(KabeShiyoSentaku, 12) = 1 Then
                        Radio壁仕設新１.Checked = True
                    ElseIf KabeYoso(KabeShiyoSentaku, 12) = 2 Then
                        Radio壁仕設新２.Checked = True
                    ElseIf KabeYoso(KabeShiyoSentaku, 12) = 3 Then
                        Radio壁仕設新３.Checked = True
                    ElseIf KabeYoso(KabeShiyoSentaku, 12) = 4 Then
                        Radio壁仕設新４.Checked = True
                    Else
                        Radio壁仕設新１.Checked = False
                        Radio壁仕設新２.Checked = False
                        Radio壁仕設新３.Checked = False
                        Radio壁仕設新４.Checked = False
                        Group接合仕様低減.Enabled = False
                    End If
                End If

                Panel壁仕様設定新.Visible = True
                ' Exiting here keeps the form open with the panel visible, so Me.Close below runs
                ' only when a loader set the flag.
                Exit Sub
            End If
        End If
        Me.Close()
    End Sub

#End Region

End Class
