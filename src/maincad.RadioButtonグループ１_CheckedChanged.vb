' Reacts to a change in any of the twelve process radio buttons listed in the Handles clause. It
' first puts the CAD form into one neutral state: sub-tool buttons and most process menu items
' hidden, coordinate labels and tool positions restored, wall-display checks reset, and DataSeiri
' run. The Select on sender.Tag then shows only the tool buttons, menu entries and labels that
' process uses, sizes GroupBox2 to fit, sets WorkSentakuSyile and checks a default sub-tool.
' CheckedChanged fires both for the button losing its check and for the one gaining it, and every
' case with a body returns early for an unchecked sender. In those cases only the newly checked
' button reaches the GamenSaihyoji redraw and the final re-show of GroupBox2. For Tag 2, a
' KabeSiyo routine chosen by KabeSiyoHyoji runs after the redraw.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Each handled button's Tag selects its case below. A button whose Tag is outside 1–7 and 11,
	''' or is Nothing, gets only the neutral reset, the redraw and the final steps.
	''' </summary>
	Private Sub RadioButtonグループ１_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton床剛性.CheckedChanged, RadioButtonバルコニー.CheckedChanged, RadioButton準耐力壁.CheckedChanged, RadioButton耐力壁線.CheckedChanged, RadioButton部屋線消去.CheckedChanged, RadioButton小屋裏物置.CheckedChanged, RadioButton床面積入力.CheckedChanged, RadioButton梁入力.CheckedChanged, RadioButton柱入力.CheckedChanged, RadioButton通り芯入力.CheckedChanged, RadioButton壁入力.CheckedChanged, RadioButton床入力.CheckedChanged

        ' Shared by the SinData scan, the CadData search and the ConvCHK loop. After the CadData
        ' loop, its value also shows whether a match was found.
        Dim i As Integer
        ' Set to 1 as soon as any SinData row has 9 in column 7. It stays 0 when none does.
        Dim ConvCHK As Integer
        ' Receives the result of Dir, which is an empty string when the file is not present.
        Dim FILnam As String

        ' While ToolStrip概要 is checked, the handler returns before changing anything. Switching
        ' processes then leaves the current tool panel, menus and cursor exactly as they were.
        If ToolStrip概要.Checked Then Exit Sub

        ' The wait cursor is put back only on the last line. A case that exits early for the
        ' unchecked sender returns with the wait cursor still set.
        Cursor.Current = Cursors.WaitCursor

        ' GroupBox2 stays hidden while its buttons, positions and height are rebuilt. It is shown
        ' again only at the end, so an early case exit leaves it hidden until the newly checked
        ' button's event completes.
        GroupBox2.Visible = False '*****非選択状態の表示を消去します。
        ' Default width. Cases 4, 5, 6, 7 and 11 assign the same 55 again.
        GroupBox2.Width = 55
        ' Undo is locked on every process change, in both the toolbar and the menu.
        ' 前に戻すToolStripMenuItem is disabled further down for the same reason.
        ToolStrip戻る.Enabled = False '*****前に戻るをロックします。
        戻るToolStripMenuItem.Enabled = False
        ' Cleared on every switch, whichever process is chosen.
        KabeSenyoChk = False

        WorkLineCount = LineCount '*****「戻す」用のバックアップ用ラインカウントを設定します。

        '***** XY座標データ表示
        LabelＸ座標題.Visible = True
        LabelＹ座標題.Visible = True

        ' All delta and wall-amount labels are made visible here, so each case only has to hide
        ' the ones it does not use. Cases 3, 7 and 11 also hide the delta pair. Cases 4 and 6 hide
        ' only the wall-amount and score labels.
        LabelＸ座標D題.Visible = True
        LabelＹ座標D題.Visible = True
        Label壁量Ｘ題.Visible = True
        Label壁量Ｙ題.Visible = True
        LabelＸ座標.Visible = True
        LabelＹ座標.Visible = True

        LabelＸ座標D.Visible = True
        LabelＹ座標D.Visible = True
        Label壁量Ｘ.Visible = True
        Label壁量Ｙ.Visible = True

        ' The snap-mode buttons are re-enabled on every switch. No case in this handler disables
        ' them again.
        RadioButtonグリッド.Enabled = True
        RadioButtonフリー.Enabled = True
        RadioButton端点.Enabled = True
        RadioButton交点.Enabled = True
        RadioButton線上点.Enabled = True
        RadioButton直角点.Enabled = True
        RadioButton中点.Enabled = True

        ' Both conditions are checked because VB's And evaluates both operands. SankozuSansyo is
        ' closed only when Sankozu is 100 and SankoFormChk is True.
        If Sankozu = 100 And SankoFormChk = True Then  '参考スケール
            SankozuSansyo.Close() '参考図の選択画面を閉じます。
        End If

        '接合金物一覧の建築中断有の場合の復帰用
        If Kaidate < 2 And SinCount > 0 And Button接合金物一覧.Visible = False Then
            ' Runs only while Kaidate < 2, SinCount > 0 and Button接合金物一覧 is hidden. The first
            ' SinData row with 2 in column 7 decides. The button stays hidden when 耐力壁線, 準耐力壁,
            ' バルコニー or 床剛性 is checked, and is shown otherwise. Example: SinCount 3, only row 2
            ' holds 2, RadioButton壁入力 checked: the button becomes visible and the loop ends at i =
            ' 2. With no such row, visibility is unchanged.
            For i = 1 To SinCount
                If SinData(i, 7) = 2 Then
                    '設計地耐力を使用している場合
                    If RadioButton耐力壁線.Checked = True Or RadioButton準耐力壁.Checked = True Or RadioButtonバルコニー.Checked = True Or RadioButton床剛性.Checked = True Then
                        Button接合金物一覧.Visible = False
                    Else
                        Button接合金物一覧.Visible = True
                    End If
                    Exit For
                End If
            Next i
        End If

        LabelＸ座標D題.Text = "△Ｘ=" '*****元に戻しておきます。
        LabelＹ座標D題.Text = "△Ｙ="

        LabelＸ座標D.Text = "0"
        LabelＹ座標D.Text = "0"
        ' Only the Y value's colour is reset here. The X value's colour is left as it is.
        LabelＹ座標D.ForeColor = System.Drawing.Color.Black

        ' ToriyameIdoCopy runs only when WorkStyle is 4 or 5 and the status label holds exactly
        ' this prompt, full-width spaces included. Any change to that prompt text where it is set
        ' breaks the match. Panel属性移動 is hidden afterwards.
        If (WorkStyle = 4 Or WorkStyle = 5) And ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック" Then
            ToriyameIdoCopy()
            Panel属性移動.Visible = False
        End If

        Panel計測.Visible = False '******非選択状態の表示を消去します。
        ' Separator 14 precedes the per-process delete items hidden below. Each case that re-shows
        ' its own delete items also re-shows this separator.
        ToolStripSeparator14.Visible = False

        四角床全削除ToolStripMenuItem.Visible = False
        三角床全削除ToolStripMenuItem.Visible = False
        小屋裏物置全削除ToolStripMenuItem.Visible = False
        単柱全削除ToolStripMenuItem.Visible = False
        通し柱全削除ToolStripMenuItem.Visible = False
        出隅柱全削除ToolStripMenuItem.Visible = False
        梁全削除ToolStripMenuItem.Visible = False
        垂壁全削除ToolStripMenuItem.Visible = False
        耐力壁全削除ToolStripMenuItem.Visible = False
        制震金全削除ToolStripMenuItem.Visible = False
        斜め壁削除ToolStripMenuItem.Visible = False
        通り芯全削除ToolStripMenuItem.Visible = False
        通り芯一括作成ToolStripMenuItem.Visible = False
        通芯任意一括ToolStripMenuItem.Visible = False
        通芯座標一括ToolStripMenuItem.Visible = False
        部屋線消去全削除ToolStripMenuItem.Visible = False
        床剛性全削除ToolStripMenuItem.Visible = False
        火打全削除ToolStripMenuItem.Visible = False
        室名リストの修正ToolStripMenuItem.Visible = False
        Ｌ１１階中柱２階出隅柱ToolStripMenuItem.Visible = False
        ' Auxiliary-line menu items are shown by default. Only Case 6 and Case 7 hide them again.
        ToolStripSeparator13.Visible = True
        補助線全削除ToolStripMenuItem.Visible = True
        補助線延長ToolStripMenuItem.Visible = True
        補助線連結ToolStripMenuItem.Visible = True
        原点移動ToolStripMenuItem.Enabled = True
        データ２点移動ToolStripMenuItem.Enabled = True
        前に戻すToolStripMenuItem.Enabled = False

        ' This group is re-shown by Cases 1, 5 and 11. Case 11 is the only one that also shows the
        ' two floor-rigidity entries.
        ToolStripSeparator30.Visible = False
        床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Visible = False
        床入力時塗床表示ToolStripMenuItem.Visible = False
        床剛性範囲下地塗ToolStripMenuItem.Visible = False
        床剛性一覧表ToolStripMenuItem.Visible = False

        ' The wall-display group is re-shown only in Case 2. There, 筋かい内法補正, 面材高補正 and 補正壁一覧
        ' appear only when TaiShindan = 2.
        ToolStripSeparator31.Visible = False
        標準壁表示ToolStripMenuItem.Visible = False
        改修壁表示ToolStripMenuItem.Visible = False
        接合部表示ToolStripMenuItem.Visible = False
        基礎表示ToolStripMenuItem.Visible = False
        劣化表示ToolStripMenuItem.Visible = False
        斜め壁表示ToolStripMenuItem.Visible = False
        筋かい内法補正ToolStripMenuItem.Visible = False
        面材高補正ToolStripMenuItem.Visible = False
        補正壁一覧ToolStripMenuItem.Visible = False
        ' The wall-specification group is re-shown only by Case 2.
        ToolStripSeparator28.Visible = False
        壁仕様接合ToolStripMenuItem.Visible = False
        壁仕様精密窓掃出ToolStripMenuItem.Visible = False
        壁仕様ToolStripMenuItem.Visible = False
        壁基準ToolStripMenuItem.Visible = False
        壁算定ToolStripMenuItem.Visible = False

        ' 壁倍率ToolStripMenuItem is hidden only when KanaKeisanCHK is 1, and Case 2 shows it again
        ' under the same condition. For other values its visibility is not touched by this
        ' handler.
        If KanaKeisanCHK = 1 Then
            壁倍率ToolStripMenuItem.Visible = False
        End If

        ' Re-shown in Case 2, where 直下壁柱 is also enabled when Kaisu is 2 or 3.
        ToolStripSeparator29.Visible = False
        耐力壁配置確認ToolStripMenuItem.Visible = False
        直下壁柱ToolStripMenuItem.Visible = False

        ' Re-shown in Case 2. Their Enabled states are reset further down and set again in Case 2.
        ToolStripSeparator36.Visible = False
        筋かい方向表示ToolStripMenuItem.Visible = False
        制震金具箇所数ToolStripMenuItem.Visible = False
        サブパネルToolStripMenuItem.Visible = False

        ' Nothing in this handler makes 壁入替ToolStripMenuItem visible again. Case 2 only changes
        ' its text.
        ToolStripSeparator42.Visible = False
        壁入替ToolStripMenuItem.Visible = False

        ' The hardware display group and the joint-spec group below are re-shown only by Case 2.
        ToolStripSeparator41.Visible = False
        金物平面表示ToolStripMenuItem.Visible = False
        金物Ｎ値平面表示ToolStripMenuItem.Visible = False
        金物い平面表示無ToolStripMenuItem.Visible = False
        金物数量一覧ToolStripMenuItem.Visible = False

        ToolStripSeparator32.Visible = False
        接合部仕様ToolStripMenuItem.Visible = False

        '***** マウスポインタにフキダシ表示
        ToolTip1.SetToolTip(RadioButton補助線, "補助線")
        ' Default tooltips are restored because Case 6 and Case 7 retitle 補助線, and Case 7 also
        ' retitles 選択.
        ToolTip1.SetToolTip(RadioButton選択, "選択")

        ToolStrip1.Enabled = True '*****工程ロックを解除
        RadioButtonエリア削除.Top = 33 '*****ボタン位置を初期化
        RadioButton平行複写.Left = 4
        RadioButton平行複写.Top = 79
        ' Re-enabled here because Case 4 disables 選択 when TaiShindanKOHO = 2.
        RadioButton選択.Enabled = True

        ' Case 11 clears KekkaFormChk again at its end.
        KekkaFormChk = 0

        ' Runs on every event that passes the ToolStrip概要 check, including the one raised for the
        ' button that is losing its check.
        DataSeiri() '======データーを間引き整理する  

        ' Set before any control changes. This handler does not clear it.
        GamenSaihyojiChk = True

        '*****ボタン押込みを解除します。
        RadioButton床入力.FlatStyle = FlatStyle.Standard
        ' All twelve process buttons go back to Standard. The newly checked one gets Popup in its
        ' own case (Tags 1–7 and 11). A sender whose Tag has no case body stays Standard.
        RadioButton壁入力.FlatStyle = FlatStyle.Standard
        RadioButton柱入力.FlatStyle = FlatStyle.Standard
        RadioButton梁入力.FlatStyle = FlatStyle.Standard
        RadioButton小屋裏物置.FlatStyle = FlatStyle.Standard
        RadioButton部屋線消去.FlatStyle = FlatStyle.Standard
        RadioButton通り芯入力.FlatStyle = FlatStyle.Standard
        RadioButton床面積入力.FlatStyle = FlatStyle.Standard
        RadioButtonバルコニー.FlatStyle = FlatStyle.Standard
        RadioButton準耐力壁.FlatStyle = FlatStyle.Standard
        RadioButton床剛性.FlatStyle = FlatStyle.Standard
        RadioButton耐力壁線.FlatStyle = FlatStyle.Standard

        '*****非表示ラジオボタン　補助線　単線削除　四角床　数値入力　移動　複写　三角床　壁01-20
        '*****平行複写非表示　単柱　梁配置　通し柱　出隅柱　準壁1-6　垂れ壁　垂腰壁　制震壁　特殊A-T
        RadioButton補助線.Visible = False
        ' Every sub-tool is hidden so each case lists only what it shows. Hiding a RadioButton
        ' does not change Checked, so a previously checked sub-tool stays checked while invisible.
        RadioButton単線削除.Visible = False
        RadioButtonエリア削除.Visible = False
        RadioButton四角床.Visible = False

        RadioButton移動.Visible = False
        RadioButton複写.Visible = False
        RadioButton選択.Visible = False

        RadioButton三角床.Visible = False

        RadioButton壁01.Visible = False
        RadioButton壁02.Visible = False
        RadioButton壁03.Visible = False
        RadioButton壁04.Visible = False
        RadioButton壁05.Visible = False
        RadioButton壁06.Visible = False
        RadioButton壁07.Visible = False
        RadioButton壁08.Visible = False
        RadioButton壁09.Visible = False
        RadioButton壁10.Visible = False
        RadioButton壁11.Visible = False
        RadioButton壁12.Visible = False
        RadioButton壁13.Visible = False
        RadioButton壁14.Visible = False
        RadioButton壁15.Visible = False
        RadioButton壁16.Visible = False
        RadioButton壁17.Visible = False
        RadioButton壁18.Visible = False
        RadioButton壁19.Visible = False
        RadioButton壁20.Visible = False
        RadioButton平行複写.Visible = False

        RadioButton単柱.Visible = False
        RadioButton梁配置.Visible = False

        RadioButtonＸ方向.Visible = False
        RadioButtonＹ方向.Visible = False
        ' 通し柱 is re-shown only in Case 3, and only when Kaidate > 0.
        RadioButton通し柱.Visible = False
        RadioButton出隅柱.Visible = False

        ' 準壁1–6, 特殊壁, 耐壁線, 特殊A–T and 壁11–壁20 are hidden here. No case in this handler makes them
        ' visible again.
        RadioButton準壁1.Visible = False
        RadioButton準壁2.Visible = False
        RadioButton準壁3.Visible = False
        RadioButton準壁4.Visible = False
        RadioButton準壁5.Visible = False
        RadioButton準壁6.Visible = False

        RadioButton多角入力.Visible = False
        RadioButton火打.Visible = False
        RadioButton耐壁線.Visible = False
        RadioButton特殊壁.Visible = False

        RadioButton数値入力.Visible = False
        RadioButton制震金具.Visible = False

        RadioButton垂れ壁.Visible = False
        RadioButton垂腰壁.Visible = False
        RadioButton制震壁.Visible = False

        RadioButton特殊A.Visible = False
        RadioButton特殊B.Visible = False
        RadioButton特殊C.Visible = False
        RadioButton特殊D.Visible = False
        RadioButton特殊E.Visible = False
        RadioButton特殊F.Visible = False
        RadioButton特殊G.Visible = False
        RadioButton特殊H.Visible = False
        RadioButton特殊I.Visible = False
        RadioButton特殊J.Visible = False
        RadioButton特殊K.Visible = False
        RadioButton特殊L.Visible = False
        RadioButton特殊M.Visible = False
        RadioButton特殊N.Visible = False
        RadioButton特殊O.Visible = False
        RadioButton特殊P.Visible = False
        RadioButton特殊Q.Visible = False
        RadioButton特殊R.Visible = False
        RadioButton特殊S.Visible = False
        RadioButton特殊T.Visible = False
        RadioButton三角編集.Visible = False

        RadioButton計測.Visible = False
        RadioButton選択2.Visible = False

        '*****一括作成ボタン 消去
        Button通り芯一括.Visible = False

        ' Shown again only in Case 1, at Top 102 and Left 4.
        RadioButton境界線.Visible = False

        ' Same positions as set further up. The cases move other buttons but not these two.
        RadioButton平行複写.Left = 4
        RadioButton平行複写.Top = 79
        RadioButtonエリア削除.Top = 33
        '室名一覧リストボックスを消去１
        List室名一覧.Visible = False
        'ツールパネルを元に戻す２
        GroupBox1.Visible = True
        'ツールパネルを再描画する３
        System.Windows.Forms.Application.DoEvents() '5.30追加

        ' Re-enabled in Case 1 when バックデータ表示 is checked, and in Case 2 when Kaidate > 0.
        Panel上下階枠.Enabled = False

        ' Re-shown only in Case 7, unless 任意軸名 is checked.
        Group原点.Visible = False

        Panel筋かい表.Visible = False
        サブパネルToolStripMenuItem.Enabled = False
        筋かい方向表示ToolStripMenuItem.Enabled = False
        制震金具箇所数ToolStripMenuItem.Enabled = False
        壁仕様接合ToolStripMenuItem.Enabled = False
        壁仕様ToolStripMenuItem.Enabled = False
        壁基準ToolStripMenuItem.Enabled = False
        壁算定ToolStripMenuItem.Enabled = False
        壁倍率ToolStripMenuItem.Enabled = False
        壁仕様精密窓掃出ToolStripMenuItem.Enabled = False

        ' Case 2 shows this button as the wall ⑪–⑳ swap. Case 11 shows it for the floor-rating
        ' list.
        Button壁表示切替.Visible = False

        ' Shown only by Case 2, which also positions it next to or below GroupBox2.
        Group精密Box.Visible = False

        ' KabeSiyoHyoji restarts at 0 on every switch, and the menu checks are reset to match. The
        ' Tag 2 block at the end therefore begins in the 0 state unless a routine called in
        ' between changes it.
        KabeSiyoHyoji = 0
        標準壁表示ToolStripMenuItem.Checked = True
        改修壁表示ToolStripMenuItem.Checked = False
        接合部表示ToolStripMenuItem.Checked = False
        基礎表示ToolStripMenuItem.Checked = False
        劣化表示ToolStripMenuItem.Checked = False
        斜め壁表示ToolStripMenuItem.Checked = False
        筋かい内法補正ToolStripMenuItem.Checked = False
        面材高補正ToolStripMenuItem.Checked = False

        標準壁表示ToolStripMenuItem.Enabled = False
        改修壁表示ToolStripMenuItem.Enabled = False
        接合部表示ToolStripMenuItem.Enabled = False
        基礎表示ToolStripMenuItem.Enabled = False
        劣化表示ToolStripMenuItem.Enabled = False
        斜め壁表示ToolStripMenuItem.Enabled = False

        '平面配置計画図 平面図　耐力壁
        ToolStripSeparator36.Visible = False
        筋かい内法補正ToolStripMenuItem.Enabled = False
        面材高補正ToolStripMenuItem.Enabled = False

        '床剛性表示
        床剛性範囲下地塗ToolStripMenuItem.Enabled = False
        床剛性一覧表ToolStripMenuItem.Enabled = False

        直下壁柱ToolStripMenuItem.Checked = False
        直下壁柱ToolStripMenuItem.Enabled = False

        ' HyojiNasiChk is True only while RadioButton当階 is forced checked. If its state changes,
        ' that button's CheckedChanged runs synchronously inside this assignment and can read the
        ' flag as True.
        HyojiNasiChk = True
        RadioButton当階.Checked = True
        HyojiNasiChk = False

        ' With Option Strict Off, Tag is read late-bound and converted for comparison. A Tag of
        ' "2" matches Case 2, and a Tag of Nothing compares as 0 and falls to Case Else.
        Select Case sender.tag
            Case 1 '*****床入力
                ' Returns for the sender that just lost its check, after the neutral reset has
                ' already run. The newly checked button's own event then rebuilds the panel.
                If RadioButton床入力.Checked = True Then
                Else
                    Exit Sub
                End If
                ' WorkSentakuSyile per case: 0 here, then 1, 3, 4, 6, 7 and 2 for Cases 2–7, and
                ' 11 for Case 11. Other tags leave it unchanged.
                WorkSentakuSyile = 0
                ToolStripStatusLabel2.Text = "床入力"

                RadioButton床入力.FlatStyle = FlatStyle.Popup
                ToolStripSeparator14.Visible = True
                四角床全削除ToolStripMenuItem.Visible = True
                三角床全削除ToolStripMenuItem.Visible = True
                室名リストの修正ToolStripMenuItem.Visible = True

                ToolStripSeparator30.Visible = True
                床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Visible = True
                床入力時塗床表示ToolStripMenuItem.Visible = True

                ' The X wall-amount title is reused as the floor-area caption and its Y partner is
                ' hidden. Case 2 puts the wall-amount captions back.
                Label壁量Ｘ題.Text = "床面積＝"
                Label壁量Ｙ題.Visible = False
                Label壁量Ｙ.Visible = False
                Label評点X.Visible = False
                Label評点表X.Visible = False
                Label評点Y.Visible = False
                Label評点表Y.Visible = False

                RadioButton補助線.Visible = True
                RadioButton単線削除.Visible = True
                RadioButton四角床.Visible = True
                RadioButton移動.Visible = True
                RadioButton複写.Visible = True
                RadioButton選択.Visible = True
                RadioButton三角床.Visible = True
                RadioButton平行複写.Visible = True
                RadioButton数値入力.Visible = True
                RadioButton三角編集.Visible = True
                RadioButton計測.Visible = True

                RadioButton境界線.Visible = True

                ' 四角床 and 三角床 share Top 125. Their Left values are not set here.
                RadioButton四角床.Top = 125
                RadioButton三角床.Top = 125
                RadioButton数値入力.Top = 102

                RadioButton三角編集.Top = 33
                RadioButton三角編集.Left = 27
                RadioButton計測.Top = 79
                RadioButton計測.Left = 27

                RadioButton境界線.Top = 102
                RadioButton境界線.Left = 4

                ToolTip1.SetToolTip(RadioButton単線削除, "床・補助線削除")
                ToolTip1.SetToolTip(RadioButton数値入力, "床数値入力")
                ToolTip1.SetToolTip(RadioButton三角編集, "三角床・補助線編集" & Chr(13) & "右クリック：三角床選択")
                ToolTip1.SetToolTip(RadioButton四角床, "四角床")

                ' Sized to the buttons this case shows. GroupBox2.Width stays 55 from the reset.
                GroupBox2.Height = 153

                ' The room-name list sits 3 pixels below GroupBox2. Example: GroupBox2.Top 40
                ' gives List室名一覧.Top 40 + 153 + 3 = 196.
                List室名一覧.Top = GroupBox2.Top + GroupBox2.Height + 3

                '*****CAD画面高さを取得
                If Button接合金物一覧.Visible = False Then
                    ' With the hardware button hidden, the list runs to the bottom of main_bord.
                    ' Example: main_bord Top 0 and Height 600 with list Top 196 gives height 404.
                    List室名一覧.Height = main_bord.Top + main_bord.Height - List室名一覧.Top
                Else
                    ' With the hardware button visible, the list stops 3 pixels above that button.
                    List室名一覧.Height = Button接合金物一覧.Top - List室名一覧.Top - 3
                End If

                ' Assigning True to a RadioButton that is already checked raises no
                ' CheckedChanged. So when 四角床 is already active, the room list is restored here
                ' directly. It appears only if 室名一覧.DAT exists in KihonFolder and Saisyo1Chk is
                ' False.
                If RadioButton四角床.Checked = True Then '現在選択されていた場合

                    '部屋名がある場合は、元に戻す。
                    FILnam = Dir(KihonFolder & "\室名一覧.DAT")
                    If Saisyo1Chk = False And FILnam <> "" Then
                        List室名一覧.Visible = True
                    End If
                Else
                    ' Otherwise checking 四角床 raises its own CheckedChanged.
                    RadioButton四角床.Checked = True
                End If
                ' Set after the sub-tool is checked, so this text is what remains in the status
                ' bar.
                ToolStripStatusLabel3.Text = "四角床"
                RadioButton多角入力.Visible = False
                ' DoEvents processes pending messages, including other queued events, before the
                ' rest of this case runs. Handlers can therefore re-enter while the panel is half
                ' configured.
                System.Windows.Forms.Application.DoEvents() '5.30追加

                ' The floor-switch panel is enabled here only when back-data display is checked.
                If バックデータ表示ToolStripMenuItem.Checked = True Then
                    Panel上下階枠.Enabled = True
                End If
                ' 補助線 follows the 補助線表示 menu check. 三角編集 is enabled in this case regardless.
                If 補助線表示ToolStripMenuItem.Checked = False Then
                    RadioButton補助線.Enabled = False
                Else
                    RadioButton補助線.Enabled = True
                End If
                RadioButton三角編集.Enabled = True

            Case 2 '*****壁入力
                ' Same early return for the unchecked sender as in Case 1.
                If RadioButton壁入力.Checked = True Then
                Else
                    Exit Sub
                End If
                WorkSentakuSyile = 1
                ToolStripStatusLabel2.Text = "壁入力"

                RadioButton壁入力.FlatStyle = FlatStyle.Popup '******状態表示　表示ボタン押し込み
                ToolStripSeparator14.Visible = True '******工程Menuセパレーター表示
                耐力壁全削除ToolStripMenuItem.Visible = True
                制震金全削除ToolStripMenuItem.Visible = True
                斜め壁削除ToolStripMenuItem.Visible = True
                ' The Ｌ１１ item is shown only when KanaKeisanCHK is 1.
                If KanaKeisanCHK = 1 Then
                    Ｌ１１階中柱２階出隅柱ToolStripMenuItem.Visible = True
                End If

                ToolStripSeparator31.Visible = True
                標準壁表示ToolStripMenuItem.Visible = True
                改修壁表示ToolStripMenuItem.Visible = True
                接合部表示ToolStripMenuItem.Visible = True
                基礎表示ToolStripMenuItem.Visible = True
                劣化表示ToolStripMenuItem.Visible = True
                斜め壁表示ToolStripMenuItem.Visible = True
                ' The correction items appear only when TaiShindan = 2.
                If TaiShindan = 2 Then
                    筋かい内法補正ToolStripMenuItem.Visible = True
                    面材高補正ToolStripMenuItem.Visible = True
                    補正壁一覧ToolStripMenuItem.Visible = True
                End If

                '仕様の管理
                ToolStripSeparator28.Visible = True
                壁仕様接合ToolStripMenuItem.Visible = True
                壁仕様精密窓掃出ToolStripMenuItem.Visible = True
                壁仕様ToolStripMenuItem.Visible = True
                壁基準ToolStripMenuItem.Visible = True
                壁算定ToolStripMenuItem.Visible = True
                ' Matches the hide rule in the reset: 壁倍率 is touched only when KanaKeisanCHK is 1.
                If KanaKeisanCHK = 1 Then
                    壁倍率ToolStripMenuItem.Visible = True
                End If
                ToolStripSeparator29.Visible = True
                耐力壁配置確認ToolStripMenuItem.Visible = True
                直下壁柱ToolStripMenuItem.Visible = True

                ToolStripSeparator36.Visible = True
                筋かい方向表示ToolStripMenuItem.Visible = True
                制震金具箇所数ToolStripMenuItem.Visible = True
                サブパネルToolStripMenuItem.Visible = True

                RadioButton補助線.Visible = True
                RadioButton単線削除.Visible = True
                RadioButtonエリア削除.Visible = True
                RadioButton移動.Visible = True

                RadioButton複写.Visible = True
                RadioButton選択.Visible = True
                RadioButton計測.Visible = True
                RadioButton選択2.Visible = True

                壁入替ToolStripMenuItem.Text = "耐力壁⑪-⑳に入替"
                ' The menu text and the button tooltip are set together so both describe the same
                ' swap.
                ToolTip1.SetToolTip(Button壁表示切替, "耐力壁⑪-⑳に入替")
                '*****壁のみ　①ー⑳壁1-10
                RadioButton壁01.Visible = True
                ' Only walls ①–⑩ are shown. ⑪–⑳ stay hidden in this handler.
                RadioButton壁02.Visible = True
                RadioButton壁03.Visible = True
                RadioButton壁04.Visible = True
                RadioButton壁05.Visible = True
                RadioButton壁06.Visible = True
                RadioButton壁07.Visible = True
                RadioButton壁08.Visible = True
                RadioButton壁09.Visible = True
                RadioButton壁10.Visible = True

                ToolTip1.SetToolTip(RadioButton選択2, "耐力壁複数選択編集")

                ToolTip1.SetToolTip(RadioButton単線削除, "単線削除")
                ToolTip1.SetToolTip(RadioButton数値入力, "壁数値入力")
                ToolTip1.SetToolTip(RadioButton三角編集, "耐力壁・補助線編集")

                ' 直下壁柱 is enabled only for Kaisu 2 or 3.
                If Kaisu = 2 Or Kaisu = 3 Then
                    直下壁柱ToolStripMenuItem.Enabled = True
                End If

                RadioButton壁20.Enabled = True
                RadioButton平行複写.Visible = True
                RadioButton数値入力.Visible = True
                RadioButton制震金具.Visible = True
                RadioButton制震壁.Visible = True
                RadioButton三角編集.Visible = True
                Button壁表示切替.Visible = True

                Label壁量Ｘ題.Text = "壁量X："
                Label壁量Ｙ題.Text = "壁量Y："
                Label評点X.Visible = True
                Label評点表X.Visible = True
                Label評点Y.Visible = True
                Label評点表Y.Visible = True

                RadioButton数値入力.Top = 102

                RadioButton制震金具.Top = 240
                RadioButton制震壁.Top = 240
                RadioButton制震壁.Left = 4

                RadioButton選択2.Top = 102
                RadioButton選択2.Left = 4

                RadioButton三角編集.Top = 79
                RadioButton三角編集.Left = 27

                RadioButton計測.Top = 263
                RadioButton計測.Left = 27

                Button壁表示切替.Top = 286
                Button壁表示切替.Left = 4

                ' The tallest layout of any case. The wall buttons run down to Button壁表示切替 at Top
                ' 286.
                GroupBox2.Height = 305

                If Button接合金物一覧.Visible = False Then
                    ' Group精密Box goes below GroupBox2 if it fits in the space left above the
                    ' bottom of main_bord, and beside it otherwise. Example: GroupBox2 Top 40 and
                    ' Height 305 with main_bord bottom 600 leaves 600 − 40 − 305 − 3 = 252. A box
                    ' 300 high goes beside and Kabe_Button配置1 runs.
                    If Group精密Box.Height > main_bord.Top + main_bord.Height - GroupBox2.Top - GroupBox2.Height - 3 Then
                        Group精密Box.Top = GroupBox2.Top
                        Group精密Box.Left = GroupBox2.Left + GroupBox2.Width
                        Kabe_Button配置1()
                    Else
                        Group精密Box.Top = GroupBox2.Top + GroupBox2.Height + 3
                        Group精密Box.Left = GroupBox2.Left - 5
                        Kabe_Button配置2()
                    End If
                Else
                    ' Same choice, but the limit is the hardware button's Top with a 6-pixel
                    ' margin instead of the bottom of main_bord.
                    If Group精密Box.Height > Button接合金物一覧.Top - GroupBox2.Top - GroupBox2.Height - 6 Then
                        Group精密Box.Top = GroupBox2.Top
                        Group精密Box.Left = GroupBox2.Left + GroupBox2.Width
                        Kabe_Button配置1()
                    Else
                        Group精密Box.Top = GroupBox2.Top + GroupBox2.Height + 3
                        Group精密Box.Left = GroupBox2.Left - 5
                        Kabe_Button配置2()
                    End If
                End If

                ' As in Case 1, pending messages and events are processed here before the wall
                ' options are set.
                System.Windows.Forms.Application.DoEvents() '5.30追加

                '*****現在
                If Kaidate > 0 Then
                    ' Only enabled when Kaidate > 0. Otherwise it stays disabled from the reset.
                    Panel上下階枠.Enabled = True
                End If

                Group精密Box.Visible = True
                ' 有 is checked before 無 so that each assignment changes state. The CheckedChanged
                ' handlers of these options then run even when 無 was already checked, and 無 ends
                ' up checked.
                Radio精密開口有.Checked = True '開口有チェックＯＮ
                ' The opening group is hidden when TaiShindanKOHO = 2 and shown for any other
                ' value.
                If TaiShindanKOHO = 2 Then
                    Group精密開口.Visible = False
                Else
                    Group精密開口.Visible = True
                End If
                Radio精密開口無.Checked = True '開口無チェックＯＮ
                ' ① is the default wall. If ① is disabled it still becomes checked by code, so 選択
                ' is checked instead.
                RadioButton壁01.Checked = True '標準のトルクボタン　①
                If RadioButton壁01.Checked = True And RadioButton壁01.Enabled = False Then
                    RadioButton選択.Checked = True
                End If

                ' The foundation group and 基礎表示 are available only when Kaisu = 1.
                If Kaisu = 1 Then
                    Group精密基礎.Visible = True
                Else
                    Group精密基礎.Visible = False
                End If

                標準壁表示ToolStripMenuItem.Enabled = True
                改修壁表示ToolStripMenuItem.Enabled = True
                接合部表示ToolStripMenuItem.Enabled = True
                If Kaisu = 1 Then
                    基礎表示ToolStripMenuItem.Enabled = True
                End If

                劣化表示ToolStripMenuItem.Enabled = True

                斜め壁表示ToolStripMenuItem.Enabled = True

                筋かい内法補正ToolStripMenuItem.Enabled = True
                面材高補正ToolStripMenuItem.Enabled = True

                壁仕様接合ToolStripMenuItem.Enabled = True
                壁仕様ToolStripMenuItem.Enabled = True
                壁基準ToolStripMenuItem.Enabled = True
                壁算定ToolStripMenuItem.Enabled = True
                壁倍率ToolStripMenuItem.Enabled = True
                壁仕様精密窓掃出ToolStripMenuItem.Enabled = True

                筋かい方向表示ToolStripMenuItem.Enabled = True
                ' 制震金具箇所数 is enabled only when at least one of the two damper flags is True.
                If DanperUMUchk = True Or Danper2UMUchk = True Then
                    制震金具箇所数ToolStripMenuItem.Enabled = True
                Else
                    制震金具箇所数ToolStripMenuItem.Enabled = False
                End If

                ' The hardware and joint menu groups appear only in this case.
                ToolStripSeparator41.Visible = True
                金物平面表示ToolStripMenuItem.Visible = True
                金物Ｎ値平面表示ToolStripMenuItem.Visible = True
                金物い平面表示無ToolStripMenuItem.Visible = True
                金物数量一覧ToolStripMenuItem.Visible = True

                ToolStripSeparator32.Visible = True
                接合部仕様ToolStripMenuItem.Visible = True
                ' As in Case 1, 補助線 follows the menu check and 三角編集 is always enabled.
                If 補助線表示ToolStripMenuItem.Checked = False Then
                    RadioButton補助線.Enabled = False
                Else
                    RadioButton補助線.Enabled = True
                End If
                RadioButton三角編集.Enabled = True

            Case 3 '*****柱入力
                If RadioButton柱入力.Checked = True Then
                Else
                    Exit Sub
                End If
                ' Same early return for the unchecked sender as in Case 1.
                WorkSentakuSyile = 3
                ToolStripStatusLabel2.Text = "柱入力"

                RadioButton柱入力.FlatStyle = FlatStyle.Popup '******状態表示　表示ボタン押し込み
                ToolStripSeparator14.Visible = True '******工程Menuセパレーター表示

                単柱全削除ToolStripMenuItem.Visible = True
                通し柱全削除ToolStripMenuItem.Visible = True
                出隅柱全削除ToolStripMenuItem.Visible = True

                ' Column input uses no delta, wall-amount or score readouts, so all of them are
                ' hidden.
                LabelＸ座標D題.Visible = False
                LabelＹ座標D題.Visible = False
                Label壁量Ｘ題.Visible = False
                Label壁量Ｙ題.Visible = False
                Label評点X.Visible = False
                Label評点Y.Visible = False
                LabelＸ座標D.Visible = False
                LabelＹ座標D.Visible = False
                Label壁量Ｘ.Visible = False
                Label壁量Ｙ.Visible = False
                Label評点表X.Visible = False
                Label評点表Y.Visible = False

                RadioButton補助線.Visible = True
                RadioButtonエリア削除.Visible = True

                RadioButton選択.Visible = True
                RadioButton単柱.Visible = True
                RadioButton出隅柱.Visible = True

                RadioButton三角編集.Visible = True '三角編集表示

                ' 通し柱 and 出隅柱 share Top 56, side by side at Left 4 and 27.
                RadioButton単柱.Top = 33
                RadioButton単柱.Left = 4
                RadioButton通し柱.Top = 56
                RadioButton通し柱.Left = 4
                RadioButton出隅柱.Top = 56
                RadioButton出隅柱.Left = 27
                RadioButton三角編集.Top = 79
                RadioButton三角編集.Left = 27

                ToolTip1.SetToolTip(RadioButtonエリア削除, "エリア削除")
                ToolTip1.SetToolTip(RadioButton三角編集, "補助線編集")

                GroupBox2.Height = 106

                ' 通し柱 is shown only when Kaidate > 0. 出隅柱 is always shown but disabled when
                ' KanaKeisanCHK = 0.
                If Kaidate > 0 Then
                    RadioButton通し柱.Visible = True
                End If
                RadioButton出隅柱.Visible = True
                If KanaKeisanCHK = 0 Then
                    RadioButton出隅柱.Enabled = False
                Else
                    RadioButton出隅柱.Enabled = True
                End If

                ' The sub-tool's handler runs only when 単柱 was not already checked.
                If RadioButton単柱.Checked = True Then
                Else
                    RadioButton単柱.Checked = True
                End If
                ' Unlike Cases 1 and 2, 三角編集 here also follows the 補助線表示 check.
                If 補助線表示ToolStripMenuItem.Checked = False Then
                    RadioButton補助線.Enabled = False
                    RadioButton三角編集.Enabled = False
                Else
                    RadioButton補助線.Enabled = True
                    RadioButton三角編集.Enabled = True
                End If

            Case 4 '*****梁入力
                If RadioButton梁入力.Checked = True Then
                Else
                    Exit Sub
                End If
                ' Same early return for the unchecked sender as in Case 1.
                WorkSentakuSyile = 4

                ' Only TaiShindanKOHO 1 or 2 set a status text. For any other value the label
                ' keeps the previous process's text, and the beam-placement layout below is used.
                If TaiShindanKOHO = 1 Then
                    ToolStripStatusLabel2.Text = "梁入力"
                ElseIf TaiShindanKOHO = 2 Then
                    ToolStripStatusLabel2.Text = "垂壁・腰壁入力"
                End If

                RadioButton選択.Visible = True
                RadioButton補助線.Visible = True
                RadioButton単線削除.Visible = True
                RadioButton梁配置.Visible = True
                RadioButton三角編集.Visible = True

                ' With TaiShindanKOHO = 2 the hanging and waist wall tools replace beam placement.
                ' 梁配置 and 選択 are disabled and 垂れ壁 becomes the default.
                If TaiShindanKOHO = 2 Then
                    RadioButton垂腰壁.Visible = True
                    RadioButton垂れ壁.Visible = True

                    RadioButton垂腰壁.Top = 56
                    RadioButton垂れ壁.Top = 56
                    RadioButton垂腰壁.Left = 27
                    RadioButton垂れ壁.Left = 4
                    RadioButton三角編集.Top = 79
                    RadioButton三角編集.Left = 27

                    ' One row taller than the other branch, for the 垂腰壁/垂れ壁 row at Top 56.
                    GroupBox2.Width = 55
                    GroupBox2.Height = 107

                    If RadioButton垂れ壁.Checked = True Then
                    Else
                        RadioButton垂れ壁.Checked = True
                    End If

                    RadioButton梁配置.Enabled = False
                    RadioButton選択.Enabled = False

                Else
                    RadioButton三角編集.Top = 56
                    RadioButton三角編集.Left = 27

                    GroupBox2.Width = 55
                    GroupBox2.Height = 84
                    RadioButton梁配置.Enabled = True
                    RadioButton選択.Enabled = True

                    ' For any TaiShindanKOHO other than 2, 梁配置 is the default sub-tool.
                    If RadioButton梁配置.Checked Then
                    Else
                        RadioButton梁配置.Checked = True
                    End If

                End If

                ' The display mode is forced to 一般表示 with both back-data options off. Cases 6, 7
                ' and 11 do the same.
                RadioButton梁入力.FlatStyle = FlatStyle.Popup '******状態表示　表示ボタン押し込み
                ToolStripSeparator14.Visible = True '******工程Menuセパレーター表示
                梁全削除ToolStripMenuItem.Visible = True
                垂壁全削除ToolStripMenuItem.Visible = True

                一般表示ToolStripMenuItem.Checked = True
                一般バックデータ表示ToolStripMenuItem.Checked = False
                バックデータ表示ToolStripMenuItem.Checked = False

                Label壁量Ｘ題.Visible = False
                Label壁量Ｙ題.Visible = False
                Label壁量Ｘ.Visible = False
                Label壁量Ｙ.Visible = False
                Label評点X.Visible = False
                Label評点表X.Visible = False
                Label評点Y.Visible = False
                Label評点表Y.Visible = False

                ToolTip1.SetToolTip(RadioButton三角編集, "補助線編集")

                ' Only values 1 and 2 retitle 単線削除. Other values keep the default tooltip.
                If TaiShindanKOHO = 1 Then

                    ToolTip1.SetToolTip(RadioButton単線削除, "梁削除")
                ElseIf TaiShindanKOHO = 2 Then

                    ToolTip1.SetToolTip(RadioButton単線削除, "垂壁・腰壁削除")
                End If

                If 補助線表示ToolStripMenuItem.Checked = False Then
                    RadioButton補助線.Enabled = False
                    RadioButton三角編集.Enabled = False
                Else
                    RadioButton補助線.Enabled = True
                    RadioButton三角編集.Enabled = True
                End If

            Case 5 '*******小屋裏物置入力
                If RadioButton小屋裏物置.Checked = True Then
                Else
                    Exit Sub
                End If
                ' Same early return for the unchecked sender as in Case 1.
                WorkSentakuSyile = 6
                ToolStripStatusLabel2.Text = "小屋裏物置"

                ' 四角床 and 数値入力 sit one row higher than in Case 1 because 三角床 is not shown here.
                RadioButton四角床.Top = 102
                RadioButton数値入力.Top = 79
                RadioButton三角編集.Top = 33
                RadioButton三角編集.Left = 27

                RadioButton選択.Visible = True
                RadioButton補助線.Visible = True
                RadioButton単線削除.Visible = True
                RadioButton移動.Visible = True
                RadioButton複写.Visible = True
                RadioButton平行複写.Visible = True
                RadioButton四角床.Visible = True
                RadioButton数値入力.Visible = True
                RadioButton三角編集.Visible = True

                ToolTip1.SetToolTip(RadioButton単線削除, "小屋裏・補助線削除")
                ToolTip1.SetToolTip(RadioButton数値入力, "小屋裏数値入力")
                ToolTip1.SetToolTip(RadioButton三角編集, "補助線編集")
                ToolTip1.SetToolTip(RadioButton四角床, "四角物置")

                GroupBox2.Width = 55
                GroupBox2.Height = 130

                RadioButton小屋裏物置.FlatStyle = FlatStyle.Popup
                ' The rectangle tool is reused with the 四角物置 tooltip and status text.
                If RadioButton四角床.Checked = True Then
                Else
                    RadioButton四角床.Checked = True
                End If
                ToolStripStatusLabel3.Text = "四角物置"

                ToolStripSeparator14.Visible = True '******工程Menuセパレーター表示 小屋裏表示追加
                小屋裏物置全削除ToolStripMenuItem.Visible = True '******工程Menu表示(小屋裏物置全削除）

                ToolStripSeparator30.Visible = True
                床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Visible = True
                床入力時塗床表示ToolStripMenuItem.Visible = True

                ' The floor-area caption is shown for the loft area, as in Case 1.
                Label壁量Ｘ題.Text = "床面積＝"
                Label壁量Ｙ題.Visible = False
                Label壁量Ｙ.Visible = False
                Label評点X.Visible = False
                Label評点表X.Visible = False
                Label評点Y.Visible = False
                Label評点表Y.Visible = False

                If 補助線表示ToolStripMenuItem.Checked = False Then
                    RadioButton補助線.Enabled = False
                    RadioButton三角編集.Enabled = False
                Else
                    RadioButton補助線.Enabled = True
                    RadioButton三角編集.Enabled = True
                End If

            Case 6 '部屋線消去
                If RadioButton部屋線消去.Checked = True Then
                Else
                    Exit Sub
                End If
                ' Same early return for the unchecked sender as in Case 1.
                WorkSentakuSyile = 7
                ' Only Cases 6 and 7 write a prompt into ToolStripStatusLabel1.
                ToolStripStatusLabel1.Text = "消去する部屋線の始点を左クリック"
                ToolStripStatusLabel2.Text = "部屋線消去"

                ToolTip1.SetToolTip(RadioButton補助線, "部屋消去線")
                ToolTip1.SetToolTip(RadioButtonエリア削除, "部屋消去線削除")
                RadioButton補助線.Visible = True
                RadioButtonエリア削除.Visible = True
                GroupBox2.Width = 55
                GroupBox2.Height = 61

                RadioButton部屋線消去.FlatStyle = FlatStyle.Popup

                ' 補助線 is relabelled and used as the erase-line tool, and becomes the default.
                If RadioButton補助線.Checked = True Then
                Else
                    RadioButton補助線.Checked = True
                End If

                ToolStripStatusLabel3.Text = "消去線"

                WorkLineCount = LineCount

                ToolStripSeparator14.Visible = True '******工程Menuセパレーター表示
                部屋線消去全削除ToolStripMenuItem.Visible = True

                一般表示ToolStripMenuItem.Checked = True
                一般バックデータ表示ToolStripMenuItem.Checked = False
                バックデータ表示ToolStripMenuItem.Checked = False

                ' Auxiliary-line menu items are hidden here, since 補助線 acts as the erase-line tool
                ' in this case.
                ToolStripSeparator13.Visible = False
                補助線全削除ToolStripMenuItem.Visible = False
                補助線延長ToolStripMenuItem.Visible = False
                補助線連結ToolStripMenuItem.Visible = False

                Label壁量Ｘ題.Visible = False
                Label壁量Ｙ題.Visible = False
                Label壁量Ｘ.Visible = False
                Label壁量Ｙ.Visible = False
                Label評点X.Visible = False
                Label評点表X.Visible = False
                Label評点Y.Visible = False
                Label評点表Y.Visible = False

                RadioButton補助線.Enabled = True '無条件

            Case 7 '******通り芯入力
                If RadioButton通り芯入力.Checked = True Then
                Else
                    Exit Sub
                End If
                ' Same early return for the unchecked sender as in Case 1.
                WorkSentakuSyile = 2
                ToolStripStatusLabel2.Text = "通り芯入力"

                ' The X and Y axis buttons share Top 56. Their Left values are not set here.
                RadioButtonＸ方向.Top = 56
                RadioButtonＹ方向.Top = 56

                RadioButton選択.Visible = True
                RadioButton補助線.Visible = True
                RadioButton単線削除.Visible = True
                RadioButtonＸ方向.Visible = True
                RadioButtonＹ方向.Visible = True
                Button通り芯一括.Visible = True

                GroupBox2.Width = 55
                GroupBox2.Height = 84

                RadioButton通り芯入力.FlatStyle = FlatStyle.Popup

                ' The origin group is placed 3 pixels below GroupBox2 and 5 pixels left of
                ' GroupBox1.
                Group原点.Left = GroupBox1.Left - 5
                Group原点.Top = GroupBox2.Top + GroupBox2.Height + 3

                ToolStripSeparator14.Visible = True '******工程Menuセパレーター表示
                通り芯全削除ToolStripMenuItem.Visible = True
                通り芯一括作成ToolStripMenuItem.Visible = True
                通芯任意一括ToolStripMenuItem.Visible = True
                通芯座標一括ToolStripMenuItem.Visible = True

                一般表示ToolStripMenuItem.Checked = True
                一般バックデータ表示ToolStripMenuItem.Checked = False
                バックデータ表示ToolStripMenuItem.Checked = False
                ToolStripSeparator13.Visible = False
                補助線全削除ToolStripMenuItem.Visible = False
                補助線延長ToolStripMenuItem.Visible = False
                補助線連結ToolStripMenuItem.Visible = False

                LabelＸ座標D題.Visible = False
                LabelＹ座標D題.Visible = False
                Label壁量Ｘ題.Visible = False
                Label壁量Ｙ題.Visible = False
                LabelＸ座標D.Visible = False
                LabelＹ座標D.Visible = False
                Label壁量Ｘ.Visible = False
                Label壁量Ｙ.Visible = False
                Label評点X.Visible = False
                Label評点表X.Visible = False
                Label評点Y.Visible = False
                Label評点表Y.Visible = False

                ' An existing Y choice is kept. Otherwise X becomes the default.
                If RadioButtonＹ方向.Checked Then
                Else
                    RadioButtonＸ方向.Checked = True
                End If

                ' This prompt is written whichever axis button ends up checked.
                ToolStripStatusLabel1.Text = "　**Ｙ軸入力**　入力状態「端点」で、壁・柱を左クリック　軸名を右クリックで、赤・緑切替"

                ToolTip1.SetToolTip(RadioButtonＸ方向, "Ｘ方向Ｙ軸通り芯")
                ToolTip1.SetToolTip(RadioButtonＹ方向, "Ｙ方向Ｘ軸通り芯")
                ToolTip1.SetToolTip(RadioButton補助線, "斜め軸芯")
                ToolTip1.SetToolTip(RadioButton単線削除, "通り芯削除")
                ToolTip1.SetToolTip(RadioButtonエリア削除, "斜め軸芯削除")
                ToolTip1.SetToolTip(RadioButton選択, "任意軸名付加")

                ' Only SinGenten 0–3 select an origin button. Any other value leaves the origin
                ' buttons as they were.
                If SinGenten = 0 Then Radio原点左下.Checked = True
                If SinGenten = 1 Then Radio原点左上.Checked = True
                If SinGenten = 2 Then Radio原点右上.Checked = True
                If SinGenten = 3 Then Radio原点右下.Checked = True

                ' The origin group is hidden while 任意軸名 is checked.
                If 任意軸名ToolStripMenuItem.Checked = True Then
                    Group原点.Visible = False
                Else
                    Group原点.Visible = True
                End If

                ' Cleared on every entry into this case.
                GentenHyoChk = False

                ' After the loop, i is the first row whose column 0 is 4, or LineCount + 1 when
                ' there is none. Example: LineCount 5 and no match leaves i = 6, so the test below
                ' fails.
                If LineCount <> 0 Then
                    For i = 1 To LineCount
                        If CadData(i, 0) = 4 Then
                            Exit For
                        End If
                    Next i
                    ' The bulk-creation check runs only when such a row exists and SinCount is
                    ' still 0.
                    If i <= LineCount Then
                        If SinCount = 0 Then
                            '通り芯一括作成確認
                            通り芯一括作成確認()
                            Button通り芯一括.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 125, 0))
                            ToolTip1.SetToolTip(Button通り芯一括, "通り芯一括変換：緑")
                        End If
                    End If
                End If
                ' Red is set here whatever happened above. The button turns green again only when
                ' SinCount > 0 and no SinData row has 9 in column 7.
                Button通り芯一括.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
                ToolTip1.SetToolTip(Button通り芯一括, "通り芯一括変換：赤")
                ' Example: SinCount 2 with SinData(2, 7) = 9 sets ConvCHK to 1, so the button
                ' stays red. With neither row holding 9 it turns green.
                If SinCount > 0 Then
                    ConvCHK = 0
                    For i = 1 To SinCount
                        If SinData(i, 7) = 9 Then
                            ConvCHK = 1
                        End If
                    Next i
                    If ConvCHK = 0 Then
                        Button通り芯一括.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 125, 0))
                        ToolTip1.SetToolTip(Button通り芯一括, "通り芯一括変換：緑")
                    End If
                End If

                RadioButton補助線.Enabled = True

            ' Tags 8, 9 and 10 add nothing to the neutral reset before the redraw below.
            Case 8 '*****計測
            Case 9 '*****移動
            Case 10 '*****複写
            Case 11 '*****床剛性入力
                ' Same early return for the unchecked sender as in Case 1.
                If RadioButton床剛性.Checked = True Then
                Else
                    Exit Sub
                End If
                WorkSentakuSyile = 11

                ToolStripStatusLabel2.Text = "床剛性"

                ' Reset to 0 every time this case is entered.
                SuiheiyukaNo = 0

                RadioButton多角入力.Top = 56
                RadioButton多角入力.Left = 4
                RadioButton火打.Top = 56
                RadioButton火打.Left = 27
                RadioButton三角編集.Top = 33
                RadioButton三角編集.Left = 27
                Button壁表示切替.Top = 79
                Button壁表示切替.Left = 4

                RadioButton選択.Visible = True
                RadioButton補助線.Visible = True
                RadioButton単線削除.Visible = True
                RadioButton多角入力.Visible = True
                RadioButton火打.Visible = True
                RadioButton三角編集.Visible = True
                Button壁表示切替.Visible = True
                ' The hardware button is hidden here, as the scan in the reset does when 床剛性 is
                ' checked.
                Button接合金物一覧.Visible = False

                ToolTip1.SetToolTip(RadioButton単線削除, "床剛性削除")
                ToolTip1.SetToolTip(RadioButton三角編集, "床剛性・補助線編集" & Chr(13) & "右クリック：床剛性選択")
                ToolTip1.SetToolTip(Button壁表示切替, "水平構面床倍率一覧表示")

                GroupBox2.Width = 55
                GroupBox2.Height = 98

                RadioButton床剛性.FlatStyle = FlatStyle.Popup
                LabelＸ座標D題.Visible = False
                LabelＸ座標D.Visible = False
                LabelＹ座標D題.Visible = False
                LabelＹ座標D.Visible = False
                Label壁量Ｙ題.Visible = False
                Label壁量Ｙ.Visible = False
                Label壁量Ｘ題.Visible = False
                Label壁量Ｘ.Visible = False
                ' The polygon tool is the default sub-tool here.
                If RadioButton多角入力.Checked = True Then
                Else
                    RadioButton多角入力.Checked = True
                End If

                ' These three toolbar buttons are disabled here, and nothing in this handler
                ' enables them again.
                ToolStripＸ方向軸組.Enabled = False
                ToolStripＹ方向軸組.Enabled = False
                ToolStrip斜め軸組.Enabled = False '５・２
                ToolStripSeparator14.Visible = True
                床剛性全削除ToolStripMenuItem.Visible = True '******工程Menu表示
                火打全削除ToolStripMenuItem.Visible = True '******工程Menu表示

                床剛性範囲下地塗ToolStripMenuItem.Enabled = True
                床剛性一覧表ToolStripMenuItem.Enabled = True

                ToolStripSeparator30.Visible = True
                床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Visible = True
                床剛性範囲下地塗ToolStripMenuItem.Visible = True
                床剛性一覧表ToolStripMenuItem.Visible = True

                一般表示ToolStripMenuItem.Checked = True
                一般バックデータ表示ToolStripMenuItem.Checked = False
                バックデータ表示ToolStripMenuItem.Checked = False

                If 補助線表示ToolStripMenuItem.Checked = False Then
                    RadioButton補助線.Enabled = False
                Else
                    RadioButton補助線.Enabled = True
                End If
                RadioButton三角編集.Enabled = True

                ' Cleared a second time at the end of this case.
                KekkaFormChk = 0

            ' Unlisted tags do nothing here and go straight on to the redraw.
            Case Else
        End Select

        ' Reached by the newly checked sender of every case with a body, and by any sender whose
        ' tag is 8–10 or unlisted.
        GamenSaihyoji()

        ' The Tag is compared late-bound again, so the wall panel logic runs only for Case 2's
        ' button.
        If sender.tag = 2 Then
            ' The sub-panel item is enabled only when TaiShindanKOHO < 3 and KanaKeisanCHK = 1.
            If TaiShindanKOHO < 3 And KanaKeisanCHK = 1 Then
                サブパネルToolStripMenuItem.Enabled = True
            Else
                サブパネルToolStripMenuItem.Enabled = False
            End If

            ' KabeSiyoHyoji was reset to 0 earlier, so the later branches run only if a routine
            ' called since then changed it. In the 0 state KabeSiyo2 also needs 筋かい方向表示 checked
            ' and KanaKeisanCHK ≥ 1.
            If KabeSiyoHyoji = 0 And 筋かい方向表示ToolStripMenuItem.Checked = True And KanaKeisanCHK >= 1 Then
                KabeSiyo2()
                If サブパネルToolStripMenuItem.Checked = True Then
                    Panel筋かい表.Visible = True
                End If
            ElseIf KabeSiyoHyoji = 1 Then
                KabeSiyo10()
                If サブパネルToolStripMenuItem.Checked = True Then
                    Panel筋かい表.Visible = True
                End If
            ElseIf KabeSiyoHyoji = 2 Then
                KabeSiyo11()
                If サブパネルToolStripMenuItem.Checked = True Then
                    Panel筋かい表.Visible = True
                End If
            ElseIf KabeSiyoHyoji = 3 Then
                KabeSiyo12()
                If サブパネルToolStripMenuItem.Checked = True Then
                    Panel筋かい表.Visible = True
                End If

            ElseIf KabeSiyoHyoji = 4 Then
                KabeSiyo13()
                If サブパネルToolStripMenuItem.Checked = True Then
                    Panel筋かい表.Visible = True
                End If
            ElseIf KabeSiyoHyoji = 6 Then
                KabeSiyo1()
                If サブパネルToolStripMenuItem.Checked = True Then
                    Panel筋かい表.Visible = True
                End If
            Else
                ' Any other value, including 0 without those two conditions, or 5, keeps the brace
                ' table hidden.
                Panel筋かい表.Visible = False
            End If
        End If

        ' Without KanaKeisanCHK the sub-panel option is always left unchecked.
        If KanaKeisanCHK = 0 Then
            サブパネルToolStripMenuItem.Checked = False
        End If

        ' Shown only now, after its final height and contents are set.
        GroupBox2.Visible = True

        ' Focus moves to main_bord instead of staying on the radio button that was clicked.
        main_bord.Focus()

        ' Reached only when no case exited early.
        Cursor.Current = Cursors.Default

    End Sub
End Class
