' Event handlers and helpers on the main form that reload two element pick lists from text files,
' recolour all grid lines, keep three joint-display controls in step, clear out-of-range drawing
' rows and run a below-storey check. The list buttons toggle their own caption and pick a file in
' KihonFolder from TaiShindanKOHO and TaiShindan, and the copy buttons move text between the two
' combo boxes. The joint controls all write the shared SetugoSiyoChk flag before a redraw. The
' cleanup routines scan CadData rows 0 through LineCount and change shared state such as CadData,
' SinData and HozonCHK, then call the redraw routines.
Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "壁の仕様変更用"
    ''' <summary>
    ''' Toggles the caption between "外要素" and "内要素" and refills Combo壁仕設新１ from the file for the new
    ''' state. When TaiShindanKOHO is 3, both states load the same 枠組 file. Otherwise the two states
    ''' load different files. TaiShindan = 1 picks the "２" file and any other value picks the "１"
    ''' file. Example: TaiShindanKOHO 2, TaiShindan 0, caption "外要素" loads "\新内壁要素在来１.txt".
    ''' </summary>
    Private Sub Button壁仕設新12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button壁仕設新12.Click
        Dim FileName As String = ""
        ' The list is cleared before the file check, so if the file is missing the combo is left
        ' empty while the caption has already been toggled.
        Combo壁仕設新１.Items.Clear()
        Combo壁仕設新１.Text = ""
        If Button壁仕設新12.Text = "外要素" Then
            Button壁仕設新12.Text = "内要素"
            ToolTip1.SetToolTip(Button壁仕設新12, "外壁要素読込")
            If TaiShindanKOHO = 3 Then      '枠組関連を判定、可能性あり
                If TaiShindan = 1 Then  '耐震診断2次
                    FileName = "\新内外壁要素枠組２.txt"
                Else
                    FileName = "\新内外壁要素枠組１.txt"
                End If
            Else
                If TaiShindan = 1 Then
                    FileName = "\新内壁要素在来２.txt"
                Else
                    FileName = "\新内壁要素在来１.txt"
                End If
            End If
            ' Dir returns an empty string when nothing matches the path, so the handler warns and
            ' returns without loading anything.
            If Dir(KihonFolder & FileName) = "" Then
                MessageBox.Show("アプリケーションのフォルダ内を、検索しましたが、" & vbCr & vbCr & FileName & "　のファイルがありません。" & vbCr & vbCr & "必ず、同ファイルを、アプリと同じフォルダに、入れて下さい。", "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                ' FreeFile picks an unused file number into the shared FileNO. Each line read by
                ' LineInput becomes one item, so a file of N lines gives N items, blank lines
                ' included.
                FileNO = FreeFile()
                FileOpen(FileNO, (KihonFolder & FileName), OpenMode.Input)
                Do Until EOF(FileNO)
                    Combo壁仕設新１.Items.Add(LineInput(FileNO))
                Loop
                FileClose(FileNO)
                MessageBox.Show("内壁要素一覧に、変更しました。", "要素一覧", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            ' Reverse direction: the caption goes back to "外要素" and the 外壁 file pair is used,
            ' except when TaiShindanKOHO is 3, which reuses the same 枠組 files as above.
            Button壁仕設新12.Text = "外要素"
            ToolTip1.SetToolTip(Button壁仕設新12, "内壁要素読込")
            If TaiShindanKOHO = 3 Then      '枠組関連を判定、可能性あり
                If TaiShindan = 1 Then  '耐震診断2次
                    FileName = "\新内外壁要素枠組２.txt"
                Else
                    FileName = "\新内外壁要素枠組１.txt"
                End If
            Else
                If TaiShindan = 1 Then
                    FileName = "\新外壁要素在来２.txt"
                Else
                    FileName = "\新外壁要素在来１.txt"
                End If
            End If
            If Dir(KihonFolder & FileName) = "" Then
                MessageBox.Show("アプリケーションのフォルダ内を、検索しましたが、" & vbCr & vbCr & FileName & "　のファイルがありません。" & vbCr & vbCr & "必ず、同ファイルを、アプリと同じフォルダに、入れて下さい。", "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                FileNO = FreeFile()
                FileOpen(FileNO, (KihonFolder & FileName), OpenMode.Input)
                Do Until EOF(FileNO)
                    Combo壁仕設新１.Items.Add(LineInput(FileNO))
                Loop
                FileClose(FileNO)
                MessageBox.Show("外壁要素一覧に、変更しました。", "要素一覧", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same toggle-and-load logic as the Button壁仕設新12 handler, but it works on Button壁仕設新32 and
    ''' Combo壁仕設新３. The two buttons keep separate captions, so the two combos can hold different
    ''' lists at the same time.
    ''' </summary>
    Private Sub Button壁仕設新32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button壁仕設新32.Click
        Dim FileName As String = ""
        Combo壁仕設新３.Items.Clear()
        Combo壁仕設新３.Text = ""
        If Button壁仕設新32.Text = "外要素" Then
            Button壁仕設新32.Text = "内要素"
            ToolTip1.SetToolTip(Button壁仕設新32, "外壁要素読込")
            If TaiShindanKOHO = 3 Then      '枠組関連を判定、可能性あり
                If TaiShindan = 1 Then  '耐震診断2次
                    FileName = "\新内外壁要素枠組２.txt"
                Else
                    FileName = "\新内外壁要素枠組１.txt"
                End If
            Else
                If TaiShindan = 1 Then
                    FileName = "\新内壁要素在来２.txt"
                Else
                    FileName = "\新内壁要素在来１.txt"
                End If
            End If
            If Dir(KihonFolder & FileName) = "" Then
                MessageBox.Show("アプリケーションのフォルダ内を、検索しましたが、" & vbCr & vbCr & FileName & "　のファイルがありません。" & vbCr & vbCr & "必ず、同ファイルを、アプリと同じフォルダに、入れて下さい。", "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                FileNO = FreeFile()
                FileOpen(FileNO, (KihonFolder & FileName), OpenMode.Input)
                Do Until EOF(FileNO)
                    Combo壁仕設新３.Items.Add(LineInput(FileNO))
                Loop
                FileClose(FileNO)
                MessageBox.Show("内壁要素一覧に、変更しました。", "要素一覧", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            Button壁仕設新32.Text = "外要素"
            ToolTip1.SetToolTip(Button壁仕設新32, "内壁要素読込")
            If TaiShindanKOHO = 3 Then      '枠組関連を判定、可能性あり
                If TaiShindan = 1 Then  '耐震診断2次
                    FileName = "\新内外壁要素枠組２.txt"
                Else
                    FileName = "\新内外壁要素枠組１.txt"
                End If
            Else
                If TaiShindan = 1 Then
                    FileName = "\新外壁要素在来２.txt"
                Else
                    FileName = "\新外壁要素在来１.txt"
                End If
            End If
            If Dir(KihonFolder & FileName) = "" Then
                MessageBox.Show("アプリケーションのフォルダ内を、検索しましたが、" & vbCr & vbCr & FileName & "　のファイルがありません。" & vbCr & vbCr & "必ず、同ファイルを、アプリと同じフォルダに、入れて下さい。", "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                FileNO = FreeFile()
                FileOpen(FileNO, (KihonFolder & FileName), OpenMode.Input)
                Do Until EOF(FileNO)
                    Combo壁仕設新３.Items.Add(LineInput(FileNO))
                Loop
                FileClose(FileNO)
                MessageBox.Show("外壁要素一覧に、変更しました。", "要素一覧", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub
#End Region

    '＊＊＊＊＊"通り芯操作　ここから"　＊＊＊
    Private Sub Button通り芯一括_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button通り芯一括.Click
        Dim J As Integer
        ' The current ForeColor decides the direction. Red means the next state is green, and any
        ' other colour means the next state is red. Answering anything but Yes returns before any
        ' change.
        If Button通り芯一括.ForeColor = ColorTranslator.FromOle(RGB(255, 0, 0)) Then
            If MessageBox.Show("通り芯の色を、「赤」に、一括変換します。" & vbCr & vbCr & "よろしいですか？", "通り芯色変換確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> vbYes Then
                Exit Sub
            End If
            Button通り芯一括.ForeColor = ColorTranslator.FromOle(RGB(0, 125, 0))
            ToolTip1.SetToolTip(Button通り芯一括, "通り芯一括変換：緑")
            If SinCount > 0 Then
                For J = 1 To SinCount
                    TorisinHenNO = J    '個別通り芯入力番号
                    Ippan_TorisinChk()      '個別　座標データから、通り芯を設定、基礎芯は、1000とする
                    If TorisinHenNO = 1000 Then
                        SinData(J, 7) = 2   '種類1：構造通り芯、2：安全、9：通常
                    Else
                        SinData(J, 7) = 9
                    End If
                Next J
            End If
        Else
            If MessageBox.Show("通り芯の色を、「緑」に、一括変換します。" & vbCr & vbCr & "よろしいですか？", "通り芯色変換確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> vbYes Then
                Exit Sub
            End If
            Button通り芯一括.ForeColor = ColorTranslator.FromOle(RGB(255, 0, 0))
            ToolTip1.SetToolTip(Button通り芯一括, "通り芯一括変換：赤")
            If SinCount > 0 Then
                ' The reverse direction skips the per-line check and sets type 9 on every row.
                For J = 1 To SinCount
                    SinData(J, 7) = 9
                Next J
            End If
        End If
        ' The redraw runs even when SinCount is 0, but not when the user declined.
        GamenSaihyoji()
    End Sub
    Private Sub 耐力壁文字列検索()
        '耐力壁文字列を選択、その文字の中に、「筋交い」が含まれているか否かをチェック
        Dim DefTXT As String = ""
        ' Reset first so that a True from an earlier call does not carry over when no radio button
        ' matches.
        KabeMojiChk = False ':== 耐力壁仕様に、筋かいが登場している壁か判定する章、外部参照OK 
        ' Radio buttons 壁01..壁20 map to KabeYoso rows 0..19 and 特殊A..T map to rows 20..39, always
        ' reading column 1. These are separate Ifs, so if several were checked the last one wins.
        ' If none is checked, DefTXT stays empty and the flag stays False.
        If RadioButton壁01.Checked Then
            DefTXT = KabeYoso(0, 1)
        End If
        If RadioButton壁02.Checked Then
            DefTXT = KabeYoso(1, 1)
        End If
        If RadioButton壁03.Checked Then
            DefTXT = KabeYoso(2, 1)
        End If
        If RadioButton壁04.Checked Then
            DefTXT = KabeYoso(3, 1)
        End If
        If RadioButton壁05.Checked Then
            DefTXT = KabeYoso(4, 1)
        End If
        If RadioButton壁06.Checked Then
            DefTXT = KabeYoso(5, 1)
        End If
        If RadioButton壁07.Checked Then
            DefTXT = KabeYoso(6, 1)
        End If
        If RadioButton壁08.Checked Then
            DefTXT = KabeYoso(7, 1)
        End If
        If RadioButton壁09.Checked Then
            DefTXT = KabeYoso(8, 1)
        End If
        If RadioButton壁10.Checked Then
            DefTXT = KabeYoso(9, 1)
        End If
        If RadioButton壁11.Checked Then
            DefTXT = KabeYoso(10, 1)
        End If
        If RadioButton壁12.Checked Then
            DefTXT = KabeYoso(11, 1)
        End If
        If RadioButton壁13.Checked Then
            DefTXT = KabeYoso(12, 1)
        End If
        If RadioButton壁14.Checked Then
            DefTXT = KabeYoso(13, 1)
        End If
        If RadioButton壁15.Checked Then
            DefTXT = KabeYoso(14, 1)
        End If
        If RadioButton壁16.Checked Then
            DefTXT = KabeYoso(15, 1)
        End If
        If RadioButton壁17.Checked Then
            DefTXT = KabeYoso(16, 1)
        End If
        If RadioButton壁18.Checked Then
            DefTXT = KabeYoso(17, 1)
        End If
        If RadioButton壁19.Checked Then
            DefTXT = KabeYoso(18, 1)
        End If
        If RadioButton壁20.Checked Then
            DefTXT = KabeYoso(19, 1)
        End If
        If RadioButton特殊A.Checked Then
            DefTXT = KabeYoso(20, 1)
        End If
        If RadioButton特殊B.Checked Then
            DefTXT = KabeYoso(21, 1)
        End If
        If RadioButton特殊C.Checked Then
            DefTXT = KabeYoso(22, 1)
        End If
        If RadioButton特殊D.Checked Then
            DefTXT = KabeYoso(23, 1)
        End If
        If RadioButton特殊E.Checked Then
            DefTXT = KabeYoso(24, 1)
        End If
        If RadioButton特殊F.Checked Then
            DefTXT = KabeYoso(25, 1)
        End If
        If RadioButton特殊G.Checked Then
            DefTXT = KabeYoso(26, 1)
        End If
        If RadioButton特殊H.Checked Then
            DefTXT = KabeYoso(27, 1)
        End If
        If RadioButton特殊I.Checked Then
            DefTXT = KabeYoso(28, 1)
        End If
        If RadioButton特殊J.Checked Then
            DefTXT = KabeYoso(29, 1)
        End If
        If RadioButton特殊K.Checked Then
            DefTXT = KabeYoso(30, 1)
        End If
        If RadioButton特殊L.Checked Then
            DefTXT = KabeYoso(31, 1)
        End If
        If RadioButton特殊M.Checked Then
            DefTXT = KabeYoso(32, 1)
        End If
        If RadioButton特殊N.Checked Then
            DefTXT = KabeYoso(33, 1)
        End If
        If RadioButton特殊O.Checked Then
            DefTXT = KabeYoso(34, 1)
        End If
        If RadioButton特殊P.Checked Then
            DefTXT = KabeYoso(35, 1)
        End If
        If RadioButton特殊Q.Checked Then
            DefTXT = KabeYoso(36, 1)
        End If
        If RadioButton特殊R.Checked Then
            DefTXT = KabeYoso(37, 1)
        End If
        If RadioButton特殊S.Checked Then
            DefTXT = KabeYoso(38, 1)
        End If
        If RadioButton特殊T.Checked Then
            DefTXT = KabeYoso(39, 1)
        End If

        ' Binary compare, so only the exact characters "筋かい" anywhere in the text set the flag.
        If InStr(DefTXT, "筋かい", CompareMethod.Binary) > 0 Then
            KabeMojiChk = True
        End If
    End Sub

    Private Sub Check偏心充足計算_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check偏心充足計算.CheckedChanged
        '判定解析用
        HanteiSaikeisan()
    End Sub
    ''' <summary>
    ''' Setting Check概要接合部.Checked raises its handler, which writes the same value back to Check接合.
    ''' WinForms raises CheckedChanged only on a real change, so the two handlers do not loop.
    ''' </summary>
    Private Sub Check接合_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check接合.CheckedChanged
        '接合部仕様表示
        If Check接合.Checked Then
            Check接合.BackColor = Color.FromArgb(192, 255, 255)
            接合部仕様ToolStripMenuItem.Checked = True
            Check概要接合部.Checked = True
            SetugoSiyoChk = True
        Else
            Check接合.BackColor = Color.FromKnownColor(KnownColor.Control)
            接合部仕様ToolStripMenuItem.Checked = False
            Check概要接合部.Checked = False
            SetugoSiyoChk = False
        End If
        GamenSaiHyoji2()
    End Sub
    Private Sub 接合部仕様ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 接合部仕様ToolStripMenuItem.Click
        ' The branch uses the menu item's state before the click. Setting Check概要接合部 here can
        ' cascade into the Check接合 handler, so one click can run GamenSaiHyoji2 and then
        ' GamenSaihyoji.
        If Not 接合部仕様ToolStripMenuItem.Checked Then
            Check接合.BackColor = Color.FromArgb(192, 255, 255)
            接合部仕様ToolStripMenuItem.Checked = True
            Check概要接合部.Checked = True
            SetugoSiyoChk = True
        Else
            Check接合.BackColor = Color.FromKnownColor(KnownColor.Control)
            接合部仕様ToolStripMenuItem.Checked = False
            Check概要接合部.Checked = False
            SetugoSiyoChk = False
        End If
        GamenSaihyoji()
    End Sub
    ''' <summary>
    ''' No redraw here. It happens only through the Check接合 handler, when setting Check接合.Checked
    ''' actually changes its state.
    ''' </summary>
    Private Sub Check概要接合部_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check概要接合部.CheckedChanged
        '接合部仕様表示
        If Check概要接合部.Checked Then
            Check接合.Checked = True
            接合部仕様ToolStripMenuItem.Checked = True
            SetugoSiyoChk = True
        Else
            Check接合.Checked = False
            接合部仕様ToolStripMenuItem.Checked = False
            SetugoSiyoChk = False
        End If
    End Sub
    '***********************************************データ整理などの、補助処理　ここから
    Private Sub 階上ＤＡＴＡ削除()
        Dim I, J As Integer
        ' The first scan only decides whether to prompt. It looks at rows 0..LineCount inclusive
        ' for a column-8 value of at least Kaidate + 2. Example: Kaidate 2 flags rows whose column
        ' 8 is 4 or more. If no row qualifies, the method returns without asking.
        If LineCount = 0 Then Exit Sub
        For I = 0 To LineCount
            If CadData(I, 8) >= (Kaidate + 2) Then GoTo JUMP_01
        Next I
        Exit Sub
JUMP_01:
        If MessageBox.Show("設定の階数より、上の階にＤＡＴＡが存在します。" & vbCr & vbCr & "階上のＤＡＴＡを全て削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = vbNo Then Exit Sub
        For I = 0 To LineCount
            ' Once the user confirms, rows with column 0 equal to 8 are also cleared, whatever
            ' their column 8. All 39 columns (0..38) are zeroed.
            If CadData(I, 8) >= (Kaidate + 2) Or CadData(I, 0) = 8 Then
                For J = 0 To 38
                    CadData(I, J) = 0
                Next J
            End If
        Next I
        ' HozonCHK is set before DataSeiri and the redraw run on the altered rows.
        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()
    End Sub
    Private Sub 開口壁耐力の検討()
        Dim I As Integer
        ' Reports only, changing no data. The message appears once, at the first row where Val of
        ' column 9 is 20, column 20 is 1, column 21 is at least 1 and column 14 is 0. Val turns
        ' non-numeric text into 0, so such cells fail the 20 and 1 tests.
        If LineCount = 0 Then Exit Sub
        For I = 0 To LineCount
            If Val(CadData(I, 9)) = 20 And Val(CadData(I, 20)) = 1 And Val(CadData(I, 21)) >= 1 And Val(CadData(I, 14)) = 0 Then GoTo JUMP_01
        Next I
        Exit Sub
JUMP_01:
        MessageBox.Show("有開口壁でも、壁仕様を入力しなければなりません。" & vbCr & vbCr & "「属性編集」等で、修正します。" & vbCr & "尚、有開口の部分の修正は必要ありません。" _
                        & vbCr & vbCr & "この操作により、その壁に「窓」「掃出」の文字が" & vbCr & "表示されますが、隣に耐力壁がない場合、耐力として" & vbCr & "計算しないので、文字表示は、ありません。", _
                        "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
#Region "壁要素コピーボタン"
    Private Sub Button外Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button外Copy.Click
        ' The copy happens only when the source text contains ";", which the message treats as the
        ' sign that a strength value is present. Without it, the target is left unchanged.
        If InStr(Combo壁仕設新３.Text, ";", CompareMethod.Binary) > 0 Then
            Combo壁仕設新１.Text = Combo壁仕設新３.Text
        Else
            MessageBox.Show("内壁要素の文字列に、壁耐力が書かれていませんので、" & vbCr & "コピーできません。" & vbCr & vbCr & "再度、内壁要素のリストから、選択後、" & vbCr & "コピーボタンを押して下さい。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Private Sub Button内Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button内Copy.Click
        ' Mirror of the handler above, copying from Combo壁仕設新１ to Combo壁仕設新３ under the same ";"
        ' rule.
        If InStr(Combo壁仕設新１.Text, ";", CompareMethod.Binary) > 0 Then
            Combo壁仕設新３.Text = Combo壁仕設新１.Text
        Else
            MessageBox.Show("外壁要素の文字列に、壁耐力が書かれていませんので、" & vbCr & "コピーできません。" & vbCr & vbCr & "再度、外壁要素のリストから、選択後、" & vbCr & "コピーボタンを押して下さい。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
#End Region
#Region "直下壁柱操作"
    Private Sub 直下壁柱ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 直下壁柱ToolStripMenuItem.Click

        ' RadioButton当階 is forced on every click, whichever way the menu check goes.
        RadioButton当階.Checked = True
        If 直下壁柱ToolStripMenuItem.Checked = True Then
            直下壁柱ToolStripMenuItem.Checked = False
        Else
            直下壁柱ToolStripMenuItem.Checked = True
            ' The calculation runs only when the check is being turned on, with Kaisu above 1 and
            ' WorkSentakuSyile equal to 1. Example: with Kaisu 1, the click only flips the check
            ' mark and selects RadioButton当階.
            If Kaisu > 1 And WorkSentakuSyile = 1 Then
                TyokkaHaitiKakunin()
            End If
        End If
        ' The same condition gates the redraw, so turning the check off also redraws when it
        ' holds.
        If Kaisu > 1 And WorkSentakuSyile = 1 Then
            GamenSaihyoji()
        End If

    End Sub

    ''' <summary>
    ''' Sets the two display flags and shows the wait cursor. It then disables the top menus and the
    ''' main input areas, runs the calculations and opens SankozuSansyo. None of the controls
    ''' disabled here are re-enabled within this method.
    ''' </summary>
    Private Sub TyokkaHaitiKakunin()    '直下壁柱関連　直下壁柱計算
        Sankozu = 1   '接合金物参考図呼び出しフラグ
        SetugoKekkaHyoji = 1    'ＯＣＸ表示フラグ
        Cursor.Current = Cursors.WaitCursor
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' DoEvents processes pending messages so the disabled menus repaint before the long
        ' calculation starts. Other queued events can also run at this point.
        Application.DoEvents()
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False
        ' The calculations run in a fixed order, TyokkaRitu, then TyokkaHasiraRitu, then
        ' SumibuKABE, before the reference form is shown.
        TyokkaRitu()
        TyokkaHasiraRitu()  '2011.01.20     直下壁柱の必要があるとき、柱の耐力を計算し、結果を表示する
        SumibuKABE()
        SankozuSansyo.Show()
    End Sub
#End Region
End Class
