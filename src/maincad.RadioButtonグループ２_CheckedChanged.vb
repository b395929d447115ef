Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
    '========================================================================================
    '   「コントロール配列」のグループ001
    '========================================================================================
    Private Sub RadioButtonグループ２_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton境界線.CheckedChanged, RadioButton選択2.CheckedChanged, RadioButton計測.CheckedChanged, RadioButton三角編集.CheckedChanged, RadioButton垂腰壁.CheckedChanged, RadioButton垂れ壁.CheckedChanged, RadioButton制震壁.CheckedChanged, RadioButton壁20.CheckedChanged, RadioButton壁19.CheckedChanged, RadioButton壁18.CheckedChanged, RadioButton壁17.CheckedChanged, RadioButton壁16.CheckedChanged, RadioButton壁15.CheckedChanged, RadioButton壁14.CheckedChanged, RadioButton壁13.CheckedChanged, RadioButton壁12.CheckedChanged, RadioButton壁11.CheckedChanged, RadioButton特殊T.CheckedChanged, RadioButton特殊S.CheckedChanged, RadioButton特殊R.CheckedChanged, RadioButton特殊Q.CheckedChanged, RadioButton特殊P.CheckedChanged, RadioButton特殊O.CheckedChanged, RadioButton特殊N.CheckedChanged, RadioButton特殊M.CheckedChanged, RadioButton特殊L.CheckedChanged, RadioButton特殊K.CheckedChanged, RadioButton特殊J.CheckedChanged, RadioButton特殊I.CheckedChanged, RadioButton特殊H.CheckedChanged, RadioButton特殊G.CheckedChanged, RadioButton特殊F.CheckedChanged, RadioButton特殊E.CheckedChanged, RadioButton特殊D.CheckedChanged, RadioButton特殊C.CheckedChanged, RadioButton特殊B.CheckedChanged, RadioButton特殊A.CheckedChanged, RadioButton補助線.CheckedChanged, RadioButton単線削除.CheckedChanged, RadioButtonエリア削除.CheckedChanged, RadioButton四角床.CheckedChanged, RadioButton移動.CheckedChanged, RadioButton三角床.CheckedChanged, RadioButton選択.CheckedChanged, RadioButton複写.CheckedChanged, RadioButton平行複写.CheckedChanged, RadioButton単柱.CheckedChanged, RadioButton梁配置.CheckedChanged, RadioButtonＸ方向.CheckedChanged, RadioButtonＹ方向.CheckedChanged, RadioButton通し柱.CheckedChanged, RadioButton出隅柱.CheckedChanged, RadioButton準壁6.CheckedChanged, RadioButton準壁5.CheckedChanged, RadioButton準壁4.CheckedChanged, RadioButton準壁3.CheckedChanged, RadioButton準壁2.CheckedChanged, RadioButton準壁1.CheckedChanged, RadioButton多角入力.CheckedChanged, RadioButton火打.CheckedChanged, RadioButton耐壁線.CheckedChanged, RadioButton特殊壁.CheckedChanged, RadioButton数値入力.CheckedChanged, RadioButton制震金具.CheckedChanged, RadioButton壁10.CheckedChanged, RadioButton壁09.CheckedChanged, RadioButton壁08.CheckedChanged, RadioButton壁07.CheckedChanged, RadioButton壁06.CheckedChanged, RadioButton壁05.CheckedChanged, RadioButton壁04.CheckedChanged, RadioButton壁03.CheckedChanged, RadioButton壁02.CheckedChanged, RadioButton壁01.CheckedChanged
        ' Switches the active drawing tool. While the overview toolbar button is checked, the
        ' switch is ignored completely: no button, panel, menu or state is reset.
        If ToolStrip概要.Checked = True Then
            ' By the time CheckedChanged fires, the radio buttons have already changed their
            ' Checked values. Leaving here therefore lets the checked button disagree with
            ' WorkStyle, with the Popup button and with the status prompts until a later switch
            ' runs while the overview button is unchecked.
            Exit Sub
        End If
        ' The wait cursor stays up through the shared reset and the chosen Case. It is set back to
        ' Default only at the ends of the NexPoint and NexPOINT1 paths. Cases that leave through
        ' their own Exit Sub never reach either of those ends.
        Cursor.Current = Cursors.WaitCursor
        ' Every tool button goes back to Standard here, and only the chosen one gets Popup in its
        ' Case, which marks the active tool. A new button needs a line here, an entry in the
        ' Handles list and a Case matching its Tag.
        RadioButton補助線.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        ' Every style is reset before the Select runs. Because of this, no Popup style can survive
        ' on the previous tool, whichever of the two calls of a switch carries the newly checked
        ' button.
        RadioButton単線削除.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButtonエリア削除.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton四角床.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton移動.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton複写.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton選択.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton三角床.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        ' 壁01 to 壁10 carry Tags 8 to 17 and 壁11 to 壁20 carry Tags 38 to 47. Wall numbers and Case
        ' numbers therefore do not form one continuous run, and a new wall button needs its Tag
        ' checked against the Select below.
        RadioButton壁01.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁02.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁03.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁04.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁05.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁06.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁07.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁08.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁09.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁10.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton平行複写.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton単柱.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton梁配置.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButtonＸ方向.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButtonＹ方向.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton通し柱.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton出隅柱.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton準壁1.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton準壁2.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton準壁3.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton準壁4.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton準壁5.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton準壁6.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton多角入力.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton火打.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton耐壁線.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊壁.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton数値入力.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton制震金具.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton垂れ壁.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton垂腰壁.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁11.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁12.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁13.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁14.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁15.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁16.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁17.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁18.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁19.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton壁20.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        ' 制震壁 carries Tag 48. It sits among the wall buttons, but its Case takes a fresh LineCount
        ' snapshot, clears KabeSenyoChk and ends at NexPoint, not at NexPOINT1.
        RadioButton制震壁.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        ' 特殊A to 特殊T carry Tags 49 to 68 in letter order. Each of them follows the same path as
        ' 壁01: it keeps the wall snapshot, shows the precision group and jumps to NexPOINT1.
        RadioButton特殊A.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊B.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊C.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊D.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊E.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊F.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊G.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊H.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊I.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊J.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊K.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊L.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊M.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊N.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊O.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊P.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊Q.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊R.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊S.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton特殊T.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        ' 三角編集, 計測, 選択2 and 境界線 carry Tags 110, 111, 112 and 300, which lie outside the range used
        ' by the drawing tools.
        RadioButton三角編集.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton計測.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton選択2.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton境界線.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        ' ListBox7 is hidden on every switch. The wall and seismic wall tools refill it with
        ' リスト７表示 and show it again.
        ListBox7.Visible = False
        ' No Case in this handler disables the single delete button, so this line only undoes a
        ' change made somewhere else.
        RadioButton単線削除.Enabled = True
        ' The move panel is hidden on every switch. Within this handler only Case 19 shows it
        ' again, after resizing and rearranging it.
        Panel属性移動.Visible = False
        ' Only the set button comes back here. The labels and coordinate fields that Case 19 hides
        ' stay hidden, and the panel keeps the size and positions that Case gave it until other
        ' code changes them.
        Button属性移動設定.Visible = True
        ' The tool strip comes back after Case 18 or the axis-name branch of Case 6 switched it
        ' off, but only when the user next switches tools. Case 32 disables separate toolbar
        ' items, and this line does not cover those.
        ToolStrip1.Enabled = True
        ' Both coordinate readouts restart at "0" for the new tool.
        LabelＸ座標D.Text = "0" : LabelＹ座標D.Text = "0"
        ' The room list stays only while a floor tool is checked, so it does not drop out during a
        ' switch into one. Any other switch hides it.
        If RadioButton三角床.Checked = True Or RadioButton四角床.Checked = True Then
        Else
            ' The list can come back only in Case 3 or Case 7, and only when WorkSentakuSyile is
            ' 0, 室名一覧.DAT exists and Saisyo1Chk is False.
            List室名一覧.Visible = False
        End If
        ' Only the numbered wall tools and 特殊A to 特殊T show this group again. Every other tool
        ' leaves it hidden.
        Group精密Box.Visible = False
        ' WorkStyle still holds the previous tool here, because it is reassigned only in the
        ' Select below. The test matches the exact prompt text, so rewording that prompt wherever
        ' it is set would stop this branch from running.
        If (WorkStyle = 4 Or WorkStyle = 5) And ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック" Then
            ' ToriyameIdoCopy runs before drawFlag, ItijiDataCount and the move and copy flags are
            ' cleared below. Any of that interrupted move or copy state it reads is still in place
            ' at this point.
            ToriyameIdoCopy()
            ' The panel is hidden again after the call, whatever state ToriyameIdoCopy left it in.
            Panel属性移動.Visible = False
        End If
        ' These are cleared on both calls of a switch, so no in-progress input state carries into
        ' the new tool.
        drawFlag = False
        ' Like the other resets in this block, the count goes back to zero on both calls of a
        ' switch, including the call that is about to leave early.
        ItijiDataCount = 0
        IdoHukusyaChk = False : HeikoHukusyaChk = False
        SankakuChk = 0 : TaPointChk = 0
        ' The board cursor returns to Default on every switch. No Case in this handler sets a
        ' different board cursor afterwards.
        main_bord.Cursor = Cursors.Default
        ' Both floating panels are parked at the top-left corner of main_bord on every switch and
        ' hidden until a tool shows one of them.
        Panel属性移動.Left = main_bord.Left : Panel属性移動.Top = main_bord.Top
        ' Both panels are parked before any Case shows them. The panel opened by Case 19 and the
        ' panel opened by Case 111 therefore appear at main_bord's top-left corner.
        Panel計測.Left = main_bord.Left : Panel計測.Top = main_bord.Top
        Panel計測.Visible = False
        属性編集ToolStripMenuItem.Enabled = False
        ' Cases 6 and 32 disable redisplay again after this point.
        ToolStrip再表示.Enabled = True
        前に戻すToolStripMenuItem.Enabled = False
        前に戻す２ToolStripMenuItem.Enabled = False
        前に戻す３ToolStripMenuItem.Enabled = False
        表示座標範囲線表示ToolStripMenuItem.Enabled = True
        ' The two special wall groups are hidden on every switch, and no Case in this handler
        ' shows them again.
        Group特壁倍率.Visible = False
        Group特筋かい.Visible = False
        補助線表示ToolStripMenuItem.Enabled = True
        Dim siC1, siC2 As Integer
        ' This check only ever shows the joint hardware button and never hides it. It appears once
        ' any axis row from 1 to SinCount has 2 in column 7, and the loop stops at the first such
        ' row.
        If WorkSentakuSyile = 1 And Kaidate < 2 And SinCount > 0 And Button接合金物一覧.Visible = False Then
            ' SinCount > 0 in the guard keeps this loop from running over an empty axis table.
            ' Rows run from 1 to SinCount inclusive.
            For siC1 = 1 To SinCount
                ' The scan tests nothing but column 7. One row holding 2 there is enough to show
                ' the button.
                If SinData(siC1, 7) = 2 Then
                    Button接合金物一覧.Visible = True
                    Exit For
                End If
            Next
        End If
        ' In DXF display, focus goes to sub_bord. Otherwise main_bord gets focus only when
        ' FocusCHK is set.
        If SaisyoChk = True Then
            ' SaisyoChk stays False until the first switch into Case 6. Before that, focus is
            ' moved only at the end of NexPoint or NexPOINT1.
            If DXF_HyojiChk = True Then
                sub_bord.Focus()
            Else
                ' When FocusCHK is False and DXF display is off, this step leaves focus where it
                ' is.
                If FocusCHK = True Then main_bord.Focus()
            End If
        End If
        ' A switch between two buttons raises this handler twice, once for the button being
        ' cleared and once for the button being checked. The shared reset above runs on both
        ' calls. Each Case then leaves early unless its own button is the checked one, so only the
        ' second call takes up the new tool. Each button's Tag must hold the number of its Case.
        Select Case sender.tag
            '補助線
            Case 0
                ' On the call for the button being cleared, this test fails. The handler then
                ' leaves having run only the shared reset, with the wait cursor still set.
                If RadioButton補助線.Checked = False Then Exit Sub
                ' NexPOINT1 reads WorkStyle 0 to tell this tool apart from the wall tools that
                ' also jump there.
                WorkStyle = 0
                ' WorkLineCount is taken from LineCount only when coming from a tool that cleared
                ' KabeSenyoChk. Moving between the auxiliary line, wall, special wall and
                ' wall-mode numeric entry tools keeps the first snapshot, while every other
                ' drawing tool takes a fresh one.
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                ' The flag is set only after the test above. A later switch into a wall tool
                ' therefore keeps the snapshot taken here.
                KabeSenyoChk = True
                ' Popup marks this button as the active tool, because the shared reset returned
                ' every button to Standard.
                RadioButton補助線.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "補助線"
                ' In modes 7 and 2 this tool takes its own prompts and leaves before NexPOINT1 and
                ' NexPoint, so neither the shared prompt nor a redraw follows.
                If WorkSentakuSyile = 7 Then
                    ' Mode 7 sets all three status labels for erasing room lines, so the usual
                    ' auxiliary line label set just above is replaced.
                    ToolStripStatusLabel1.Text = "　消去する部屋線の始点を左クリック"
                    ToolStripStatusLabel2.Text = "部屋線消去"
                    ToolStripStatusLabel3.Text = "消去線"
                    ' This path moves no focus to main_bord and does not restore the cursor,
                    ' because both steps sit at the labels it skips.
                    Exit Sub
                ElseIf WorkSentakuSyile = 2 Then
                    ' Mode 2 sets only labels 1 and 3. Label 2 keeps whatever text it had.
                    ToolStripStatusLabel1.Text = "　軸組計算する始点を左クリック"
                    ToolStripStatusLabel3.Text = "斜め軸芯"
                    Exit Sub
                Else
                    ' The lines are forced visible and the menu item is locked while drawing them.
                    ' The shared reset re-enables the item on the next switch but leaves it
                    ' checked.
                    If 補助線表示ToolStripMenuItem.Checked = False Then
                        補助線表示ToolStripMenuItem.Checked = True
                        補助線表示ToolStripMenuItem.Enabled = False
                        ' The redraw follows straight after the lines are forced on, so they
                        ' appear at once. When they were already shown, this tool makes no redraw.
                        GamenSaihyoji()
                    End If
                End If
                ' Jumping to NexPOINT1 skips the redraw at NexPoint. For this tool the only redraw
                ' is the one made when the auxiliary lines were hidden.
                GoTo NexPOINT1
                '単線削除
            Case 1
                ' Single delete: a one-click delete whose prompt changes with WorkSentakuSyile.
                If RadioButton単線削除.Checked = False Then Exit Sub
                WorkStyle = 1
                ' KabeSenyoChk is cleared, so the next switch into a wall-family tool takes a
                ' fresh WorkLineCount.
                KabeSenyoChk = False
                RadioButton単線削除.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "削除"
                ' Undo is disabled on both the toolbar and the menu while deleting. The prompts
                ' instead direct the user to a right-click, or to the 戻る button in mode 11, to
                ' restore.
                ToolStrip戻る.Enabled = False
                戻るToolStripMenuItem.Enabled = False
                ' Modes 0, 2, 4, 5, 6 and 11 have their own prompts. Every other mode falls
                ' through to the wall prompt.
                If WorkSentakuSyile = 0 Then
                    ToolStripStatusLabel1.Text = "　* 床又は補助線を削除 **　枠線内又は補助線を左クリック　削除後右クリックで復帰"
                ElseIf WorkSentakuSyile = 2 Then
                    ToolStripStatusLabel1.Text = "　** 通り芯を削除 **　芯を左クリック"
                ElseIf WorkSentakuSyile = 4 Then
                    ' When TaiShindanKOHO is neither 1 nor 2, neither prompt is set and label 1
                    ' keeps the previous tool's text.
                    If TaiShindanKOHO = 1 Then
                        ToolStripStatusLabel1.Text = "　** 梁を削除 **　梁を左クリック　削除後右クリックで復帰"
                    ElseIf TaiShindanKOHO = 2 Then
                        ToolStripStatusLabel1.Text = "　** 垂壁・腰壁を削除 **　垂壁・腰壁を左クリック　削除後右クリックで復帰"
                    End If
                ElseIf WorkSentakuSyile = 5 Then
                    ToolStripStatusLabel1.Text = "　** 1/4床を削除 **　枠線を左クリック"
                ElseIf WorkSentakuSyile = 6 Then
                    ToolStripStatusLabel1.Text = "　** 小屋裏を削除 **　枠線内を左クリック　削除後右クリックで復帰"
                ElseIf WorkSentakuSyile = 11 Then
                    ToolStripStatusLabel1.Text = "　** 床剛性を削除 **　枠線内又は火打を左クリック　削除後「戻る」ボタンで復帰"
                Else
                    ToolStripStatusLabel1.Text = "　** 壁又は補助線を削除 **　壁又は補助線を左クリック　削除後右クリックで復帰"
                End If
                'エリア削除
            Case 2
                ' Area delete: the user drags a rectangle instead of clicking one item.
                If RadioButtonエリア削除.Checked = False Then Exit Sub
                WorkStyle = 2
                KabeSenyoChk = False
                RadioButtonエリア削除.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "削除"
                ToolStrip戻る.Enabled = False
                戻るToolStripMenuItem.Enabled = False
                ' Mode 2 deletes diagonal axes. Every other mode shares the general area prompt,
                ' which also mentions restoring with a right-click.
                If WorkSentakuSyile = 2 Then
                    ToolStripStatusLabel1.Text = "　** 斜め芯削除 **エリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                Else
                    ToolStripStatusLabel1.Text = "　** エリア削除 **エリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）　削除後、右クリックで復帰"
                End If
                '四角括
            Case 3
                ' Square floor: the user clicks the corners of a rectangle.
                If RadioButton四角床.Checked = False Then Exit Sub
                WorkStyle = 3
                ' Unlike the wall tools, this Case always overwrites WorkLineCount with the
                ' current LineCount.
                WorkLineCount = LineCount
                KabeSenyoChk = False
                RadioButton四角床.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　四角の始点を左クリック"
                ' Both flags are cleared here because this Case ends at NexPoint, and only the
                ' NexPOINT1 path clears them otherwise.
                TansenSakujoChk = False
                EriaSerchChk = False
                If WorkSentakuSyile = 0 Then
                    ' When 室名一覧.DAT is missing, Dir finds no match and the list stays hidden.
                    If Dir(KihonFolder & "\室名一覧.DAT", vbNormal) = "" Then
                        List室名一覧.Visible = False
                    Else
                        ' When Saisyo1Chk is True, the list stays hidden even though its height is
                        ' still recalculated below.
                        If Saisyo1Chk = False Then List室名一覧.Visible = True
                        If Button接合金物一覧.Visible = False Then
                            ' The list fills down to the bottom of main_bord, or stops 3 pixels
                            ' above the joint hardware button when that button is shown. With the
                            ' button at Top 500 and the list at Top 100, the height is 397.
                            List室名一覧.Height = main_bord.Top + main_bord.Height - List室名一覧.Top
                        Else
                            List室名一覧.Height = Button接合金物一覧.Top - List室名一覧.Top - 3   '(ボタン3点)
                        End If
                    End If
                    ' Mode 0 labels this a square floor and mode 6 a square storage. Any other
                    ' mode leaves label 3 as it was.
                    ToolStripStatusLabel3.Text = "四角床"
                ElseIf WorkSentakuSyile = 6 Then
                    ToolStripStatusLabel3.Text = "四角物置"
                End If
                '移動
            Case 4
                ' Move: the selection method depends on WorkSentakuSyile.
                If RadioButton移動.Checked = False Then Exit Sub
                WorkStyle = 4
                WorkLineCount = LineCount
                KabeSenyoChk = False
                RadioButton移動.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "移動"
                ToolStrip戻る.Enabled = False
                戻るToolStripMenuItem.Enabled = False
                ' In modes 0 and 6 the user clicks a floor or loft storage. Every other mode
                ' selects the lines to move by dragging an area.
                If WorkSentakuSyile = 0 Then
                    ToolStripStatusLabel1.Text = "　床を左クリック"
                ElseIf WorkSentakuSyile = 6 Then
                    ToolStripStatusLabel1.Text = "　小屋裏物置を左クリック"
                Else
                    ToolStripStatusLabel1.Text = "　移動する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                End If
                '複写
            Case 5
                If RadioButton複写.Checked = False Then Exit Sub
                ' Copy follows the same branches and prompts as move, except that it clears
                ' ReHukusyaChk.
                WorkStyle = 5
                WorkLineCount = LineCount
                KabeSenyoChk = False
                RadioButton複写.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "複写"
                ' ReHukusyaChk is cleared each time this tool is taken up. Case 110 clears it as
                ' well.
                ReHukusyaChk = False
                ToolStrip戻る.Enabled = False
                戻るToolStripMenuItem.Enabled = False
                ' As with move, modes 0 and 6 copy by clicking and every other mode copies by
                ' area.
                If WorkSentakuSyile = 0 Then
                    ToolStripStatusLabel1.Text = "　床を左クリック"
                ElseIf WorkSentakuSyile = 6 Then
                    ToolStripStatusLabel1.Text = "　小屋裏物置を左クリック"
                Else
                    ToolStripStatusLabel1.Text = "　複写する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                End If
                '選択
            Case 6
                ' Select: clicking an item edits its attributes. The prompt depends on
                ' WorkSentakuSyile.
                If RadioButton選択.Checked = False Then Exit Sub
                WorkStyle = 6
                KabeSenyoChk = False
                RadioButton選択.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "編集"
                ' SaisyoChk set here switches on the focus step near the top of later calls.
                ' Nothing in this handler turns it off again.
                SaisyoChk = True
                ' Redisplay stays disabled while this tool is active. The shared reset turns it
                ' back on at the next switch.
                ToolStrip再表示.Enabled = False
                If WorkSentakuSyile = 1 Then
                    ' When KanaKeisanCHK is 1, the prompt also offers Shift+click to change the
                    ' brace direction.
                    If KanaKeisanCHK = 1 Then
                        ToolStripStatusLabel1.Text = "　編集壁又は補助線を左クリック　Shift+左クリック：筋かい方向変更"
                    Else
                        ToolStripStatusLabel1.Text = "　編集壁又は補助線を左クリック"
                    End If
                ElseIf WorkSentakuSyile = 0 Then
                    ToolStripStatusLabel1.Text = "　左クリック:属性編集　右クリック：床数値移動"
                ElseIf WorkSentakuSyile = 2 Then
                    ' Axis names can be attached only when at least one axis has been entered.
                    If SinCount > 0 Then
                        ToolStripStatusLabel1.Text = "　任意軸名を付加する通り芯を左クリック"
                        ' The question is asked only while free axis names are not yet shown.
                        ' Agreeing leaves 任意軸名 as the only checked display option.
                        If 任意軸名ToolStripMenuItem.Checked = False Then
                            ' Button1 (Yes) is the default button. Answering No abandons the
                            ' switch to free axis names.
                            If MessageBox.Show("任意軸名表示に切り替えます。" & vbCr & vbCr & "よろしいですか？", "通芯表示変更", _
                                                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = _
                                                DialogResult.No Then
                                ' Checking the X direction button raises this handler again and
                                ' switches to tool 21 before this call returns, which is why this
                                ' call exits straight after.
                                RadioButtonＸ方向.Checked = True
                                Exit Sub
                            End If
                            任意軸名ToolStripMenuItem.Checked = True
                            環境設定内容ToolStripMenuItem.Checked = False
                            デフォルトToolStripMenuItem.Checked = False
                        End If
                        ファイルToolStripMenuItem.Enabled = False
                        読込履歴ToolStripMenuItem.Enabled = False
                        編集ToolStripMenuItem.Enabled = False
                        表示ToolStripMenuItem.Enabled = False
                        印刷ToolStripMenuItem.Enabled = False
                        環境設定ToolStripMenuItem.Enabled = False
                        ヘルプToolStripMenuItem.Enabled = False
                        ' DoEvents processes the queued messages, so the disabled menus are
                        ' repainted before the form opens. Any queued input can also reach other
                        ' handlers at this point.
                        System.Windows.Forms.Application.DoEvents()
                        ' The input state panel, both group boxes, the origin group and the tool
                        ' strip are disabled after DoEvents. Clicks processed during DoEvents can
                        ' still reach them.
                        Panel入力状態.Enabled = False
                        GroupBox1.Enabled = False
                        GroupBox2.Enabled = False
                        Group原点.Enabled = False
                        ToolStrip1.Enabled = False

                        ' Timer1 is started with a 500 millisecond interval as the form opens.
                        Timer1.Enabled = True
                        Timer1.Interval = 500
                        ' The form is shown modeless, so this call returns while it is still open.
                        ' This handler never re-enables the menus, Panel入力状態, GroupBox1, GroupBox2
                        ' or Group原点 disabled above. Only ToolStrip1 is turned back on, by the
                        ' shared reset.
                        zokuseihensyu.Show()

                    Else
                        ' This message is shown only when SinCount is 0.
                        MessageBox.Show("通り芯が入力されていないので、選択できません。", "任意軸名付加", _
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Falls back to the X direction tool, which raises this handler again.
                        RadioButtonＸ方向.Checked = True
                    End If
                ElseIf WorkSentakuSyile = 3 Then
                    ToolStripStatusLabel1.Text = "　編集柱を左クリック"
                ElseIf WorkSentakuSyile = 4 Then
                    If TaiShindanKOHO = 1 Then
                        ToolStripStatusLabel1.Text = "　編集梁を左クリック"
                    ElseIf TaiShindanKOHO = 2 Then
                        ToolStripStatusLabel1.Text = "　編集垂壁・腰壁を左クリック"
                    End If
                ElseIf WorkSentakuSyile = 6 Then
                    ToolStripStatusLabel1.Text = "　左クリック:属性編集　右クリック：床数値移動"
                ElseIf WorkSentakuSyile = 11 Then
                    ToolStripStatusLabel1.Text = "　編集床剛性を左クリック"
                End If
                '三角床
            Case 7
                ' Triangle floor: the user clicks the three corners.
                If RadioButton三角床.Checked = False Then Exit Sub
                WorkStyle = 7
                ' Like Case 3, this Case takes a fresh LineCount snapshot. It does not clear
                ' TansenSakujoChk or EriaSerchChk, so both keep their earlier values.
                WorkLineCount = LineCount
                KabeSenyoChk = False
                RadioButton三角床.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　三角の始点を左クリック"
                ' The room list is handled exactly as in Case 3: it is hidden when the file is
                ' missing and otherwise sized to main_bord or to the joint hardware button.
                If WorkSentakuSyile = 0 Then
                    If Dir(KihonFolder & "\室名一覧.DAT", vbNormal) = "" Then
                        List室名一覧.Visible = False
                    Else
                        If Saisyo1Chk = False Then List室名一覧.Visible = True
                        If Button接合金物一覧.Visible = False Then
                            List室名一覧.Height = main_bord.Top + main_bord.Height - List室名一覧.Top
                        Else
                            List室名一覧.Height = Button接合金物一覧.Top - List室名一覧.Top - 3    '(ボタン3点)
                        End If
                    End If
                    ' Mode 0 labels this a triangle floor and mode 6 a triangle storage.
                    ToolStripStatusLabel3.Text = "三角床"
                ElseIf WorkSentakuSyile = 6 Then
                    ToolStripStatusLabel3.Text = "三角物置"
                End If
                '壁01
            Case 8
                ' Wall tools 01 to 10 each set their own WorkStyle equal to their Tag and differ
                ' only in the label text.
                If RadioButton壁01.Checked = False Then Exit Sub
                WorkStyle = 8
                ' A new snapshot is taken only when the previous tool had cleared KabeSenyoChk.
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                ' The precision group is shown for wall drawing. NexPOINT1 then decides whether
                ' the opening settings inside it are shown.
                Group精密Box.Visible = True
                RadioButton壁01.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁01"
                ' NexPOINT1 sets the prompt, fills ListBox7 and shows it, so this Case sets no
                ' prompt of its own.
                GoTo NexPOINT1
                '壁02
            Case 9
                If RadioButton壁02.Checked = False Then Exit Sub
                WorkStyle = 9
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton壁02.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁02"
                GoTo NexPOINT1
                '壁03
            Case 10
                If RadioButton壁03.Checked = False Then Exit Sub
                WorkStyle = 10
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton壁03.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁03"
                GoTo NexPOINT1
                '壁04
            Case 11
                If RadioButton壁04.Checked = False Then Exit Sub
                WorkStyle = 11
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton壁04.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁04"
                GoTo NexPOINT1
                '壁05
            Case 12
                If RadioButton壁05.Checked = False Then Exit Sub
                WorkStyle = 12
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton壁05.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁05"
                GoTo NexPOINT1
                '壁06
            Case 13
                If RadioButton壁06.Checked = False Then Exit Sub
                WorkStyle = 13
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton壁06.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁06"
                GoTo NexPOINT1
                '壁07
            Case 14
                If RadioButton壁07.Checked = False Then Exit Sub
                WorkStyle = 14
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton壁07.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁07"
                GoTo NexPOINT1
                '壁08
            Case 15
                If RadioButton壁08.Checked = False Then Exit Sub
                WorkStyle = 15
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton壁08.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁08"
                GoTo NexPOINT1
                '壁09
            Case 16
                If RadioButton壁09.Checked = False Then Exit Sub
                WorkStyle = 16
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton壁09.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁09"
                GoTo NexPOINT1
                '壁10
            Case 17
                If RadioButton壁10.Checked = False Then Exit Sub
                WorkStyle = 17
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton壁10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁10"
                GoTo NexPOINT1

                '平行複写
            Case 18
                ' Parallel copy: the distance is entered on OffsetBord before lines are picked.
                If RadioButton平行複写.Checked = False Then Exit Sub
                WorkStyle = 18
                WorkLineCount = LineCount
                KabeSenyoChk = False
                RadioButton平行複写.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ' Modes 0, 6 and 11 mention lines only. Every other mode also mentions walls.
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 11 Then
                    ToolStripStatusLabel1.Text = "　距離入力後、複写・移動する線を左クリックで指定　右クリックで解除"
                Else
                    ToolStripStatusLabel1.Text = "　距離入力後、複写・移動する壁又は線を左クリックで指定　右クリックで解除"
                End If
                ToolStripStatusLabel3.Text = "平行複・移"
                ' Undo and every top-level menu are disabled while the offset form is in use.
                ToolStrip戻る.Enabled = False
                戻るToolStripMenuItem.Enabled = False
                ファイルToolStripMenuItem.Enabled = False
                読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                印刷ToolStripMenuItem.Enabled = False
                環境設定ToolStripMenuItem.Enabled = False
                ヘルプToolStripMenuItem.Enabled = False
                ' DoEvents lets the disabled menus repaint before the remaining controls are
                ' disabled and OffsetBord opens.
                System.Windows.Forms.Application.DoEvents()
                Panel入力状態.Enabled = False
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                ToolStrip1.Enabled = False
                ' main_bord is disabled as well. Nothing in this handler, including the shared
                ' reset, enables it again.
                main_bord.Enabled = False
                ' Cases 18, 32 and 36 set HiutiChk to 1, 2 and 3 before showing the same
                ' OffsetBord form.
                HiutiChk = 1  '座標１＝平複１
                ' The tool strip, main_bord and the menus stay disabled while OffsetBord is open,
                ' and HiutiChk tells it which entry to run. The Exit Sub skips the redraw, so the
                ' prompt set here remains.
                OffsetBord.Show()
                ' The cursor is left as the wait cursor on this exit.
                Exit Sub
                '単柱
            Case 19
                ' Single column: the position is clicked or typed into the move panel.
                If RadioButton単柱.Checked = False Then Exit Sub
                WorkStyle = 19
                WorkLineCount = LineCount
                KabeSenyoChk = False
                RadioButton単柱.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　位置を左クリック"
                ToolStripStatusLabel3.Text = "単柱"
                ' The panel is shrunk to 135×60 with its labels and boxes placed for plain X/Y
                ' entry. The coordinate fields, offset fields and set button are hidden for this
                ' tool, and the shared reset shows the set button again on the next switch.
                Panel属性移動.Width = 135
                Panel属性移動.Height = 60
                Text属性移動Ｘ.Text = "" : Text属性移動Ｙ.Text = ""
                LabelＸ方向.Left = 12 : LabelＸ方向.Top = 7 : LabelＹ方向.Left = 12 : LabelＹ方向.Top = 30
                Text属性移動Ｘ.Left = 61 : Text属性移動Ｘ.Top = 4
                Text属性移動Ｙ.Left = 61 : Text属性移動Ｙ.Top = 27
                Label97.Left = 114 : Label97.Top = 7
                Label98.Left = 114 : Label98.Top = 30
                Label座標.Visible = False
                Labelオフセット.Visible = False
                Text属性移動座標Ｘ.Visible = False : Text属性移動座標Ｙ.Visible = False
                Button属性移動設定.Visible = False
                ' The panel becomes visible only after every child control has been placed, so it
                ' opens already laid out.
                Panel属性移動.Visible = True
                '=====　ptSakuzu(0)にX,Y座標を入力　================================
                ptSakuzu(0).X = Int((Val(Text属性移動Ｘ.Text)) * scaleFactor)
                ' Y is negated after Int, which rounds down. A scaled value of 2.5 gives Int = 2
                ' and Y = -2, while -2.5 gives Int = -3 and Y = 3.
                ptSakuzu(0).Y = -Int((Val(Text属性移動Ｙ.Text)) * scaleFactor)

                '==================================================================
                drawFlag = True
                ptEnd.X = -500000
                ptEnd.Y = -500000
                '梁配置
            Case 20
                ' Beam placement: the user clicks a start point. The label depends on
                ' TaiShindanKOHO.
                If RadioButton梁配置.Checked = False Then Exit Sub
                WorkStyle = 20
                WorkLineCount = LineCount
                KabeSenyoChk = False
                RadioButton梁配置.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　始点を左クリック"
                ' When TaiShindanKOHO is neither 1 nor 2, label 3 keeps the previous tool's text.
                If TaiShindanKOHO = 1 Then
                    ToolStripStatusLabel3.Text = "梁配置"
                ElseIf TaiShindanKOHO = 2 Then
                    ToolStripStatusLabel3.Text = "垂壁・腰壁配置"
                End If
                'X方向
            Case 21
                ' X direction: entering axes. There is no snapshot of LineCount here.
                If RadioButtonＸ方向.Checked = False Then Exit Sub
                WorkStyle = 21
                KabeSenyoChk = False
                RadioButtonＸ方向.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "Ｘ方向"
                ' Under DXF display the Case jumps straight to the redraw and sets no prompts.
                If DXF_HyojiChk = True Then GoTo NexPoint     'DXFﾓｰﾄﾞを壊さない
                ' Mode 5 skips the axis prompts. Of the other modes, only mode 2 sets any.
                If WorkSentakuSyile <> 5 Then  '開始点で
                    If WorkSentakuSyile = 2 Then
                        ToolStripStatusLabel1.Text = "　**Ｙ軸入力**　入力状態「端点」で、壁・柱を左クリック　軸名を右クリックで、赤・緑切替"
                        ToolStripStatusLabel2.Text = "通り芯"
                        ' Undo is offered only when there are more axes than DFSinCount.
                        If SinCount > DFSinCount Then
                            ToolStrip戻る.Enabled = True
                            戻るToolStripMenuItem.Enabled = True
                        Else
                            ToolStrip戻る.Enabled = False
                            戻るToolStripMenuItem.Enabled = False
                        End If
                    End If
                End If
                'Y方向
            Case 22
                If RadioButtonＹ方向.Checked = False Then Exit Sub
                WorkStyle = 22
                KabeSenyoChk = False
                RadioButtonＹ方向.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "Ｙ方向"
                If DXF_HyojiChk = True Then GoTo NexPoint     'DXFﾓｰﾄﾞを壊さない
                If WorkSentakuSyile <> 5 Then  '開始点で
                    ' In mode 2 this Case sets the same two labels as Case 21, with the axis named
                    ' in the prompt swapped.
                    If WorkSentakuSyile = 2 Then
                        ToolStripStatusLabel1.Text = "　**Ｘ軸入力**　入力状態「端点」で、壁・柱を左クリック　軸名を右クリックで、赤・緑切替"
                        ToolStripStatusLabel2.Text = "通り芯"
                        ' The undo rule matches Case 21: undo is offered only while SinCount is
                        ' above DFSinCount.
                        If SinCount > DFSinCount Then
                            ToolStrip戻る.Enabled = True
                            戻るToolStripMenuItem.Enabled = True
                        Else
                            ToolStrip戻る.Enabled = False
                            戻るToolStripMenuItem.Enabled = False
                        End If
                    End If
                End If
            ' Through column: the user clicks an existing column position. This Case has no label
            ' comment.
            Case 23
                If RadioButton通し柱.Checked = False Then Exit Sub
                WorkStyle = 23
                WorkLineCount = LineCount
                KabeSenyoChk = False
                RadioButton通し柱.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ' The prompt warns that places without a column cannot take an entry.
                ToolStripStatusLabel1.Text = "　位置を左クリック　柱がないところは入力不可"
                ToolStripStatusLabel3.Text = "通し柱"
            ' Corner column: same shape as Case 23, with its own WorkStyle and labels.
            Case 24
                If RadioButton出隅柱.Checked = False Then Exit Sub
                WorkStyle = 24
                WorkLineCount = LineCount
                KabeSenyoChk = False
                RadioButton出隅柱.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　位置を左クリック　柱がないところは入力不可"
                ToolStripStatusLabel3.Text = "出隅柱"
                '準壁１
            Case 25
                '準壁２
            Case 26
                '準壁３
            Case 27
                '準壁４
            Case 28
                '準壁５
            Case 29
                '準壁６
            Case 30
                '多角入力
            Case 31
                ' Polygon entry: left-click adds points and right-click closes the shape.
                If RadioButton多角入力.Checked = False Then Exit Sub
                WorkStyle = 31
                WorkLineCount = LineCount
                KabeSenyoChk = False
                RadioButton多角入力.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ' The prompt names Esc and the 戻る button for backing up. This Case does not
                ' disable undo.
                ToolStripStatusLabel1.Text = "　左クリックで入力、閉じる前の点で右クリックし確定、戻る場合「Esc」または「戻る」ボタン"
                ToolStripStatusLabel3.Text = "多角形入力"
                '火打
            Case 32
                ' Brace entry: the brace is chosen on OffsetBord and then a corner point is
                ' clicked.
                If RadioButton火打.Checked = False Then Exit Sub
                WorkStyle = 32
                WorkLineCount = LineCount
                KabeSenyoChk = False
                RadioButton火打.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　火打選択後、角点を左クリックする"
                ToolStripStatusLabel3.Text = "火打"
                ' This Case disables far more than Case 18: undo, every menu, both group boxes,
                ' most toolbar buttons and the board.
                ToolStrip戻る.Enabled = False
                戻るToolStripMenuItem.Enabled = False
                ファイルToolStripMenuItem.Enabled = False
                読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                印刷ToolStripMenuItem.Enabled = False
                環境設定ToolStripMenuItem.Enabled = False
                ヘルプToolStripMenuItem.Enabled = False
                ' OffsetBord's FormClosing gives back the toolbar items disabled here; 戻る stays as the
                ' input leaves it.
                GroupBox1.Enabled = False
                ' Panel入力状態 is not disabled here, unlike in Cases 6 and 18.
                GroupBox2.Enabled = False
                ToolStrip新規作成.Enabled = False
                ToolStrip開く.Enabled = False
                ToolStrip保存.Enabled = False
                ToolStrip再表示.Enabled = False
                ToolStrip標準.Enabled = False
                ToolStrip拡大１.Enabled = False
                ToolStrip縮小.Enabled = False
                ToolStrip拡大２.Enabled = False
                ToolStrip上移動.Enabled = False
                ToolStrip下移動.Enabled = False
                ToolStrip左移動.Enabled = False
                ToolStrip右移動.Enabled = False
                ' ToolStrip概要 is disabled too, so the overview guard at the top of this handler
                ' cannot be switched on while this entry is open.
                ToolStrip概要.Enabled = False
                ToolStrip１階.Enabled = False
                ToolStrip２階.Enabled = False
                ToolStrip３階.Enabled = False
                ToolStrip計算結果.Enabled = False
                ToolStripヘルプ.Enabled = False
                ' The board is disabled together with the toolbar, so drawing input waits on
                ' OffsetBord.
                main_bord.Enabled = False
                HiutiChk = 2  '座標４＝火打
                OffsetBord.Show()
                ' The wait cursor is not restored on this exit.
                Exit Sub
                '準壁7
            Case 33
                '準壁8
            Case 34
                '数値入力
            Case 35
                ' Numeric entry: sizes are typed before the position is clicked.
                If RadioButton数値入力.Checked = False Then Exit Sub
                WorkStyle = 35
                ' In mode 1, numeric entry behaves like a wall tool and keeps the first snapshot.
                ' In every other mode it takes a fresh snapshot.
                If WorkSentakuSyile = 1 Then
                    If KabeSenyoChk = False Then WorkLineCount = LineCount
                    KabeSenyoChk = True
                Else
                    KabeSenyoChk = False
                    WorkLineCount = LineCount
                End If
                RadioButton数値入力.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "数値入力 "
                ' Mode 0 prompts for a floor and mode 6 for a storage. Every other mode prompts
                ' for a wall length.
                If WorkSentakuSyile = 0 Then
                    ToolStripStatusLabel1.Text = "　床の広さ等を入力後、左クリックで位置指定・右クリックで解除"
                ElseIf WorkSentakuSyile = 6 Then
                    ToolStripStatusLabel1.Text = "　物置の広さ等を入力後、左クリックで位置指定・右クリックで解除"
                Else
                    ToolStripStatusLabel1.Text = "　壁の長さ等を入力後、左クリックで位置指定・右クリックで解除"
                End If
                属性編集()
                ' Leaves right after 属性編集, without the redraw at NexPoint.
                Exit Sub
                '制震金具
            Case 36
                ' Seismic hardware: a direction is chosen on OffsetBord and then a column position
                ' is clicked.
                If RadioButton制震金具.Checked = False Then Exit Sub
                WorkStyle = 36
                WorkLineCount = LineCount
                KabeSenyoChk = False
                RadioButton制震金具.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ' The prompt tells the user to pick the hardware direction first and then click a
                ' column.
                ToolStripStatusLabel1.Text = "　金具方向選択後、柱位置を左クリックする"
                ToolStripStatusLabel3.Text = "制震金具配置"
                ファイルToolStripMenuItem.Enabled = False
                読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                印刷ToolStripMenuItem.Enabled = False
                環境設定ToolStripMenuItem.Enabled = False
                ヘルプToolStripMenuItem.Enabled = False
                ' Only the menus, the two group boxes and the board are turned off. Unlike Case
                ' 32, the toolbar buttons, ToolStrip1 and undo stay as they were.
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                main_bord.Enabled = False
                ' HiutiChk 3 marks this entry for OffsetBord.
                HiutiChk = 3  '座標５＝制震具
                OffsetBord.Show()
                ' As in Cases 18 and 32, leaving here skips the redraw and the cursor restore.
                Exit Sub
                '垂れ壁
            Case 37
                ' Hanging wall placement: a fresh snapshot is taken and the user clicks a start
                ' point.
                If RadioButton垂れ壁.Checked = False Then Exit Sub
                WorkStyle = 37
                WorkLineCount = LineCount
                KabeSenyoChk = False
                RadioButton垂れ壁.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　始点を左クリック "
                ToolStripStatusLabel3.Text = "垂れ壁配置"
            ' Case 69 sits between 37 and 38, but Select Case matches by value, so its place in
            ' the list changes nothing.
            Case 69
                If RadioButton垂腰壁.Checked = False Then Exit Sub
                WorkStyle = 69
                WorkLineCount = LineCount
                KabeSenyoChk = False
                RadioButton垂腰壁.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　始点を左クリック "
                ToolStripStatusLabel3.Text = "垂腰壁配置"
                '壁11
            Case 38
                ' Wall tools 11 to 20 repeat the shape of walls 01 to 10 with Tags 38 to 47.
                If RadioButton壁11.Checked = False Then Exit Sub
                WorkStyle = 38
                ' These wall tools share KabeSenyoChk with walls 01 to 10, the auxiliary line tool
                ' and the special walls, so moving among them keeps one snapshot.
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton壁11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁11"
                GoTo NexPOINT1
                '壁12
            Case 39
                If RadioButton壁12.Checked = False Then Exit Sub
                WorkStyle = 39
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton壁12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁12"
                GoTo NexPOINT1
                '壁13
            Case 40
                If RadioButton壁13.Checked = False Then Exit Sub
                WorkStyle = 40
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton壁13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁13"
                GoTo NexPOINT1
                '壁14
            Case 41
                If RadioButton壁14.Checked = False Then Exit Sub
                WorkStyle = 41
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton壁14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁14"
                GoTo NexPOINT1
                '壁15
            Case 42
                If RadioButton壁15.Checked = False Then Exit Sub
                WorkStyle = 42
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton壁15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁15"
                GoTo NexPOINT1
                '壁16
            Case 43
                If RadioButton壁16.Checked = False Then Exit Sub
                WorkStyle = 43
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton壁16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁16"
                GoTo NexPOINT1
                '壁17
            Case 44
                If RadioButton壁17.Checked = False Then Exit Sub
                WorkStyle = 44
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton壁17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁17"
                GoTo NexPOINT1
                '壁18
            Case 45
                If RadioButton壁18.Checked = False Then Exit Sub
                WorkStyle = 45
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton壁18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁18"
                GoTo NexPOINT1
                '壁19
            Case 46
                If RadioButton壁19.Checked = False Then Exit Sub
                WorkStyle = 46
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton壁19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁19"
                GoTo NexPOINT1
                '壁20
            Case 47
                If RadioButton壁20.Checked = False Then Exit Sub
                WorkStyle = 47
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton壁20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁20"
                GoTo NexPOINT1
                '制震壁
            Case 48
                ' Seismic wall hardware: the user clicks the wall it attaches to.
                If RadioButton制震壁.Checked = False Then Exit Sub
                WorkStyle = 48
                ' Unlike the wall tools, this Case always takes a fresh snapshot and clears
                ' KabeSenyoChk.
                WorkLineCount = LineCount
                KabeSenyoChk = False
                RadioButton制震壁.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　取付く壁を左クリック "
                ToolStripStatusLabel3.Text = "制震壁金具"
                リスト７表示()
                ' The list is refilled before it is shown, because the shared reset hid it.
                ListBox7.Visible = True
            Case 49
                ' Special walls A to T each set WorkStyle equal to their Tag and show the letter
                ' in label 3.
                If RadioButton特殊A.Checked = False Then Exit Sub
                WorkStyle = 49
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊A.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁A"
                GoTo NexPOINT1
            Case 50
                If RadioButton特殊B.Checked = False Then Exit Sub
                WorkStyle = 50
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊B.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁B"
                GoTo NexPOINT1
            Case 51
                If RadioButton特殊C.Checked = False Then Exit Sub
                WorkStyle = 51
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁C"
                GoTo NexPOINT1
            Case 52
                If RadioButton特殊D.Checked = False Then Exit Sub
                WorkStyle = 52
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊D.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁D"
                GoTo NexPOINT1
            Case 53
                If RadioButton特殊E.Checked = False Then Exit Sub
                WorkStyle = 53
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊E.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁E"
                GoTo NexPOINT1
            Case 54
                If RadioButton特殊F.Checked = False Then Exit Sub
                WorkStyle = 54
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁F"
                GoTo NexPOINT1
            Case 55
                If RadioButton特殊G.Checked = False Then Exit Sub
                WorkStyle = 55
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊G.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁G"
                GoTo NexPOINT1
            Case 56
                If RadioButton特殊H.Checked = False Then Exit Sub
                WorkStyle = 56
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊H.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁H"
                GoTo NexPOINT1
            Case 57
                If RadioButton特殊I.Checked = False Then Exit Sub
                WorkStyle = 57
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊I.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁I"
                GoTo NexPOINT1
            Case 58
                If RadioButton特殊J.Checked = False Then Exit Sub
                WorkStyle = 58
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊J.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁J"
                GoTo NexPOINT1
            Case 59
                If RadioButton特殊K.Checked = False Then Exit Sub
                WorkStyle = 59
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊K.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁K"
                GoTo NexPOINT1
            Case 60
                If RadioButton特殊L.Checked = False Then Exit Sub
                WorkStyle = 60
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊L.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁L"
                GoTo NexPOINT1
            Case 61
                If RadioButton特殊M.Checked = False Then Exit Sub
                WorkStyle = 61
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊M.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁M"
                GoTo NexPOINT1
            Case 62
                If RadioButton特殊N.Checked = False Then Exit Sub
                WorkStyle = 62
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊N.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁N"
                GoTo NexPOINT1
            Case 63
                If RadioButton特殊O.Checked = False Then Exit Sub
                WorkStyle = 63
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊O.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁O"
                GoTo NexPOINT1
            Case 64
                If RadioButton特殊P.Checked = False Then Exit Sub
                WorkStyle = 64
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊P.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁P"
                GoTo NexPOINT1
            Case 65
                If RadioButton特殊Q.Checked = False Then Exit Sub
                WorkStyle = 65
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊Q.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁Q"
                GoTo NexPOINT1
            Case 66
                If RadioButton特殊R.Checked = False Then Exit Sub
                WorkStyle = 66
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊R.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁R"
                GoTo NexPOINT1
            Case 67
                If RadioButton特殊S.Checked = False Then Exit Sub
                WorkStyle = 67
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊S.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁S"
                GoTo NexPOINT1
            Case 68
                If RadioButton特殊T.Checked = False Then Exit Sub
                WorkStyle = 68
                If KabeSenyoChk = False Then WorkLineCount = LineCount
                KabeSenyoChk = True
                Group精密Box.Visible = True
                RadioButton特殊T.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel3.Text = "壁T"
                GoTo NexPOINT1
                '三角編集
            Case 110
                ' Triangle edit: vertices are selected by dragging an area.
                If RadioButton三角編集.Checked = False Then Exit Sub
                WorkStyle = 110
                KabeSenyoChk = False
                RadioButton三角編集.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ' SentakuZumiChk is cleared so that no earlier selection counts as made. While
                ' WorkStyle is 110, YukaSentaku also skips its 4-corner searches.
                SentakuZumiChk = False
                ' Modes 0, 1, 3, 4, 6 and 11 set prompts. In any other mode both labels keep their
                ' previous text.
                If WorkSentakuSyile = 0 Then
                    ToolStripStatusLabel1.Text = "　編集する頂点（端点）をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    ToolStripStatusLabel3.Text = "三角補助編集"
                ElseIf WorkSentakuSyile = 1 Then
                    ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    ToolStripStatusLabel3.Text = "耐壁補助編集"
                ElseIf WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 6 Then
                    ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    ToolStripStatusLabel3.Text = "補助線編集"
                ElseIf WorkSentakuSyile = 11 Then
                    ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                    ToolStripStatusLabel3.Text = "床剛補助編集"
                End If
                ' ReHukusyaChk is cleared here as it is in Case 5, and undo is disabled on both
                ' the toolbar and the menu.
                ReHukusyaChk = False
                ToolStrip戻る.Enabled = False
                戻るToolStripMenuItem.Enabled = False
                '計測
            Case 111
                ' Measure: the user clicks a start point, and the result appears in Panel計測.
                If RadioButton計測.Checked = False Then Exit Sub
                WorkStyle = 111
                KabeSenyoChk = False
                RadioButton計測.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　計測の始点を左クリック "
                ToolStripStatusLabel3.Text = "計測"
                ToolStrip戻る.Enabled = False
                戻るToolStripMenuItem.Enabled = False
                ' The shared reset hid this panel, so it shows only while measuring, and its
                ' readout starts empty.
                Panel計測.Visible = True
                ' The readout label is emptied so that no result from the last measurement
                ' remains.
                Label計測表示.Text = ""
                '編集2
            Case 112
                ' Edit 2: walls are selected by dragging an area.
                If RadioButton選択2.Checked = False Then Exit Sub
                WorkStyle = 112
                KabeSenyoChk = False
                RadioButton選択2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel1.Text = "　編集する壁をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                ToolStripStatusLabel3.Text = "編集2"
            Case 300
                ' Display range: the user clicks a start point to define the range.
                If RadioButton境界線.Checked = False Then Exit Sub
                WorkStyle = 300
                KabeSenyoChk = False
                RadioButton境界線.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ' The display range lines are forced on and the menu item is locked while this
                ' tool is active. The shared reset re-enables the item on the next switch but
                ' leaves it checked.
                ToolStripStatusLabel3.Text = "表示座標範囲"
                ' This prompt is set in the Case itself, because this Case ends at NexPoint, which
                ' sets no prompt.
                ToolStripStatusLabel1.Text = "　始点を左クリック"
                表示座標範囲線表示ToolStripMenuItem.Checked = True
                表示座標範囲線表示ToolStripMenuItem.Enabled = False
        End Select
' Reached by falling out of End Select and by the GoTo in Cases 21 and 22 under DXF display.
NexPoint:
        ' GamenSaihyojiChk works once: when set, this pass skips the redraw and clears the flag,
        ' so the next switch redraws again.
        If GamenSaihyojiChk = True Then
            GamenSaihyojiChk = False
        Else
            ' This redraw shows the new tool's state, for example the forced display range lines
            ' of Case 300.
            GamenSaihyoji()
        End If
        ' Focus goes to main_bord here even when DXF display moved it to sub_bord earlier in this
        ' call.
        main_bord.Focus()
        Cursor.Current = Cursors.Default
        ' This Exit Sub keeps the NexPoint path from falling into NexPOINT1 below.
        Exit Sub
' Reached only by GoTo from Case 0 and the wall Cases 8 to 17, 38 to 47 and 49 to 68. No redraw
' runs on this path.
NexPOINT1:
        ' Tool 0 (auxiliary lines) also arrives here, but it takes no opening settings and no
        ' ListBox7.
        If WorkStyle <> 0 Then
            ' When TaiShindanKOHO is 2 the opening settings are hidden. Any other value shows
            ' them.
            If TaiShindanKOHO = 2 Then
                Group精密開口.Visible = False
            Else
                Group精密開口.Visible = True
            End If
            ' The check runs only when an opening is selected for the wall.
            If Radio精密開口有.Checked = True Then
                ' 耐力壁文字列検索 must run before KabeMojiChk is read, because the check below depends on
                ' its result.
                Call 耐力壁文字列検索()
                If KabeMojiChk = True Then
                    MessageBox.Show("「筋かい」と書かれている壁は、有開口壁に設定できません。", "情報", _
                                       MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Radio精密開口無 is not in this handler's Handles list, so checking it does not
                    ' re-enter this handler.
                    Radio精密開口無.Checked = True
                End If
            End If
            リスト７表示()
            ' ListBox7 is refilled and shown for every wall tool, after the shared reset had
            ' hidden it.
            ListBox7.Visible = True
        End If
        ' Both flags are cleared for every tool that arrives here, just as Case 3 clears them for
        ' itself.
        TansenSakujoChk = False
        EriaSerchChk = False
        ' This overwrites any prompt set in the Case that jumped here, so every tool routed
        ' through NexPOINT1 ends with this same prompt.
        ToolStripStatusLabel1.Text = "　始点を左クリック"
        ' Focus moves to main_bord so the first click lands on the board.
        main_bord.Focus()
        ' The cursor is restored here because this path ends without passing through NexPoint.
        Cursor.Current = Cursors.Default
    End Sub

End Class
