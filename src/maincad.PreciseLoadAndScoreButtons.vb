' Event handlers on the main form for the precise-load settings panel, the live subtotals of the
' warehouse load table, the diagnosis option checkboxes, and the overlay panels for the
' upper-structure score and the calculation-content summary. Opening an overlay disables the menu
' items, GroupBox1, GroupBox2, Panel入力状態, ToolStrip1 and TabControl1, and each close path
' re-enables them before hiding the panel. When closing, the history menu is enabled only if
' KOJIFOLDACount > 0, and 表示２ only if KanaKeisanCHK = 1. Settings changes set HozonCHK and most
' call HanteiSaikeisan. The precise-load OK path copies control texts into Sekoreikaju at fixed
' indexes, including label subtotals that the TextChanged handlers keep current.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "精密荷重設定部"
    ''' <summary>
    ''' Shared by two buttons and branches on each button's Tag. Tag 1 validates the inputs, commits
    ''' them and recalculates. Tag 2 only warns about the building-type mismatch. Any other Tag
    ''' skips the Select and goes straight to re-enabling the UI. An Exit Sub anywhere in the
    ''' validation leaves the panel open and the rest of the form still disabled.
    ''' </summary>
    Private Sub Button精密荷設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button精密荷キャンセル.Click, Button精密荷設定.Click

        Dim target As String = ""

        ' Tag is read late-bound as Object, so a numeric Tag and a string Tag such as "1" both
        ' match Case 1 through VB's comparison rules.
        Select Case sender.tag
            Case 1
                ' Compares the building specification with the working load type chosen in the
                ' panel, not with the committed one. Answering No keeps the panel open so the user
                ' can correct it.
                If YaneSyurui <> WYaneSyuruiKaju Then
                    If MessageBox.Show("建物仕様と建物荷重が一致していません。" + Chr(13) + Chr(13) + _
                                        "このまま設定・終了しても、よろしいですか？", "建物仕様と建物荷重", _
                                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                        MessageBoxDefaultButton.Button1) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
                '階高さチェック.

                If Val(Text精密１階高.Text) > 5 Or Val(Text精密２階高.Text) > 5 Or Val(Text精密３階高.Text) > 5 Then
                    ' Val takes only the leading number, so "5.2" triggers the warning, and blank
                    ' or non-numeric text counts as 0. All three heights are tested whatever the
                    ' storey count.
                    If MessageBox.Show("入力された階高が、5mを超えています。" + Chr(13) + Chr(13) + _
                         "このまま設定・終了しても、よろしいですか？", "確認", MessageBoxButtons.YesNo, _
                         MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If

                '建物種類
                If Label精密設定荷.Text = "" Then
                    ' An empty label means no building type was picked. The type button loses its
                    ' highlight and nothing is committed.
                    Button基準施行床荷重.BackColor = Color.FromKnownColor(KnownColor.Control)
                    MessageBox.Show("「建物種類」が選択されていません。", "注意", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation, _
                        MessageBoxDefaultButton.Button1)
                    Exit Sub
                Else
                    ' The light cyan colour marks the building type as set. The working value is
                    ' then committed to YaneSyuruiKaju. Only 0, 1 and 2 have captions, and any
                    ' other value leaves Label建物荷重 unchanged.
                    Button基準施行床荷重.BackColor = Color.FromArgb(192, 255, 255)
                    YaneSyuruiKaju = WYaneSyuruiKaju
                    If YaneSyuruiKaju = 0 Then
                        Label建物荷重.Text = "軽い建物"
                    ElseIf YaneSyuruiKaju = 1 Then
                        Label建物荷重.Text = "重い建物"
                    ElseIf YaneSyuruiKaju = 2 Then
                        Label建物荷重.Text = "非常重建物"
                    End If
                End If

                '階高.
                If Kaidate = 0 Then
                    ' Kaidate selects how many height boxes must be filled: 0 needs floor 1, 1
                    ' needs floors 1–2, and 2 needs floors 1–3. Any other Kaidate value skips this
                    ' check.
                    If Text精密１階高.Text = "" Then GoTo NashiKaidaka
                ElseIf Kaidate = 1 Then
                    If Text精密１階高.Text = "" Or Text精密２階高.Text = "" Then GoTo NashiKaidaka
                ElseIf Kaidate = 2 Then
                    If Text精密１階高.Text = "" Or Text精密２階高.Text = "" Or Text精密３階高.Text = "" Then GoTo NashiKaidaka
                End If
                ' Jumps over the error block when the required heights are present.
                GoTo HanteiKaidaka
NashiKaidaka:
                MessageBox.Show("階高が入力されていません。", "注意", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation, _
                                    MessageBoxDefaultButton.Button1)
                Exit Sub
HanteiKaidaka:
                '荷重入力.

                If Kaidate = 0 Then
                Else
                    ' For multi-storey buildings the floor-2 table fails only when all seven boxes
                    ' are blank, so one filled box is enough. The floor-1 table is never tested
                    ' here.
                    If Text精荷設２階１.Text = "" And Text精荷設２階２.Text = "" And Text精荷設２階３.Text = "" And Text精荷設２階４.Text = "" And Text精荷設２階５.Text = "" And Text精荷設２階６.Text = "" And Text精荷設２階７.Text = "" Then GoTo NashiKaju
                    If Kaidate = 1 Then GoTo HanteiKaju
                    If Text精荷設３階１.Text = "" And Text精荷設３階２.Text = "" And Text精荷設３階３.Text = "" And Text精荷設３階４.Text = "" And Text精荷設３階５.Text = "" And Text精荷設３階６.Text = "" And Text精荷設３階７.Text = "" Then GoTo NashiKaju
                    If Kaidate = 2 Then GoTo HanteiKaju
                    ' Any non-zero Kaidate other than 1 or 2 falls through to the "load table
                    ' missing" message.
                    GoTo NashiKaju
                End If
                ' Reached only when Kaidate = 0, which needs no load table.
                GoTo HanteiKaju
NashiKaju:
                MessageBox.Show("荷重表が入力されていません。" + Chr(13) + Chr(13) + _
                                    "再度、「建物種類」のボタンを押すと、" + Chr(13) + _
                                    "入力されます。", "注意", MessageBoxButtons.OK, _
                                    MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
HanteiKaju:
                ' KakuMensekiKeisan mirrors the checkbox that enables the per-floor area inputs
                ' stored at indexes 28–43.
                If Check精層面直入.Checked = False Then
                    KakuMensekiKeisan = False
                Else
                    KakuMensekiKeisan = True
                End If
                ' Sekoreikaju holds raw text, not numbers. Indexes 3–5 are the storey heights.
                ' Items 1–5 of each floor go to 6–10, 11–15 and 16–20, and items 6–7 go to 22–27.
                ' Index 21 is the shear entry, 28–43 are the area boxes, and 52–66 are the label
                ' subtotals. Indexes 44–51 are not written here.
                Sekoreikaju(3) = Text精密１階高.Text
                Sekoreikaju(4) = Text精密２階高.Text
                Sekoreikaju(5) = Text精密３階高.Text
                Sekoreikaju(6) = Text精荷設１階１.Text
                Sekoreikaju(7) = Text精荷設１階２.Text
                Sekoreikaju(8) = Text精荷設１階３.Text
                Sekoreikaju(9) = Text精荷設１階４.Text
                Sekoreikaju(10) = Text精荷設１階５.Text
                Sekoreikaju(11) = Text精荷設２階１.Text
                Sekoreikaju(12) = Text精荷設２階２.Text
                Sekoreikaju(13) = Text精荷設２階３.Text
                Sekoreikaju(14) = Text精荷設２階４.Text
                Sekoreikaju(15) = Text精荷設２階５.Text
                Sekoreikaju(16) = Text精荷設３階１.Text
                Sekoreikaju(17) = Text精荷設３階２.Text
                Sekoreikaju(18) = Text精荷設３階３.Text
                Sekoreikaju(19) = Text精荷設３階４.Text
                Sekoreikaju(20) = Text精荷設３階５.Text
                Sekoreikaju(21) = Text精密荷せん断.Text
                Sekoreikaju(22) = Text精荷設１階６.Text
                Sekoreikaju(23) = Text精荷設１階７.Text
                Sekoreikaju(24) = Text精荷設２階６.Text
                Sekoreikaju(25) = Text精荷設２階７.Text
                Sekoreikaju(26) = Text精荷設３階６.Text
                Sekoreikaju(27) = Text精荷設３階７.Text
                Sekoreikaju(28) = Text精１階面直１.Text
                Sekoreikaju(29) = Text精１階面直２.Text
                Sekoreikaju(30) = Text精１階面直３.Text
                Sekoreikaju(31) = Text精１階面直４.Text
                Sekoreikaju(32) = Text精１層面直１.Text
                Sekoreikaju(33) = Text精１層面直２.Text
                Sekoreikaju(34) = Text精１層面直３.Text
                Sekoreikaju(35) = Text精１層面直４.Text
                Sekoreikaju(36) = Text精２層面直１.Text
                Sekoreikaju(37) = Text精２層面直２.Text
                Sekoreikaju(38) = Text精２層面直３.Text
                Sekoreikaju(39) = Text精２層面直４.Text
                Sekoreikaju(40) = Text精３層面直１.Text
                Sekoreikaju(41) = Text精３層面直２.Text
                Sekoreikaju(42) = Text精３層面直３.Text
                Sekoreikaju(43) = Text精３層面直４.Text
                ' These labels are the sums built by the TextChanged handlers below. For example,
                ' floor-1 items 2 and 3 of "1.2" and "0.8" store "2.00" at index 53.
                Sekoreikaju(52) = Label精荷設１階１.Text
                Sekoreikaju(53) = Label精荷設１階２.Text
                Sekoreikaju(54) = Label精荷設１階３.Text
                Sekoreikaju(55) = Label精荷設２階１.Text
                Sekoreikaju(56) = Label精荷設２階２.Text
                Sekoreikaju(57) = Label精荷設２階３.Text
                Sekoreikaju(58) = Label精荷設３階１.Text
                Sekoreikaju(59) = Label精荷設３階２.Text
                Sekoreikaju(60) = Label精荷設３階３.Text
                Sekoreikaju(61) = Label精荷設１階４.Text
                Sekoreikaju(62) = Label精荷設１階５.Text
                Sekoreikaju(63) = Label精荷設２階４.Text
                Sekoreikaju(64) = Label精荷設２階５.Text
                Sekoreikaju(65) = Label精荷設３階４.Text
                Sekoreikaju(66) = Label精荷設３階５.Text

                ' Runs after every Sekoreikaju entry and KakuMensekiKeisan have been updated, but
                ' before SaikoTakasa is recomputed below.
                HanteiSaikeisan()

                ' Reads the storey reduction values only when the 1.2 multiplier is on. The first
                ' index selects X (0) or Y (1), and the second selects storey 2 or 3. Three-storey
                ' mode reads all four values and two-storey mode reads storey 2 only.
                If KonKozoWarimasi = 1.2 Then
                    If Radio２階建.Checked = True Then
                        SyokiGoseiTeigen(0, 2) = Val(Text精密２階剛Ｘ.Text)
                        SyokiGoseiTeigen(1, 2) = Val(Text精密２階剛Ｙ.Text)

                    ElseIf Radio３階建.Checked = True Then
                        SyokiGoseiTeigen(0, 2) = Val(Text精密２階剛Ｘ.Text)
                        SyokiGoseiTeigen(0, 3) = Val(Text精密３階剛Ｘ.Text)
                        SyokiGoseiTeigen(1, 2) = Val(Text精密２階剛Ｙ.Text)
                        SyokiGoseiTeigen(1, 3) = Val(Text精密３階剛Ｙ.Text)
                    End If
                    ' Any value still zero becomes 0.7, including blank boxes (Val gives 0) and
                    ' the storey-3 entries of a two-storey building. For example, an empty
                    ' Text精密２階剛Ｘ leaves SyokiGoseiTeigen(0, 2) = 0.7.
                    If SyokiGoseiTeigen(0, 2) = 0 Then SyokiGoseiTeigen(0, 2) = 0.7
                    If SyokiGoseiTeigen(0, 3) = 0 Then SyokiGoseiTeigen(0, 3) = 0.7
                    If SyokiGoseiTeigen(1, 2) = 0 Then SyokiGoseiTeigen(1, 2) = 0.7
                    If SyokiGoseiTeigen(1, 3) = 0 Then SyokiGoseiTeigen(1, 3) = 0.7

                End If

                ' Sums the three stored heights, with blanks counting as 0. For example, "2.9",
                ' "2.7" and "" give 5.6.
                SaikoTakasa = Val(Sekoreikaju(3)) + Val(Sekoreikaju(4)) + Val(Sekoreikaju(5))

            ' This path commits nothing. It warns when the specification differs from both the
            ' committed and the working load type.
            Case 2
                If YaneSyurui <> YaneSyuruiKaju And YaneSyurui <> WYaneSyuruiKaju Then
                    If MessageBox.Show("建物仕様と建物荷重が一致していません。" + Chr(13) + Chr(13) + _
                                        "このまま設定・終了しても、よろしいですか？", "建物仕様と建物荷重", _
                                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                        MessageBoxDefaultButton.Button1) = DialogResult.No Then
                        Exit Sub
                    End If
                Else
                    ' Covers a working choice that matches the specification but was never
                    ' committed with the set path, so YaneSyuruiKaju still differs.
                    If YaneSyurui <> YaneSyuruiKaju And YaneSyurui = WYaneSyuruiKaju Then
                        If MessageBox.Show("建物仕様と建物荷重が一致しているように見えますが、設定されていません。" + Chr(13) + Chr(13) + _
                                            "このまま終了しても、よろしいですか？", "建物仕様と建物荷重", _
                                            MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                            MessageBoxDefaultButton.Button1) = DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If
        End Select

        'メニューバー表示可とします.
        ファイルToolStripMenuItem.Enabled = True
        ' The load-history menu is enabled only when KOJIFOLDACount > 0.
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If

        編集ToolStripMenuItem.Enabled = True
        表示ToolStripMenuItem.Enabled = True
        ' 表示２ is enabled only when KanaKeisanCHK = 1.
        If KanaKeisanCHK = 1 Then
            表示２ToolStripMenuItem.Enabled = True
        End If
        印刷ToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True

        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ' Processes pending window messages after the group boxes are re-enabled and before the
        ' remaining containers are.
        System.Windows.Forms.Application.DoEvents()

        Panel入力状態.Enabled = True
        ToolStrip1.Enabled = True
        TabControl1.Enabled = True

        ' Hides the panel and moves focus to Panel設計概要, which ends the overlay.
        Panel精密荷重設定.Visible = False
        Panel設計概要.Select()
    End Sub
#End Region

#Region "精密倉庫荷重設定"
    ''' <summary>
    ''' Any of the seven floor-1 boxes changing recomputes all five subtotals: item 1; items 2+3;
    ''' items 4+5; item 6; item 7. Blank or non-numeric text counts as 0. For example, "1.5" and ""
    ''' in items 4 and 5 give "1.50".
    ''' </summary>
    Private Sub Text精荷設１階_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text精荷設１階７.TextChanged, Text精荷設１階６.TextChanged, Text精荷設１階５.TextChanged, Text精荷設１階４.TextChanged, Text精荷設１階３.TextChanged, Text精荷設１階２.TextChanged, Text精荷設１階１.TextChanged
        Label精荷設１階１.Text = Format(Val(Text精荷設１階１.Text), "0.00")
        Label精荷設１階２.Text = Format(Val(Text精荷設１階２.Text) + Val(Text精荷設１階３.Text), "0.00")
        Label精荷設１階３.Text = Format(Val(Text精荷設１階４.Text) + Val(Text精荷設１階５.Text), "0.00")
        Label精荷設１階４.Text = Format(Val(Text精荷設１階６.Text), "0.00")
        Label精荷設１階５.Text = Format(Val(Text精荷設１階７.Text), "0.00")
    End Sub
    ''' <summary>
    ''' Uses the same five-subtotal grouping as floor 1, applied to the floor-2 boxes.
    ''' </summary>
    Private Sub Text精荷設２階_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text精荷設２階７.TextChanged, Text精荷設２階６.TextChanged, Text精荷設２階５.TextChanged, Text精荷設２階４.TextChanged, Text精荷設２階３.TextChanged, Text精荷設２階２.TextChanged, Text精荷設２階１.TextChanged
        Label精荷設２階１.Text = Format(Val(Text精荷設２階１.Text), "0.00")
        Label精荷設２階２.Text = Format(Val(Text精荷設２階２.Text) + Val(Text精荷設２階３.Text), "0.00")
        Label精荷設２階３.Text = Format(Val(Text精荷設２階４.Text) + Val(Text精荷設２階５.Text), "0.00")
        Label精荷設２階４.Text = Format(Val(Text精荷設２階６.Text), "0.00")
        Label精荷設２階５.Text = Format(Val(Text精荷設２階７.Text), "0.00")
    End Sub
    ''' <summary>
    ''' Uses the same five-subtotal grouping as floor 1, applied to the floor-3 boxes.
    ''' </summary>
    Private Sub Text精荷設３階_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text精荷設３階７.TextChanged, Text精荷設３階６.TextChanged, Text精荷設３階５.TextChanged, Text精荷設３階４.TextChanged, Text精荷設３階３.TextChanged, Text精荷設３階２.TextChanged, Text精荷設３階１.TextChanged
        Label精荷設３階１.Text = Format(Val(Text精荷設３階１.Text), "0.00")
        Label精荷設３階２.Text = Format(Val(Text精荷設３階２.Text) + Val(Text精荷設３階３.Text), "0.00")
        Label精荷設３階３.Text = Format(Val(Text精荷設３階４.Text) + Val(Text精荷設３階５.Text), "0.00")
        Label精荷設３階４.Text = Format(Val(Text精荷設３階６.Text), "0.00")
        Label精荷設３階５.Text = Format(Val(Text精荷設３階７.Text), "0.00")
    End Sub
#End Region

#Region "各種診断法設定部"
#Region "簡易診断部"

#Region "非木造建物診断対象建築物---割増1,2"
    ''' <summary>
    ''' Sets KonKozoWarimasi to exactly 1 or 1.2. The precise-load set path tests for 1.2 when
    ''' deciding whether to read the storey reduction values.
    ''' </summary>
    Private Sub Check非木造割増_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check非木造割増.CheckedChanged
        HozonCHK = True
        If Check非木造割増.Checked = False Then
            KonKozoWarimasi = 1
            Label必耐非木割.Text = "1.0"
        Else
            KonKozoWarimasi = 1.2
            Label必耐非木割.Text = "1.2"
        End If

        HanteiSaikeisan()

    End Sub
#End Region

#Region "900mm未満算定"
    ''' <summary>
    ''' While Saisyo1Chk is True the handler returns before touching HozonCHK or Miman900Chk, so a
    ''' change made then shows no message and is not recorded.
    ''' </summary>
    Private Sub Check９００未満算定_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check９００未満算定.CheckedChanged
        If Saisyo1Chk = True Then Exit Sub

        HozonCHK = True
        If Check９００未満算定.Checked = True Then
            Miman900Chk = True
            MessageBox.Show("壁長さが600mm以上900mm未満でも、" + Chr(13) + _
                "耐力に算定します。" + Chr(13) + Chr(13) + _
                "次の場合、「耐力に加算しない」が基本です。" + Chr(13) + Chr(13) + _
                "筋かい壁の長さ：900mm未満" + Chr(13) + _
                "連続していない面材壁の長さ：600mm未満", "耐力壁の算定", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Miman900Chk = False
            ' When the option is turned off, the message depends on DFRenkabe, the continuous-wall
            ' setting changed elsewhere in the settings dialog.
            If DFRenkabe = False Then
                MessageBox.Show("連続している壁でも、長さが900mm未満の場合、" + Chr(13) + _
                    "耐力に算定しません。" + Chr(13) + Chr(13) + _
                    "変更する場合は、「環境設定」「耐震診断計算」" + Chr(13) + _
                    "「900mm未満の連続壁」を操作します。", "連続壁の算定", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("連続している壁の場合、長さが900mm未満でも、" + Chr(13) + _
                    "耐力に算定します。" + Chr(13) + _
                    "この場合、面材壁が、原則です。" + Chr(13) + Chr(13) + _
                    "変更する場合は、「環境設定」「耐震診断計算」" + Chr(13) + _
                    "「900mm未満の連続壁」を操作します。", "連続壁の算定", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        End If
    End Sub
#End Region

#Region "４m吹抜"
    ''' <summary>
    ''' Copies the checkbox into WYukaSiyoHukinuke, then recalculates.
    ''' </summary>
    Private Sub Check４ｍ吹抜_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check４ｍ吹抜.CheckedChanged
        HozonCHK = True
        If Check４ｍ吹抜.Checked = True Then
            WYukaSiyoHukinuke = True
        Else
            WYukaSiyoHukinuke = False
        End If
        HanteiSaikeisan()
    End Sub
#End Region

#End Region

#Region "精密診断部"

    ''' <summary>
    ''' Unchecking clears and disables all sixteen area boxes, so the next set stores blanks at
    ''' Sekoreikaju 28–43. Checking enables only the boxes for the current Kaidate. 1階面直２–４ and
    ''' 3層面直１/３ are never enabled here, and boxes enabled for a higher storey count are not disabled
    ''' again.
    ''' </summary>
    Private Sub Check精層面直入_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check精層面直入.CheckedChanged
        If Check精層面直入.Checked = False Then
            Text精１階面直１.Text = ""
            Text精１階面直２.Text = ""
            Text精１階面直３.Text = ""
            Text精１階面直４.Text = ""
            Text精１層面直１.Text = ""
            Text精１層面直２.Text = ""
            Text精１層面直３.Text = ""
            Text精１層面直４.Text = ""
            Text精１階面直１.Enabled = False
            Text精１階面直２.Enabled = False
            Text精１階面直３.Enabled = False
            Text精１階面直４.Enabled = False
            Text精１層面直１.Enabled = False
            Text精１層面直２.Enabled = False
            Text精１層面直３.Enabled = False
            Text精１層面直４.Enabled = False
            Text精２層面直１.Text = ""
            Text精２層面直２.Text = ""
            Text精２層面直３.Text = ""
            Text精２層面直４.Text = ""
            Text精３層面直１.Text = ""
            Text精３層面直２.Text = ""
            Text精３層面直３.Text = ""
            Text精３層面直４.Text = ""
            Text精２層面直１.Enabled = False
            Text精２層面直２.Enabled = False
            Text精２層面直３.Enabled = False
            Text精２層面直４.Enabled = False
            Text精３層面直１.Enabled = False
            Text精３層面直２.Enabled = False
            Text精３層面直３.Enabled = False
            Text精３層面直４.Enabled = False
            Button床面積内訳転写.Enabled = False
        Else
            ' The transfer button is enabled only when the required floor-1 area label shows a
            ' positive number.
            If Val(Label精必１階床面.Text) > 0 Then Button床面積内訳転写.Enabled = True

            ' Kaidate 0 enables three boxes, Kaidate 1 enables seven and Kaidate 2 enables eleven.
            ' Any other value enables none.
            If Kaidate = 0 Then
                Text精１階面直１.Enabled = True
                Text精１層面直２.Enabled = True
                Text精１層面直４.Enabled = True
            ElseIf Kaidate = 1 Then
                Text精１階面直１.Enabled = True
                Text精１層面直１.Enabled = True
                Text精１層面直２.Enabled = True
                Text精１層面直３.Enabled = True
                Text精１層面直４.Enabled = True
                Text精２層面直２.Enabled = True
                Text精２層面直４.Enabled = True
            ElseIf Kaidate = 2 Then
                Text精１階面直１.Enabled = True
                Text精１層面直１.Enabled = True
                Text精１層面直２.Enabled = True
                Text精１層面直３.Enabled = True
                Text精１層面直４.Enabled = True
                Text精２層面直１.Enabled = True
                Text精２層面直２.Enabled = True
                Text精２層面直３.Enabled = True
                Text精２層面直４.Enabled = True
                Text精３層面直２.Enabled = True
                Text精３層面直４.Enabled = True
            End If

        End If
    End Sub

#End Region


#End Region

#Region "上部構造評点"
    ''' <summary>
    ''' Disables the rest of the form in the same order the close handler re-enables it, then fills
    ''' and shows the score panel.
    ''' </summary>
    Private Sub Button評点_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button評点.Click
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
        System.Windows.Forms.Application.DoEvents()
        Panel入力状態.Enabled = False
        ToolStrip1.Enabled = False
        TabControl1.Enabled = False

        ' Report type 3 hides two labels and uses a three-band wording with one "1.0 以上"
        ' threshold. Every other type shows the four-band wording, including the 1.0–1.5 range.
        If HokokusyoBango = 3 Then
            Label335.Visible = False
            Label337.Text = "1.0 以上"
            Label340.Visible = False
            Label341.Text = "倒壊・崩壊の可能性が低い"
            Label342.Text = "倒壊・崩壊の可能性がある"
            Label343.Text = "倒壊・崩壊の可能性が高い"
        Else
            Label335.Visible = True
            Label337.Text = "1.0 以上 ～ 1.5 未満"
            Label340.Visible = True
            Label341.Text = "一応倒壊しない"
            Label342.Text = "倒壊する可能性がある"
            Label343.Text = "倒壊する可能性が高い"
        End If

        ' Centres the panel horizontally on the form at a fixed top of 150. For example, a form
        ' width of 1000 and a panel width of 600 give Int(200 - 3) = 197.
        Panel上部構造評点.Left = Int((Me.Width - Panel上部構造評点.Width) / 2 - 3)
        Panel上部構造評点.Top = 150
        Panel上部構造評点.Visible = True
    End Sub

    ''' <summary>
    ''' Reverses Button評点_Click with the same conditional menu rules as the precise-load close path.
    ''' </summary>
    Private Sub Button上部構造戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button上部構造戻る.Click
        Dim target As String = ""

        ファイルToolStripMenuItem.Enabled = True
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If

        編集ToolStripMenuItem.Enabled = True
        表示ToolStripMenuItem.Enabled = True
        If KanaKeisanCHK = 1 Then
            表示２ToolStripMenuItem.Enabled = True
        End If
        印刷ToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        System.Windows.Forms.Application.DoEvents()
        Panel入力状態.Enabled = True
        ToolStrip1.Enabled = True
        TabControl1.Enabled = True

        Panel上部構造評点.Visible = False
        Panel設計概要.Select()
    End Sub
#End Region

#Region "計算内容変更"
    ''' <summary>
    ''' Disables the form, then writes the current wall-calculation options into the summary panel
    ''' as text.
    ''' </summary>
    Private Sub Button計算内容_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button計算内容.Click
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
        System.Windows.Forms.Application.DoEvents()
        Panel入力状態.Enabled = False
        ToolStrip1.Enabled = False
        TabControl1.Enabled = False

        ' Label304 is cleared first because only the Miman900Chk branch fills it.
        Label304.Text = ""
        ' JokaiChk1 chooses the wording for how the storey-based strength reduction factor is
        ' applied.
        If JokaiChk1 = True Then
            Label243.Text = "存在する壁位置の階数で、耐力低減係数を採用する。"
        End If
        If JokaiChk1 = False Then
            Label243.Text = "どの位置の壁でも、階数に応じた耐力低減係数とする。"
        End If
        ' The walls text combines Miman900Chk with DFRenkabe. Button計内変方法 is made visible in both
        ' branches.
        If Miman900Chk = True Then
            Label245.Text = "単独の壁で、長さが600mm以上の場合、耐力を計算する。"
            If DFRenkabe = True Then
                Label304.Text = "600mm未満でも壁が連続している場合、耐力を計算する。"
            Else
                Label304.Text = "600mm未満で壁が連続していても、耐力は計算しない。"
            End If
            Button計内変方法.Visible = True
        Else
            Button計内変方法.Visible = True
            If DFRenkabe = True Then
                Label245.Text = "900mm未満でも壁が連続している場合、耐力を計算する。"
            Else
                Label245.Text = "900mm未満の場合、壁が連続していても耐力として計算しない。"
            End If
        End If

        'Panelの位置設定.
        Panel計算内容変更.Left = Int((Me.Width - Panel計算内容変更.Width) / 2 - 3)
        ' Uses the same centring formula and fixed top of 150 as the score panel.
        Panel計算内容変更.Top = 150

        Panel計算内容変更.Visible = True

    End Sub
#End Region

End Class
