' Sets up one shared dialog in one of several layouts when it loads: wall placement or centroid
' display (1), seismic report entry on tabs (2), grid-line text or coordinate editing (10, 11),
' damping hardware counts (30), or the floor diaphragm ratio list (100). The shared value Sankozu
' picks the layout. The handler first places all group boxes at fixed spots, many of them
' overlapping, and then makes visible only the ones that layout uses. Data comes from module-level
' state such as CadData, LineCount, Kaisu and the saved window positions. While the body runs
' SaisyoDEsu reads True, and at the end it is reset and SankoFormChk is set.
Partial Public Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SaisyoDEsu is held True for the whole body and set back to False on the last line, so
    ''' anything that reads it while the controls are being set sees True.
    ''' </summary>
    Private Sub SankozuSansyo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These counters are used only in layout 30 and are zeroed there before counting; index 0
        ' holds type-1 hardware and index 1 holds type-2 hardware.
        Dim MojiSuu(1) As Object
        Dim Suuti(1) As Object
        Dim i As Integer = 0
        ' The main window's Timer2 is switched off here and is not switched back on in this
        ' handler.
        maincad.Timer2.Enabled = False
        ' The centroid group and the direct-below ratio group share the same corner at (2,3); only
        ' one of them is made visible, by the SetugoKekkaHyoji branch below.
        Group重心剛心.Left = 2
        Group重心剛心.Top = 3
        Group直下率.Left = 2
        Group直下率.Top = 3
        Panel隅部判定表.Left = 2 : Panel隅部判定表.Top = 80
        ' The three corner and floor groups sit side by side at Left 100, 206 and 312 above the
        ' corner judgment panel at Top 80.
        Group隅部両方向.Left = 100 : Group隅部両方向.Top = 3
        Group隅部片方向.Left = 206 : Group隅部片方向.Top = 3
        Group階数.Left = 312 : Group階数.Top = 3

        Panel制震金具表.Left = 2 : Panel制震金具表.Top = 3
        SaisyoDEsu = True

        ' Column 0 of each grid holds the grid-line name and is locked, so only column 1 can be
        ' edited in layouts 10 and 11.
        DataGridView任意Ｘ.Columns(0).ReadOnly = True
        DataGridView任意Ｙ.Columns(0).ReadOnly = True

        Group任意文字Ｘ.Left = 5 : Group任意文字Ｘ.Top = 5
        Group任意文字Ｙ.Left = 304 : Group任意文字Ｙ.Top = 5
        Button設定.Left = 196 : Button設定.Top = 161
        Button戻る.Left = 330 : Button戻る.Top = 161

        Group水平構面仕様.Left = 4 : Group水平構面仕様.Top = 3
        Group水平構面仕様.Width = 768

        ' Sending the tab control to the back keeps the overlapping groups in front of it in the
        ' layouts that do not use tabs.
        TabControl1.SendToBack()
        SuiheiyukaNo = 0

        ' For these layouts a saved position of 0 means none was stored, so the form opens 10 px
        ' right of and 30 px below the main window; otherwise the saved value is used through Val.
        If Sankozu = 1 Or Sankozu = 10 Or Sankozu = 11 Or Sankozu = 30 Then
            If SankozuGamen(0) = 0 Then
                Me.Left = maincad.Left + 10
            Else
                Me.Left = Val(SankozuGamen(0))
            End If

            If SankozuGamen(1) = 0 Then
                Me.Top = maincad.Top + 30
            Else
                Me.Top = Val(SankozuGamen(1))
            End If
        ElseIf Sankozu = 100 Then


            ' Layout 100 keeps its position in row 12 of KoFormSettei, with the same rule that 0
            ' means no saved value.
            If KoFormSettei(12, 0) = 0 Then
                Me.Left = maincad.Left + 10
            Else
                Me.Left = KoFormSettei(12, 0)
            End If

            If KoFormSettei(12, 1) = 0 Then
                Me.Top = maincad.Top + 30
            Else
                Me.Top = KoFormSettei(12, 1)
            End If
            Me.Width = 785
            ' The group is always 40 px shorter than the form: with the default height of 290 it
            ' is 250, and with a saved height of 500 it would be 460.
            If SankozuGamen2(2) = 0 Then
                Me.Height = 290

                Group水平構面仕様.Height = 250

            Else
                Me.Height = Val(SankozuGamen2(2))

                Group水平構面仕様.Height = Me.Height - 40

            End If

        End If

        ' When opened from the joint hardware tab the taller corner and direct-below layout (281
        ' px) is used; otherwise the shorter centroid layout (221 px) is used.
        If Sankozu = 1 Then
            If SetugoKekkaHyoji = 1 Then  '接合部金物タブメニューから呼ばれたとき
                Me.Text = "耐力壁配置確認"
                Me.Width = 396
                Me.Height = 281

                Group階数.Visible = True
                Group直下率.Visible = True
                Group隅部両方向.Visible = True
                Group隅部片方向.Visible = True
                Panel隅部判定表.Visible = True
            Else
                Me.Text = "重心・剛心の基点からの距離"
                Me.Width = 396
                Me.Height = 221
                Group階数.Visible = True
                Group重心剛心.Visible = True
            End If


            ' A Kaidate of 0 disables floors 2 and 3, and 1 disables floor 3; any other value
            ' leaves all three radios enabled.
            If Kaidate = 0 Then   '建物属性が１階建の場合
                Radio２階.Enabled = False
                Radio３階.Enabled = False
            ElseIf Kaidate = 1 Then   '建物属性が２階建の場合
                Radio３階.Enabled = False
            End If
            ' A Kaisu outside 1 to 3 leaves every floor radio in its designer state.
            If Kaisu = 1 Then
                Radio１階.Checked = True
            End If
            If Kaisu = 2 Then
                Radio２階.Checked = True
            End If
            If Kaisu = 3 Then
                Radio３階.Checked = True
            End If

            ' The diagonal-wall note is only ever shown here and is never hidden, so it relies on
            ' the designer default being hidden.
            If NanameKabeUMU = True Then
                Label隅部注意書.Visible = True
            End If
        ElseIf Sankozu = 2 Then

            ' A new tab manager is created on every load of layout 2, and it is used below to hide
            ' tab page 5.
            _tabPageManager = New Module1.TabPageManager(TabControl1)   'インスタンス作成

            Me.Width = 850

            ' The form is centred over the main window. With maincad.Left 0 and Width 1250, Left
            ' becomes Int(0 + (1250 - 850) / 2) = 200. Top is then clamped so it is never above 5.
            Me.Height = maincad.Height - 20
            Me.Left = Int(maincad.Left + (maincad.Width - Me.Width) / 2)
            Me.Top = maincad.Top

            If Me.Top < 5 Then
                Me.Top = 5
            End If
            Me.Text = "耐震診断報告書作成"

            TabControl1.Visible = True
            TabControl1.Width = 810
            ' The tab control ends at Top 10 + (Height - 80), that is Height - 70, which is
            ' exactly where the button panel is placed below. Its Left of (850 - 810) / 2 = 20
            ' centres it.
            TabControl1.Height = Me.Height - 80
            TabControl1.Top = 10
            TabControl1.Left = Int((Me.Width - TabControl1.Width) / 2)

            Panel7.Left = Int((Me.Width - Panel7.Width) / 2)
            Panel7.Top = 100
            Panel7.Visible = False

            ' ComboBox1 is cleared before it is filled, so reloading never duplicates its three
            ' entries.
            ComboBox1.Items.Clear()
            ComboBox1.Items.Add("1")
            ComboBox1.Items.Add("2")
            ComboBox1.Items.Add("3")

            Panel設定ボタン.Visible = True
            Panel設定ボタン.Top = Me.Height - 70
            Panel設定ボタン.Left = Int((Me.Width - Panel設定ボタン.Width) / 2)

            ' Only values 1 to 3 replace the caption; any other TaiShindanKOHO keeps the designer
            ' text.
            If TaiShindanKOHO = 1 Then
                Check調査構造１.Text = "木造在来軸組工法"
            ElseIf TaiShindanKOHO = 2 Then
                Check調査構造１.Text = "木造伝統的構法"
            ElseIf TaiShindanKOHO = 3 Then
                Check調査構造１.Text = "木造枠組壁工法"
            End If


            ' In each era list, index 0 is Reiwa and index 1 is Heisei, in the order they are
            ' added.
            Combo調査年.Items.Add("令和")
            Combo調査年.Items.Add("平成")


            Combo報告年1.Items.Add("令和")
            Combo報告年1.Items.Add("平成")

            Combo報告年2.Items.Add("令和")
            Combo報告年2.Items.Add("平成")

            Combo事務所登録.Items.Add("令和")
            Combo事務所登録.Items.Add("平成")


            Combo診断事務所登録.Items.Add("令和")
            Combo診断事務所登録.Items.Add("平成")

            Combo診断技術者登録.Items.Add("令和")
            Combo診断技術者登録.Items.Add("平成")


            Combo受付年月日.Items.Add("令和")
            Combo受付年月日.Items.Add("平成")

            ' This is called after the era lists are filled and before the report-number specific
            ' visibility is applied.
            Call SyosikiSetei_E()
            ' Only report type 2 shows the second date set for the evaluation body; every other
            ' type hides tab page 5 instead.
            If HokokusyoBango = 2 Then
                GroupBox2.Text = "報告年月日（診断申請者）　　　　　　（評価機関）"
                Text報告年2.Visible = True
                Text報告月2.Visible = True
                Text報告日2.Visible = True
                Label203.Visible = True
                Label208.Visible = True
                Label209.Visible = True
                Combo報告年2.Visible = True
            Else
                _tabPageManager.ChangeTabPageVisible(5, False)
            End If

            ' Report type 4 additionally shows the completion month field.
            If HokokusyoBango = 4 Then
                Text調査竣工月.Visible = True
                Label42.Visible = True
            End If


            ' The roof survey button is enabled only when the listed area totals sum above zero.
            ' Floor 1 counts five totals including the porch, floor 2 counts four, and floor 3
            ' counts only the attic area.
            If SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1) + SumBalMenseki(1) + SumOHMenseki(1) + SumPochMenseki(1) + SumKoyauraMenseki(2) + SumKoyauraSakujoMenseki(2) + SumBalMenseki(2) + SumOHMenseki(2) + SumKoyauraMenseki(3) > 0 Then
                Button調査小屋面.Enabled = True
            Else
                Button調査小屋面.Enabled = False
            End If
            ' Panel1 takes the initial focus for layout 2.
            Panel1.Select()

        ElseIf Sankozu = 10 Then
            ' In layout 10 the grids keep their designer headings and 通り芯表示 fills them with the
            ' grid-line text.
            Me.Text = "通り芯任意文字編集"
            Me.Width = 612
            Me.Height = 223
            Group任意文字Ｘ.Visible = True
            Group任意文字Ｙ.Visible = True
            Button設定.Visible = True
            Button戻る.Visible = True
            Call 通り芯表示()
        ElseIf Sankozu = 11 Then
            ' Layout 11 reuses the same two grids but renames the headings and titles for
            ' coordinates before 座標表示 fills them.
            Me.Text = "通り芯座標編集"
            Me.Width = 612
            Me.Height = 223
            Group任意文字Ｘ.Visible = True
            Group任意文字Ｙ.Visible = True
            Button設定.Visible = True
            Button戻る.Visible = True
            DataGridView任意Ｘ.Columns(0).HeaderText = "通り芯名"
            DataGridView任意Ｘ.Columns(1).HeaderText = "Ｘ座標"
            DataGridView任意Ｙ.Columns(0).HeaderText = "通り芯名"
            DataGridView任意Ｙ.Columns(1).HeaderText = "Ｙ座標"
            Group任意文字Ｘ.Text = "Ｘ通り座標変更"
            Group任意文字Ｙ.Text = "Ｙ通り座標変更"
            Call 座標表示()
        ElseIf Sankozu = 30 Then  '制震金具
            Me.Text = "制震金具"
            Me.Width = 396
            Me.Height = 130
            Panel制震金具表.Visible = True
            ' The wall count labels are used as counters: each hit reads Val of the text, adds 1
            ' and writes it back, so they must start at "0".
            Label制震壁Ｘ箇所.Text = "0"
            Label制震壁Ｙ箇所.Text = "0"
            For i = 0 To 1
                MojiSuu(i) = 0
                Suuti(i) = 0
            Next
            ' Only CAD rows on the current floor (column 8 equal to Kaisu) are counted. Type 200
            ' rows are hardware: column 10 values 0 and 2 count toward the type-1 Y count and 1
            ' and 3 toward the type-1 X count, while 4 and 6 count toward the type-2 Y count and 5
            ' and 7 toward the type-2 X count. Any other value is ignored. For example, a 200 row
            ' with column 10 = 5 adds one to the type-2 X count.
            For i = 1 To LineCount
                If CadData(i, 8) = Kaisu And CadData(i, 0) = 200 Then
                    If CadData(i, 10) = 0 Or CadData(i, 10) = 2 Then
                        Suuti(0) = Suuti(0) + 1
                    ElseIf CadData(i, 10) = 1 Or CadData(i, 10) = 3 Then
                        MojiSuu(0) = MojiSuu(0) + 1
                    ElseIf CadData(i, 10) = 4 Or CadData(i, 10) = 6 Then
                        Suuti(1) = Suuti(1) + 1
                    ElseIf CadData(i, 10) = 5 Or CadData(i, 10) = 7 Then
                        MojiSuu(1) = MojiSuu(1) + 1
                    End If
                ElseIf CadData(i, 8) = Kaisu And CadData(i, 0) = 201 Then
                    If CadData(i, 12) = 1 Or CadData(i, 12) = 3 Then
                        Label制震壁Ｘ箇所.Text = Val(Label制震壁Ｘ箇所.Text) + 1
                    Else
                        Label制震壁Ｙ箇所.Text = Val(Label制震壁Ｙ箇所.Text) + 1
                    End If
                End If


            Next
            ' The single and double ratios come from the same main-window text. An entry of "1.3"
            ' shows as 1.30 and 2.60, and non-numeric text gives 0.00.
            Label制震１倍率.Text = Format(Val(maincad.Text制震仕口耐力.Text), "0.00")
            Label制震２倍率.Text = Format(Val(maincad.Text制震仕口耐力.Text) * 2, "0.00")

            Label制震壁倍率.Text = Format(Val(maincad.Text制震壁付耐力.Text), "0.00")

            ' MojiSuu feeds the X labels and Suuti feeds the Y labels, with index 0 for type 1 and
            ' index 1 for type 2.
            Label制震Ｘ１箇所.Text = MojiSuu(0)
            Label制震Ｙ１箇所.Text = Suuti(0)

            Label制震Ｘ２箇所.Text = MojiSuu(1)
            Label制震Ｙ２箇所.Text = Suuti(1)
        ElseIf Sankozu = 100 Then
            ' Layout 100 is resizable, and the bottom anchor lets the list group grow with the
            ' form height.
            Me.Text = "水平構面床倍率一覧"
            Panel7.Visible = False
            ShowIcon = True
            FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Group水平構面仕様.Visible = True
            Check最前面.Checked = True

            Group水平構面仕様.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left

            Label仕様番号.Text = "①"

            ' The first column is 1 px wide and every item's own text is empty, so the visible
            ' content lives in the three sub-items that follow.
            ListView3.Columns.Add("", 1, HorizontalAlignment.Left)
            ListView3.Columns.Add("番号", 50, HorizontalAlignment.Center)
            ListView3.Columns.Add("　　　　　水平構面仕様", 610, HorizontalAlignment.Left)
            ListView3.Columns.Add("床倍率", 75, HorizontalAlignment.Center)


            ' Rows are addressed by explicit index, so adding or removing a row shifts every later
            ' index here and in the special block below. Rows 0 to 15 are numbered ① to ⑯.
            ListView3.Items.Add("")
            ListView3.Items(0).SubItems.Add("①")
            ListView3.Items(0).SubItems.Add("構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@340以下落し込み、N50@150以下")
            ListView3.Items(0).SubItems.Add("2.00")

            ListView3.Items.Add("")
            ListView3.Items(1).SubItems.Add("②")
            ListView3.Items(1).SubItems.Add("構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@340以下半欠き、N50@150以下")
            ListView3.Items(1).SubItems.Add("1.60")

            ListView3.Items.Add("")
            ListView3.Items(2).SubItems.Add("③")
            ListView3.Items(2).SubItems.Add("構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@340以下転ばし、N50@150以下")
            ListView3.Items(2).SubItems.Add("1.00")

            ListView3.Items.Add("")
            ListView3.Items(3).SubItems.Add("④")
            ListView3.Items(3).SubItems.Add("構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@500以下落し込み、N50@150以下")
            ListView3.Items(3).SubItems.Add("1.40")

            ListView3.Items.Add("")
            ListView3.Items(4).SubItems.Add("⑤")
            ListView3.Items(4).SubItems.Add("構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@500以下半欠き、N50@150以下")
            ListView3.Items(4).SubItems.Add("1.12")

            ListView3.Items.Add("")
            ListView3.Items(5).SubItems.Add("⑥")
            ListView3.Items(5).SubItems.Add("構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@500以下転ばし、N50@150以下")
            ListView3.Items(5).SubItems.Add("0.70")

            ListView3.Items.Add("")
            ListView3.Items(6).SubItems.Add("⑦")
            ListView3.Items(6).SubItems.Add("構造用合板24mm以上、根太なし直張り4周釘打ち、N75@150以下")
            ListView3.Items(6).SubItems.Add("3.00")

            ListView3.Items.Add("")
            ListView3.Items(7).SubItems.Add("⑧")
            ListView3.Items(7).SubItems.Add("構造用合板24mm以上、根太なし直張り川の字釘打ち、N75@150以下")
            ListView3.Items(7).SubItems.Add("1.20")

            ListView3.Items.Add("")
            ListView3.Items(8).SubItems.Add("⑨")
            ListView3.Items(8).SubItems.Add("幅180杉板12mm以上、根太@340以下落し込み又は半欠き、N50@150以下")
            ListView3.Items(8).SubItems.Add("0.39")

            ListView3.Items.Add("")
            ListView3.Items(9).SubItems.Add("⑩")
            ListView3.Items(9).SubItems.Add("幅180杉板12mm以上、根太@340以下転ばし、N50@150以下")
            ListView3.Items(9).SubItems.Add("0.30")

            ListView3.Items.Add("")
            ListView3.Items(10).SubItems.Add("⑪")
            ListView3.Items(10).SubItems.Add("幅180杉板12mm以上、根太@500以下落し込み、N50@150以下")
            ListView3.Items(10).SubItems.Add("0.26")

            ListView3.Items.Add("")
            ListView3.Items(11).SubItems.Add("⑫")
            ListView3.Items(11).SubItems.Add("幅180杉板12mm以上、根太@500以下半欠き又は転ばし、N50@150以下")
            ListView3.Items(11).SubItems.Add("0.24")

            ListView3.Items.Add("")
            ListView3.Items(12).SubItems.Add("⑬")
            ListView3.Items(12).SubItems.Add("5寸勾配以下、構造用合板9mm以上又は構造用ﾊﾟﾈﾙ1･2･3級、垂木@500以下転ばし、N50@150以下")
            ListView3.Items(12).SubItems.Add("0.70")

            ListView3.Items.Add("")
            ListView3.Items(13).SubItems.Add("⑭")
            ListView3.Items(13).SubItems.Add("矩勾配以下、構造用合板9mm以上又は構造用ﾊﾟﾈﾙ1･2･3級、垂木@500以下転ばし、N50@150以下")
            ListView3.Items(13).SubItems.Add("0.50")

            ListView3.Items.Add("")
            ListView3.Items(14).SubItems.Add("⑮")
            ListView3.Items(14).SubItems.Add("5寸勾配以下、幅180杉板9mm以上、垂木@500以下転ばし、N50@150以下")
            ListView3.Items(14).SubItems.Add("0.20")

            ListView3.Items.Add("")
            ListView3.Items(15).SubItems.Add("⑯")
            ListView3.Items(15).SubItems.Add("矩勾配以下、幅180杉板9mm以上、垂木@500以下転ばし、N50@150以下")
            ListView3.Items(15).SubItems.Add("0.10")

            ' Row 16 is a blank spacer with single-space sub-items. Rows 17 to 25 carry the
            ' numbers 17 to 25, matching their indexes.
            ListView3.Items.Add("")
            ListView3.Items(16).SubItems.Add(" ")
            ListView3.Items(16).SubItems.Add(" ")
            ListView3.Items(16).SubItems.Add(" ")
            ListView3.Items.Add("")
            ListView3.Items(17).SubItems.Add("17")
            ListView3.Items(17).SubItems.Add("火打ち、金物ＨＢ又は木製90*90、平均負担面積2.5㎡以下、梁背240以上")
            ListView3.Items(17).SubItems.Add("0.80")

            ListView3.Items.Add("")
            ListView3.Items(18).SubItems.Add("18")
            ListView3.Items(18).SubItems.Add("火打ち、金物ＨＢ又は木製90*90、平均負担面積2.5㎡以下、梁背150以上")
            ListView3.Items(18).SubItems.Add("0.60")

            ListView3.Items.Add("")
            ListView3.Items(19).SubItems.Add("19")
            ListView3.Items(19).SubItems.Add("火打ち、金物ＨＢ又は木製90*90、平均負担面積2.5㎡以下、梁背105以上")
            ListView3.Items(19).SubItems.Add("0.50")

            ListView3.Items.Add("")
            ListView3.Items(20).SubItems.Add("20")
            ListView3.Items(20).SubItems.Add("火打ち、金物ＨＢ又は木製90*90、平均負担面積3.3㎡以下、梁背240以上")
            ListView3.Items(20).SubItems.Add("0.48")

            ListView3.Items.Add("")
            ListView3.Items(21).SubItems.Add("21")
            ListView3.Items(21).SubItems.Add("火打ち、金物ＨＢ又は木製90*90、平均負担面積3.3㎡以下、梁背150以上")
            ListView3.Items(21).SubItems.Add("0.36")

            ListView3.Items.Add("")
            ListView3.Items(22).SubItems.Add("22")
            ListView3.Items(22).SubItems.Add("火打金物ＨＢ又は木製90*90、平均負担面積3.3㎡以下、梁背105以上")
            ListView3.Items(22).SubItems.Add("0.30")

            ListView3.Items.Add("")
            ListView3.Items(23).SubItems.Add("23")
            ListView3.Items(23).SubItems.Add("火打金物ＨＢ又は木製90*90、平均負担面積5.0㎡以下、梁背240以上")
            ListView3.Items(23).SubItems.Add("0.24")

            ListView3.Items.Add("")
            ListView3.Items(24).SubItems.Add("24")
            ListView3.Items(24).SubItems.Add("火打金物ＨＢ又は木製90*90、平均負担面積5.0㎡以下、梁背150以上")
            ListView3.Items(24).SubItems.Add("0.18")

            ListView3.Items.Add("")
            ListView3.Items(25).SubItems.Add("25")
            ListView3.Items(25).SubItems.Add("火打金物ＨＢ又は木製90*90、平均負担面積5.0㎡以下、梁背105以上")
            ListView3.Items(25).SubItems.Add("0.15")

            ' The special rows are added if any of the five special specs has a name or a ratio
            ' above zero. If none does, the GoTo skips straight to 次へ2 and the list ends at row
            ' 25.
            For i = 0 To 4
                If TokuYukaSiyo(i, 0) <> "" Or Val(TokuYukaSiyo(i, 1)) > 0 Then
                    GoTo 特殊記入
                End If
            Next
            GoTo 次へ2
特殊記入:
            ' Row 26 is a spacer, and rows 27 to 31 take the numbers 31 to 35 for special specs 0
            ' to 4. All five are added even when only one of them is filled.
            ListView3.Items.Add("")
            ListView3.Items(26).SubItems.Add(" ")
            ListView3.Items(26).SubItems.Add(" ")
            ListView3.Items(26).SubItems.Add(" ")

            ListView3.Items.Add("")
            ListView3.Items(27).SubItems.Add("31")
            ListView3.Items(27).SubItems.Add(TokuYukaSiyo(0, 0))
            ' A ratio is shown only when it is above zero, formatted to two places, so "0.5" shows
            ' as 0.50. Otherwise a single space keeps each row at four columns.
            If Val(TokuYukaSiyo(0, 1)) > 0 Then
                ListView3.Items(27).SubItems.Add(Format(Val(TokuYukaSiyo(0, 1)), "0.00"))
            Else
                ListView3.Items(27).SubItems.Add(" ")
            End If

            ListView3.Items.Add("")
            ListView3.Items(28).SubItems.Add("32")
            ListView3.Items(28).SubItems.Add(TokuYukaSiyo(1, 0))
            If Val(TokuYukaSiyo(1, 1)) > 0 Then
                ListView3.Items(28).SubItems.Add(Format(Val(TokuYukaSiyo(1, 1)), "0.00"))
            Else
                ListView3.Items(28).SubItems.Add(" ")
            End If

            ListView3.Items.Add("")
            ListView3.Items(29).SubItems.Add("33")
            ListView3.Items(29).SubItems.Add(TokuYukaSiyo(2, 0))
            If Val(TokuYukaSiyo(2, 1)) > 0 Then
                ListView3.Items(29).SubItems.Add(Format(Val(TokuYukaSiyo(2, 1)), "0.00"))
            Else
                ListView3.Items(29).SubItems.Add(" ")
            End If

            ListView3.Items.Add("")
            ListView3.Items(30).SubItems.Add("34")
            ListView3.Items(30).SubItems.Add(TokuYukaSiyo(3, 0))
            If Val(TokuYukaSiyo(3, 1)) > 0 Then
                ListView3.Items(30).SubItems.Add(Format(Val(TokuYukaSiyo(3, 1)), "0.00"))
            Else
                ListView3.Items(30).SubItems.Add(" ")
            End If

            ListView3.Items.Add("")
            ListView3.Items(31).SubItems.Add("35")
            ListView3.Items(31).SubItems.Add(TokuYukaSiyo(4, 0))
            If Val(TokuYukaSiyo(4, 1)) > 0 Then
                ListView3.Items(31).SubItems.Add(Format(Val(TokuYukaSiyo(4, 1)), "0.00"))
            Else
                ListView3.Items(31).SubItems.Add(" ")
            End If
        End If
次へ2:

        ' These final flags are set for every layout, including a Sankozu value that matches no
        ' branch, in which case only the common placement above has run.
        SankoFormChk = True
        SaisyoDEsu = False
    End Sub

End Class
