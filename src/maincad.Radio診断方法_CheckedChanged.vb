' Handles three actions on the maincad form: a bulk wall-multiplier recalculation over the 40 rows
' of KabeYoso, a button that swaps Panel5 for the Group制震金具 editor, and switching between the
' Radio一般診断 and Radio精密診断 modes. The mode handler brings shared state into line with the chosen
' mode. It sets TaiShindan to 1 or 2, checks and clears columns of KabeYoso, resets attributes of
' CadData lines, shows or hides tab pages, rearranges many controls and then calls
' HanteiSaikeisan. Button制震金具表示_Click reads Radio精密診断 when deciding which stiffness fields to
' enable, so the fields it opens depend on the mode the radio handler has set. The routines called
' here take no arguments and work from form-level fields such as KabeNumber, BairituSanteiCHK and
' KabeYoso.
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal 'Release Object


Partial Public Class maincad
    Inherits Form


    ''' <summary>
    ''' Recalculates the multiplier for every wall-spec row in use, overwriting values already set,
    ''' after the user confirms.
    ''' </summary>
    Private Sub Button壁倍率算定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button壁倍率算定.Click

        ' Button2 (No) is the default, so pressing Enter on the dialog cancels the bulk overwrite.
        If MessageBox.Show("壁倍率を、一括変換します。" & vbCr & _
                           vbCr & _
                           "既に、倍率が設定してある要素も、全て変換します。" & vbCr & _
                           vbCr & _
                           "よろしいですか？", "壁倍率算定", _
                          MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                          MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Set once before the loop and left at 2 afterwards, so it is still 2 for any code that
        ' runs after this handler returns.
        BairituSanteiCHK = 2

        ' Scans the fixed 40 rows of KabeYoso and processes only rows whose column 6 is positive.
        ' The mode handler below uses the same test to pick rows for its checks.
        For i = 0 To 39
            If KabeYoso(i, 6) > 0 Then
                ' KabeBairituSantei takes no parameters and gets its row through KabeNumber, so
                ' KabeNumber must be set before every call.
                KabeNumber = i
                KabeBairituSantei()
            End If
        Next

        ' Called once, after all rows have been recalculated, rather than once per row.
        YosoKinyu()


    End Sub

    ''' <summary>
    ''' The button caption doubles as the toggle state: the caption "制震金具表示" means the editor is
    ''' hidden and a click shows it, and any other caption means the click hides it again.
    ''' </summary>
    Private Sub Button制震金具表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button制震金具表示.Click


        ' Showing the editor hides Panel5 and disables Button仕様複写 while Group制震金具 is open.
        If Button制震金具表示.Text = "制震金具表示" Then
            Button制震金具表示.Text = "制震金具非表示"
            Panel5.Visible = False
            Group制震金具.Visible = True

            Button仕様複写.Enabled = False

            ' When both the value box and the strength box are empty, the checkbox is cleared, so
            ' the block below blanks and disables that section.
            If Text制震壁付.Text = "" And Text制震壁付耐力.Text = "" Then
                Check制震壁付.Checked = False
            End If

            If Text制震仕口.Text = "" And Text制震仕口耐力.Text = "" Then
                Check制震仕口.Checked = False
            End If

            ' An unchecked section has all its text boxes emptied as well as disabled and greyed,
            ' so a stale value cannot stay behind an inactive field.
            If Check制震壁付.Checked = False Then
                Text制震壁付.Text = ""
                Text制震壁付耐力.Text = ""
                Text制震壁付剛性.Text = ""
                Text制震壁付間隔.Text = ""

                Combo制震壁付.Enabled = False
                Text制震壁付.Enabled = False
                Text制震壁付耐力.Enabled = False
                Text制震壁付剛性.Enabled = False
                Text制震壁付間隔.Enabled = False

                Combo制震壁付.BackColor = Color.FromKnownColor(KnownColor.Control)
                Text制震壁付.BackColor = Color.FromKnownColor(KnownColor.Control)
                Text制震壁付耐力.BackColor = Color.FromKnownColor(KnownColor.Control)
                Text制震壁付剛性.BackColor = Color.FromKnownColor(KnownColor.Control)
                Text制震壁付間隔.BackColor = Color.FromKnownColor(KnownColor.Control)

                Label制震壁1.Enabled = False
                Label制震壁2.Enabled = False
                Label制震壁4.Enabled = False
            Else

                ' Only the value and strength boxes are re-enabled here. The stiffness box is
                ' opened below only in 精密診断 mode.
                Text制震壁付.Enabled = True
                Text制震壁付耐力.Enabled = True

                Combo制震壁付.BackColor = Color.FromKnownColor(KnownColor.Window)
                Text制震壁付.BackColor = Color.FromKnownColor(KnownColor.Window)
                Text制震壁付耐力.BackColor = Color.FromKnownColor(KnownColor.Window)


                Label制震壁1.Enabled = True
                Label制震壁4.Enabled = True

                ' The stiffness field is enabled only when Radio精密診断 is checked, which matches the
                ' mode handler showing Label制震壁2 only in that mode.
                If Radio精密診断.Checked = True Then
                    Text制震壁付剛性.Enabled = True
                    Text制震壁付剛性.BackColor = Color.FromKnownColor(KnownColor.Window)
                    Label制震壁2.Enabled = True
                End If
            End If

            ' The same clear-or-enable logic as the wall-mounted section, applied to the 仕口
            ' fields.
            If Check制震仕口.Checked = False Then
                Text制震仕口.Text = ""
                Text制震仕口耐力.Text = ""
                Text制震仕口剛性.Text = ""

                Text制震仕口.Enabled = False
                Text制震仕口耐力.Enabled = False
                Text制震仕口剛性.Enabled = False

                Text制震仕口.BackColor = Color.FromKnownColor(KnownColor.Control)
                Text制震仕口耐力.BackColor = Color.FromKnownColor(KnownColor.Control)
                Text制震仕口剛性.BackColor = Color.FromKnownColor(KnownColor.Control)

                Label制震仕1.Enabled = False
                Label制震仕2.Enabled = False
                Label制震仕3.Enabled = False
            Else
                Text制震仕口.Enabled = True
                Text制震仕口耐力.Enabled = True

                Text制震仕口.BackColor = Color.FromKnownColor(KnownColor.Window)
                Text制震仕口耐力.BackColor = Color.FromKnownColor(KnownColor.Window)

                Label制震仕1.Enabled = True
                Label制震仕2.Enabled = True

                ' As with the wall section, the 仕口 stiffness field and its label are enabled only
                ' in 精密診断 mode.
                If Radio精密診断.Checked = True Then
                    Text制震仕口剛性.Enabled = True
                    Text制震仕口剛性.BackColor = Color.FromKnownColor(KnownColor.Window)
                    Label制震仕3.Enabled = True
                End If
            End If

        Else
            ' Hiding restores the caption that marks the hidden state and brings Panel5 back.
            Button制震金具表示.Text = "制震金具表示"
            Panel5.Visible = True
            Group制震金具.Visible = False

            ' Button仕様複写 is re-enabled only when KirikaeNO is 20. In any other state it stays
            ' disabled after the editor closes.
            If KirikaeNO = 20 Then
                Button仕様複写.Enabled = True
            End If

            ' Moves focus onto Panel特殊壁 so it does not stay on a control inside the group that was
            ' just hidden.
            Panel特殊壁.Select()
        End If



    End Sub

    ''' <summary>
    ''' Wired to both radios, so one switch between the modes can raise this handler twice, once for
    ''' the radio being cleared and once for the one being set.
    ''' </summary>
    Private Sub Radio診断方法_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        Radio精密診断.CheckedChanged, Radio一般診断.CheckedChanged

        ' HozonCHK is set before either branch runs, so it is True even when the 精密 branch exits
        ' early on its second call.
        HozonCHK = True

        壁仕様接合ToolStripMenuItem.Checked = True


        '精密診断を選択して、一般診断用の仕様が設定されている場合は、エラー表示
        '一般診断を選択して、精密診断用の仕様が設定されている場合は、エラー表示

        If Radio一般診断.Checked = True Then
            ' Resets the counter used by the 精密 branch, so a later switch to 精密診断 starts again
            ' from 0.
            SeimituSinKai = 0


            ' The selected mode's radio gets a highlight colour and the other radio reverts to the
            ' system Control colour.
            Radio一般診断.BackColor = Color.FromArgb(192, 255, 255)
            Radio精密診断.BackColor = Color.FromKnownColor(KnownColor.Control)


            Check偏心充足計算.Enabled = True
            Check偏心充足計算.Checked = True

            Panel3.Height = 720

            ' Tab page 3 is shown and pages 5 and 8 are hidden. Page 2 is hidden only when
            ' TaiShindanKOHO is 2 and shown otherwise.
            _tabPageManager.ChangeTabPageVisible(3, True)
            If TaiShindanKOHO = 2 Then  '補強計画
                _tabPageManager.ChangeTabPageVisible(2, False)
            Else
                _tabPageManager.ChangeTabPageVisible(2, True)
            End If

            _tabPageManager.ChangeTabPageVisible(5, False)
            _tabPageManager.ChangeTabPageVisible(8, False)


            TaiShindan = 1
            Dim KabeErrCHK As Boolean = False
            ' This check has to run before column 11 is zeroed further down, because it detects
            ' leftover 精密 specs from a positive Val of column 11 on a row in use.
            For i = 0 To 39
                If KabeYoso(i, 6) > 0 And Val(KabeYoso(i, 11)) > 0 Then
                    KabeErrCHK = True
                    Exit For
                End If
            Next

            ' On a detected mismatch, the user is warned and then each CadData line whose column 0
            ' is 4 or 201 has column 18 reset to 1 and columns 20 and 21 reset to 0.
            If KabeErrCHK = True Then
                MessageBox.Show("壁仕様が、精密診断用と思われます。" & vbCr & _
                              vbCr & _
                              "一般診断用の壁仕様に変更して下さい。" & vbCr & _
                              vbCr & _
                              "尚、個々の劣化度・開口部情報は、削除します。", "壁仕様のエラー", _
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                '筋交い開口部情報をクリア
                If LineCount <> 0 Then
                    ' CadData lines are indexed from 1 to LineCount, and the LineCount <> 0 guard
                    ' skips the loop when there are no lines.
                    For i = 1 To LineCount
                        If CadData(i, 0) = 4 Or CadData(i, 0) = 201 Then
                            CadData(i, 18) = 1
                            CadData(i, 20) = 0
                            CadData(i, 21) = 0
                        End If
                    Next
                End If
            End If

            '精密診断の時のパラメータをクリア
            For i = 0 To 39
                ' Columns 7 to 11, 16 and 17 are zeroed on all 40 rows whether or not the warning
                ' was shown, so the 精密 parameters never carry over into 一般 mode.
                KabeYoso(i, 7) = 0
                KabeYoso(i, 8) = 0
                KabeYoso(i, 9) = 0
                KabeYoso(i, 10) = 0
                KabeYoso(i, 11) = 0
                KabeYoso(i, 16) = 0
                KabeYoso(i, 17) = 0
            Next


            筋かい内法補正ToolStripMenuItem.Visible = False
            面材高補正ToolStripMenuItem.Visible = False
            補正壁一覧ToolStripMenuItem.Visible = False

            Group精密開口.Visible = True
            Group精密劣化.Visible = False
            Group精密Box.Height = 277

            Radio精密開口無.Enabled = True
            Radio精密開口有.Enabled = True

            Radio精密開口窓.Enabled = False
            Radio精密開口掃出.Enabled = False
            Radio精密劣化1.Enabled = False
            Radio精密劣化2.Enabled = False
            Radio精密劣化3.Enabled = False

            Radio精密開口無.Checked = True
            Radio精密開口有.Checked = False
            Radio精密開口窓.Checked = False
            Radio精密開口掃出.Checked = False
            Radio精密劣化1.Checked = True
            Radio精密劣化2.Checked = False
            Radio精密劣化3.Checked = False

            Group精密開口.Enabled = True
            Group精密劣化.Enabled = False


            RadioButton床剛性.Enabled = False

            Group床仕様.Enabled = True
            Radio床仕様１.Checked = True

            Check４ｍ吹抜.Enabled = True

            Group接合部仕様.Enabled = True
            Group接合仕様低減.Visible = False

            Button胴縁仕様.Visible = False


            ' Centres the panel horizontally in TabControl1, with Int rounding down. For example,
            ' a width of 1000 and a panel width of 601 give Int(199.5) = 199.
            Panel壁仕様設定新.Left = Int((TabControl1.Width - Panel壁仕様設定新.Width) / 2)
            Panel壁仕様設定新.Top = 70
            Panel壁仕様設定新.Height = 155
            Button壁仕設新設定.Left = 60
            Button壁仕設新設定.Top = 121
            Button壁仕設新戻る.Left = 200
            Button壁仕設新戻る.Top = 121
            Button壁仕設新クリア.Left = 340
            Button壁仕設新クリア.Top = 121

            Group劣化低減係数.Visible = True

            ' Clearing the radio and then setting it again forces a CheckedChanged even when it
            ' was already selected, so any handling attached to that change runs on every switch.
            Radio劣化１０年以上.Checked = False
            Radio劣化１０年以上.Checked = True

            Label358.Enabled = False
            Label359.Enabled = False
            Label360.Enabled = False
            Label272.Enabled = False
            Label273.Enabled = False
            Label274.Enabled = False
            Label275.Enabled = False
            Label276.Enabled = False
            Label277.Enabled = False
            Label278.Enabled = False
            Label279.Enabled = False

            Label284.Visible = False
            Label285.Visible = False
            Label286.Visible = False

            Label精荷設１階１.Text = ""
            Label精荷設１階２.Text = ""
            Label精荷設１階３.Text = ""
            Label精荷設１階４.Text = ""
            Label精荷設１階５.Text = ""
            Label精荷設２階１.Text = ""
            Label精荷設２階２.Text = ""
            Label精荷設２階３.Text = ""
            Label精荷設２階４.Text = ""
            Label精荷設２階５.Text = ""
            Label精荷設３階１.Text = ""
            Label精荷設３階２.Text = ""
            Label精荷設３階３.Text = ""
            Label精荷設３階４.Text = ""
            Label精荷設３階５.Text = ""

            Label精荷設１階１.Visible = False
            Label精荷設１階２.Visible = False
            Label精荷設１階３.Visible = False
            Label精荷設１階４.Visible = False
            Label精荷設１階５.Visible = False
            Label精荷設２階１.Visible = False
            Label精荷設２階２.Visible = False
            Label精荷設２階３.Visible = False
            Label精荷設２階４.Visible = False
            Label精荷設２階５.Visible = False
            Label精荷設３階１.Visible = False
            Label精荷設３階２.Visible = False
            Label精荷設３階３.Visible = False
            Label精荷設３階４.Visible = False
            Label精荷設３階５.Visible = False


            Text精密荷せん断.Text = ""
            GroupBox41.Enabled = False
            GroupBox43.Enabled = False
            GroupBox44.Enabled = False

            ' Moves the selection off Radio必耐基準施行 before that radio is disabled, so a disabled
            ' option is never left selected. The 精密 branch does the reverse with Radio必耐略算充足.
            If Radio必耐基準施行.Checked = True Then
                Radio必耐略算偏心.Checked = True
            End If
            Radio必耐基準施行.Enabled = False
            Radio必耐略算充足.Enabled = True


            Group上部構造評点一般.Visible = True
            Group上部構造評点精密.Visible = False
            Panel精密接合部仕様.Visible = False

            ' Copies element 1 into elements 2 and 3, so all three entries of WWSetugoNo carry the
            ' same joint setting in this mode.
            WWSetugoNo(2) = WWSetugoNo(1)
            WWSetugoNo(3) = WWSetugoNo(1)


            Radio接合一般１.Visible = True
            Radio接合一般２.Visible = True
            Radio接合一般３.Visible = True
            Radio接合一般４.Visible = True
            Radio接合一般１.Checked = True

            壁仕様精密窓掃出ToolStripMenuItem.Visible = False


            Text基礎注意事項.Visible = True
            Text地盤基礎サンプル.Visible = True
            Button地盤サンプル保存.Visible = True

            Label187.Visible = True
            Label190.Visible = True
            GroupBox34.Visible = True
            GroupBox21.Visible = True
            GroupBox23.Visible = True

            ' Moves GroupBox24 back down to 307, since the groups above it become visible again.
            ' The 精密 branch moves it up to 10.
            GroupBox24.Top = 307

            Label制震壁1.Text = "基準耐力 kN/m"
            Label制震壁2.Visible = False

            Label制震仕2.Text = "基準耐力 kN"
            Label制震仕3.Visible = False


            劣化表示ToolStripMenuItem.Visible = False

            床剛性範囲下地塗ToolStripMenuItem.Visible = False
            床剛性一覧表ToolStripMenuItem.Visible = False
            床剛性全削除ToolStripMenuItem.Visible = False
            火打全削除ToolStripMenuItem.Visible = False

        ElseIf Radio精密診断.Checked = True Then
            ' Counter for the double call. The first call moves it from 0 to 1 and does the full
            ' setup. A second call moves it to 2, resets it to 0 and returns before
            ' HanteiSaikeisan, so the work is done only once per switch.
            SeimituSinKai = SeimituSinKai + 1
            If SeimituSinKai > 1 Then
                SeimituSinKai = 0
                Exit Sub
            End If

            Radio一般診断.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio精密診断.BackColor = Color.FromArgb(192, 255, 255)

            Check偏心充足計算.Enabled = False
            Check偏心充足計算.Checked = False

            ' The mirror of the 一般 branch: tab pages 2 and 3 are hidden and pages 5 and 8 are
            ' shown.
            _tabPageManager.ChangeTabPageVisible(3, False)
            _tabPageManager.ChangeTabPageVisible(2, False)
            _tabPageManager.ChangeTabPageVisible(5, True)
            _tabPageManager.ChangeTabPageVisible(8, True)


            TaiShindan = 2

            ' Selects the first その他耐力算定 option and sets SonotaTrykChk every time this mode is
            ' entered.
            Radioその他耐力算定1.Checked = True

            SonotaTrykChk = True

            ' Maps YaneSyurui values 0, 1 and 2 to the label text. Any other value leaves the
            ' label unchanged.
            If YaneSyurui = 0 Then
                Label建物仕様.Text = "軽い建物"
            ElseIf YaneSyurui = 1 Then
                Label建物仕様.Text = "重い建物"
            ElseIf YaneSyurui = 2 Then
                Label建物仕様.Text = "非常重建物"
            End If


            ' The 荷重 label is filled from YaneSyuruiKaju only when Val of Sekoreikaju(6) is
            ' positive, and is blanked otherwise. For example, an empty or "0" entry gives Val 0,
            ' so the label is blank.
            If Val(Sekoreikaju(6)) > 0 Then
                If YaneSyuruiKaju = 0 Then
                    Label建物荷重.Text = "軽い建物"
                ElseIf YaneSyuruiKaju = 1 Then
                    Label建物荷重.Text = "重い建物"
                ElseIf YaneSyuruiKaju = 2 Then
                    Label建物荷重.Text = "非常重建物"
                End If
            Else
                Label建物荷重.Text = ""
            End If

            筋かい内法補正ToolStripMenuItem.Visible = True
            面材高補正ToolStripMenuItem.Visible = True
            補正壁一覧ToolStripMenuItem.Visible = True

            Group精密開口.Visible = True
            Group精密劣化.Visible = True
            Group精密Box.Height = 338

            Radio精密開口無.Enabled = True
            Radio精密開口有.Enabled = True
            Radio精密開口窓.Enabled = True
            Radio精密開口掃出.Enabled = True
            Radio精密劣化1.Enabled = True
            Radio精密劣化2.Enabled = True
            Radio精密劣化3.Enabled = True

            Radio精密開口無.Checked = True
            Radio精密開口有.Checked = False
            Radio精密開口窓.Checked = False
            Radio精密開口掃出.Checked = False
            Radio精密劣化1.Checked = True
            Radio精密劣化2.Checked = False
            Radio精密劣化3.Checked = False


            Group精密開口.Enabled = True
            Group精密劣化.Enabled = True

            ' Clears all three floor-spec radios and resets their colours. This leaves no floor
            ' spec selected while Group床仕様 is disabled.
            Group床仕様.Enabled = False
            Radio床仕様１.Checked = False
            Radio床仕様２.Checked = False
            Radio床仕様３.Checked = False

            Radio床仕様１.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio床仕様２.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio床仕様３.BackColor = Color.FromKnownColor(KnownColor.Control)

            Check４ｍ吹抜.Enabled = False
            Check４ｍ吹抜.Checked = False
            ' The field is cleared along with the checkbox, so the stored flag does not stay True
            ' when the control is off.
            WYukaSiyoHukinuke = False


            RadioButton床剛性.Enabled = True

            Group接合仕様低減.Visible = True

            ' The same centring as in the 一般 branch, but with a taller panel and the three buttons
            ' stacked in one column at Left 328.
            Panel壁仕様設定新.Left = Int((TabControl1.Width - Panel壁仕様設定新.Width) / 2)
            Panel壁仕様設定新.Top = 70
            Panel壁仕様設定新.Height = 221

            Button壁仕設新設定.Left = 328
            Button壁仕設新設定.Top = 135
            Button壁仕設新戻る.Left = 328
            Button壁仕設新戻る.Top = 185
            Button壁仕設新クリア.Left = 328
            Button壁仕設新クリア.Top = 160

            Button胴縁仕様.Visible = True


            ' Moves the selection off Radio必耐略算充足 before that radio is disabled, in the same way
            ' the 一般 branch does for Radio必耐基準施行.
            If Radio必耐略算充足.Checked = True Then
                Radio必耐基準施行.Checked = True
            End If
            Radio必耐基準施行.Enabled = True
            Radio必耐略算充足.Enabled = False

            GroupBox41.Enabled = True
            GroupBox43.Enabled = True
            GroupBox44.Enabled = True

            Label358.Enabled = True
            Label359.Enabled = True
            Label360.Enabled = True
            Label272.Enabled = True
            Label273.Enabled = True
            Label274.Enabled = True
            Label275.Enabled = True
            Label276.Enabled = True
            Label277.Enabled = True
            Label278.Enabled = True
            Label279.Enabled = True

            Label284.Visible = True
            Label285.Visible = True
            Label286.Visible = True

            '精密診断なのに未入力なら
            For i = 0 To 39
                ' Warns once, on the first row in use whose column 11 has a Val of 0, and then
                ' stops the scan. Unlike the 一般 branch, nothing is cleared here.
                If KabeYoso(i, 6) > 0 And Val(KabeYoso(i, 11)) = 0 Then
                    MessageBox.Show("壁仕様が、一般診断用と思われます。" & vbCr & _
                                  vbCr & _
                                  "精密診断用の壁仕様に変更して下さい。", "壁仕様のエラー", _
                                  MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit For
                End If
            Next

            Group上部構造評点一般.Visible = False
            Group上部構造評点精密.Visible = True

            Text基礎注意事項.Visible = False
            Text地盤基礎サンプル.Visible = False
            Button地盤サンプル保存.Visible = False

            Label187.Visible = False
            Label190.Visible = False
            GroupBox34.Visible = False
            GroupBox21.Visible = False
            GroupBox23.Visible = False

            GroupBox24.Top = 10

            ' Must follow the move of GroupBox24 to Top 10. For example, a GroupBox24 height of
            ' 300 gives Panel3.Height = 10 + 300 + 10 = 320.
            Panel3.Height = GroupBox24.Top + GroupBox24.Height + 10

            Label制震壁1.Text = "基準耐力 kN/m"
            Label制震壁2.Visible = True

            Label制震仕2.Text = "基準耐力 kN"
            Label制震仕3.Visible = True

            ' Joint radios are enabled for each storey the building has and selected on their
            ' first option. For the storeys above, they are cleared, set to the Control colour and
            ' disabled. If none of the three storey radios is checked, nothing here changes.
            If Radio平家建.Checked = True Then
                Label接合精密２階.Enabled = False
                Label接合精密３階.Enabled = False
                Radio接合精密１階１.Checked = True
                Radio接合精密１階１.Enabled = True
                Radio接合精密１階２.Enabled = True
                Radio接合精密１階３.Enabled = True
                Radio接合精密１階４.Enabled = True
                Radio接合精密２階１.Checked = False
                Radio接合精密２階２.Checked = False
                Radio接合精密２階３.Checked = False
                Radio接合精密２階４.Checked = False
                Radio接合精密２階１.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密２階２.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密２階３.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密２階４.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密２階１.Enabled = False
                Radio接合精密２階２.Enabled = False
                Radio接合精密２階３.Enabled = False
                Radio接合精密２階４.Enabled = False
                Radio接合精密３階１.Checked = False
                Radio接合精密３階２.Checked = False
                Radio接合精密３階３.Checked = False
                Radio接合精密３階４.Checked = False
                Radio接合精密３階１.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密３階２.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密３階３.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密３階４.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密３階１.Enabled = False
                Radio接合精密３階２.Enabled = False
                Radio接合精密３階３.Enabled = False
                Radio接合精密３階４.Enabled = False
            ElseIf Radio２階建.Checked = True Then
                Label接合精密２階.Enabled = True
                Label接合精密３階.Enabled = False
                Radio接合精密１階１.Checked = True
                Radio接合精密１階１.Enabled = True
                Radio接合精密１階２.Enabled = True
                Radio接合精密１階３.Enabled = True
                Radio接合精密１階４.Enabled = True
                Radio接合精密２階１.Checked = True
                Radio接合精密２階１.Enabled = True
                Radio接合精密２階２.Enabled = True
                Radio接合精密２階３.Enabled = True
                Radio接合精密２階４.Enabled = True
                Radio接合精密３階１.Checked = False
                Radio接合精密３階２.Checked = False
                Radio接合精密３階３.Checked = False
                Radio接合精密３階４.Checked = False
                Radio接合精密３階１.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密３階２.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密３階３.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密３階４.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密３階１.Enabled = False
                Radio接合精密３階２.Enabled = False
                Radio接合精密３階３.Enabled = False
                Radio接合精密３階４.Enabled = False
            ElseIf Radio３階建.Checked = True Then
                Label接合精密２階.Enabled = True
                Label接合精密３階.Enabled = True
                Radio接合精密１階１.Checked = True
                Radio接合精密１階１.Enabled = True
                Radio接合精密１階２.Enabled = True
                Radio接合精密１階３.Enabled = True
                Radio接合精密１階４.Enabled = True
                Radio接合精密２階１.Checked = True
                Radio接合精密２階１.Enabled = True
                Radio接合精密２階２.Enabled = True
                Radio接合精密２階３.Enabled = True
                Radio接合精密２階４.Enabled = True
                Radio接合精密３階１.Checked = True
                Radio接合精密３階１.Enabled = True
                Radio接合精密３階２.Enabled = True
                Radio接合精密３階３.Enabled = True
                Radio接合精密３階４.Enabled = True

            End If

            壁仕様精密窓掃出ToolStripMenuItem.Visible = True


            ' The 一般 joint radios are hidden and fully cleared, including their colours, so that
            ' no 一般 selection remains while Panel精密接合部仕様 is in use.
            Radio接合一般１.Visible = False
            Radio接合一般２.Visible = False
            Radio接合一般３.Visible = False
            Radio接合一般４.Visible = False
            Radio接合一般１.Checked = False
            Radio接合一般２.Checked = False
            Radio接合一般３.Checked = False
            Radio接合一般４.Checked = False
            Radio接合一般１.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio接合一般２.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio接合一般３.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio接合一般４.BackColor = Color.FromKnownColor(KnownColor.Control)

            Panel精密接合部仕様.Visible = True

            劣化表示ToolStripMenuItem.Visible = True

            床剛性範囲下地塗ToolStripMenuItem.Visible = True
            RadioButton多角入力.Enabled = True
            床剛性一覧表ToolStripMenuItem.Visible = True
            床剛性全削除ToolStripMenuItem.Visible = True
            火打全削除ToolStripMenuItem.Visible = True

        End If

        ' Runs after either branch has finished updating the state. It is skipped when the 精密
        ' branch returns early on its second call.
        HanteiSaikeisan()


    End Sub
End Class
