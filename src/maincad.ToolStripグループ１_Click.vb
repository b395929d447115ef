' Switches the main CAD form between its modes: the building-overview settings tab, the editable
' floor plans for floors one to three, the calculation-result run, and the X, Y and diagonal
' framing-elevation views. The handler works in two passes keyed on the sender's Tag. The first
' pass clears every mode button, then checks the chosen one and runs that mode's own checks and
' work. The second pass rebuilds the panels, menus and drawing surfaces for a floor plan (Tags 16
' to 18) or an elevation (Tags 20 to 22). The handler shares a large set of form-level flags with
' the rest of the class, such as Kaisu, JikuHyoji, DfJiku, WorkStyle, WorkSentakuSyile and the
' saved status-bar texts, so each branch depends on the state the previous mode left behind.
Option Explicit On

Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' The Handles list covers the elevation, overview and floor buttons. Tag 19 (results) is
    ''' reached only when something sets a sender whose Tag is 19, as the case comment says for
    ''' outside calls. Tag is read late-bound from an Object sender, so this compiles only while
    ''' Option Strict stays off.
    ''' </summary>
    Private Sub ToolStripグループ１_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripＸ方向軸組.Click, ToolStripＹ方向軸組.Click, ToolStrip斜め軸組.Click, ToolStrip概要.Click, ToolStrip１階.Click, ToolStrip２階.Click, ToolStrip３階.Click
        ' While HojoHensyu is positive the click is ignored entirely, before any button state is
        ' touched, so the current mode stays checked.
        If HojoHensyu > 0 Then Exit Sub
        Dim BairituHin As Double
        Dim i As Integer
        Dim a As Integer
        Dim SiyoHenkoChk As Integer
        Dim KabeBun As Integer
        ' BairituHin is only used in the results branch, to hold the raw score ratio before
        ' rounding.
        BairituHin = 0
        ' Every mode button is unchecked and given its inactive image first. Each case then checks
        ' exactly one button again. Early exits below therefore have to re-check a button
        ' themselves, or the toolbar is left with nothing selected.
        ToolStrip概要.Checked = False
        ToolStrip１階.Checked = False
        ToolStrip２階.Checked = False
        ToolStrip３階.Checked = False
        ToolStrip計算結果.Checked = False
        ToolStripＸ方向軸組.Checked = False
        ToolStripＹ方向軸組.Checked = False
        ToolStrip斜め軸組.Checked = False
        ToolStrip概要.Image = My.Resources.Settei1
        ToolStrip１階.Image = My.Resources.K1f1
        ToolStrip２階.Image = My.Resources.K2f1
        ToolStrip３階.Image = My.Resources.K3f1
        ToolStrip計算結果.Image = My.Resources.keisan01
        ToolStripＸ方向軸組.Image = My.Resources.Xjiku1
        ToolStripＹ方向軸組.Image = My.Resources.Yjiku1
        ToolStrip斜め軸組.Image = My.Resources.Njiku1
        ' First pass: per-mode checks, button highlight and mode-specific work. Tags 20 to 22 may
        ' exit here without ever reaching the second pass.
        Select Case sender.tag
            Case 15 '概要 外部から呼ばれる
                ' A reference-drawing form is closed only when Sankozu is 100 and SankoFormChk
                ' says it is open.
                If Sankozu = 100 And SankoFormChk Then
                    SankozuSansyo.Close()
                End If
                KabeSenyoChk = False
                ' WorkLineCount is resynchronised to the current line count on every mode change
                ' that leaves the plan editor.
                WorkLineCount = LineCount
                ListBox7.Visible = False
                直下壁柱ToolStripMenuItem.Checked = False
                ToolStrip概要.Checked = True
                ToolStrip概要.Image = My.Resources.Settei2
                ' JikuHyoji 4 marks the overview, alongside 0 for plan and 1 to 3 for the X, Y and
                ' diagonal elevations set below.
                JikuHyoji = 4
                TabControl1.SelectedTab = TabPage1
                GroupBox1.Visible = False
                GroupBox2.Visible = False
                Panel座標面積.Visible = False
                main_bord.Visible = False
                Panel計測.Visible = False
                Panel属性移動.Visible = False
                sub_bord.Visible = False
                ShigutiMainBord.Visible = False
                Button接合金物一覧.Visible = False
                ' DoEvents lets the hidden drawing controls repaint before the input panels are
                ' disabled, and again before the settings tab is shown.
                Application.DoEvents()
                Panel入力状態.Enabled = False
                Panelグリッド分割.Enabled = False
                Panel上下階枠.Enabled = False
                Application.DoEvents()
                GroupBox3.Visible = False
                TabControl1.Visible = True
                StatusStrip1.Visible = False
                List室名一覧.Visible = False
                Panel筋かい表.Visible = False
                Group精密Box.Visible = False
                ToolStrip計算結果.Enabled = False
                ToolStripＸ方向軸組.Enabled = False
                ToolStripＹ方向軸組.Enabled = False
                ToolStrip斜め軸組.Enabled = False
                ToolStrip保存.Enabled = True
                ToolStrip印刷.Enabled = True
                ToolStrip再表示.Enabled = False
                ToolStrip戻る.Enabled = False
                ToolStrip標準.Enabled = False
                ToolStrip拡大１.Enabled = False
                ToolStrip縮小.Enabled = False
                ToolStrip拡大２.Enabled = False
                ToolStrip上移動.Enabled = False
                ToolStrip下移動.Enabled = False
                ToolStrip左移動.Enabled = False
                ToolStrip右移動.Enabled = False
                バックＤＡＴＡ読込ToolStripMenuItem.Enabled = False
                壁重複整理ToolStripMenuItem.Enabled = False
                部屋整理ToolStripMenuItem.Enabled = False
                上書き保存ToolStripMenuItem.Enabled = True
                名前を付けて保存ToolStripMenuItem.Enabled = True
                ＤＸＦ出力ToolStripMenuItem.Enabled = False
                倒壊解析用ToolStripMenuItem.Enabled = False
                読込バックデータ保存ToolStripMenuItem.Enabled = False
                読込バックデータ破棄ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                表示２ToolStripMenuItem.Enabled = False
                印刷ToolStripMenuItem.Enabled = True
                DXF_HyojiChk = False
                ' The precision-diagnosis radio is disabled only for this one PTypeChk value and
                ' enabled for every other.
                If PTypeChk = 859746220 Then
                    Radio精密診断.Enabled = False
                Else
                    Radio精密診断.Enabled = True
                End If
                ' When the status bar shows the elevation-mode text, the plan status texts saved
                ' on entry to that view are kept so the next floor click can restore them.
                ' Otherwise they are discarded.
                If ToolStripStatusLabel2.Text = "壁仕様変更" Then
                Else
                    StatusLabelSet1 = ""
                    StatusLabelSet2 = ""
                    StatusLabelSet3 = ""
                End If
                ' GentenHyoChk remembers that the origin group was open during grid-line input.
                ' The floor-plan pass re-shows it and clears the flag.
                If RadioButton通り芯入力.Checked And Group原点.Visible Then
                    GentenHyoChk = True
                End If
                Button接合金物一覧.Visible = False
                Group原点.Visible = False
            Case 16 '１階
                ' Cursor.Current lasts only until the message loop next idles. It is set back to
                ' the default explicitly at the end of the floor-plan pass.
                Cursor.Current = Cursors.WaitCursor
                GamenHyojiChk = True
                直下壁柱ToolStripMenuItem.Checked = False
                ' Kaisu selects the floor every later per-floor array lookup uses: WWSetugoNo,
                ' SumKabeRyoXK, YukaMaisu and others.
                Kaisu = 1
                ToolStrip１階.Checked = True
                ToolStrip１階.Image = My.Resources.K1f2
                JikuHyoji = 0
                FocusCHK = False
                ' Floor 1 has no lower floor, so only the switch to the upper floor is offered.
                RadioButton下階.Enabled = False
                RadioButton上階.Enabled = True
                ' The joint-spec radio mirrors this floor's WWSetugoNo value. Values outside 1 to
                ' 4 leave the radios as they were.
                If WWSetugoNo(1) = 1 Then Radio精密接合1.Checked = True
                If WWSetugoNo(1) = 2 Then Radio精密接合2.Checked = True
                If WWSetugoNo(1) = 3 Then Radio精密接合3.Checked = True
                If WWSetugoNo(1) = 4 Then Radio精密接合4.Checked = True
                ' The foundation group appears only on floor 1. The foundation-display menu is
                ' enabled only when wall input is active there, disabled on floor 3, and left
                ' unchanged on floor 2.
                Group精密基礎.Visible = True
                If WorkSentakuSyile = 1 Then
                    基礎表示ToolStripMenuItem.Enabled = True
                End If
            Case 17 '２階
                Cursor.Current = Cursors.WaitCursor
                GamenHyojiChk = True
                Kaisu = 2
                ToolStrip２階.Checked = True
                ToolStrip２階.Image = My.Resources.K2f2
                JikuHyoji = 0
                FocusCHK = False
                RadioButton下階.Enabled = True
                ' On floor 2 the upper-floor switch depends on Kaidate: enabled at 2, disabled at
                ' 1, and unchanged for any other value.
                If Kaidate = 2 Then RadioButton上階.Enabled = True
                If Kaidate = 1 Then RadioButton上階.Enabled = False
                If WWSetugoNo(2) = 1 Then Radio精密接合1.Checked = True
                If WWSetugoNo(2) = 2 Then Radio精密接合2.Checked = True
                If WWSetugoNo(2) = 3 Then Radio精密接合3.Checked = True
                If WWSetugoNo(2) = 4 Then Radio精密接合4.Checked = True
                Group精密基礎.Visible = False
            Case 18 '３階
                Cursor.Current = Cursors.WaitCursor
                GamenHyojiChk = True
                Kaisu = 3
                ToolStrip３階.Checked = True
                ToolStrip３階.Image = My.Resources.K3f2
                JikuHyoji = 0
                FocusCHK = False
                ' Floor 3 is treated as the top floor, so only the lower-floor switch is enabled.
                RadioButton下階.Enabled = True
                RadioButton上階.Enabled = False
                If WWSetugoNo(3) = 1 Then Radio精密接合1.Checked = True
                If WWSetugoNo(3) = 2 Then Radio精密接合2.Checked = True
                If WWSetugoNo(3) = 3 Then Radio精密接合3.Checked = True
                If WWSetugoNo(3) = 4 Then Radio精密接合4.Checked = True
                Group精密基礎.Visible = False
                基礎表示ToolStripMenuItem.Enabled = False
            ' Results mode: validates the input, runs the wall-quantity calculation for the
            ' current floor, fills the score labels, locks the form and opens the results window.
            Case 19 '計算結果 外部から呼ばれる
                If Sankozu = 100 And SankoFormChk Then
                    SankozuSansyo.Close()
                End If
                KabeSenyoChk = False
                WorkLineCount = LineCount
                原点移動ToolStripMenuItem.Enabled = False
                データ２点移動ToolStripMenuItem.Enabled = False
                バックＤＡＴＡ読込ToolStripMenuItem.Enabled = False
                ' The results button is checked before the guard exits below. When those exits
                ' fire, it stays checked while every floor button is clear.
                ToolStrip計算結果.Checked = True
                ToolStrip計算結果.Image = My.Resources.keisan02
                ' With HozonCHK set and PTypeChk equal to 1, the calculation is refused after a
                ' warning.
                If HozonCHK = True And PTypeChk = 1 Then
                    MessageBox.Show("体験版で、入力内容が変化したので、" & vbCr & "表示を制限します。",
                                                   "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                ' A nonzero KekkaFormChk ends the click here without recalculating.
                If KekkaFormChk <> 0 Then Exit Sub

                ' With no drawn lines there is nothing to compute. The floor button matching Kaisu
                ' is re-checked so the toolbar still shows the active plan.
                If LineCount = 0 Then
                    ToolStrip計算結果.Checked = False
                    Select Case Kaisu
                        Case 1
                            ToolStrip１階.Checked = True
                        Case 2
                            ToolStrip２階.Checked = True
                        Case 3
                            ToolStrip３階.Checked = True
                    End Select
                    Exit Sub
                End If
                ' This loop looks for nearly axis-aligned walls (type 4) whose X or Y offset
                ' between ends is nonzero but at most 100. For example, a wall from (0,0) to
                ' (50,3640) has dx = 50 and triggers the note. A wall with dx = 0 passes. Only the
                ' first hit shows the message, and the calculation continues either way.
                For i = 1 To LineCount
                    If CadData(i, 0) = 4 Then
                        If Math.Abs(CadData(i, 1) - CadData(i, 3)) <> 0 And
                        Math.Abs(CadData(i, 1) - CadData(i, 3)) <= 100 Then
                            GoTo 無し
                        End If
                        If Math.Abs(CadData(i, 2) - CadData(i, 4)) <> 0 And
                        Math.Abs(CadData(i, 2) - CadData(i, 4)) <= 100 Then
                            GoTo 無し
                        End If
                    End If
                Next
                ' The GoTo skips the message when no such wall is found. The 無し path falls through
                ' into 有り, so both reach the spec checks.
                GoTo 有り
無し:
                MessageBox.Show("水平または垂直ではなく、誤差１００ｍｍ未満の" & vbCr &
                "斜め壁が存在しています。" & vbCr & vbCr &
                "入力ミスではないでしょうか？" & vbCr & vbCr &
                "「壁入力」時に、「表示」「斜め壁表示」で確認" & vbCr &
                "できます。", "斜め壁有無", MessageBoxButtons.OK, MessageBoxIcon.Information)

有り:
                ' Diagnosis modes 2, 4 and 5 warn if any of the 40 KabeYoso rows has exactly the
                ' unknown-spec name. Modes 0, 1 and 3 instead warn when an unknown-spec row also
                ' carries a value in column 0 or 2. Any other TaiShindan goes straight on.
                If TaiShindan = 1 And (SindanNaiyoChk = 2 Or SindanNaiyoChk = 4 Or SindanNaiyoChk = 5) Then
                    For i = 0 To 39
                        If KabeYoso(i, 1) = "壁仕様不明" Then
                            GoTo 仕様不明
                        End If
                    Next
                    GoTo 計算継続
                ElseIf TaiShindan = 1 And (SindanNaiyoChk = 0 Or SindanNaiyoChk = 1 Or SindanNaiyoChk = 3) Then
                    For i = 0 To 39
                        ' InStr matches the unknown-spec text anywhere inside the name, unlike the
                        ' exact comparison used for the other diagnosis modes.
                        If InStr(KabeYoso(i, 1), "壁仕様不明") > 0 And
                        (KabeYoso(i, 0) <> "" Or KabeYoso(i, 2) <> "") Then
                            GoTo 除く
                        End If
                    Next
                    GoTo 計算継続
                Else
                    GoTo 計算継続
                End If
仕様不明:
                ' Both warnings are informational only. After either one, control continues into
                ' the calculation with the specs unchanged.
                MessageBox.Show("補強または改修のための診断で、" & vbCr &
                "壁仕様不明の要素が含まれる場合、" & vbCr &
                "不適切です。" & vbCr & vbCr &
                "壁仕様の変更が必要です。" & vbCr & vbCr &
                "今回は壁仕様不明のまま" & vbCr &
                "診断計算します。", "壁仕様不明", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' All three spec-check paths converge on 計算継続. There, the opening-wall,
                ' out-of-building-data and braced-opening checks run before the progress panel
                ' appears.
                GoTo 計算継続
除く:
                MessageBox.Show("壁仕様不明の要素が含まれる場合、" & vbCr &
                "他の要素は、設定できません。" & vbCr & vbCr &
               "壁仕様の変更が必要です。" & vbCr & vbCr &
               "今回は、他の要素設定のまま" & vbCr &
               "診断計算をします。", "壁仕様不明", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

計算継続:
                開口壁耐力の検討()
                ' TatemonogaiDataChk runs between the opening-wall strength review and the
                ' braced-opening check, and before DataSeiri reorganises the data.
                TatemonogaiDataChk()
                有開口壁筋かいChk()
                ' The progress panel is brought to the front, and DoEvents paints it before the
                ' long synchronous steps block the UI thread.
                Cursor.Current = Cursors.WaitCursor
                ProgressBar進捗.Minimum = 0
                ProgressBar進捗.Maximum = 100
                Panel進捗.BringToFront()
                ProgressBar進捗.Value = 0
                Panel進捗.Visible = True
                Label進捗.Text = "計算結果準備中"
                Application.DoEvents()

                ' The order is fixed: DataSeiri tidies the data, floor areas are computed from it,
                ' then wall quantities from those areas. The progress values only mark each
                ' finished step.
                DataSeiri()
                ProgressBar進捗.Value = 10
                ProgressBar進捗.Value = 20
                YukaMensekiSantei()
                ProgressBar進捗.Value = 30
                KabeRyoSantei()
                ProgressBar進捗.Value = 50

                ' Only wall input shows quantities and scores. Floor input (0) reuses the X label
                ' for total floor area, and attic storage (6) reuses it for attic area.
                If WorkSentakuSyile = 1 Then
                    If TaiShindan = 1 Then
                        ' For diagnosis type 1 the displayed quantity adds the miscellaneous-wall
                        ' amount to the main wall amount in each direction.
                        Label壁量Ｘ.Text = Format(SumKabeRyoXK(Kaisu) + SumZatuKabeRyoXK(Kaisu), "0.00")
                        Label壁量Ｙ.Text = Format(SumKabeRyoYK(Kaisu) + SumZatuKabeRyoYK(Kaisu), "0.00")
                    Else
                        Label壁量Ｘ.Text = Format(SumKabeRyoXK(Kaisu), "0.00")
                        Label壁量Ｙ.Text = Format(SumKabeRyoYK(Kaisu), "0.00")
                    End If


                    ' The score is the judged quantity divided by the required strength. A
                    ' required strength of zero or less blanks both labels instead of dividing.
                    If HituyoTairyoku(Kaisu) > 0 Then
                        If HanteiKabeRyoXK(Kaisu) > 0 Then
                            If TaiShindan = 1 Then
                                ' Type 1 rounding: a ratio in [0.999, 1) is truncated to two
                                ' decimals, so 0.9995 gives Fix(99.95)/100 = 0.99 and never
                                ' displays as 1.00. Other ratios add 0.01 before truncating, so
                                ' 1.23456 gives Fix(123.466)/100 = 1.23, and 0.98995 gives
                                ' Fix(99.005)/100 = 0.99.
                                BairituHin = HanteiKabeRyoXK(Kaisu) / HituyoTairyoku(Kaisu)
                                If BairituHin >= 0.999 And BairituHin < 1 Then
                                    Label評点表X.Text = Format(Fix((HanteiKabeRyoXK(Kaisu) * 100) / HituyoTairyoku(Kaisu)) / 100, "0.00")
                                Else
                                    Label評点表X.Text = Format(Fix((HanteiKabeRyoXK(Kaisu) * 100) / HituyoTairyoku(Kaisu) + 0.01) / 100, "0.00")
                                End If
                            ElseIf TaiShindan = 2 Then
                                ' Type 2 adds 0.1 in hundredths before truncating. A ratio of
                                ' 0.9891 gives Fix(99.01)/100 = 0.99, and 0.985 gives
                                ' Fix(98.6)/100 = 0.98.
                                Label評点表X.Text = Format(Fix((HanteiKabeRyoXK(Kaisu) * 100) / HituyoTairyoku(Kaisu) + 0.1) / 100, "0.00")
                            End If


                            ' Colour bands read back from the formatted text: below 0.7 red, below
                            ' 1.0 orange, below 1.5 yellow, otherwise light cyan, all on black.
                            ' For example, 0.99 shows orange and 1.00 shows yellow.
                            Label評点表X.BackColor = Color.Black
                            If Val(Label評点表X.Text) < 0.7 Then
                                Label評点表X.ForeColor = Color.Red
                            ElseIf Val(Label評点表X.Text) < 1 Then
                                Label評点表X.ForeColor = Color.FromArgb(255, 192, 128)
                            ElseIf Val(Label評点表X.Text) < 1.5 Then
                                Label評点表X.ForeColor = Color.Yellow
                            Else
                                Label評点表X.ForeColor = Color.FromArgb(128, 255, 255)
                            End If
                        Else
                            Label評点表X.Text = ""
                        End If

                        ' The Y score repeats the X rounding and colouring rules with the Y
                        ' quantities.
                        If HanteiKabeRyoYK(Kaisu) > 0 Then

                            If TaiShindan = 1 Then
                                BairituHin = HanteiKabeRyoYK(Kaisu) / HituyoTairyoku(Kaisu)
                                If BairituHin >= 0.999 And BairituHin < 1 Then
                                    Label評点表Y.Text = Format(Fix((HanteiKabeRyoYK(Kaisu) * 100) / HituyoTairyoku(Kaisu)) / 100, "0.00")
                                Else
                                    Label評点表Y.Text = Format(Fix((HanteiKabeRyoYK(Kaisu) * 100) / HituyoTairyoku(Kaisu) + 0.01) / 100, "0.00")
                                End If
                            ElseIf TaiShindan = 2 Then
                                Label評点表Y.Text = Format(Fix((HanteiKabeRyoYK(Kaisu) * 100) / HituyoTairyoku(Kaisu) + 0.1) / 100, "0.00")
                            End If


                            Label評点表Y.BackColor = Color.Black
                            If Val(Label評点表Y.Text) < 0.7 Then
                                Label評点表Y.ForeColor = Color.Red
                            ElseIf Val(Label評点表Y.Text) < 1 Then
                                Label評点表Y.ForeColor = Color.FromArgb(255, 192, 128)
                            ElseIf Val(Label評点表Y.Text) < 1.5 Then
                                Label評点表Y.ForeColor = Color.Yellow
                            Else
                                Label評点表Y.ForeColor = Color.FromArgb(128, 255, 255)
                            End If
                        Else
                            Label評点表Y.Text = ""
                        End If
                        ' On floor 1 with KonKozoWarimasi at 1.2, both scores are blanked and the
                        ' labels go back to the default control colour, even though they were just
                        ' computed.
                        If Kaisu = 1 And KonKozoWarimasi = 1.2 Then
                            Label評点表X.Text = ""
                            Label評点表Y.Text = ""
                            Label評点表X.BackColor = Color.FromKnownColor(KnownColor.Control)
                            Label評点表Y.BackColor = Color.FromKnownColor(KnownColor.Control)
                        End If
                    Else
                        ' Blanking also restores the default background, so no stale black score
                        ' box is left behind.
                        Label評点表X.Text = ""
                        Label評点表Y.Text = ""
                        Label評点表X.BackColor = Color.FromKnownColor(KnownColor.Control)
                        Label評点表Y.BackColor = Color.FromKnownColor(KnownColor.Control)
                    End If

                ElseIf WorkSentakuSyile = 0 Then
                    Label壁量Ｘ.Text = Format(SumYukaMenseki(Kaisu), "0.00")
                ElseIf WorkSentakuSyile = 6 Then
                    Label壁量Ｘ.Text = Format(KoyauraMenseki(Kaisu), "0.00")
                End If

                ファイルToolStripMenuItem.Enabled = False
                読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                印刷ToolStripMenuItem.Enabled = False
                環境設定ToolStripMenuItem.Enabled = False
                ヘルプToolStripMenuItem.Enabled = False
                ' The menus and editing controls are disabled while the results window is open.
                ' Nothing in this branch enables them again.
                Application.DoEvents()
                Panel入力状態.Enabled = False
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                Panel上下階枠.Enabled = False
                Button接合金物一覧.Enabled = False
                ToolStrip1.Enabled = False
                Panel座標面積.Enabled = False
                main_bord.Enabled = False
                TabControl1.Enabled = False
                ProgressBar進捗.Value = 80
                ' A building with the non-wooden first-floor option still needs floor-1 rooms,
                ' because YukaMaisu(1) feeds the required-strength calculation. This is only a
                ' warning and the run continues.
                If Check非木造割増.Checked = True And YukaMaisu(1) = 0 Then
                    MessageBox.Show("１階が非木造の場合でも、１階の床（部屋）を入力してください。" & vbCr & vbCr &
                                              "必要耐力計算に、使用します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                ' Each floor is checked separately against 65 rooms. Going over only warns that
                ' printing will not work; the calculation still runs.
                If YukaMaisu(1) > 65 Then
                    MessageBox.Show("１階の部屋数が、<" & YukaMaisu(1) & "> で 65 を超えました。" & vbCr & "" & vbCr &
            "計算できても、印刷できませんので、減らしてください。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                If YukaMaisu(2) > 65 Then
                    MessageBox.Show("２階の部屋数が、<" & YukaMaisu(2) & "> で 65 を超えました。" & vbCr & "" & vbCr &
           "計算できても、印刷できませんので、減らしてください。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                If YukaMaisu(3) > 65 Then
                    MessageBox.Show("３階の部屋数が、<" & YukaMaisu(3) & "> で 65 を超えました。" & vbCr & "" & vbCr &
           "計算できても、印刷できませんので、減らしてください。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If


                ' All three direction checks run first so that their per-floor flags are current.
                ' Then each flag set for a direction and floor raises its own warning, up to nine
                ' dialogs in total.
                Call Sujikai900MimanX()
                Call Sujikai900MimanY()
                Call Sujikai900MimanN()


                If Sujikai900MimanChkX1 Then
                    MsgBox("Ｘ方向１階で" & vbCrLf &
                    "900mm未満の壁に、筋かいがあります。" & vbCrLf &
                    "その壁を耐力壁として評価している場合は、" & vbCrLf &
                    "修正が必要です。",
                               MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
                End If
                If Sujikai900MimanChkX2 Then
                    MsgBox("Ｘ方向２階で" & vbCrLf &
                    "900mm未満の壁に、筋かいがあります。" & vbCrLf &
                    "その壁を耐力壁として評価している場合は、" & vbCrLf &
                    "修正が必要です。",
          MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
                End If
                If Sujikai900MimanChkX3 Then
                    MsgBox("Ｘ方向３階で" & vbCrLf &
                    "900mm未満の壁に、筋かいがあります。" & vbCrLf &
                    "その壁を耐力壁として評価している場合は、" & vbCrLf &
                    "修正が必要です。",
          MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
                End If
                If Sujikai900MimanChkY1 Then
                    MsgBox("Ｙ方向１階で" & vbCrLf &
                    "900mm未満の壁に、筋かいがあります。" & vbCrLf &
                    "その壁を耐力壁として評価している場合は、" & vbCrLf &
                    "修正が必要です。",
          MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
                End If
                If Sujikai900MimanChkY2 Then
                    MsgBox("Ｙ方向２階で" & vbCrLf &
                    "900mm未満の壁に、筋かいがあります。" & vbCrLf &
                    "その壁を耐力壁として評価している場合は、" & vbCrLf &
                    "修正が必要です。",
          MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
                End If
                If Sujikai900MimanChkY3 Then
                    MsgBox("Ｙ方向３階で" & vbCrLf &
                    "900mm未満の壁に、筋かいがあります。" & vbCrLf &
                    "その壁を耐力壁として評価している場合は、" & vbCrLf &
                    "修正が必要です。",
          MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
                End If

                If Sujikai900MimanChkN1 Then
                    MsgBox("斜め方向１階で" & vbCrLf &
                    "900mm未満の壁に、筋かいがあります。" & vbCrLf &
                    "その壁を耐力壁として評価している場合は、" & vbCrLf &
                    "修正が必要です。",
          MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
                End If
                If Sujikai900MimanChkN2 Then
                    MsgBox("斜め方向２階で" & vbCrLf &
                    "900mm未満の壁に、筋かいがあります。" & vbCrLf &
                    "その壁を耐力壁として評価している場合は、" & vbCrLf &
                    "修正が必要です。",
          MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
                End If
                If Sujikai900MimanChkN3 Then
                    MsgBox("斜め方向３階で" & vbCrLf &
                    "900mm未満の壁に、筋かいがあります。" & vbCrLf &
                    "その壁を耐力壁として評価している場合は、" & vbCrLf &
                    "修正が必要です。",
          MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
                End If
                ' The progress panel is hidden only after all warnings are dismissed, and the
                ' results window opens last, once the labels and flags are set.
                ProgressBar進捗.Value = 100
                Panel進捗.Visible = False
                keisan_kekka.Show()
            Case 20 'Ｘ方向通り
                ' With KanaKeisanCHK at 0 or 2, the previous/next-frame buttons are hidden, which
                ' locks the view to one frame.
                If KanaKeisanCHK = 0 Or KanaKeisanCHK = 2 Then
                    Button軸組前.Visible = False        'ロックをかける
                    Button軸組次.Visible = False
                Else
                    Button軸組前.Visible = True     'ロック解除
                    Button軸組次.Visible = True
                End If

                ' No drawn lines means no elevation to show. The code goes straight to restoring
                ' the previous view's button.
                If LineCount = 0 Then GoTo 平面へ
                ' YTori ends up holding the smallest column-9 value among grid lines of kind 2
                ' whose column 7 is 2, with 0 meaning none found yet. For example, values 3 and 1
                ' leave 1. Only a positive result opens the X elevation.
                YTori = 0
                For i = 1 To SinCount
                    If SinData(i, 0) = 2 Then
                        If SinData(i, 7) = 2 Then
                            If YTori = 0 Then
                                YTori = SinData(i, 9)
                            ElseIf YTori > SinData(i, 9) Then
                                YTori = SinData(i, 9)
                            End If
                        End If
                    End If
                Next
                If YTori > 0 Then GoTo 通り芯有り
                MessageBox.Show("通り芯が、入力されていません。",
                   "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
平面へ:
                ' The fallback re-checks the button of the view recorded in DfJiku: 0 a floor, 2
                ' the Y elevation, 3 the diagonal. When DfJiku is 1, no button is re-checked.
                If DfJiku = 0 Then                      '平面図表示
                    JikuHyoji = 0  '全体を表示します。
                    Select Case Kaisu
                        Case 1
                            ToolStrip１階.Checked = True
                        Case 2
                            ToolStrip２階.Checked = True
                        Case 3
                            ToolStrip３階.Checked = True
                    End Select
                    ' Every fallback path leaves the handler here, so the second pass never runs
                    ' for a refused elevation.
                    Exit Sub
                ElseIf DfJiku = 2 Then
                    ToolStripＹ方向軸組.Checked = True
                    Exit Sub
                ElseIf DfJiku = 3 Then
                    ToolStrip斜め軸組.Checked = True
                    Exit Sub
                End If
                Exit Sub


通り芯有り:
                ' ListBox7 is hidden, and only the X-direction brace check is rerun and reported
                ' here, one dialog per flagged floor.
                ListBox7.Visible = False
                Call Sujikai900MimanX()
                If Sujikai900MimanChkX1 Then
                    MsgBox("Ｘ方向１階で" & vbCrLf &
                    "900mm未満の壁に、筋かいがあります。" & vbCrLf &
                    "その壁を耐力壁として評価している場合は、" & vbCrLf &
                    "修正が必要です。",
                               MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
                End If
                If Sujikai900MimanChkX2 Then
                    MsgBox("Ｘ方向２階で" & vbCrLf &
                    "900mm未満の壁に、筋かいがあります。" & vbCrLf &
                    "その壁を耐力壁として評価している場合は、" & vbCrLf &
                    "修正が必要です。",
          MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
                End If
                If Sujikai900MimanChkX3 Then
                    MsgBox("Ｘ方向３階で" & vbCrLf &
                    "900mm未満の壁に、筋かいがあります。" & vbCrLf &
                    "その壁を耐力壁として評価している場合は、" & vbCrLf &
                    "修正が必要です。",
          MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
                End If
                Cursor.Current = Cursors.WaitCursor
                ToolStripＸ方向軸組.Checked = True
                ToolStripＸ方向軸組.Image = My.Resources.Xjiku2
                ' DfJiku records this elevation as the last one successfully opened, which the
                ' other elevations' fallbacks restore to. JikuHyoji 1 drives the second pass.
                DfJiku = 1
                JikuHyoji = 1
            Case 21 'Ｙ方向通り
                ' The Y elevation mirrors the X branch, scanning grid lines of kind 1 for the
                ' smallest column-9 value into XTori.
                If LineCount = 0 Then GoTo 平面へ2
                XTori = 0
                For i = 1 To SinCount
                    If SinData(i, 0) = 1 Then
                        If SinData(i, 7) = 2 Then
                            If XTori = 0 Then
                                XTori = SinData(i, 9)
                            ElseIf XTori > SinData(i, 9) Then
                                XTori = SinData(i, 9)
                            End If
                        End If
                    End If
                Next
                If XTori > 0 Then GoTo 通り芯有り2
                MessageBox.Show("通り芯が、入力されていません。",
                   "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
平面へ2:
                ' The fallback restores the last view from DfJiku. When DfJiku is 2, nothing is
                ' re-checked.
                If DfJiku = 0 Then                      '全体
                    JikuHyoji = 0  '全体を表示します。
                    Select Case Kaisu
                        Case 1
                            ToolStrip１階.Checked = True
                        Case 2
                            ToolStrip２階.Checked = True
                        Case 3
                            ToolStrip３階.Checked = True
                    End Select
                    Exit Sub
                ElseIf DfJiku = 1 Then
                    ToolStripＸ方向軸組.Checked = True
                    Exit Sub
                ElseIf DfJiku = 3 Then
                    ToolStrip斜め軸組.Checked = True
                    Exit Sub
                End If
                Exit Sub
通り芯有り2:
                ' Only the Y-direction brace flags are rerun and reported here.
                ListBox7.Visible = False
                Call Sujikai900MimanY()
                If Sujikai900MimanChkY1 Then
                    MsgBox("Ｙ方向１階で" & vbCrLf &
                    "900mm未満の壁に、筋かいがあります。" & vbCrLf &
                    "その壁を耐力壁として評価している場合は、" & vbCrLf &
                    "修正が必要です。",
          MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
                End If
                If Sujikai900MimanChkY2 Then
                    MsgBox("Ｙ方向２階で" & vbCrLf &
                    "900mm未満の壁に、筋かいがあります。" & vbCrLf &
                    "その壁を耐力壁として評価している場合は、" & vbCrLf &
                    "修正が必要です。",
          MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
                End If
                If Sujikai900MimanChkY3 Then
                    MsgBox("Ｙ方向３階で" & vbCrLf &
                    "900mm未満の壁に、筋かいがあります。" & vbCrLf &
                    "その壁を耐力壁として評価している場合は、" & vbCrLf &
                    "修正が必要です。",
          MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
                End If
                Cursor.Current = Cursors.WaitCursor
                ToolStripＹ方向軸組.Checked = True
                ToolStripＹ方向軸組.Image = My.Resources.Yjiku2
                ' DfJiku and JikuHyoji are both set to 2, so the second pass takes the X/Y
                ' elevation path.
                DfJiku = 2
                JikuHyoji = 2
            Case 22 '斜め軸組
                ' The diagonal elevation needs drawn lines and at least one diagonal axis. NTori
                ' always starts at the first diagonal axis.
                If LineCount = 0 Then GoTo 平面へ3
                If NanameSinCount = 0 Then
                    MessageBox.Show("斜め軸芯が、入力されていません。",
                       "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    GoTo 平面へ3
                Else
                    NTori = 1
                    GoTo 斜め軸組有り
                End If
平面へ3:

                ' The fallback restores the last view from DfJiku. When DfJiku is 3, nothing is
                ' re-checked.
                If DfJiku = 0 Then                      '全体
                    JikuHyoji = 0  '全体を表示します。
                    Select Case Kaisu
                        Case 1
                            ToolStrip１階.Checked = True
                        Case 2
                            ToolStrip２階.Checked = True
                        Case 3
                            ToolStrip３階.Checked = True
                    End Select
                    Exit Sub
                ElseIf DfJiku = 1 Then
                    ToolStripＸ方向軸組.Checked = True
                    Exit Sub
                ElseIf DfJiku = 2 Then
                    ToolStripＹ方向軸組.Checked = True
                    Exit Sub
                End If
                Exit Sub

斜め軸組有り:
                ' Only the diagonal brace flags are rerun and reported here.
                ListBox7.Visible = False
                Call Sujikai900MimanN()
                If Sujikai900MimanChkN1 Then
                    MsgBox("斜め方向１階で" & vbCrLf &
                    "900mm未満の壁に、筋かいがあります。" & vbCrLf &
                    "その壁を耐力壁として評価している場合は、" & vbCrLf &
                    "修正が必要です。",
          MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
                End If
                If Sujikai900MimanChkN2 Then
                    MsgBox("斜め方向２階で" & vbCrLf &
                    "900mm未満の壁に、筋かいがあります。" & vbCrLf &
                    "その壁を耐力壁として評価している場合は、" & vbCrLf &
                    "修正が必要です。",
          MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
                End If
                If Sujikai900MimanChkN3 Then
                    MsgBox("斜め方向３階で" & vbCrLf &
                    "900mm未満の壁に、筋かいがあります。" & vbCrLf &
                    "その壁を耐力壁として評価している場合は、" & vbCrLf &
                    "修正が必要です。",
          MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
                End If
                Cursor.Current = Cursors.WaitCursor
                ToolStrip斜め軸組.Checked = True
                ToolStrip斜め軸組.Image = My.Resources.Njiku2
                ' JikuHyoji 3 makes the second pass skip the brace-table setup, and the brace
                ' table and its button are turned off here instead.
                DfJiku = 3
                JikuHyoji = 3
                Panel筋かい表.Visible = False
                サブパネルButton.Enabled = False
        End Select


        ' Second pass: rebuilds the layout for the chosen mode. Tag 15 has no entry and Tag 19
        ' does nothing, so the overview and results keep the state set above.
        Select Case sender.tag '各boxみえせセット,基礎や２階ボタン
            Case 16 To 18
                ' The floor-plan pass resets the precision-diagnosis sub-state and rereads wall
                ' specs before any display work.
                SeimituSinKai = 0
                KabeSenyoChk = False
                WorkLineCount = LineCount
                Kabe_SiyoRead()
                ' If a move or copy (WorkStyle 4 or 5) is still waiting for its base point, shown
                ' by the exact prompt text, ToriyameIdoCopy is called and the attribute panel is
                ' hidden before the view changes.
                If (WorkStyle = 4 Or WorkStyle = 5) And ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック" Then
                    Call ToriyameIdoCopy()
                    Panel属性移動.Visible = False
                End If
                ' KabeSiyoKakunin sets KabeSiyoMsg when the wall specs look like they belong to
                ' the other diagnosis type. The wording of the warning depends on TaiShindan.
                Call KabeSiyoKakunin()
                If KabeSiyoMsg Then
                    If TaiShindan = 1 Then
                        MessageBox.Show("壁仕様が、精密診断用と思われます。" & vbCr & vbCr &
            "一般診断用の壁仕様に変更して下さい。" & vbCr & vbCr &
            "尚、個々の劣化度・開口部情報は、削除します。",
            "壁仕様のエラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ElseIf TaiShindan = 2 Then
                        MessageBox.Show("壁仕様が、一般診断用と思われます。" & vbCr & vbCr &
            "精密診断用の壁仕様に変更して下さい。",
            "壁仕様のエラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
'床荷重入力状態確認
                If TaiShindan = 2 And TairyokuKeisan = 1 Then
                    ' The floor-load/height inputs count as not entered while the button beside
                    ' them still has the default control colour.
                    If Button基準施行床荷重.BackColor = Color.FromKnownColor(KnownColor.Control) Then
                        MessageBox.Show("「建築基準法施行令に準ずる」ボタン右側の" & vbCr &
                          "「床荷重・高さ入力」ボタンで表示される内容が、" & vbCr &
                          "入力されていません。",
                                     "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    End If
                End If

                ' DataSeiri must run before GaiyoSettei2 and the grid size below, which the
                ' trailing comments tie to judging grid dimensions and numbering.
                DataSeiri()                             'グリットの寸法判断
                GaiyoSettei2()                          'テキストに番号を入力 

                ' A module width above 1000 becomes DfGRID, with a grid step of a quarter of it:
                ' 2000 gives 500. Anything else falls back to 1820/455 and rewrites the text box.
                If Val(Text１間寸法.Text) > 1000 Then
                    DfGRID = Val(Text１間寸法.Text)
                    GRID = DfGRID / 4
                Else
                    DfGRID = 1820
                    GRID = 455
                    Text１間寸法.Text = 1820
                End If
                ' Entering a plan forgets the last elevation, so later elevation fallbacks return
                ' to a floor button.
                JikuHyoji = 0
                DfJiku = 0

                DXF_HyojiChk = False            'DXF読み込みカット

                ' On the first entry, the grid, floor-input and rectangle-floor radios are set
                ' false and then true. This guarantees a real change, so their CheckedChanged
                ' handlers run even if they were already checked.
                If SaisyoChk = False Then
                    RadioButtonグリッド.Checked = False                     'グリッド０クリア
                    RadioButton床入力.Checked = False                                    '入力種別０クリア
                    RadioButton四角床.Checked = False                                    '作図種別０クリア
                    RadioButtonグリッド.Checked = True                      'グリッドON

                    RadioButton床入力.Checked = True                                    '入力種別ON
                    RadioButton四角床.Checked = True                                    '作図種別ON
                    SaisyoChk = True
                Else
                    ' Later entries restore the saved snap mode, input type and tool from
                    ' PointStyle, WorkSentakuSyile and WorkStyle. Clearing one radio first forces
                    ' the restore to register as a change.
                    RadioButtonフリー.Checked = False                       'グリッド０クリア
                    If PointStyle = 0 Then RadioButtonフリー.Checked = True         'フリーON
                    If PointStyle = 1 Then RadioButton端点.Checked = True           '端点ON
                    If PointStyle = 2 Then RadioButton交点.Checked = True           '交点ON
                    If PointStyle = 3 Then RadioButtonグリッド.Checked = True       'グリッドON
                    If PointStyle = 4 Then RadioButton中点.Checked = True           '中点ON
                    If PointStyle = 5 Then RadioButton線上点.Checked = True         '線上点ON
                    If PointStyle = 6 Then RadioButton直角点.Checked = True         '直角点ON

                    RadioButton床入力.Checked = False                                    '入力種別０クリア
                    If WorkSentakuSyile = 0 Then RadioButton床入力.Checked = True                   '入力種別ON
                    If WorkSentakuSyile = 1 Then RadioButton壁入力.Checked = True
                    If WorkSentakuSyile = 2 Then RadioButton通り芯入力.Checked = True
                    If WorkSentakuSyile = 3 Then RadioButton柱入力.Checked = True
                    If WorkSentakuSyile = 4 Then RadioButton梁入力.Checked = True
                    If WorkSentakuSyile = 5 Then RadioButton床面積入力.Checked = True
                    ' Attic-storage input also hides the first two wall-tool radios.
                    If WorkSentakuSyile = 6 Then
                        RadioButton小屋裏物置.Checked = True
                        RadioButton壁01.Visible = False
                        RadioButton壁02.Visible = False
                    End If
                    If WorkSentakuSyile = 7 Then RadioButton部屋線消去.Checked = True
                    If WorkSentakuSyile = 11 Then RadioButton床剛性.Checked = True

                    ' WorkStyle values with no branch here, such as 25 to 30, 33 and 34, leave
                    ' only the cleared auxiliary-line radio unchecked.
                    RadioButton補助線.Checked = False
                    If WorkStyle = 0 Then RadioButton補助線.Checked = True          '補助線ON
                    If WorkStyle = 1 Then RadioButton単線削除.Checked = True         '単線削除ON
                    If WorkStyle = 2 Then RadioButtonエリア削除.Checked = True      'エリア削除ON


                    If WorkStyle = 3 Then RadioButton四角床.Checked = True          '床四角ON
                    If WorkStyle = 4 Then RadioButton移動.Checked = True            '移動ON
                    If WorkStyle = 5 Then RadioButton複写.Checked = True            '複写ON
                    If WorkStyle = 6 Then RadioButton選択.Checked = True
                    If WorkStyle = 7 Then RadioButton三角床.Checked = True
                    If WorkStyle = 8 Then RadioButton壁01.Checked = True
                    If WorkStyle = 9 Then RadioButton壁02.Checked = True
                    If WorkStyle = 10 Then RadioButton壁03.Checked = True
                    If WorkStyle = 11 Then RadioButton壁04.Checked = True
                    If WorkStyle = 12 Then RadioButton壁05.Checked = True
                    If WorkStyle = 13 Then RadioButton壁06.Checked = True
                    If WorkStyle = 14 Then RadioButton壁07.Checked = True
                    If WorkStyle = 15 Then RadioButton壁08.Checked = True
                    If WorkStyle = 16 Then RadioButton壁09.Checked = True
                    If WorkStyle = 17 Then RadioButton壁10.Checked = True
                    If WorkStyle = 18 Then RadioButton平行複写.Checked = True            '複写ON
                    If WorkStyle = 19 Then RadioButton単柱.Checked = True       'クリックON
                    If WorkStyle = 20 Then RadioButton梁配置.Checked = True    'クリックON
                    If WorkStyle = 21 Then RadioButtonＸ方向.Checked = True     'クリックON
                    If WorkStyle = 22 Then RadioButtonＹ方向.Checked = True     'クリックON
                    If WorkStyle = 23 Then RadioButton通し柱.Checked = True
                    If WorkStyle = 24 Then RadioButton出隅柱.Checked = True
                    If WorkStyle = 31 Then RadioButton多角入力.Checked = True
                    If WorkStyle = 32 Then RadioButton火打.Checked = True

                    If WorkStyle = 35 Then RadioButton数値入力.Checked = True      'クリックON
                    If WorkStyle = 36 Then RadioButton制震金具.Checked = True      'クリックON
                    If WorkStyle = 37 Then RadioButton垂れ壁.Checked = True      'クリックON
                    If WorkStyle = 38 Then RadioButton壁11.Checked = True
                    If WorkStyle = 39 Then RadioButton壁12.Checked = True
                    If WorkStyle = 40 Then RadioButton壁13.Checked = True
                    If WorkStyle = 41 Then RadioButton壁14.Checked = True
                    If WorkStyle = 42 Then RadioButton壁15.Checked = True
                    If WorkStyle = 43 Then RadioButton壁16.Checked = True
                    If WorkStyle = 44 Then RadioButton壁17.Checked = True
                    If WorkStyle = 45 Then RadioButton壁18.Checked = True
                    If WorkStyle = 46 Then RadioButton壁19.Checked = True
                    If WorkStyle = 47 Then RadioButton壁20.Checked = True
                    If WorkStyle = 48 Then RadioButton制震壁.Checked = True      'クリックON

                    If WorkStyle = 49 Then RadioButton特殊A.Checked = True      'クリックON
                    If WorkStyle = 50 Then RadioButton特殊B.Checked = True      'クリックON
                    If WorkStyle = 51 Then RadioButton特殊C.Checked = True      'クリックON
                    If WorkStyle = 52 Then RadioButton特殊D.Checked = True      'クリックON
                    If WorkStyle = 53 Then RadioButton特殊E.Checked = True      'クリックON
                    If WorkStyle = 54 Then RadioButton特殊F.Checked = True      'クリックON
                    If WorkStyle = 55 Then RadioButton特殊G.Checked = True      'クリックON
                    If WorkStyle = 56 Then RadioButton特殊H.Checked = True      'クリックON
                    If WorkStyle = 57 Then RadioButton特殊I.Checked = True      'クリックON
                    If WorkStyle = 58 Then RadioButton特殊J.Checked = True      'クリックON
                    If WorkStyle = 59 Then RadioButton特殊K.Checked = True      'クリックON
                    If WorkStyle = 60 Then RadioButton特殊L.Checked = True      'クリックON
                    If WorkStyle = 61 Then RadioButton特殊M.Checked = True      'クリックON
                    If WorkStyle = 62 Then RadioButton特殊N.Checked = True      'クリックON
                    If WorkStyle = 63 Then RadioButton特殊O.Checked = True      'クリックON
                    If WorkStyle = 64 Then RadioButton特殊P.Checked = True      'クリックON
                    If WorkStyle = 65 Then RadioButton特殊Q.Checked = True      'クリックON
                    If WorkStyle = 66 Then RadioButton特殊R.Checked = True      'クリックON
                    If WorkStyle = 67 Then RadioButton特殊S.Checked = True      'クリックON
                    If WorkStyle = 68 Then RadioButton特殊T.Checked = True      'クリックON
                End If

                ' If the restored input type's radio is disabled, floor input is selected instead,
                ' so the user never lands in a locked tool.
                If RadioButton壁入力.Checked = True And RadioButton壁入力.Enabled = False Then RadioButton床入力.Checked = True
                If RadioButton柱入力.Checked = True And RadioButton柱入力.Enabled = False Then RadioButton床入力.Checked = True
                If RadioButton梁入力.Checked = True And RadioButton梁入力.Enabled = False Then RadioButton床入力.Checked = True
                If RadioButton小屋裏物置.Checked = True And RadioButton小屋裏物置.Enabled = False Then RadioButton床入力.Checked = True
                If RadioButton部屋線消去.Checked = True And RadioButton部屋線消去.Enabled = False Then RadioButton床入力.Checked = True
                If RadioButton通り芯入力.Checked = True And RadioButton通り芯入力.Enabled = False Then RadioButton床入力.Checked = True
                If RadioButton床剛性.Checked = True And RadioButton床剛性.Enabled = False Then RadioButton床入力.Checked = True

                ' The precision list and group appear only for wall tools: WorkStyle 8 to 17, 38
                ' to 47 and 49 to 68. Style 48 falls outside these ranges and hides the brace
                ' table instead.
                If WorkSentakuSyile = 1 Then '壁入力
                    If (WorkStyle > 7 And WorkStyle < 18) Or (WorkStyle > 37 And WorkStyle < 48) Or (WorkStyle > 48 And WorkStyle < 69) Then
                        ListBox7.Visible = True
                        Group精密Box.Visible = True
                        ' TaiShindanKOHO 2 hides the opening group. The spec/brace display is
                        ' refreshed only when KabeSiyoHyoji is 0 and TaiShindanKOHO is below 3.
                        If TaiShindanKOHO = 2 Then
                            Group精密開口.Visible = False
                        Else
                            Group精密開口.Visible = True
                        End If

                        If KabeSiyoHyoji = 0 And TaiShindanKOHO < 3 Then
                            KabeSiyo2()                         '壁仕様、筋かい表示
                        End If
                    Else
                        Panel筋かい表.Visible = False
                    End If
                End If

                編集ToolStripMenuItem.Enabled = True
                表示ToolStripMenuItem.Enabled = True
                表示２ToolStripMenuItem.Enabled = True
                バックＤＡＴＡ読込ToolStripMenuItem.Enabled = True
                ＤＸＦ出力ToolStripMenuItem.Enabled = True
                倒壊解析用ToolStripMenuItem.Enabled = True
                壁重複整理ToolStripMenuItem.Enabled = True
                部屋整理ToolStripMenuItem.Enabled = True
                印刷ToolStripMenuItem.Enabled = False
                ' DoEvents lets the re-enabled menus repaint before the input panel is enabled.
                Application.DoEvents()

                Panel入力状態.Enabled = True


                ' The grid-division and floor-frame panels are enabled only for the snap mode and
                ' input type that use them.
                If RadioButtonグリッド.Checked = True Then Panelグリッド分割.Enabled = True
                If RadioButton壁入力.Checked = True Then Panel上下階枠.Enabled = True


                ' The 100 ms sleep blocks the UI thread briefly before the layout is swapped from
                ' the settings tab to the status bar.
                Threading.Thread.Sleep(100)
                Application.DoEvents()
                GroupBox3.Visible = False
                TabControl1.Visible = False
                StatusStrip1.Visible = True
                FocusCHK = True
                Panel座標面積.Visible = True
                sub_bord.Visible = False
                ShigutiMainBord.Visible = False

                ' Spec-change checks run only when lines exist. Without any wall (type 4 or 201),
                ' the current joint and foundation specs are simply stored as the baseline and the
                ' checks are skipped.
                If LineCount <> 0 Then
                    For i = 1 To LineCount
                        If CadData(i, 0) = 4 Or CadData(i, 0) = 201 Then GoTo 壁仕様セット
                    Next
                    For i = 1 To 3
                        KabeSiyoHenkoChk(i) = WWSetugoNo(i)
                    Next
                    KisoSiyoHenkoChk = KisoBunRui
                    GoTo 壁仕様セット分岐
壁仕様セット:
                    ' SiyoHenkoChk becomes 1 when the building-wide joint or foundation spec
                    ' differs from the stored baseline.
                    SiyoHenkoChk = 0
                    For i = 1 To 3
                        If KabeSiyoHenkoChk(i) <> WWSetugoNo(i) Then
                            SiyoHenkoChk = 1       '変更有り
                            ' The default button is No. Answering No keeps the old baseline, so
                            ' the same question comes back on the next floor switch. Yes adopts
                            ' all three floors' current joint specs.
                            If MessageBox.Show("建物全体の接合部仕様が変更されましたが、" & vbCr & vbCr &
                     "その内容が、反映されていません。" & vbCr & vbCr &
                     "一括変換等で、変更する必要が有ると思います。" & vbCr & vbCr &
                     "この変更を無視しますか？", "確認",
                     MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                            Else
                                For a = 1 To 3
                                    KabeSiyoHenkoChk(a) = WWSetugoNo(a)
                                Next
                            End If
                            ' Only the first floor with a changed joint spec is asked about, and
                            ' one Yes updates all three floors.
                            Exit For
                        End If
                    Next
                    ' Unlike the joint prompt, a Yes here adopts the new foundation spec as the
                    ' baseline, and No leaves the old one.
                    If KisoSiyoHenkoChk <> KisoBunRui Then
                        SiyoHenkoChk = 1       '変更有り
                        If MessageBox.Show("建物全体の基礎仕様が変更されましたが、" & vbCr & vbCr &
                                         "その内容が、反映されていません。" & vbCr & vbCr &
                                         "一括変換等で、変更する必要が有ると思います。" & vbCr & vbCr &
                                         "この変更を無視しますか？", "確認",
                                         MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                            KisoSiyoHenkoChk = KisoBunRui
                        End If
                    End If

                    ' With no unanswered change, this checks that the chosen joint spec (column
                    ' 16) and foundation spec (column 23) each match at least one wall.
                    If SiyoHenkoChk <> 1 Then        '建物全体の接合部仕様に該当する壁が存在するか
                        SiyoHenkoChk = 0
                        KabeBun = 0
                        For i = 1 To LineCount
                            ' Diagnosis type 1 compares every wall with floor 1's joint spec. Type
                            ' 2 compares each wall with the spec of its own floor, from column 8.
                            If TaiShindan = 1 Then
                                If (CadData(i, 0) = 4 And CadData(i, 16) = WWSetugoNo(1)) Or
                                  (CadData(i, 0) = 201 And CadData(i, 16) = WWSetugoNo(1)) Then SiyoHenkoChk = 1
                            ElseIf TaiShindan = 2 Then
                                If (CadData(i, 0) = 4 And CadData(i, 16) = WWSetugoNo(CadData(i, 8))) Or
                                  (CadData(i, 0) = 201 And CadData(i, 16) = WWSetugoNo(CadData(i, 8))) Then SiyoHenkoChk = 1
                            End If
                            ' Foundation matches count for walls on floor 1, or on floor 2 when
                            ' Kaidate is 2.
                            If (CadData(i, 0) = 4 Or CadData(i, 0) = 201) And (CadData(i, 8) = 1 Or
                                  (CadData(i, 8) = 2 And Kaidate = 2)) And CadData(i, 23) = KisoBunRui Then KabeBun = 1
                        Next
                        If SiyoHenkoChk = 0 Then MessageBox.Show("建物全体として選択されている「接合部仕様」の壁が、存在しません。" & vbCr & vbCr &
                                                      "", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' The missing-foundation note appears only on floor 1 and only when the
                        ' non-wooden first-floor option is off.
                        If Kaisu = 1 And Check非木造割増.Checked = False And KabeBun = 0 Then MessageBox.Show("建物全体として選択されている「基礎仕様」の壁が、存在しません。" & vbCr & vbCr &
                                                               "", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' The hardware-list button is shown only when Kaidate is below 2, grid
                        ' lines exist, hardware calculation is on, and at least one grid line has
                        ' column 7 equal to 2.
                        If (Kaidate < 2 And SinCount > 0 And KanaKeisanCHK = 1) Then
                            For i = 1 To SinCount
                                If SinData(i, 7) = 2 Then GoTo 金物設定有り
                            Next
                            Button接合金物一覧.Visible = False
                            GoTo 壁仕様セット分岐
金物設定有り:
                            Button接合金物一覧.Visible = True
                        Else
                            Button接合金物一覧.Visible = False
                        End If
                    End If
                End If

壁仕様セット分岐:
                前に戻すToolStripMenuItem.Enabled = False
                前に戻す２ToolStripMenuItem.Enabled = False
                前に戻す３ToolStripMenuItem.Enabled = False
                ' Undo is disabled after every floor switch, while view, zoom and pan are
                ' re-enabled.
                ToolStrip戻る.Enabled = False
                ToolStrip再表示.Enabled = True
                ToolStrip標準.Enabled = True
                ToolStrip拡大１.Enabled = True
                ToolStrip縮小.Enabled = True
                ToolStrip拡大２.Enabled = True
                ToolStrip上移動.Enabled = True
                ToolStrip下移動.Enabled = True
                ToolStrip左移動.Enabled = True
                ToolStrip右移動.Enabled = True
                ToolStrip印刷.Enabled = False
                ToolStrip保存.Enabled = True
                上書き保存ToolStripMenuItem.Enabled = True
                名前を付けて保存ToolStripMenuItem.Enabled = True
                読込バックデータ保存ToolStripMenuItem.Enabled = True
                読込バックデータ破棄ToolStripMenuItem.Enabled = True
                ToolStrip計算結果.Enabled = True
                ' When Kaidate is 2, elevations are off and the hardware button is hidden.
                ' Otherwise they follow KanaKeisanCHK: enabled at 1, disabled at 0, and left as
                ' they were for other values.
                If Kaidate = 2 Then
                    ToolStripＸ方向軸組.Enabled = False
                    ToolStripＹ方向軸組.Enabled = False
                    ToolStrip斜め軸組.Enabled = False
                    Button接合金物一覧.Visible = False
                ElseIf KanaKeisanCHK = 1 Then
                    ToolStripＸ方向軸組.Enabled = True
                    ToolStripＹ方向軸組.Enabled = True
                    ToolStrip斜め軸組.Enabled = True
                ElseIf KanaKeisanCHK = 0 Then
                    ToolStripＸ方向軸組.Enabled = False
                    ToolStripＹ方向軸組.Enabled = False
                    ToolStrip斜め軸組.Enabled = False
                End If
                ' DataSeiriChk marks the plan data as reorganised for this view.
                DataSeiriChk = True
                ToolStrip1.Enabled = True
                ' The brace table reopens if any of the four overlay displays is checked together
                ' with the sub-panel menu.
                If (接合部表示ToolStripMenuItem.Checked Or 基礎表示ToolStripMenuItem.Checked Or
                    改修壁表示ToolStripMenuItem.Checked Or 劣化表示ToolStripMenuItem.Checked) And サブパネルToolStripMenuItem.Checked Then
                    Panel筋かい表.Visible = True
                End If
                ' The origin group opened before the overview is restored once, then the flag is
                ' cleared.
                If RadioButton通り芯入力.Checked And GentenHyoChk Then
                    Group原点.Visible = True
                    GentenHyoChk = False
                End If


                '室名一覧表示
                If WorkSentakuSyile = 0 And (WorkStyle = 3 Or WorkStyle = 7) Then
                    ' The room-name list appears for rectangle or triangle floor drawing, only if
                    ' the room-name file exists in KihonFolder and Saisyo1Chk is not True.
                    Dim DefoFile As String
                    DefoFile = Dir(KihonFolder & "\室名一覧.DAT", FileAttribute.Normal)
                    If Saisyo1Chk <> True And (DefoFile <> "") Then
                        List室名一覧.Visible = True
                        If Button接合金物一覧.Visible = False Then
                            ' The list stretches down to the bottom of main_bord, or stops 3
                            ' pixels above the hardware button when that button is visible.
                            List室名一覧.Height = main_bord.Top + main_bord.Height - List室名一覧.Top
                        Else
                            List室名一覧.Height = Button接合金物一覧.Top - List室名一覧.Top - 3
                        End If
                    End If
                End If
                ' main_bord is shown only after the panels are set up. The display flags are
                ' cleared before GamenSaihyoji redraws it.
                main_bord.Visible = True
                GamenHyojiChk = False
                IdoHyojiChk = False
                GamenSaihyoji()                         '画面修正

                Cursor.Current = Cursors.Default
                main_bord.Focus()

                ' The fourth status field names the snap mode. Grid mode also names the active
                ' division. PointStyle 5 is labelled as the on-line point.
                Select Case PointStyle
                    Case 3  'グリッド
                        If RadioButton２分割.Checked = True Then
                            ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ2分割"
                        ElseIf RadioButton３分割.Checked = True Then
                            ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ3分割"
                        ElseIf RadioButton４分割.Checked = True Then
                            ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ4分割"
                        ElseIf RadioButton６分割.Checked = True Then
                            ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ6分割"
                        End If
                    Case 0  'フリー
                        ToolStripStatusLabel4.Text = "フリー"
                    Case 1  '端点
                        ToolStripStatusLabel4.Text = "端点"
                    Case 2  '交点
                        ToolStripStatusLabel4.Text = "交点"
                    Case 5  '垂点
                        ToolStripStatusLabel4.Text = "線上点"
                    Case 6  '直角
                        ToolStripStatusLabel4.Text = "直角点"
                    Case 4  '中点
                        ToolStripStatusLabel4.Text = "中点"
                End Select

                ' Status texts saved on entry to an elevation are written back once and then
                ' cleared, so a later overview visit does not restore them again.
                If StatusLabelSet1 <> "" Then
                    ToolStripStatusLabel1.Text = StatusLabelSet1
                    ToolStripStatusLabel2.Text = StatusLabelSet2
                    ToolStripStatusLabel3.Text = StatusLabelSet3
                    StatusLabelSet1 = ""
                    StatusLabelSet2 = ""
                    StatusLabelSet3 = ""
                End If

                ' Wall input enables the wall display menus. The directly-below menu is only
                ' offered on floors 2 and 3, and is unchecked on floor 1.
                If WorkSentakuSyile = 1 Then
                    If Kaisu = 2 Or Kaisu = 3 Then
                        直下壁柱ToolStripMenuItem.Enabled = True
                    Else
                        直下壁柱ToolStripMenuItem.Enabled = False
                        直下壁柱ToolStripMenuItem.Checked = False
                    End If
                    壁仕様接合ToolStripMenuItem.Enabled = True
                    壁仕様ToolStripMenuItem.Enabled = True
                    壁基準ToolStripMenuItem.Enabled = True
                    壁算定ToolStripMenuItem.Enabled = True
                    壁倍率ToolStripMenuItem.Enabled = True
                    壁仕様精密窓掃出ToolStripMenuItem.Enabled = True
                    筋かい方向表示ToolStripMenuItem.Enabled = True
                    ' The damper-count menu needs either damper kind to be present.
                    If DanperUMUchk = True Or Danper2UMUchk = True Then
                        制震金具箇所数ToolStripMenuItem.Enabled = True
                    Else
                        制震金具箇所数ToolStripMenuItem.Enabled = False
                    End If
                    If TaiShindanKOHO < 3 And KanaKeisanCHK = 1 Then
                        サブパネルToolStripMenuItem.Enabled = True
                    Else
                        サブパネルToolStripMenuItem.Enabled = False
                    End If
                    ' With standard-wall display off, the brace table is shown. With it on, the
                    ' table is shown only if the sub-panel menu is checked.
                    If 標準壁表示ToolStripMenuItem.Checked = True Then
                        If サブパネルToolStripMenuItem.Checked = True Then
                            Panel筋かい表.Visible = True
                        End If
                    Else
                        Panel筋かい表.Visible = True
                    End If
                Else
                    壁仕様接合ToolStripMenuItem.Enabled = False
                    壁仕様ToolStripMenuItem.Enabled = False
                    壁基準ToolStripMenuItem.Enabled = False
                    壁算定ToolStripMenuItem.Enabled = False
                    壁倍率ToolStripMenuItem.Enabled = False
                    壁仕様精密窓掃出ToolStripMenuItem.Enabled = False
                    筋かい方向表示ToolStripMenuItem.Enabled = False
                    制震金具箇所数ToolStripMenuItem.Enabled = False
                    サブパネルToolStripMenuItem.Enabled = False
                    ' Outside wall input, the attribute panel is shown only for the single-column
                    ' tool (WorkStyle 19).
                    If WorkStyle = 19 Then Panel属性移動.Visible = True
                End If
                ' Without hardware calculation, the sub panel is unchecked and the brace table
                ' hidden, overriding the visibility set above.
                If KanaKeisanCHK = 0 Then
                    サブパネルToolStripMenuItem.Checked = False
                    Panel筋かい表.Visible = False
                End If
                ' The reminder about hardware calculation being off appears only for buildings not
                ' marked three-storey. Choosing Cancel sets SetugoKeisanChk, which suppresses it
                ' from then on.
                If Radio３階建.Checked = False Then
                    If KanaKeisanCHK = 0 And SetugoKeisanChk = False Then
                        If MessageBox.Show("「接合金物計算しない」設定です。" & vbCr & vbCr &
                        "必要ならば、「建物概要」の「接合金物」で" & vbCr &
                        "「計算有」を選択します。" & vbCr & vbCr &
                        "この計算で、このメッセージを表示しない場合は、" & vbCr &
                        "「キャンセル」を押します。",
                        "注意", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) <> DialogResult.OK Then

                            SetugoKeisanChk = True
                        End If
                    End If
                End If
            ' The results mode needs no second-pass layout. The results window was already opened
            ' in the first pass.
            Case 19

            ' Elevation layout: saves the plan status texts, cancels a pending move or copy, hides
            ' every plan tool, and swaps the drawing surfaces to the framing boards.
            Case 20 To 22 '通り芯、斜め軸組
                If Sankozu = 100 And SankoFormChk Then
                    SankozuSansyo.Close()
                End If
                KabeSenyoChk = False
                WorkLineCount = LineCount
                Panel筋かい表.Visible = False
                Panel計測.Visible = False
                ' The plan status texts are saved only if nothing is saved yet. Moving between
                ' elevations therefore keeps the texts from the original plan.
                If StatusLabelSet1 = "" Then
                    StatusLabelSet1 = ToolStripStatusLabel1.Text
                    StatusLabelSet2 = ToolStripStatusLabel2.Text
                    StatusLabelSet3 = ToolStripStatusLabel3.Text
                End If
                If (WorkStyle = 4 Or WorkStyle = 5) And ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック" Then
                    Call ToriyameIdoCopy()
                    Panel属性移動.Visible = False
                End If
                ' The toolbar is disabled during the redraw and re-enabled after KanaguJikuHyoji.
                ToolStrip1.Enabled = False
                前に戻すToolStripMenuItem.Enabled = False
                前に戻す２ToolStripMenuItem.Enabled = False
                前に戻す３ToolStripMenuItem.Enabled = False
                バックＤＡＴＡ読込ToolStripMenuItem.Enabled = False
                ' Repositioning is skipped while MouseIdoChk is set. The progress panel is centred
                ' with a 3-pixel offset: a 1200-wide form and a 400-wide panel give Left = 397.
                If MouseIdoChk = False Then
                    GamenSaihyoji()
                    Panel進捗.Left = Int((Me.Width - Panel進捗.Width) / 2 - 3) '（ｗ／２）- （ｗ２／２）－分別幅
                    Panel進捗.Top = Int((Me.Height - Panel進捗.Height) / 2)
                    ' The brace table is docked to the top-right corner of sub_bord, both here and
                    ' again after the menus are disabled.
                    Panel筋かい表.Left = sub_bord.Left + sub_bord.Width - Panel筋かい表.Width
                    Panel筋かい表.Top = sub_bord.Top
                End If

                Application.DoEvents()
                Panel入力状態.Enabled = False
                Panel上下階枠.Enabled = False
                Panelグリッド分割.Enabled = False
                Application.DoEvents()
                GroupBox1.Visible = False
                GroupBox2.Visible = False
                Group特壁倍率.Visible = False
                Group特筋かい.Visible = False
                Group原点.Visible = False
                List室名一覧.Visible = False
                Panel座標面積.Visible = False
                Group精密Box.Visible = False
                ' The results button stays disabled in elevation mode, so no calculation can start
                ' from this view.
                ToolStrip計算結果.Enabled = False
                ShigutiSubBord.Top = 0
                ShigutiSubBord.Left = 0
                ' The hardware-list button is offered in elevations only when Kaidate is below 2.
                If Kaidate < 2 Then Button接合金物一覧.Visible = True
                GroupBox3.Visible = True
                TabControl1.Visible = False
                StatusStrip1.Visible = True
                ToolStripStatusLabel1.Text = "　位置を指定して下さい。"
                ' This label text is what the overview branch checks to decide whether to keep the
                ' saved plan status texts.
                ToolStripStatusLabel2.Text = "壁仕様変更"
                ToolStripStatusLabel3.Text = ""
                ToolStripStatusLabel4.Text = ""

                ＤＸＦ出力ToolStripMenuItem.Enabled = False
                倒壊解析用ToolStripMenuItem.Enabled = False
                壁重複整理ToolStripMenuItem.Enabled = False
                部屋整理ToolStripMenuItem.Enabled = False
                読込バックデータ保存ToolStripMenuItem.Enabled = False
                読込バックデータ破棄ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                表示２ToolStripMenuItem.Enabled = False
                ToolStrip拡大２.Enabled = False
                ToolStrip計算結果.Enabled = False
                Panel筋かい表.Left = sub_bord.Left + sub_bord.Width - Panel筋かい表.Width
                Panel筋かい表.Top = sub_bord.Top
                ' The scale depends linearly on HyojunBairitu: a value of 10 gives 10 × 0.005 +
                ' 0.023 = 0.073. The origin offsets are reset so the elevation starts unpanned.
                scaleFactor = HyojunBairitu * 0.005 + 0.023
                GentenX = 0
                GentenY = 0
                ' DataSeiri runs before GamenSaiHyoji2 and KanaguJikuHyoji, so the frame drawing
                ' and hardware overlay use freshly tidied data.
                DataSeiri()
                GamenSaiHyoji2()
                KanaguJikuHyoji()
                ToolStrip1.Enabled = True
                ' DesumiChk runs once the toolbar is enabled again.
                DesumiChk()

                ' Only the X and Y elevations count brace locations and show the spec/brace table.
                ' The diagonal view leaves them off, as its first-pass branch set.
                If JikuHyoji = 1 Or JikuHyoji = 2 Then
                    Call KabeSujikaiKasyo()
                    KabeSiyo3()                         '壁仕様、筋かい表示
                    If サブパネルToolStripMenuItem.Checked = True Then
                        Panel筋かい表.Visible = True
                    End If
                    サブパネルButton.Enabled = True
                End If
                ' The plan board is hidden in favour of the elevation boards, which become the
                ' visible drawing surfaces.
                main_bord.Visible = False
                sub_bord.Visible = True
                ShigutiMainBord.Visible = True
                Cursor.Current = Cursors.Default
                ' The sub board is selected, and both the scroll position and the board location
                ' are reset to the top-left corner.
                ShigutiSubBord.Select()        '画面の再表示
                ShigutiMainBord.AutoScrollPosition = New Point(0, 0)
                ShigutiSubBord.Location = New Point(0, 0)
        End Select
    End Sub

End Class
