Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '************************************************************************************************
    '壁仕様複写
    '************************************************************************************************
    Private Sub Button仕様複写_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button壁複写Ａ.Click, Button壁複写Ｂ.Click, Button壁複写Ｃ.Click, Button壁複写Ｄ.Click, Button壁複写Ｅ.Click, Button壁複写Ｆ.Click, Button壁複写Ｇ.Click, Button壁複写Ｈ.Click, Button壁複写Ｉ.Click, Button壁複写Ｊ.Click, Button壁複写Ｋ.Click, Button壁複写Ｌ.Click, Button壁複写Ｍ.Click, Button壁複写Ｎ.Click, Button壁複写Ｏ.Click, Button壁複写Ｐ.Click, Button壁複写Ｑ.Click, Button壁複写Ｒ.Click, Button壁複写Ｓ.Click, Button壁複写Ｔ.Click
        ' Opens the copy panel for the wall specification behind the clicked button. The button's
        ' Tag plus KirikaeNO picks the source. CopyHohoChk is cleared on every open, so a value
        ' from an earlier copy is not kept.
        CopyHohoChk = False
        'コピー元
        KabeShiyoSentaku = sender.tag + KirikaeNO
        ' KabeShiyoSentaku is 1-based, from 1 to 40. The label checks below and the KabeYoso rows
        ' use that number minus one. For example, Tag 3 with KirikaeNO 20 gives 23: the label
        ' index is 22 and shows Ｃ, row 22 of KabeYoso holds its data, and Radio壁複仕様C is the one
        ' disabled. Tag is read late-bound under Option Strict Off, so each button's Tag must hold
        ' a value that adds to KirikaeNO as a number.
        Label壁仕設複写.Visible = True

        ' Indexes 0 to 19 show the circled numbers ① to ⑳. If the sum falls outside 1 to 40, no
        ' branch matches and the label keeps the text it had before.
        If sender.tag + KirikaeNO - 1 = 0 Then
            ' Each branch re-reads sender.tag and recomputes the sum. All forty branches run one
            ' after another as plain If blocks, not an ElseIf chain. The sum does not change
            ' during the method, so at most one branch writes the text and the rest only compare.
            ' With Tag 1 and KirikaeNO 0 the sum minus one is 0, so only this branch fires and the
            ' label reads ①.
            Label壁仕設複写.Text = "壁仕様 ①"
        End If
        If sender.tag + KirikaeNO - 1 = 1 Then
            ' Index 1 comes from a sum of 2, for example Tag 2 with KirikaeNO 0. Any Tag and
            ' KirikaeNO pair that adds to 2 gives the same label, because only the sum is tested.
            Label壁仕設複写.Text = "壁仕様 ②"
        End If
        If sender.tag + KirikaeNO - 1 = 2 Then
            Label壁仕設複写.Text = "壁仕様 ③"
        End If
        If sender.tag + KirikaeNO - 1 = 3 Then
            ' Tag 4 with KirikaeNO 0 gives 4 - 1 = 3, so the label shows ④. Row 3 of KabeYoso is
            ' that specification's data, and radio 04 is the one disabled further down.
            Label壁仕設複写.Text = "壁仕様 ④"
        End If
        If sender.tag + KirikaeNO - 1 = 4 Then
            Label壁仕設複写.Text = "壁仕様 ⑤"
        End If
        If sender.tag + KirikaeNO - 1 = 5 Then
            Label壁仕設複写.Text = "壁仕様 ⑥"
        End If
        If sender.tag + KirikaeNO - 1 = 6 Then
            Label壁仕設複写.Text = "壁仕様 ⑦"
        End If
        If sender.tag + KirikaeNO - 1 = 7 Then
            Label壁仕設複写.Text = "壁仕様 ⑧"
        End If
        If sender.tag + KirikaeNO - 1 = 8 Then
            Label壁仕設複写.Text = "壁仕様 ⑨"
        End If
        If sender.tag + KirikaeNO - 1 = 9 Then
            ' The label text is a fixed literal for each index, and nothing is read from KabeYoso
            ' for it. Changing how a specification is named on this label means editing the
            ' matching literal here.
            Label壁仕設複写.Text = "壁仕様 ⑩"
        End If
        If sender.tag + KirikaeNO - 1 = 10 Then
            ' From index 10 on, the pattern is the same: the circled number is always the index
            ' plus one, so index 10 shows ⑪.
            Label壁仕設複写.Text = "壁仕様 ⑪"
        End If
        If sender.tag + KirikaeNO - 1 = 11 Then
            Label壁仕設複写.Text = "壁仕様 ⑫"
        End If
        If sender.tag + KirikaeNO - 1 = 12 Then
            Label壁仕設複写.Text = "壁仕様 ⑬"
        End If
        If sender.tag + KirikaeNO - 1 = 13 Then
            Label壁仕設複写.Text = "壁仕様 ⑭"
        End If
        If sender.tag + KirikaeNO - 1 = 14 Then
            ' Tag 15 with KirikaeNO 0 reaches index 14 and shows ⑮. Radio 15 reads row 14 and
            ' would be disabled as the source.
            Label壁仕設複写.Text = "壁仕様 ⑮"
        End If
        If sender.tag + KirikaeNO - 1 = 15 Then
            Label壁仕設複写.Text = "壁仕様 ⑯"
        End If
        If sender.tag + KirikaeNO - 1 = 16 Then
            Label壁仕設複写.Text = "壁仕様 ⑰"
        End If
        If sender.tag + KirikaeNO - 1 = 17 Then
            Label壁仕設複写.Text = "壁仕様 ⑱"
        End If
        If sender.tag + KirikaeNO - 1 = 18 Then
            Label壁仕設複写.Text = "壁仕様 ⑲"
        End If
        If sender.tag + KirikaeNO - 1 = 19 Then
            ' Index 19 is the last circled number. A sum of 21 passes every branch above and is
            ' matched only in the lettered block, so the two halves meet between sums 20 and 21.
            Label壁仕設複写.Text = "壁仕様 ⑳"
        End If

        ' Indexes 20 to 39 continue with the full-width letters Ａ to Ｔ. The order of these
        ' branches must stay in step with the radio order below, 01 to 20 and then A to T.
        If sender.tag + KirikaeNO - 1 = 20 Then
            ' Tag 1 with KirikaeNO 20 lands here: 1 + 20 - 1 = 20, so the label shows Ａ. With
            ' KirikaeNO 0 the same button would show ① instead, so KirikaeNO decides which half
            ' the twenty buttons address.
            Label壁仕設複写.Text = "壁仕様 Ａ"
        End If
        If sender.tag + KirikaeNO - 1 = 21 Then
            Label壁仕設複写.Text = "壁仕様 Ｂ"
        End If
        If sender.tag + KirikaeNO - 1 = 22 Then
            Label壁仕設複写.Text = "壁仕様 Ｃ"
        End If
        If sender.tag + KirikaeNO - 1 = 23 Then
            Label壁仕設複写.Text = "壁仕様 Ｄ"
        End If
        If sender.tag + KirikaeNO - 1 = 24 Then
            Label壁仕設複写.Text = "壁仕様 Ｅ"
        End If
        If sender.tag + KirikaeNO - 1 = 25 Then
            Label壁仕設複写.Text = "壁仕様 Ｆ"
        End If
        If sender.tag + KirikaeNO - 1 = 26 Then
            Label壁仕設複写.Text = "壁仕様 Ｇ"
        End If
        If sender.tag + KirikaeNO - 1 = 27 Then
            Label壁仕設複写.Text = "壁仕様 Ｈ"
        End If
        If sender.tag + KirikaeNO - 1 = 28 Then
            ' Tag 9 with KirikaeNO 20 gives 29, index 28, shown as Ｉ. Row 28 of KabeYoso and
            ' Radio壁複仕様I belong to that source.
            Label壁仕設複写.Text = "壁仕様 Ｉ"
        End If
        If sender.tag + KirikaeNO - 1 = 29 Then
            Label壁仕設複写.Text = "壁仕様 Ｊ"
        End If
        If sender.tag + KirikaeNO - 1 = 30 Then
            Label壁仕設複写.Text = "壁仕様 Ｋ"
        End If
        If sender.tag + KirikaeNO - 1 = 31 Then
            Label壁仕設複写.Text = "壁仕様 Ｌ"
        End If
        If sender.tag + KirikaeNO - 1 = 32 Then
            Label壁仕設複写.Text = "壁仕様 Ｍ"
        End If
        If sender.tag + KirikaeNO - 1 = 33 Then
            Label壁仕設複写.Text = "壁仕様 Ｎ"
        End If
        If sender.tag + KirikaeNO - 1 = 34 Then
            ' The letters follow the index in order, so index 34 is the fifteenth letter, Ｏ, and
            ' its row is 34.
            Label壁仕設複写.Text = "壁仕様 Ｏ"
        End If
        If sender.tag + KirikaeNO - 1 = 35 Then
            Label壁仕設複写.Text = "壁仕様 Ｐ"
        End If
        If sender.tag + KirikaeNO - 1 = 36 Then
            Label壁仕設複写.Text = "壁仕様 Ｑ"
        End If
        If sender.tag + KirikaeNO - 1 = 37 Then
            Label壁仕設複写.Text = "壁仕様 Ｒ"
        End If
        If sender.tag + KirikaeNO - 1 = 38 Then
            Label壁仕設複写.Text = "壁仕様 Ｓ"
        End If
        If sender.tag + KirikaeNO - 1 = 39 Then
            ' Tag 20 with KirikaeNO 20 gives 40, index 39, the last index that matches. A sum of
            ' 41 or more, or 0 or less, leaves the label unchanged, but the panel is still set up
            ' and opened below.
            Label壁仕設複写.Text = "壁仕様 Ｔ"
        End If

        'ハンドル解除
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        表示２ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' The menus and these groups are disabled together so that only the copy panel can be
        ' used. Nothing in this method turns them back on.
        GroupBox1.Enabled = False
        ' GroupBox2 is disabled before DoEvents runs, together with GroupBox1, so both already
        ' appear disabled while queued messages are handled.
        GroupBox2.Enabled = False
        ' Lets the disabled menus and groups repaint before the longer setup below runs. Input
        ' still in the queue reaches these controls only after they are disabled.
        Application.DoEvents()

        '処理中状態表示
        Panel入力状態.Enabled = False
        ' These three controls are disabled only after DoEvents. Their disabled look is therefore
        ' painted once control returns to the message loop, along with the copy panel.
        ToolStrip1.Enabled = False
        ' As with the menus, nothing here enables TabControl1 again. Whatever closes the copy
        ' panel has to restore it, together with the other controls disabled in this method.
        TabControl1.Enabled = False

        ' GroupBox38 is hidden, not just disabled, and this method does not make it visible again.
        GroupBox38.Visible = False
        ' Every radio is cleared on each open, so no target from an earlier copy starts out
        ' selected.
        Radio壁複仕様01.Checked = False
        ' Setting Checked to False on a radio that was checked raises its CheckedChanged event.
        ' Any handler attached to these radios runs at this point with the radio unchecked.
        Radio壁複仕様02.Checked = False
        Radio壁複仕様03.Checked = False
        Radio壁複仕様04.Checked = False
        Radio壁複仕様05.Checked = False
        Radio壁複仕様06.Checked = False
        Radio壁複仕様07.Checked = False
        Radio壁複仕様08.Checked = False
        Radio壁複仕様09.Checked = False
        Radio壁複仕様10.Checked = False
        Radio壁複仕様11.Checked = False
        Radio壁複仕様12.Checked = False
        Radio壁複仕様13.Checked = False
        Radio壁複仕様14.Checked = False
        Radio壁複仕様15.Checked = False
        Radio壁複仕様16.Checked = False
        Radio壁複仕様17.Checked = False
        Radio壁複仕様18.Checked = False
        Radio壁複仕様19.Checked = False
        Radio壁複仕様20.Checked = False

        ' The lettered radios A to T are cleared the same way. That gives forty possible targets,
        ' one for each KabeYoso row from 0 to 39.
        Radio壁複仕様A.Checked = False
        Radio壁複仕様B.Checked = False
        Radio壁複仕様C.Checked = False
        Radio壁複仕様D.Checked = False
        Radio壁複仕様E.Checked = False
        Radio壁複仕様F.Checked = False
        Radio壁複仕様G.Checked = False
        Radio壁複仕様H.Checked = False
        Radio壁複仕様I.Checked = False
        Radio壁複仕様J.Checked = False
        Radio壁複仕様K.Checked = False
        Radio壁複仕様L.Checked = False
        Radio壁複仕様M.Checked = False
        Radio壁複仕様N.Checked = False
        Radio壁複仕様O.Checked = False
        Radio壁複仕様P.Checked = False
        Radio壁複仕様Q.Checked = False
        Radio壁複仕様R.Checked = False
        Radio壁複仕様S.Checked = False
        Radio壁複仕様T.Checked = False

        ' A row counts as defined only when column 6 reads above zero. Val gives 0 for empty or
        ' non-numeric text, so such rows are disabled. This block enables every defined row, the
        ' source included. That is why the source is disabled only after it, further down.
        If Val(KabeYoso(0, 6)) > 0 Then
            ' Enabled is set on both branches on every open, not only when it changes. This puts
            ' back a radio that an earlier open disabled as the source.
            Radio壁複仕様01.Enabled = True
            ' The tooltip shows columns 0, 1 and 2 of the row as exterior wall, framing and
            ' interior wall. Radio 01 reads row 0, and each radio after it reads the next row.
            ToolTip2.SetToolTip(Radio壁複仕様01, "外壁：" & KabeYoso(0, 0) & vbCrLf & "軸組：" & KabeYoso(0, 1) & vbCrLf & "内壁：" & KabeYoso(0, 2))
        Else
            ' A row lands here when column 6 is empty, zero, negative or starts with non-numeric
            ' text. Val reads only a leading number, so text such as "2x" gives 2 and the row
            ' counts as defined.
            Radio壁複仕様01.Enabled = False
            ' The tooltip is cleared rather than left alone, so a row that is no longer defined
            ' does not keep text from an earlier open.
            ToolTip2.SetToolTip(Radio壁複仕様01, "")
        End If
        ' Row 1 drives radio 02. The test and the tooltip layout match those for row 0, and only
        ' the row index and the radio change. A change to one block has to be made in all forty.
        If Val(KabeYoso(1, 6)) > 0 Then
            Radio壁複仕様02.Enabled = True
            ' The & operator turns each cell into text, and a cell that is Nothing adds no text.
            ' vbCrLf puts exterior wall, framing and interior wall on three separate tooltip
            ' lines.
            ToolTip2.SetToolTip(Radio壁複仕様02, "外壁：" & KabeYoso(1, 0) & vbCrLf & "軸組：" & KabeYoso(1, 1) & vbCrLf & "内壁：" & KabeYoso(1, 2))
        Else
            Radio壁複仕様02.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様02, "")
        End If
        If Val(KabeYoso(2, 6)) > 0 Then
            Radio壁複仕様03.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様03, "外壁：" & KabeYoso(2, 0) & vbCrLf & "軸組：" & KabeYoso(2, 1) & vbCrLf & "内壁：" & KabeYoso(2, 2))
        Else
            Radio壁複仕様03.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様03, "")
        End If
        If Val(KabeYoso(3, 6)) > 0 Then
            Radio壁複仕様04.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様04, "外壁：" & KabeYoso(3, 0) & vbCrLf & "軸組：" & KabeYoso(3, 1) & vbCrLf & "内壁：" & KabeYoso(3, 2))
        Else
            Radio壁複仕様04.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様04, "")
        End If
        ' Row 4 belongs to radio 05. Its tooltip is replaced on every open, so it always shows the
        ' current contents of columns 0 to 2.
        If Val(KabeYoso(4, 6)) > 0 Then
            Radio壁複仕様05.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様05, "外壁：" & KabeYoso(4, 0) & vbCrLf & "軸組：" & KabeYoso(4, 1) & vbCrLf & "内壁：" & KabeYoso(4, 2))
        Else
            Radio壁複仕様05.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様05, "")
        End If
        If Val(KabeYoso(5, 6)) > 0 Then
            Radio壁複仕様06.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様06, "外壁：" & KabeYoso(5, 0) & vbCrLf & "軸組：" & KabeYoso(5, 1) & vbCrLf & "内壁：" & KabeYoso(5, 2))
        Else
            Radio壁複仕様06.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様06, "")
        End If
        ' Row 6 feeds radio 07. The row number is always the radio number minus one, the same
        ' shift as between KabeShiyoSentaku and its row.
        If Val(KabeYoso(6, 6)) > 0 Then
            Radio壁複仕様07.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様07, "外壁：" & KabeYoso(6, 0) & vbCrLf & "軸組：" & KabeYoso(6, 1) & vbCrLf & "内壁：" & KabeYoso(6, 2))
        Else
            Radio壁複仕様07.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様07, "")
        End If
        If Val(KabeYoso(7, 6)) > 0 Then
            Radio壁複仕様08.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様08, "外壁：" & KabeYoso(7, 0) & vbCrLf & "軸組：" & KabeYoso(7, 1) & vbCrLf & "内壁：" & KabeYoso(7, 2))
        Else
            Radio壁複仕様08.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様08, "")
        End If
        If Val(KabeYoso(8, 6)) > 0 Then
            Radio壁複仕様09.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様09, "外壁：" & KabeYoso(8, 0) & vbCrLf & "軸組：" & KabeYoso(8, 1) & vbCrLf & "内壁：" & KabeYoso(8, 2))
        Else
            Radio壁複仕様09.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様09, "")
        End If
        If Val(KabeYoso(9, 6)) > 0 Then
            Radio壁複仕様10.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様10, "外壁：" & KabeYoso(9, 0) & vbCrLf & "軸組：" & KabeYoso(9, 1) & vbCrLf & "内壁：" & KabeYoso(9, 2))
        Else
            Radio壁複仕様10.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様10, "")
        End If
        ' Row 10 belongs to radio 11. If the source is 11, this line first enables the radio when
        ' the row is defined, and the source block below then disables it.
        If Val(KabeYoso(10, 6)) > 0 Then
            Radio壁複仕様11.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様11, "外壁：" & KabeYoso(10, 0) & vbCrLf & "軸組：" & KabeYoso(10, 1) & vbCrLf & "内壁：" & KabeYoso(10, 2))
        Else
            Radio壁複仕様11.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様11, "")
        End If
        If Val(KabeYoso(11, 6)) > 0 Then
            Radio壁複仕様12.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様12, "外壁：" & KabeYoso(11, 0) & vbCrLf & "軸組：" & KabeYoso(11, 1) & vbCrLf & "内壁：" & KabeYoso(11, 2))
        Else
            Radio壁複仕様12.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様12, "")
        End If
        ' Row 12 belongs to radio 13. A row whose column 6 is cleared between opens becomes
        ' disabled here on the next open, and its tooltip is emptied.
        If Val(KabeYoso(12, 6)) > 0 Then
            Radio壁複仕様13.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様13, "外壁：" & KabeYoso(12, 0) & vbCrLf & "軸組：" & KabeYoso(12, 1) & vbCrLf & "内壁：" & KabeYoso(12, 2))
        Else
            Radio壁複仕様13.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様13, "")
        End If
        If Val(KabeYoso(13, 6)) > 0 Then
            Radio壁複仕様14.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様14, "外壁：" & KabeYoso(13, 0) & vbCrLf & "軸組：" & KabeYoso(13, 1) & vbCrLf & "内壁：" & KabeYoso(13, 2))
        Else
            Radio壁複仕様14.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様14, "")
        End If
        If Val(KabeYoso(14, 6)) > 0 Then
            Radio壁複仕様15.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様15, "外壁：" & KabeYoso(14, 0) & vbCrLf & "軸組：" & KabeYoso(14, 1) & vbCrLf & "内壁：" & KabeYoso(14, 2))
        Else
            Radio壁複仕様15.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様15, "")
        End If
        If Val(KabeYoso(15, 6)) > 0 Then
            Radio壁複仕様16.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様16, "外壁：" & KabeYoso(15, 0) & vbCrLf & "軸組：" & KabeYoso(15, 1) & vbCrLf & "内壁：" & KabeYoso(15, 2))
        Else
            Radio壁複仕様16.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様16, "")
        End If
        ' Row 16 feeds radio 17. Only column 6 decides whether the radio is enabled; columns 0 to
        ' 2 can hold text even for a row that is treated as undefined.
        If Val(KabeYoso(16, 6)) > 0 Then
            Radio壁複仕様17.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様17, "外壁：" & KabeYoso(16, 0) & vbCrLf & "軸組：" & KabeYoso(16, 1) & vbCrLf & "内壁：" & KabeYoso(16, 2))
        Else
            Radio壁複仕様17.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様17, "")
        End If
        If Val(KabeYoso(17, 6)) > 0 Then
            Radio壁複仕様18.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様18, "外壁：" & KabeYoso(17, 0) & vbCrLf & "軸組：" & KabeYoso(17, 1) & vbCrLf & "内壁：" & KabeYoso(17, 2))
        Else
            Radio壁複仕様18.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様18, "")
        End If
        If Val(KabeYoso(18, 6)) > 0 Then
            Radio壁複仕様19.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様19, "外壁：" & KabeYoso(18, 0) & vbCrLf & "軸組：" & KabeYoso(18, 1) & vbCrLf & "内壁：" & KabeYoso(18, 2))
        Else
            Radio壁複仕様19.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様19, "")
        End If
        ' Row 19 and radio 20 end the numbered half. The next block moves on to the lettered
        ' radios with no gap in the row numbers.
        If Val(KabeYoso(19, 6)) > 0 Then
            Radio壁複仕様20.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様20, "外壁：" & KabeYoso(19, 0) & vbCrLf & "軸組：" & KabeYoso(19, 1) & vbCrLf & "内壁：" & KabeYoso(19, 2))
        Else
            Radio壁複仕様20.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様20, "")
        End If

        ' Rows 20 to 39 belong to the lettered radios A to T. The row is always the radio's
        ' position minus one, counting 01 as position 1 and A as position 21.
        If Val(KabeYoso(20, 6)) > 0 Then
            ' If the source is number 21, this line may enable A, and the source block below
            ' disables it again. This section therefore has to run before that block.
            Radio壁複仕様A.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様A, "外壁：" & KabeYoso(20, 0) & vbCrLf & "軸組：" & KabeYoso(20, 1) & vbCrLf & "内壁：" & KabeYoso(20, 2))
        Else
            Radio壁複仕様A.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様A, "")
        End If
        If Val(KabeYoso(21, 6)) > 0 Then
            Radio壁複仕様B.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様B, "外壁：" & KabeYoso(21, 0) & vbCrLf & "軸組：" & KabeYoso(21, 1) & vbCrLf & "内壁：" & KabeYoso(21, 2))
        Else
            Radio壁複仕様B.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様B, "")
        End If
        If Val(KabeYoso(22, 6)) > 0 Then
            Radio壁複仕様C.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様C, "外壁：" & KabeYoso(22, 0) & vbCrLf & "軸組：" & KabeYoso(22, 1) & vbCrLf & "内壁：" & KabeYoso(22, 2))
        Else
            Radio壁複仕様C.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様C, "")
        End If
        If Val(KabeYoso(23, 6)) > 0 Then
            Radio壁複仕様D.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様D, "外壁：" & KabeYoso(23, 0) & vbCrLf & "軸組：" & KabeYoso(23, 1) & vbCrLf & "内壁：" & KabeYoso(23, 2))
        Else
            Radio壁複仕様D.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様D, "")
        End If
        If Val(KabeYoso(24, 6)) > 0 Then
            Radio壁複仕様E.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様E, "外壁：" & KabeYoso(24, 0) & vbCrLf & "軸組：" & KabeYoso(24, 1) & vbCrLf & "内壁：" & KabeYoso(24, 2))
        Else
            Radio壁複仕様E.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様E, "")
        End If
        ' Row 25 belongs to radio F. Its position counted from A is 6, and 20 + 6 - 1 = 25 gives
        ' the row.
        If Val(KabeYoso(25, 6)) > 0 Then
            Radio壁複仕様F.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様F, "外壁：" & KabeYoso(25, 0) & vbCrLf & "軸組：" & KabeYoso(25, 1) & vbCrLf & "内壁：" & KabeYoso(25, 2))
        Else
            Radio壁複仕様F.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様F, "")
        End If
        If Val(KabeYoso(26, 6)) > 0 Then
            Radio壁複仕様G.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様G, "外壁：" & KabeYoso(26, 0) & vbCrLf & "軸組：" & KabeYoso(26, 1) & vbCrLf & "内壁：" & KabeYoso(26, 2))
        Else
            Radio壁複仕様G.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様G, "")
        End If
        If Val(KabeYoso(27, 6)) > 0 Then
            Radio壁複仕様H.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様H, "外壁：" & KabeYoso(27, 0) & vbCrLf & "軸組：" & KabeYoso(27, 1) & vbCrLf & "内壁：" & KabeYoso(27, 2))
        Else
            Radio壁複仕様H.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様H, "")
        End If
        If Val(KabeYoso(28, 6)) > 0 Then
            Radio壁複仕様I.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様I, "外壁：" & KabeYoso(28, 0) & vbCrLf & "軸組：" & KabeYoso(28, 1) & vbCrLf & "内壁：" & KabeYoso(28, 2))
        Else
            Radio壁複仕様I.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様I, "")
        End If
        If Val(KabeYoso(29, 6)) > 0 Then
            Radio壁複仕様J.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様J, "外壁：" & KabeYoso(29, 0) & vbCrLf & "軸組：" & KabeYoso(29, 1) & vbCrLf & "内壁：" & KabeYoso(29, 2))
        Else
            Radio壁複仕様J.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様J, "")
        End If
        ' Row 30 feeds radio K. The same row would be the source for KabeShiyoSentaku 31.
        If Val(KabeYoso(30, 6)) > 0 Then
            Radio壁複仕様K.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様K, "外壁：" & KabeYoso(30, 0) & vbCrLf & "軸組：" & KabeYoso(30, 1) & vbCrLf & "内壁：" & KabeYoso(30, 2))
        Else
            Radio壁複仕様K.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様K, "")
        End If
        If Val(KabeYoso(31, 6)) > 0 Then
            Radio壁複仕様L.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様L, "外壁：" & KabeYoso(31, 0) & vbCrLf & "軸組：" & KabeYoso(31, 1) & vbCrLf & "内壁：" & KabeYoso(31, 2))
        Else
            Radio壁複仕様L.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様L, "")
        End If
        If Val(KabeYoso(32, 6)) > 0 Then
            Radio壁複仕様M.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様M, "外壁：" & KabeYoso(32, 0) & vbCrLf & "軸組：" & KabeYoso(32, 1) & vbCrLf & "内壁：" & KabeYoso(32, 2))
        Else
            Radio壁複仕様M.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様M, "")
        End If
        If Val(KabeYoso(33, 6)) > 0 Then
            Radio壁複仕様N.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様N, "外壁：" & KabeYoso(33, 0) & vbCrLf & "軸組：" & KabeYoso(33, 1) & vbCrLf & "内壁：" & KabeYoso(33, 2))
        Else
            Radio壁複仕様N.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様N, "")
        End If
        If Val(KabeYoso(34, 6)) > 0 Then
            Radio壁複仕様O.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様O, "外壁：" & KabeYoso(34, 0) & vbCrLf & "軸組：" & KabeYoso(34, 1) & vbCrLf & "内壁：" & KabeYoso(34, 2))
        Else
            Radio壁複仕様O.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様O, "")
        End If
        ' Row 35 belongs to radio P. It is enabled only while Val of its column 6 is above zero.
        If Val(KabeYoso(35, 6)) > 0 Then
            Radio壁複仕様P.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様P, "外壁：" & KabeYoso(35, 0) & vbCrLf & "軸組：" & KabeYoso(35, 1) & vbCrLf & "内壁：" & KabeYoso(35, 2))
        Else
            Radio壁複仕様P.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様P, "")
        End If
        If Val(KabeYoso(36, 6)) > 0 Then
            Radio壁複仕様Q.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様Q, "外壁：" & KabeYoso(36, 0) & vbCrLf & "軸組：" & KabeYoso(36, 1) & vbCrLf & "内壁：" & KabeYoso(36, 2))
        Else
            Radio壁複仕様Q.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様Q, "")
        End If
        If Val(KabeYoso(37, 6)) > 0 Then
            Radio壁複仕様R.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様R, "外壁：" & KabeYoso(37, 0) & vbCrLf & "軸組：" & KabeYoso(37, 1) & vbCrLf & "内壁：" & KabeYoso(37, 2))
        Else
            Radio壁複仕様R.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様R, "")
        End If
        If Val(KabeYoso(38, 6)) > 0 Then
            Radio壁複仕様S.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様S, "外壁：" & KabeYoso(38, 0) & vbCrLf & "軸組：" & KabeYoso(38, 1) & vbCrLf & "内壁：" & KabeYoso(38, 2))
        Else
            Radio壁複仕様S.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様S, "")
        End If
        ' Row 39 is the last row read. KabeYoso needs at least rows 0 to 39 and columns 0 to 6, or
        ' these reads raise an index error during setup.
        If Val(KabeYoso(39, 6)) > 0 Then
            Radio壁複仕様T.Enabled = True
            ToolTip2.SetToolTip(Radio壁複仕様T, "外壁：" & KabeYoso(39, 0) & vbCrLf & "軸組：" & KabeYoso(39, 1) & vbCrLf & "内壁：" & KabeYoso(39, 2))
        Else
            Radio壁複仕様T.Enabled = False
            ToolTip2.SetToolTip(Radio壁複仕様T, "")
        End If

        'コピー元は選択不能とする
        If KabeShiyoSentaku = 1 Then Radio壁複仕様01.Enabled = False
        ' The source number is one above its row, so number 2 disables radio 02 (row 1). The
        ' source cannot be picked as a target even when it is defined.
        If KabeShiyoSentaku = 2 Then Radio壁複仕様02.Enabled = False
        ' These checks test the stored KabeShiyoSentaku, not the label sum. The two agree because
        ' KabeShiyoSentaku was set from the same Tag and KirikaeNO at the start. At most one line
        ' fires, and a number outside 1 to 40 disables no radio.
        If KabeShiyoSentaku = 3 Then Radio壁複仕様03.Enabled = False
        If KabeShiyoSentaku = 4 Then Radio壁複仕様04.Enabled = False
        If KabeShiyoSentaku = 5 Then Radio壁複仕様05.Enabled = False
        If KabeShiyoSentaku = 6 Then Radio壁複仕様06.Enabled = False
        If KabeShiyoSentaku = 7 Then Radio壁複仕様07.Enabled = False
        If KabeShiyoSentaku = 8 Then Radio壁複仕様08.Enabled = False
        If KabeShiyoSentaku = 9 Then Radio壁複仕様09.Enabled = False
        If KabeShiyoSentaku = 10 Then Radio壁複仕様10.Enabled = False
        If KabeShiyoSentaku = 11 Then Radio壁複仕様11.Enabled = False
        If KabeShiyoSentaku = 12 Then Radio壁複仕様12.Enabled = False
        If KabeShiyoSentaku = 13 Then Radio壁複仕様13.Enabled = False
        If KabeShiyoSentaku = 14 Then Radio壁複仕様14.Enabled = False
        If KabeShiyoSentaku = 15 Then Radio壁複仕様15.Enabled = False
        If KabeShiyoSentaku = 16 Then Radio壁複仕様16.Enabled = False
        If KabeShiyoSentaku = 17 Then Radio壁複仕様17.Enabled = False
        If KabeShiyoSentaku = 18 Then Radio壁複仕様18.Enabled = False
        If KabeShiyoSentaku = 19 Then Radio壁複仕様19.Enabled = False
        If KabeShiyoSentaku = 20 Then Radio壁複仕様20.Enabled = False

        ' Numbers 21 to 40 map to A to T, the same shift by one as the label checks above: 21
        ' gives A, which reads row 20.
        If KabeShiyoSentaku = 21 Then Radio壁複仕様A.Enabled = False
        ' Number 22 disables B, whose data is row 21. B stays disabled whatever its column 6
        ' holds.
        If KabeShiyoSentaku = 22 Then Radio壁複仕様B.Enabled = False
        If KabeShiyoSentaku = 23 Then Radio壁複仕様C.Enabled = False
        If KabeShiyoSentaku = 24 Then Radio壁複仕様D.Enabled = False
        If KabeShiyoSentaku = 25 Then Radio壁複仕様E.Enabled = False
        If KabeShiyoSentaku = 26 Then Radio壁複仕様F.Enabled = False
        If KabeShiyoSentaku = 27 Then Radio壁複仕様G.Enabled = False
        If KabeShiyoSentaku = 28 Then Radio壁複仕様H.Enabled = False
        If KabeShiyoSentaku = 29 Then Radio壁複仕様I.Enabled = False
        If KabeShiyoSentaku = 30 Then Radio壁複仕様J.Enabled = False
        If KabeShiyoSentaku = 31 Then Radio壁複仕様K.Enabled = False
        If KabeShiyoSentaku = 32 Then Radio壁複仕様L.Enabled = False
        If KabeShiyoSentaku = 33 Then Radio壁複仕様M.Enabled = False
        If KabeShiyoSentaku = 34 Then Radio壁複仕様N.Enabled = False
        If KabeShiyoSentaku = 35 Then Radio壁複仕様O.Enabled = False
        If KabeShiyoSentaku = 36 Then Radio壁複仕様P.Enabled = False
        If KabeShiyoSentaku = 37 Then Radio壁複仕様Q.Enabled = False
        If KabeShiyoSentaku = 38 Then Radio壁複仕様R.Enabled = False
        If KabeShiyoSentaku = 39 Then Radio壁複仕様S.Enabled = False
        ' Number 40 is the highest one handled. It matches Tag 20 with KirikaeNO 20 and disables
        ' T, row 39.
        If KabeShiyoSentaku = 40 Then Radio壁複仕様T.Enabled = False
        ' FlatStyle is set to Standard on all forty radios, whether or not they are enabled. Each
        ' open therefore starts from the same look, whatever style the radios had before.
        Radio壁複仕様01.FlatStyle = FlatStyle.Standard
        Radio壁複仕様02.FlatStyle = FlatStyle.Standard
        Radio壁複仕様03.FlatStyle = FlatStyle.Standard
        Radio壁複仕様04.FlatStyle = FlatStyle.Standard
        Radio壁複仕様05.FlatStyle = FlatStyle.Standard
        Radio壁複仕様06.FlatStyle = FlatStyle.Standard
        Radio壁複仕様07.FlatStyle = FlatStyle.Standard
        Radio壁複仕様08.FlatStyle = FlatStyle.Standard
        Radio壁複仕様09.FlatStyle = FlatStyle.Standard
        Radio壁複仕様10.FlatStyle = FlatStyle.Standard
        Radio壁複仕様11.FlatStyle = FlatStyle.Standard
        Radio壁複仕様12.FlatStyle = FlatStyle.Standard
        Radio壁複仕様13.FlatStyle = FlatStyle.Standard
        Radio壁複仕様14.FlatStyle = FlatStyle.Standard
        Radio壁複仕様15.FlatStyle = FlatStyle.Standard
        Radio壁複仕様16.FlatStyle = FlatStyle.Standard
        Radio壁複仕様17.FlatStyle = FlatStyle.Standard
        Radio壁複仕様18.FlatStyle = FlatStyle.Standard
        Radio壁複仕様19.FlatStyle = FlatStyle.Standard
        Radio壁複仕様20.FlatStyle = FlatStyle.Standard
        ' The lettered radios get the same reset. These lines do not depend on one another, so
        ' their order has no effect.
        Radio壁複仕様A.FlatStyle = FlatStyle.Standard
        Radio壁複仕様B.FlatStyle = FlatStyle.Standard
        Radio壁複仕様C.FlatStyle = FlatStyle.Standard
        Radio壁複仕様D.FlatStyle = FlatStyle.Standard
        Radio壁複仕様E.FlatStyle = FlatStyle.Standard
        Radio壁複仕様F.FlatStyle = FlatStyle.Standard
        Radio壁複仕様G.FlatStyle = FlatStyle.Standard
        Radio壁複仕様H.FlatStyle = FlatStyle.Standard
        Radio壁複仕様I.FlatStyle = FlatStyle.Standard
        Radio壁複仕様J.FlatStyle = FlatStyle.Standard
        Radio壁複仕様K.FlatStyle = FlatStyle.Standard
        Radio壁複仕様L.FlatStyle = FlatStyle.Standard
        Radio壁複仕様M.FlatStyle = FlatStyle.Standard
        Radio壁複仕様N.FlatStyle = FlatStyle.Standard
        Radio壁複仕様O.FlatStyle = FlatStyle.Standard
        Radio壁複仕様P.FlatStyle = FlatStyle.Standard
        Radio壁複仕様Q.FlatStyle = FlatStyle.Standard
        Radio壁複仕様R.FlatStyle = FlatStyle.Standard
        Radio壁複仕様S.FlatStyle = FlatStyle.Standard
        ' T is the last radio reset. After this all forty radios are unchecked and in standard
        ' style, and each is enabled or disabled by its row and by the source test.
        Radio壁複仕様T.FlatStyle = FlatStyle.Standard

        ' The target starts out equal to the source. Since that radio was disabled above and every
        ' radio is unchecked, the value stays the source until something else sets it.
        CopySaki = KabeShiyoSentaku 'コピー先=コピー元
        '壁選択枠用
        Panel壁仕様複写.Visible = True

    End Sub

End Class
