' Runs when the result form closes and hands control back to the maincad form. The handler first
' saves the window state and bounds, plus the selected floor when KekkaFormChk is 1, into the
' shared SetugoKekkaGamen array. It then resets the maincad toolbar images and picks one restore
' path by KekkaFormChk. Value 0 rebuilds the full input screen from PointStyle, WorkSentakuSyile,
' WorkStyle, KaiHyoji and Kaidate; 3 or 5 re-enables the menus and sets KekkaFormChk back to 0; 4
' returns to the input screen and marks the floor held in Kaisu. Every path then sets the
' auto-save timer, calls GamenSaihyoji and focuses main_bord.
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Handles the form's own FormClosing event. It never sets e.Cancel, so the close always goes
  ''' ahead. Any KekkaFormChk value other than 0, 3, 4 or 5, such as 1 or 2, skips every restore
  ''' branch and runs only the shared steps before and after them.
  ''' </summary>
  Private Sub SetugoKekka_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Dim folda$ = ""
    'フォーム配置固定
    If KekkaFormChk <= 1 Then
      ' Size and position are stored only from the Normal state. Maximized or minimized closes
      ' store just the state in index 0 and keep the previous bounds, so the next restore does not
      ' get the maximized size. A Normal close also writes its state to index 0, so the next
      ' open uses the state the window was last closed in.
      If Me.WindowState = FormWindowState.Normal Then
        SetugoKekkaGamen(0) = Me.WindowState
        SetugoKekkaGamen(1) = Me.Width
        SetugoKekkaGamen(2) = Me.Height
        SetugoKekkaGamen(3) = Me.Left
        SetugoKekkaGamen(4) = Me.Top
      Else
        SetugoKekkaGamen(0) = Me.WindowState
      End If
      ' Index 6 records the checked floor radio as 0, 1 or 2, but only when KekkaFormChk is
      ' exactly 1. If no floor radio is checked, index 6 keeps whatever value it held before.
      If KekkaFormChk = 1 Then
        If Radio１階.Checked = True Then
          SetugoKekkaGamen(6) = 0
        End If
        If Radio２階.Checked = True Then
          SetugoKekkaGamen(6) = 1
        End If
        If Radio３階.Checked = True Then
          SetugoKekkaGamen(6) = 2
        End If
      End If
    End If

    ' The wait cursor stays up while maincad is rebuilt and is put back to the default near the
    ' end of the handler.
    Cursor.Current = Cursors.WaitCursor()

    ' This flag is cleared on every close path, before any branch runs, so no branch can skip it.
    SetugoKekkaFormChk = False

    ' All eight toolbar buttons first get their unselected image (the resources ending in 1). The
    ' branches below then swap in the selected image (ending in 2) for the active floor only.
    ' Branch 3/5 swaps none, so every floor button shows the unselected image after it.
    maincad.ToolStrip概要.Image = My.Resources.Settei1
    maincad.ToolStrip１階.Image = My.Resources.K1f1
    maincad.ToolStrip２階.Image = My.Resources.K2f1
    maincad.ToolStrip３階.Image = My.Resources.K3f1
    maincad.ToolStrip計算結果.Image = My.Resources.keisan01
    maincad.ToolStripＸ方向軸組.Image = My.Resources.Xjiku1
    maincad.ToolStripＹ方向軸組.Image = My.Resources.Yjiku1
    maincad.ToolStrip斜め軸組.Image = My.Resources.Njiku1

    If KekkaFormChk = 0 Then
      '検討計算フォーム表示
      If SudoriChk = False Then
        KanaHyojiCHK = 1
        SetugoHeimenChk = 0

        maincad.金物平面表示ToolStripMenuItem.Checked = True
        maincad.金物Ｎ値平面表示ToolStripMenuItem.Checked = False
        maincad.金物い平面表示無ToolStripMenuItem.Checked = False
        maincad.金物平面表示ToolStripMenuItem.Enabled = True
        maincad.金物Ｎ値平面表示ToolStripMenuItem.Enabled = True
        maincad.金物い平面表示無ToolStripMenuItem.Enabled = True
        maincad.金物数量一覧ToolStripMenuItem.Enabled = True
        maincad.接合部仕様ToolStripMenuItem.Enabled = True
      End If

      ' KaiHyoji picks the floor to show: 0 gives floor 1 and any other value gives floor 2, and
      ' Kaisu is set to match. On floor 1, Kaidate 0 hides the three floor-relation radios. Any
      ' other Kaidate value shows them, disables 下階 and checks 当階.
      If KaiHyoji = 0 Then
        maincad.ToolStrip１階.Checked = True
        maincad.ToolStrip１階.Image = My.Resources.K1f2
        Kaisu = 1
        If Kaidate = 0 Then
          maincad.RadioButton下階.Visible = False
          maincad.RadioButton当階.Visible = False
          maincad.RadioButton上階.Visible = False
        Else
          maincad.RadioButton下階.Visible = True
          maincad.RadioButton当階.Visible = True
          maincad.RadioButton上階.Visible = True

          maincad.RadioButton下階.Enabled = False
          maincad.RadioButton当階.Enabled = True
          maincad.RadioButton上階.Enabled = True
          maincad.RadioButton当階.Checked = True

        End If

      Else
        maincad.ToolStrip２階.Checked = True
        maincad.ToolStrip２階.Image = My.Resources.K2f2
        Kaisu = 2

        ' On floor 2 the radios are enabled but their Visible setting is not changed. Kaidate 1
        ' leaves only 当階 enabled, and Kaidate 2 also enables 上階. Any other Kaidate value leaves
        ' the three radios exactly as they were.
        If Kaidate = 1 Then
          maincad.RadioButton下階.Enabled = False
          maincad.RadioButton当階.Enabled = True
          maincad.RadioButton上階.Enabled = False
          maincad.RadioButton当階.Checked = True

        ElseIf Kaidate = 2 Then
          maincad.RadioButton下階.Enabled = False
          maincad.RadioButton当階.Enabled = True
          maincad.RadioButton上階.Enabled = True
          maincad.RadioButton当階.Checked = True
        End If
      End If

      ' JikuHyoji is reset to 0 and main_bord is made visible, so the plan board replaces whatever
      ' view the result form was covering.
      JikuHyoji = 0
      maincad.main_bord.Visible = True

      ' Each group (point style, work mode, work style) is first unchecked here and then checked
      ' again further down. A RadioButton raises CheckedChanged only when its value actually
      ' changes. Unchecking first therefore makes the later check raise the event even when the
      ' button was already checked, so the handlers wired to it run again.
      If PointStyle = 3 Then maincad.RadioButtonグリッド.Checked = False
      If PointStyle = 0 Then maincad.RadioButtonフリー.Checked = False
      If PointStyle = 1 Then maincad.RadioButton端点.Checked = False
      If PointStyle = 2 Then maincad.RadioButton交点.Checked = False
      If PointStyle = 5 Then maincad.RadioButton線上点.Checked = False
      If PointStyle = 6 Then maincad.RadioButton直角点.Checked = False

      If PointStyle = 4 Then maincad.RadioButton中点.Checked = False

      'モード表示
      If WorkSentakuSyile = 0 Then maincad.RadioButton床入力.Checked = False
      ' Work mode values 0 to 11 each match exactly one radio button. A value outside that range
      ' matches none, so neither pass changes any button in this group.
      If WorkSentakuSyile = 1 Then maincad.RadioButton壁入力.Checked = False
      If WorkSentakuSyile = 3 Then maincad.RadioButton柱入力.Checked = False
      If WorkSentakuSyile = 4 Then maincad.RadioButton梁入力.Checked = False
      If WorkSentakuSyile = 6 Then maincad.RadioButton小屋裏物置.Checked = False
      If WorkSentakuSyile = 7 Then maincad.RadioButton部屋線消去.Checked = False
      If WorkSentakuSyile = 2 Then maincad.RadioButton通り芯入力.Checked = False

      If WorkSentakuSyile = 5 Then maincad.RadioButton床面積入力.Checked = False
      If WorkSentakuSyile = 10 Then maincad.RadioButtonバルコニー.Checked = False

      If WorkSentakuSyile = 9 Then maincad.RadioButton準耐力壁.Checked = False
      If WorkSentakuSyile = 11 Then maincad.RadioButton床剛性.Checked = False
      If WorkSentakuSyile = 8 Then maincad.RadioButton耐力壁線.Checked = False


      ' Work style values 0 to 24, 31, 32 and 35 to 68 each have a radio button. Values 25 to 30,
      ' 33, 34, or any value above 68, have none, so both passes leave every work-style button as
      ' it is.
      If WorkStyle = 0 Then maincad.RadioButton補助線.Checked = False
      If WorkStyle = 1 Then maincad.RadioButton単線削除.Checked = False
      If WorkStyle = 2 Then maincad.RadioButtonエリア削除.Checked = False
      If WorkStyle = 3 Then maincad.RadioButton四角床.Checked = False
      If WorkStyle = 4 Then maincad.RadioButton移動.Checked = False
      If WorkStyle = 5 Then maincad.RadioButton複写.Checked = False
      If WorkStyle = 6 Then maincad.RadioButton選択.Checked = False
      If WorkStyle = 7 Then maincad.RadioButton三角床.Checked = False
      If WorkStyle = 8 Then maincad.RadioButton壁01.Checked = False
      If WorkStyle = 9 Then maincad.RadioButton壁02.Checked = False
      If WorkStyle = 10 Then maincad.RadioButton壁03.Checked = False
      If WorkStyle = 11 Then maincad.RadioButton壁04.Checked = False
      If WorkStyle = 12 Then maincad.RadioButton壁05.Checked = False
      If WorkStyle = 13 Then maincad.RadioButton壁06.Checked = False
      If WorkStyle = 14 Then maincad.RadioButton壁07.Checked = False
      If WorkStyle = 15 Then maincad.RadioButton壁08.Checked = False
      If WorkStyle = 16 Then maincad.RadioButton壁09.Checked = False
      If WorkStyle = 17 Then maincad.RadioButton壁10.Checked = False
      If WorkStyle = 18 Then maincad.RadioButton平行複写.Checked = False
      If WorkStyle = 19 Then maincad.RadioButton単柱.Checked = False
      If WorkStyle = 20 Then maincad.RadioButton梁配置.Checked = False
      If WorkStyle = 21 Then maincad.RadioButtonＸ方向.Checked = False
      If WorkStyle = 22 Then maincad.RadioButtonＹ方向.Checked = False
      If WorkStyle = 23 Then maincad.RadioButton通し柱.Checked = False
      If WorkStyle = 24 Then maincad.RadioButton出隅柱.Checked = False
      If WorkStyle = 31 Then maincad.RadioButton多角入力.Checked = False
      If WorkStyle = 32 Then maincad.RadioButton火打.Checked = False
      If WorkStyle = 35 Then maincad.RadioButton数値入力.Checked = False
      If WorkStyle = 36 Then maincad.RadioButton制震金具.Checked = False
      If WorkStyle = 37 Then maincad.RadioButton垂れ壁.Checked = False
      If WorkStyle = 38 Then maincad.RadioButton壁11.Checked = False
      If WorkStyle = 39 Then maincad.RadioButton壁12.Checked = False
      If WorkStyle = 40 Then maincad.RadioButton壁13.Checked = False
      If WorkStyle = 41 Then maincad.RadioButton壁14.Checked = False
      If WorkStyle = 42 Then maincad.RadioButton壁15.Checked = False
      If WorkStyle = 43 Then maincad.RadioButton壁16.Checked = False
      If WorkStyle = 44 Then maincad.RadioButton壁17.Checked = False
      If WorkStyle = 45 Then maincad.RadioButton壁18.Checked = False
      If WorkStyle = 46 Then maincad.RadioButton壁19.Checked = False
      If WorkStyle = 47 Then maincad.RadioButton壁20.Checked = False
      If WorkStyle = 48 Then maincad.RadioButton制震壁.Checked = False
      If WorkStyle = 49 Then maincad.RadioButton特殊A.Checked = False
      If WorkStyle = 50 Then maincad.RadioButton特殊B.Checked = False
      If WorkStyle = 51 Then maincad.RadioButton特殊C.Checked = False
      If WorkStyle = 52 Then maincad.RadioButton特殊D.Checked = False
      If WorkStyle = 53 Then maincad.RadioButton特殊E.Checked = False
      If WorkStyle = 54 Then maincad.RadioButton特殊F.Checked = False
      If WorkStyle = 55 Then maincad.RadioButton特殊G.Checked = False
      If WorkStyle = 56 Then maincad.RadioButton特殊H.Checked = False
      If WorkStyle = 57 Then maincad.RadioButton特殊I.Checked = False
      If WorkStyle = 58 Then maincad.RadioButton特殊J.Checked = False
      If WorkStyle = 59 Then maincad.RadioButton特殊K.Checked = False
      If WorkStyle = 60 Then maincad.RadioButton特殊L.Checked = False
      If WorkStyle = 61 Then maincad.RadioButton特殊M.Checked = False
      If WorkStyle = 62 Then maincad.RadioButton特殊N.Checked = False
      If WorkStyle = 63 Then maincad.RadioButton特殊O.Checked = False
      If WorkStyle = 64 Then maincad.RadioButton特殊P.Checked = False
      If WorkStyle = 65 Then maincad.RadioButton特殊Q.Checked = False
      If WorkStyle = 66 Then maincad.RadioButton特殊R.Checked = False
      If WorkStyle = 67 Then maincad.RadioButton特殊S.Checked = False
      If WorkStyle = 68 Then maincad.RadioButton特殊T.Checked = False

      ' The check pass comes only after every uncheck above has finished, in the same group order:
      ' point style, work mode, then work style. Moving a check ahead of its uncheck would stop
      ' the forced CheckedChanged for that button.
      If PointStyle = 3 Then maincad.RadioButtonグリッド.Checked = True
      If PointStyle = 0 Then maincad.RadioButtonフリー.Checked = True
      If PointStyle = 1 Then maincad.RadioButton端点.Checked = True
      If PointStyle = 2 Then maincad.RadioButton交点.Checked = True
      If PointStyle = 5 Then maincad.RadioButton線上点.Checked = True
      If PointStyle = 6 Then maincad.RadioButton直角点.Checked = True
      If PointStyle = 4 Then maincad.RadioButton中点.Checked = True

      'モード表示
      If WorkSentakuSyile = 0 Then maincad.RadioButton床入力.Checked = True
      If WorkSentakuSyile = 1 Then maincad.RadioButton壁入力.Checked = True
      If WorkSentakuSyile = 3 Then maincad.RadioButton柱入力.Checked = True
      If WorkSentakuSyile = 4 Then maincad.RadioButton梁入力.Checked = True
      If WorkSentakuSyile = 6 Then maincad.RadioButton小屋裏物置.Checked = True
      If WorkSentakuSyile = 7 Then maincad.RadioButton部屋線消去.Checked = True
      If WorkSentakuSyile = 2 Then maincad.RadioButton通り芯入力.Checked = True
      If WorkSentakuSyile = 5 Then maincad.RadioButton床面積入力.Checked = True
      If WorkSentakuSyile = 10 Then maincad.RadioButtonバルコニー.Checked = True
      If WorkSentakuSyile = 9 Then maincad.RadioButton準耐力壁.Checked = True

      If WorkSentakuSyile = 11 Then maincad.RadioButton床剛性.Checked = True
      If WorkSentakuSyile = 8 Then maincad.RadioButton耐力壁線.Checked = True


      If WorkStyle = 0 Then maincad.RadioButton補助線.Checked = True
      If WorkStyle = 1 Then maincad.RadioButton単線削除.Checked = True
      If WorkStyle = 2 Then maincad.RadioButtonエリア削除.Checked = True
      If WorkStyle = 3 Then maincad.RadioButton四角床.Checked = True
      If WorkStyle = 4 Then maincad.RadioButton移動.Checked = True
      If WorkStyle = 5 Then maincad.RadioButton複写.Checked = True
      If WorkStyle = 6 Then maincad.RadioButton選択.Checked = True
      If WorkStyle = 7 Then maincad.RadioButton三角床.Checked = True
      If WorkStyle = 8 Then maincad.RadioButton壁01.Checked = True
      If WorkStyle = 9 Then maincad.RadioButton壁02.Checked = True
      If WorkStyle = 10 Then maincad.RadioButton壁03.Checked = True
      If WorkStyle = 11 Then maincad.RadioButton壁04.Checked = True
      If WorkStyle = 12 Then maincad.RadioButton壁05.Checked = True
      If WorkStyle = 13 Then maincad.RadioButton壁06.Checked = True
      If WorkStyle = 14 Then maincad.RadioButton壁07.Checked = True
      If WorkStyle = 15 Then maincad.RadioButton壁08.Checked = True
      If WorkStyle = 16 Then maincad.RadioButton壁09.Checked = True
      If WorkStyle = 17 Then maincad.RadioButton壁10.Checked = True
      If WorkStyle = 18 Then maincad.RadioButton平行複写.Checked = True
      If WorkStyle = 19 Then maincad.RadioButton単柱.Checked = True
      If WorkStyle = 20 Then maincad.RadioButton梁配置.Checked = True
      If WorkStyle = 21 Then maincad.RadioButtonＸ方向.Checked = True
      If WorkStyle = 22 Then maincad.RadioButtonＹ方向.Checked = True
      If WorkStyle = 23 Then maincad.RadioButton通し柱.Checked = True
      If WorkStyle = 24 Then maincad.RadioButton出隅柱.Checked = True
      If WorkStyle = 31 Then maincad.RadioButton多角入力.Checked = True
      If WorkStyle = 32 Then maincad.RadioButton火打.Checked = True
      If WorkStyle = 35 Then maincad.RadioButton数値入力.Checked = True
      If WorkStyle = 36 Then maincad.RadioButton制震金具.Checked = True
      If WorkStyle = 37 Then maincad.RadioButton垂れ壁.Checked = True
      If WorkStyle = 38 Then maincad.RadioButton壁11.Checked = True
      If WorkStyle = 39 Then maincad.RadioButton壁12.Checked = True
      If WorkStyle = 40 Then maincad.RadioButton壁13.Checked = True
      If WorkStyle = 41 Then maincad.RadioButton壁14.Checked = True
      If WorkStyle = 42 Then maincad.RadioButton壁15.Checked = True
      If WorkStyle = 43 Then maincad.RadioButton壁16.Checked = True
      If WorkStyle = 44 Then maincad.RadioButton壁17.Checked = True
      If WorkStyle = 45 Then maincad.RadioButton壁18.Checked = True
      If WorkStyle = 46 Then maincad.RadioButton壁19.Checked = True
      If WorkStyle = 47 Then maincad.RadioButton壁20.Checked = True
      If WorkStyle = 48 Then maincad.RadioButton制震壁.Checked = True
      If WorkStyle = 49 Then maincad.RadioButton特殊A.Checked = True
      If WorkStyle = 50 Then maincad.RadioButton特殊B.Checked = True
      If WorkStyle = 51 Then maincad.RadioButton特殊C.Checked = True
      If WorkStyle = 52 Then maincad.RadioButton特殊D.Checked = True
      If WorkStyle = 53 Then maincad.RadioButton特殊E.Checked = True
      If WorkStyle = 54 Then maincad.RadioButton特殊F.Checked = True
      If WorkStyle = 55 Then maincad.RadioButton特殊G.Checked = True
      If WorkStyle = 56 Then maincad.RadioButton特殊H.Checked = True
      If WorkStyle = 57 Then maincad.RadioButton特殊I.Checked = True
      If WorkStyle = 58 Then maincad.RadioButton特殊J.Checked = True
      If WorkStyle = 59 Then maincad.RadioButton特殊K.Checked = True
      If WorkStyle = 60 Then maincad.RadioButton特殊L.Checked = True
      If WorkStyle = 61 Then maincad.RadioButton特殊M.Checked = True
      If WorkStyle = 62 Then maincad.RadioButton特殊N.Checked = True
      If WorkStyle = 63 Then maincad.RadioButton特殊O.Checked = True
      If WorkStyle = 64 Then maincad.RadioButton特殊P.Checked = True
      If WorkStyle = 65 Then maincad.RadioButton特殊Q.Checked = True
      If WorkStyle = 66 Then maincad.RadioButton特殊R.Checked = True
      If WorkStyle = 67 Then maincad.RadioButton特殊S.Checked = True
      If WorkStyle = 68 Then maincad.RadioButton特殊T.Checked = True

      ' With the state restored, the input screen's menus, panels and toolbar buttons are
      ' re-enabled. GroupBox3, sub_bord and ShigutiMainBord are hidden so that only the plan board
      ' and its side panels show.
      maincad.編集ToolStripMenuItem.Enabled = True
      maincad.Panel座標面積.Visible = True
      maincad.Panel座標面積.Enabled = True
      maincad.GroupBox3.Visible = False
      maincad.sub_bord.Visible = False
      maincad.ShigutiMainBord.Visible = False
      maincad.ファイルToolStripMenuItem.Enabled = True
      ' The load-history menu item is enabled only when KOJIFOLDACount is above 0. Otherwise its
      ' Enabled value is left as it was, not set to False.
      If KOJIFOLDACount > 0 Then
        maincad.読込履歴ToolStripMenuItem.Enabled = True
      End If
      maincad.読込バックデータ保存ToolStripMenuItem.Enabled = True
      maincad.ＤＸＦ出力ToolStripMenuItem.Enabled = True
      maincad.バックＤＡＴＡ読込ToolStripMenuItem.Enabled = True
      maincad.編集ToolStripMenuItem.Enabled = True
      maincad.表示ToolStripMenuItem.Enabled = True
      maincad.表示２ToolStripMenuItem.Enabled = True
      maincad.環境設定ToolStripMenuItem.Enabled = True
      maincad.ヘルプToolStripMenuItem.Enabled = True
      ' Application.DoEvents processes the queued window messages between the menu changes above
      ' and the panel and toolbar changes below.
      Application.DoEvents()
      maincad.Panel入力状態.Enabled = True
      maincad.GroupBox1.Enabled = True
      maincad.GroupBox2.Enabled = True
      maincad.ToolStrip保存.Enabled = True
      maincad.ToolStrip再表示.Enabled = True
      maincad.ToolStrip戻る.Enabled = True
      maincad.ToolStrip標準.Enabled = True
      maincad.ToolStrip拡大１.Enabled = True
      maincad.ToolStrip縮小.Enabled = True
      maincad.ToolStrip拡大２.Enabled = True
      maincad.ToolStrip上移動.Enabled = True
      maincad.ToolStrip下移動.Enabled = True
      maincad.ToolStrip左移動.Enabled = True
      maincad.ToolStrip右移動.Enabled = True
      maincad.ToolStrip計算結果.Enabled = True
      maincad.ToolStripＸ方向軸組.Enabled = True
      maincad.ToolStripＹ方向軸組.Enabled = True
      maincad.ToolStrip斜め軸組.Enabled = True
      maincad.TabControl1.Enabled = True
      maincad.Button接合金物一覧.Enabled = True
      maincad.ToolStrip1.Enabled = True
      maincad.main_bord.Enabled = True

    ElseIf KekkaFormChk = 3 Or KekkaFormChk = 5 Then
      '計算結果メモリメニュー表示
      KekkaFormChk = 0
      ' This branch also sets KekkaFormChk to 0, so any later read of it sees the value that
      ' selects the full input-screen path. Unlike the 0 path, it changes no radio buttons, no
      ' toolbar floor checks and no Kaisu value.
      maincad.ファイルToolStripMenuItem.Enabled = True
      If KOJIFOLDACount > 0 Then
        maincad.読込履歴ToolStripMenuItem.Enabled = True
      End If
      maincad.編集ToolStripMenuItem.Enabled = True
      maincad.表示ToolStripMenuItem.Enabled = True
      maincad.表示２ToolStripMenuItem.Enabled = True
      maincad.環境設定ToolStripMenuItem.Enabled = True
      maincad.ヘルプToolStripMenuItem.Enabled = True

      'メニュー表示
      Application.DoEvents()
      ' Only this branch sets GroupBox1 and GroupBox2 to visible. The other branches only enable
      ' them.
      maincad.GroupBox1.Visible = True
      maincad.GroupBox2.Visible = True
      maincad.Panel入力状態.Enabled = True
      maincad.GroupBox1.Enabled = True
      maincad.GroupBox2.Enabled = True
      maincad.ToolStrip1.Enabled = True
      maincad.main_bord.Enabled = True

    ElseIf KekkaFormChk = 4 Then
      '入力画面に戻る
      maincad.ファイルToolStripMenuItem.Enabled = True
      ' The history item follows the same KOJIFOLDACount rule as the other branches. In this
      ' branch the 表示２ menu is not touched, so it keeps its current Enabled state.
      If KOJIFOLDACount > 0 Then
        maincad.読込履歴ToolStripMenuItem.Enabled = True
      End If
      maincad.編集ToolStripMenuItem.Enabled = True
      maincad.表示ToolStripMenuItem.Enabled = True
      maincad.環境設定ToolStripMenuItem.Enabled = True
      maincad.ヘルプToolStripMenuItem.Enabled = True

      'メニュー表示
      Application.DoEvents()
      maincad.Panel入力状態.Enabled = True
      maincad.GroupBox1.Enabled = True
      maincad.GroupBox2.Enabled = True

      ' The upper and lower floor frame panel is shown only while wall input is the checked mode.
      ' In any other mode its visibility is left unchanged.
      If maincad.RadioButton壁入力.Checked = True Then
        maincad.Panel上下階枠.Visible = True '2015/2/21
      End If


      maincad.Button接合金物一覧.Enabled = True
      maincad.ToolStrip1.Enabled = True
      '2015/2/17
      maincad.Panel座標面積.Enabled = True
      maincad.main_bord.Enabled = True
      maincad.TabControl1.Enabled = True

      ' The result view is marked as closed: its flag is cleared and the 計算結果 toolbar button is
      ' unchecked. This happens only in branch 4.
      KeisanKekkaFormChk = False
      maincad.ToolStrip計算結果.Checked = False

      ' The images are reset again inside this branch, so that the Select Case below starts from
      ' all-unselected and marks exactly one floor. For example, Kaisu 3 checks 3階 and shows K3f2.
      ' A Kaisu outside 1 to 3 leaves every floor button unselected.
      maincad.ToolStrip概要.Image = My.Resources.Settei1
      maincad.ToolStrip１階.Image = My.Resources.K1f1
      maincad.ToolStrip２階.Image = My.Resources.K2f1
      maincad.ToolStrip３階.Image = My.Resources.K3f1

      maincad.ToolStrip計算結果.Image = My.Resources.keisan01
      maincad.ToolStripＸ方向軸組.Image = My.Resources.Xjiku1
      maincad.ToolStripＹ方向軸組.Image = My.Resources.Yjiku1
      maincad.ToolStrip斜め軸組.Image = My.Resources.Njiku1
      Select Case Kaisu
        Case 1
          maincad.ToolStrip１階.Checked = True
          maincad.ToolStrip１階.Image = My.Resources.K1f2

        Case 2
          maincad.ToolStrip２階.Checked = True
          maincad.ToolStrip２階.Image = My.Resources.K2f2

        Case 3
          maincad.ToolStrip３階.Checked = True
          maincad.ToolStrip３階.Image = My.Resources.K3f2

      End Select
    End If

    ' Timer2 always ends up matching JidoHozonChk, on every path including the ones where no
    ' branch ran.
    If JidoHozonChk = True Then
      maincad.Timer2.Enabled = True
    Else
      maincad.Timer2.Enabled = False
    End If

    Cursor.Current = Cursors.Default

    ' GamenSaihyoji is called only after every flag, radio button and control above has been set.
    ' main_bord then takes the keyboard focus back from the closing form.
    maincad.GamenSaihyoji()

    maincad.main_bord.Focus()


  End Sub

End Class
