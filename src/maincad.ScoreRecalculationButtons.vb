' Handles the buttons that close two settings panels, switch the short-wall continuity rule, rerun
' the seismic score calculation and change the joint specification of wall records in bulk. The
' shape-factor button disables the menus, group boxes, input panel, toolbar and tabs before it
' shows its panel, and that panel's close button enables them again. The other close button
' restores the same controls and hides the calculation-settings panel. The bulk joint change reads
' and writes the form-level CadData rows and saves the applied codes in KabeSiyoHenkoChk, which
' the next bulk change compares against.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '「計算内容」を変更した場合
    Private Sub Button計内変戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button計内変戻る.Click
        Dim TaishinKijyun$

        TaishinKijyun = ""
        ファイルToolStripMenuItem.Enabled = True
        ' The load-history menu is enabled only when KOJIFOLDACount is positive; otherwise its
        ' current state is left unchanged.
        If (KOJIFOLDACount > 0) Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        編集ToolStripMenuItem.Enabled = True
        表示ToolStripMenuItem.Enabled = True
        ' The second display menu is enabled only when KanaKeisanCHK is 1, so other values leave
        ' it as it was.
        If (KanaKeisanCHK = 1) Then
            表示２ToolStripMenuItem.Enabled = True
        End If
        印刷ToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ' Pending window messages are processed after the group boxes are enabled and before the
        ' input panel, toolbar and tabs are enabled.
        Application.DoEvents()
        Panel入力状態.Enabled = True
        ToolStrip1.Enabled = True
        TabControl1.Enabled = True
        ' Hiding the panel gives focus back to the form, and Panel設計概要 then takes it explicitly.
        Panel計算内容変更.Visible = False
        Panel設計概要.Select()

    End Sub

    '「計内変方」を変更した場合
    Private Sub Button計内変方法_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button計内変方法.Click
        '耐力要素無視
        If (Miman900Chk = True) Then
            ' Each click flips DFRenkabe and rewrites the matching explanation. Miman900Chk
            ' chooses which label is used and which length the text names. For example, with
            ' Miman900Chk True and DFRenkabe False, Label304 says strength is counted for
            ' continuous walls under 600mm, and the flag becomes True.
            If (DFRenkabe = False) Then
                Label304.Text = "600mm未満でも壁が連続している場合、耐力を計算する。"
                DFRenkabe = True
            Else
                Label304.Text = "600mm未満で壁が連続していても、耐力は計算しない。"
                DFRenkabe = False
            End If
        Else
            If (DFRenkabe = False) Then
                Label245.Text = "900mm未満でも壁が連続している場合、耐力を計算する。"
                DFRenkabe = True
            Else
                Label245.Text = "900mm未満の場合、壁が連続していても耐力として計算しない。"
                DFRenkabe = False
            End If
        End If
    End Sub

    '「評点再計算」をクリックした場合
    Private Sub Button評点再計算_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button評点再計算.Click
        Dim TaiSaisinCHK As Integer

        Cursor.Current = Cursors.WaitCursor
        ' A TaiShindanKOHO outside 1 to 3 is rebuilt from the construction-method radio buttons as
        ' 1, 2 or 3. If none of them is checked, the value stays out of range.
        If (TaiShindanKOHO < 1) Or (TaiShindanKOHO > 3) Then
            If (Radio在来軸組.Checked = True) Then
                TaiShindanKOHO = 1
            ElseIf (Radio伝統構法.Checked = True) Then
                TaiShindanKOHO = 2
            ElseIf (Radio枠組工法.Checked = True) Then
                TaiShindanKOHO = 3
            End If
        End If

        ' SaiKeisanCHK stays True only while the calls below run in this order, and it is cleared
        ' before the completion message appears.
        SaiKeisanCHK = True

        '標準入力データを再設定
        GaiyoSettei2()

        'データ整理処理
        Call DataSeiri()

        '床面積の再計算
        Call YukaMensekiSantei()

        '壁量の再計算
        Call KabeRyoSantei()

        Call DokurituHashiraCHK()

        SaiKeisanCHK = False
        Cursor.Current = Cursors.Default
        MessageBox.Show("再計算を終了しました。", "耐震診断再計算", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub

    End Sub

    '壁形状割増係数
    Private Sub Button形状割増係数_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button形状割増係数.Click

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        表示２ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' Controls are disabled in the same order that the close buttons enable them, including
        ' the DoEvents between the group boxes and the rest.
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        Application.DoEvents()
        Panel入力状態.Enabled = False
        ToolStrip1.Enabled = False
        TabControl1.Enabled = False

        ' All factor boxes and labels are hidden first so that only the set for the current
        ' TairyokuKeisan becomes visible again. Label42, Label43 and Label230 are moved onto
        ' Label247 to Label249, so either caption set fills the same place.
        Text形状割係１.Visible = False
        Text形状割係２.Visible = False
        Text形状割係３.Visible = False
        Label247.Visible = False
        Label248.Visible = False
        Label249.Visible = False
        Label250.Visible = False
        Label251.Visible = False
        Label252.Visible = False

        Label42.Visible = False
        Label43.Visible = False
        Label230.Visible = False
        Label42.Top = Label247.Top
        Label43.Top = Label248.Top
        Label230.Top = Label249.Top
        Label42.Left = Label247.Left
        Label43.Left = Label248.Left
        Label230.Left = Label249.Left

        ' Mode 1 shows three factors by short-side length: 1.30 under 4m, 1.15 from 4m to under
        ' 6m, and 1.00 from 6m.
        If (TairyokuKeisan = 1) Then
            Label247.Visible = True
            Label248.Visible = True
            Label249.Visible = True
            Label250.Visible = True
            Label251.Visible = True
            Label252.Visible = True
            Label248.Text = "短辺の長さが６ｍ未満の場合は、その階の必要耐力"
            Label250.Text = "４ｍ未満"
            Label251.Text = "４ｍ以上６ｍ未満"
            Label252.Text = "６ｍ以上"
            Text形状割係１.Visible = True
            Text形状割係２.Visible = True
            Text形状割係３.Visible = True
            Text形状割係１.Text = "1.30"
            Text形状割係２.Text = "1.15"
            Text形状割係３.Text = "1.00"
        ElseIf (TairyokuKeisan = 2 Or (TairyokuKeisan = 3 And RyakuHituyoTairyoku = False)) Then
            Label42.Visible = True
            Label43.Visible = True
            Label230.Visible = True
            Label250.Visible = True
            Label251.Visible = True
            Label252.Visible = True
            Label250.Text = "４ｍ未満"
            Label251.Text = "４ｍ以上６ｍ未満"
            Label252.Text = "６ｍ以上"
            Text形状割係１.Visible = True
            Text形状割係２.Visible = True
            Text形状割係３.Visible = True
            Text形状割係１.Text = "1.30"
            Text形状割係２.Text = "1.15"
            Text形状割係３.Text = "1.00"
        ElseIf (TairyokuKeisan = 3 And RyakuHituyoTairyoku = True) Then
            Label247.Visible = True
            Label248.Visible = True
            Label249.Visible = True
            Label250.Visible = True
            Label248.Text = "短辺の長さが４ｍ未満の場合は、その階の必要耐力"
            Label250.Text = "割増係数"
            Text形状割係１.Visible = True
            Text形状割係１.Text = "1.13"
        End If

        ' Centres the panel horizontally, shifted 3 pixels left, and Int rounds the result down.
        ' For example, a form width of 1000 and a panel width of 600 give (400)/2-3 = 197.
        Panel形状割係.Left = Int((Me.Width - Panel形状割係.Width) / 2 - 3)
        Panel形状割係.Top = 150
        Panel形状割係.Visible = True

    End Sub

    ''' <summary>
    ''' Restores the same menus and controls as the calculation-settings close button, then hides
    ''' the shape-factor panel without moving focus.
    ''' </summary>
    Private Sub Button形状割係_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button形状割係.Click
        Dim TaishinKijyun$

        TaishinKijyun = ""
        ファイルToolStripMenuItem.Enabled = True
        If (KOJIFOLDACount > 0) Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        編集ToolStripMenuItem.Enabled = True
        表示ToolStripMenuItem.Enabled = True
        If (KanaKeisanCHK = 1) Then
            表示２ToolStripMenuItem.Enabled = True
        End If
        印刷ToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        Application.DoEvents()
        Panel入力状態.Enabled = True
        ToolStrip1.Enabled = True
        TabControl1.Enabled = True
        Panel形状割係.Visible = False

    End Sub

    '接合部の仕様を変更
    Private Sub Button接合係数一括変換_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button接合係数一括変換.Click
        Dim LCNT As Integer

        '接合部係数の一括変更
        If (LineCount >= 1) Then
            ' The dialog appears only when CadData has at least one row. Yes changes every type 4
            ' or 201 record, No changes only records whose code matches the previously saved code,
            ' and Cancel skips to saving the codes.
            Select Case MessageBox.Show("次の作業を選択してください。" & vbCr & vbCr & "「はい」　：全ての耐力壁の接合部仕様を、選択値に変更します。" & vbCr & vbCr & "「いいえ」：今まで選択されていた仕様と同じ仕様の壁だけを、選択値に変更します。" & vbCr & vbCr & "「キャンセル」：壁の接合部仕様を、変更しません。", "確認", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                Case System.Windows.Forms.DialogResult.Yes
                    '全ての壁の接合部係数を渡す
                    Cursor.Current = Cursors.WaitCursor
                    For LCNT = 1 To LineCount
                        ' For TaiShindan 1, every record takes WWSetugoNo(1). For TaiShindan 2,
                        ' column 8 of each record selects its WWSetugoNo entry. Any other
                        ' TaiShindan value changes no record.
                        If (TaiShindan = 1 And CadData(LCNT, 0) = 4) Then
                            CadData(LCNT, 16) = WWSetugoNo(1)
                            ' A new joint code above 1 clears column 25 to 0. A code of 1 or less
                            ' leaves column 25 unchanged.
                            If (CadData(LCNT, 16) > 1) Then
                                CadData(LCNT, 25) = 0
                            End If
                        End If
                        If (TaiShindan = 1 And CadData(LCNT, 0) = 201) Then
                            CadData(LCNT, 16) = WWSetugoNo(1)
                            If (CadData(LCNT, 16) > 1) Then
                                CadData(LCNT, 25) = 0
                            End If
                        End If

                        If (TaiShindan = 2 And CadData(LCNT, 0) = 4) Then
                            CadData(LCNT, 16) = WWSetugoNo(CadData(LCNT, 8))
                            If (CadData(LCNT, 16) > 1) Then
                                CadData(LCNT, 25) = 0
                            End If
                        End If
                        If (TaiShindan = 2 And CadData(LCNT, 0) = 201) Then
                            CadData(LCNT, 16) = WWSetugoNo(CadData(LCNT, 8))
                            If (CadData(LCNT, 16) > 1) Then
                                CadData(LCNT, 25) = 0
                            End If
                        End If
                    Next

                Case System.Windows.Forms.DialogResult.No
                    '今まで選択されていた仕様の壁だけを渡す
                    Cursor.Current = Cursors.WaitCursor
                    For LCNT = 1 To LineCount
                        '少数の時の一括変更
                        If (TaiShindan = 1 And CadData(LCNT, 0) = 4 And CadData(LCNT, 16) = KabeSiyoHenkoChk(1)) Then
                            CadData(LCNT, 16) = WWSetugoNo(1)
                            If (CadData(LCNT, 16) > 1) Then
                                CadData(LCNT, 25) = 0
                            End If
                        End If
                        If (TaiShindan = 1 And CadData(LCNT, 0) = 201 And CadData(LCNT, 16) = KabeSiyoHenkoChk(1)) Then
                            CadData(LCNT, 16) = WWSetugoNo(1)
                            If (CadData(LCNT, 16) > 1) Then
                                CadData(LCNT, 25) = 0
                            End If
                        End If

                        '多層の時の一括変更
                        If (TaiShindan = 2 And CadData(LCNT, 0) = 4 And CadData(LCNT, 16) = KabeSiyoHenkoChk(CadData(LCNT, 8))) Then
                            CadData(LCNT, 16) = WWSetugoNo(CadData(LCNT, 8))
                            If (CadData(LCNT, 16) > 1) Then
                                CadData(LCNT, 25) = 0
                            End If
                        End If
                        If (TaiShindan = 2 And CadData(LCNT, 0) = 201 And CadData(LCNT, 16) = KabeSiyoHenkoChk(CadData(LCNT, 8))) Then
                            CadData(LCNT, 16) = WWSetugoNo(CadData(LCNT, 8))
                            If (CadData(LCNT, 16) > 1) Then
                                CadData(LCNT, 25) = 0
                            End If
                        End If
                    Next

                Case Else
                    GoTo SetugoHozon

            End Select

            SaiKeisanCHK = True

            SaiKeisanCHK = False

        End If

' This point is reached after Yes, No or Cancel, and also when there are no rows. In every case
' the current selections are saved for the next No comparison.
SetugoHozon:
        Cursor.Current = Cursors.Default

        '接合部一括変換の為に、データを保管
        For LCNT = 1 To 3
            ' Only entries 1 to 3 are copied, so both arrays need at least those indexes.
            KabeSiyoHenkoChk(LCNT) = WWSetugoNo(LCNT)
        Next LCNT

    End Sub

End Class
