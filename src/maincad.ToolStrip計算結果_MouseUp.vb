' Handles the mouse release on the calculation-result toolbar button of the CAD main form. First,
' unless PTypeChk is already 1, it re-derives PTypeChk from a work file and the running helper
' processes, or from registry values and PasswordCHK14, and calls Me.Close when the result is 1. A
' left click then validates the drawn data and the diagnosis settings, runs DataSeiri,
' YukaMensekiSantei and KabeRyoSantei in that order, and fills the wall-quantity and score labels
' for floor Kaisu. After that it disables most of the window and opens keisan_kekka. A right click
' only opens SetugoKekka, and only in diagnosis mode 2 with KabeSujiHoseiChk set.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.Win32
Imports System.Text
Imports System.Security.Cryptography

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub ToolStrip計算結果_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStrip計算結果.MouseUp
        Dim i As Integer
        Dim KadouDate1 As String
        Dim KadouDate2 As Date
        Dim KaisuChk As Double
        Dim WorkKaidanInf As String
        Dim KekkaPrcs1 As System.Diagnostics.Process
        Dim KekkaPrcs2 As System.Diagnostics.Process
        Dim KadouDatabyte() As Byte
        Dim regkey As Microsoft.Win32.RegistryKey
        Dim filenumbers() As Integer

        '制限があるとき
        If HojoHensyu > 0 Then Exit Sub

        ' KaisuChk is reused below as the ratio of judged wall quantity to required strength, so
        ' it starts at zero on every click.
        KaisuChk = 0

        ' The whole check runs only while PTypeChk is not 1. Once it has been set to 1, later
        ' clicks skip straight to the button handling.
        If PTypeChk <> 1 Then
            '体験版起動中のCAD操作停止
            If Not Dir(Application.StartupPath & "\Ta5HspCk2.exe") = "" Or Not Dir(Application.StartupPath & "\Ta5HspCk1.exe") = "" Then
                ' The work file is read only when either helper executable sits in the startup
                ' folder and Ta5work.DAT exists in TempPath. Otherwise PTypeChk falls back to 1.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then

                    ' Reads three lines in fixed order: a mode text, USBID, and a date. Assigning
                    ' the third line to a Date converts the text and throws if it is not a valid
                    ' date.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    KadouDate1 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    KadouDate2 = LineInput(fileNO)
                    ' FileClose takes a ParamArray of file numbers, so the single number is
                    ' wrapped in an array.
                    filenumbers = {fileNO}
                    FileClose(filenumbers)
                    '0720
                    If KadouDate1 = "一般耐震診断" Then
                        ' Scans every running process for Ta5HspCk1. PTypeChk gets a value other
                        ' than 1 only if that process is found and the stored date is less than
                        ' one day from Datechk. For example, a DateDiff of 0 passes, while 1 or -1
                        ' gives PTypeChk = 1. The GoTo skips the fallback that follows the loop.
                        For Each KekkaPrcs1 In Process.GetProcesses
                            If KekkaPrcs1.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, KadouDate2)) < 1 Then
                                    PTypeChk = 1 + 859746219
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo PTypeOK
                            End If
                        Next
                        ' Reached only when the loop ends without finding the helper process.
                        PTypeChk = 1
                    ElseIf KadouDate1 = "精密耐震診断" Then
                        '0720
                        For Each KekkaPrcs2 In Process.GetProcesses
                            ' Same pattern as the first mode, but it watches the other helper
                            ' process and assigns a different value.
                            If KekkaPrcs2.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, KadouDate2)) < 1 Then
                                    PTypeChk = 1 + 859746224
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo PTypeOK
                            End If
                        Next
                        PTypeChk = 1
                    Else
                        ' Any other first-line text is treated like a missing helper.
                        PTypeChk = 1
                    End If

                Else
                    PTypeChk = 1
                End If

            Else
                '解除文字検出
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)

                ' The registry setting is stored as Base64 of UTF-8 text. An empty setting stays
                ' empty, and text that is not valid Base64 makes FromBase64String throw a
                ' FormatException.
                If PASSWORD1 = "" Then
                Else
                    'Base64から元に戻す
                    KadouDatabyte = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(KadouDatabyte)
                End If

                ' Decoded the same way as PASSWORD1.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)

                If PASSWORD3 = "" Then
                Else
                    'Base64から元に戻す
                    KadouDatabyte = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(KadouDatabyte)
                End If

                ' Builds Time_PASSWORD(0) from up to four settings by taking Mid(value, TegWbb,
                ' TegWbb) from each one that is exactly four characters long. Values of any other
                ' length add nothing, so the result can be shorter. With TegWbb = 2, "abcd" would
                ' contribute "bc".
                Time_PASSWORD(0) = ""
                WorkKaidanInf = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(WorkKaidanInf) = 4 Then Time_PASSWORD(0) = Mid(WorkKaidanInf, TegWbb, TegWbb)
                WorkKaidanInf = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(WorkKaidanInf) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WorkKaidanInf, TegWbb, TegWbb)
                WorkKaidanInf = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(WorkKaidanInf) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WorkKaidanInf, TegWbb, TegWbb)
                WorkKaidanInf = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(WorkKaidanInf) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WorkKaidanInf, TegWbb, TegWbb)

                Time_PASSWORD(3) = ""
                ' Same four-part build for Time_PASSWORD(3), using values ProNo01 to ProNo04 under
                ' key abkTaPw in HKEY_CURRENT_USER. OpenSubKey opens the key read-only.
                regkey = Registry.CurrentUser

                regkey = regkey.OpenSubKey(abkTaPw)
                'キーが存在しないときは null が返される。
                If Not regkey Is Nothing Then
                    ' GetValue returns Nothing for an absent value. Len(Nothing) is 0, so a
                    ' missing value is skipped just like a wrong-length one.
                    WorkKaidanInf = regkey.GetValue("ProNo01")
                    If Len(WorkKaidanInf) = 4 Then Time_PASSWORD(3) = Mid(WorkKaidanInf, TegWbb, TegWbb)
                    WorkKaidanInf = regkey.GetValue("ProNo02")
                    If Len(WorkKaidanInf) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WorkKaidanInf, TegWbb, TegWbb)
                    WorkKaidanInf = regkey.GetValue("ProNo03")
                    If Len(WorkKaidanInf) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WorkKaidanInf, TegWbb, TegWbb)
                    WorkKaidanInf = regkey.GetValue("ProNo04")
                    If Len(WorkKaidanInf) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WorkKaidanInf, TegWbb, TegWbb)
                End If

                ' PTypeChk is reset to 1 first and stays 1 unless PasswordCHK14 changes it. That
                ' routine is called only when the decoded PASSWORD1 is non-empty.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    '解除文字列と，比較
                    PasswordCHK14()
                End If
            End If

' Target of both GoTo jumps taken when a matching helper process was found.
PTypeOK:
            ' Me.Close does not leave this method, so execution continues with the code below.
            If PTypeChk = 1 Then Me.Close()

        End If

        ' Every view button is unchecked so that only one ends up checked: this button on a left
        ' click, or the current floor button when nothing is drawn.
        ToolStrip概要.Checked = False
        ToolStrip１階.Checked = False
        ToolStrip２階.Checked = False
        ToolStrip３階.Checked = False
        ToolStrip計算結果.Checked = False
        ToolStripＸ方向軸組.Checked = False
        ToolStripＹ方向軸組.Checked = False
        ToolStrip斜め軸組.Checked = False

        ' Only the left and right buttons do anything. Any other button leaves all view buttons
        ' unchecked.
        Select Case e.Button
            Case MouseButtons.Left

                '計算結果表示か，判定後で，一覧表示のときは，検定計算をする

                原点移動ToolStripMenuItem.Enabled = False
                データ２点移動ToolStripMenuItem.Enabled = False
                バックＤＡＴＡ読込ToolStripMenuItem.Enabled = False

                ' The button stays checked even if one of the exits just below is taken.
                ToolStrip計算結果.Checked = True

                ' When HozonCHK is set and PTypeChk is 1, a warning is shown and nothing is
                ' calculated.
                If HozonCHK And PTypeChk = 1 Then
                    MessageBox.Show("体験版で入力内容が変化したので、" & vbCr & _
                                    "表示を制限します。", _
                                    "注意", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Warning)
                    Exit Sub
                End If

                'Ta5HspCk2
                If HozonCHK And (PTypeChk = 1 + 759746299 Or PTypeChk = 1 + 859746219) And TaiShindan = 2 Then
                    ' Reached when HozonCHK is set, PTypeChk holds one of the two listed values,
                    ' and TaiShindan is 2.
                    MessageBox.Show("精密診断入力内容が変化したので、" & vbCr & _
                                    "表示を制限します。", _
                                    "注意", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Warning)
                    Exit Sub
                End If

                '0719 アライグマ対応
                If stuvwxy <> HozonCHK Then
                    ' Each of these six flags must equal HozonCHK. Any mismatch leaves silently,
                    ' with this button checked and nothing calculated.
                    Exit Sub
                End If

                '0719 アライグマ対応
                If stuuwxy <> HozonCHK Then
                    Exit Sub
                End If

                '0719 アライグマ対応
                If stuvvxy <> HozonCHK Then
                    Exit Sub
                End If

                '0719 アライグマ対応
                If stuvxxy <> HozonCHK Then
                    Exit Sub
                End If

                '0719 アライグマ対応
                If sttvwxy <> HozonCHK Then
                    Exit Sub
                End If

                '0719 アライグマ対応
                If stuwwxy <> HozonCHK Then
                    Exit Sub
                End If

                ' Forced to 0 so the block below always runs on a left click. The right-click path
                ' sets it to 4 instead.
                KekkaFormChk = 0

                If KekkaFormChk = 0 Then

                    KaidanChk = 0
                    ' With no lines drawn, nothing is calculated and the check moves back to the
                    ' button for floor Kaisu. If Kaisu is outside 1 to 3, no button is left
                    ' checked.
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

                    ' Looks only at entries with column 0 equal to 4. It stops at the first one
                    ' whose columns 1 and 3, or else columns 2 and 4, differ by more than 0 and at
                    ' most 100. For example, 1000 and 1050 (difference 50) warns, 1000 and 1000
                    ' does not, and 1000 and 1100 (difference 100) still warns.
                    For i = 1 To LineCount
                        '計算用座標データから
                        If CadData(i, 0) = 4 Then
                            '0719
                            If Math.Abs(CadData(i, 1) - CadData(i, 3)) <> 0 And _
                               Math.Abs(CadData(i, 1) - CadData(i, 3)) <= 100 Then
                                GoTo EXITFOR
                            ElseIf Math.Abs(CadData(i, 2) - CadData(i, 4)) <> 0 And _
                               Math.Abs(CadData(i, 2) - CadData(i, 4)) <= 100 Then
                                GoTo EXITFOR
                            End If
                        End If
                    Next

                    ' With no such entry the message is skipped. Even with several matches, only
                    ' one message is shown.
                    GoTo EXITALL

EXITFOR:
                    MessageBox.Show("水平または垂直ではなく、誤差１００ｍｍ未満の" & vbCr & _
                                    "斜め壁が存在しています。" & vbCr & vbCr & _
                                    "入力ミスではないでしょうか？" & vbCr & vbCr & _
                                    "「壁入力」時に、「表示」「斜め壁表示」で確認" & vbCr & _
                                    "できます。", _
                                    "斜め壁有無", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Information)
EXITALL:

                    ' Only mode TaiShindan 1 is checked. Settings 2, 4 and 5 warn if any of the 40
                    ' KabeYoso rows has column 1 exactly equal to the unknown-spec text.
                    If TaiShindan = 1 And (SindanNaiyoChk = 2 Or SindanNaiyoChk = 4 Or SindanNaiyoChk = 5) Then
                        For i = 0 To 39
                            If KabeYoso(i, 1) = "壁仕様不明" Then
                                GoTo KABEYOSO
                            End If
                        Next i

                        GoTo KABESIYOFUMEIEND
KABEYOSO:
                        MessageBox.Show("補強または改修のための診断で、" & vbCr & _
                                        "壁仕様不明の要素が含まれる場合、" & vbCr & _
                                        "不適切です。" & vbCr & vbCr & _
                                        "壁仕様の変更が必要です。" & vbCr & vbCr & _
                                        "今回は壁仕様不明のまま" & vbCr & _
                                        "診断計算します。", _
                                        "壁仕様不明", _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Warning)

                    ElseIf TaiShindan = 1 And (SindanNaiyoChk = 0 Or SindanNaiyoChk = 1 Or SindanNaiyoChk = 3) Then

                        ' Settings 0, 1 and 3 warn only if a row whose column 1 contains that text
                        ' also has a non-empty column 0 or column 2. In both cases the calculation
                        ' goes on after the message.
                        For i = 0 To 39
                            If InStr(KabeYoso(i, 1), "壁仕様不明") > 0 And (KabeYoso(i, 0) <> "" Or KabeYoso(i, 2) <> "") Then
                                GoTo KABEYOSO2
                            End If
                        Next i

                        GoTo KABESIYOFUMEIEND
KABEYOSO2:

                        MessageBox.Show("壁仕様不明の要素が含まれる場合、" & vbCr & _
                                        "他の要素は、設定できません。" & vbCr & vbCr & _
                                        "壁仕様の変更が必要です。" & vbCr & vbCr & _
                                        "今回は、他の要素設定のまま" & vbCr & _
                                        "診断計算をします。", _
                                        "壁仕様不明", _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Warning)

                    End If

KABESIYOFUMEIEND:

                    ' These two data checks run before DataSeiri prepares the calculation data.
                    Call TatemonogaiDataChk()

                    '開口付き筋かい壁を検索        '1031
                    Call 有開口壁筋かいChk()

                    ' The wait cursor and progress panel are set up, and DoEvents lets the panel
                    ' paint before the long routines block the UI thread.
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                    ProgressBar進捗.Minimum = 0
                    ProgressBar進捗.Maximum = 100

                    Panel進捗.BringToFront()

                    ProgressBar進捗.Value = 0
                    Panel進捗.Visible = True

                    Label進捗.Text = "計算結果準備中"
                    Application.DoEvents()

                    ' The order matters: data preparation, then floor area, then wall quantity.
                    ' The label code below reads the arrays these routines fill.
                    Call DataSeiri()            '計算用データセット

                    ' The progress values are fixed steps, not measured progress.
                    ProgressBar進捗.Value = 10
                    ProgressBar進捗.Value = 20
                    Call YukaMensekiSantei()    '床面積算定

                    ProgressBar進捗.Value = 30
                    Call KabeRyoSantei()        '耐力壁量算定

                    ProgressBar進捗.Value = 50
                    ' WorkSentakuSyile chooses what the labels show: 1 shows wall quantities and
                    ' scores, 0 shows floor area, and 6 shows KoyauraMenseki. Any other value
                    ' leaves the labels as they were.
                    If WorkSentakuSyile = 1 Then
                        If TaiShindan = 1 Then
                            ' In mode 1 the miscellaneous wall quantity is added to each
                            ' direction's total.
                            Label壁量Ｘ.Text = Format(SumKabeRyoXK(Kaisu) + SumZatuKabeRyoXK(Kaisu), "0.00")

                            Label壁量Ｙ.Text = Format(SumKabeRyoYK(Kaisu) + SumZatuKabeRyoYK(Kaisu), "0.00")
                        Else
                            Label壁量Ｘ.Text = Format(SumKabeRyoXK(Kaisu), "0.00")
                            Label壁量Ｙ.Text = Format(SumKabeRyoYK(Kaisu), "0.00")
                        End If

                        ' Scores are computed only when the required strength is positive, which
                        ' also avoids dividing by zero.
                        If HituyoTairyoku(Kaisu) > 0 Then

                            If HanteiKabeRyoXK(Kaisu) > 0 Then
                                If TaiShindan = 1 Then
                                    '必要耐力は、１００で除した時、端数があったときは、
                                    KaisuChk = HanteiKabeRyoXK(Kaisu) / HituyoTairyoku(Kaisu)
                                    ' The score is the judged quantity divided by the required
                                    ' strength, truncated to two decimals. Ratios from 0.999 up to
                                    ' just below 1 are truncated plainly, so 0.9995 shows 0.99.
                                    ' Other ratios get 0.01 added to the hundredths before Fix:
                                    ' 1.2345 gives 123.45 + 0.01, which truncates to 123 and shows
                                    ' 1.23.
                                    If KaisuChk >= 0.999 And KaisuChk < 1 Then
                                        Label評点表X.Text = Format(Fix((HanteiKabeRyoXK(Kaisu) * 100 / HituyoTairyoku(Kaisu))) / 100, "0.00")
                                    Else
                                        Label評点表X.Text = Format(Fix((HanteiKabeRyoXK(Kaisu) * 100 / HituyoTairyoku(Kaisu)) + 0.01) / 100, "0.00")
                                    End If
                                ElseIf TaiShindan = 2 Then
                                    ' Mode 2 adds 0.1 instead. A ratio of 1.2395 gives 123.95 +
                                    ' 0.1 = 124.05, which truncates to 124 and shows 1.24.
                                    Label評点表X.Text = Format(Fix((HanteiKabeRyoXK(Kaisu) * 100 / HituyoTairyoku(Kaisu)) + 0.1) / 100, "0.00")
                                End If
                                ' Colour bands are judged from the formatted text via Val: below
                                ' 0.7 is red, below 1 is orange, below 1.5 is yellow, and anything
                                ' else is light cyan.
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
                                ' When the judged quantity is zero or negative, the text is
                                ' cleared but both colours keep their earlier values.
                                Label評点表X.Text = ""
                            End If

                            ' Y direction, using the same rounding and colour rules as X.
                            If HanteiKabeRyoYK(Kaisu) > 0 Then
                                If TaiShindan = 1 Then
                                    '必要耐力は、１００で除した時、端数があったときは、
                                    KaisuChk = HanteiKabeRyoYK(Kaisu) / HituyoTairyoku(Kaisu)
                                    If KaisuChk >= 0.999 And KaisuChk < 1 Then
                                        Label評点表Y.Text = Format(Fix((HanteiKabeRyoYK(Kaisu) * 100 / HituyoTairyoku(Kaisu))) / 100, "0.00")
                                    Else
                                        Label評点表Y.Text = Format(Fix((HanteiKabeRyoYK(Kaisu) * 100 / HituyoTairyoku(Kaisu)) + 0.01) / 100, "0.00")
                                    End If
                                ElseIf TaiShindan = 2 Then
                                    Label評点表Y.Text = Format(Fix((HanteiKabeRyoYK(Kaisu) * 100 / HituyoTairyoku(Kaisu)) + 0.1) / 100, "0.00")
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

                            '0725
                            If Kaisu = 1 And KonKozoWarimasi = 1.2 Then
                                ' For floor 1 with KonKozoWarimasi exactly 1.2, both scores are
                                ' blanked again after being computed. This is an exact comparison
                                ' on a Double.
                                Label評点表X.Text = ""
                                Label評点表Y.Text = ""
                                Label評点表X.BackColor = Color.FromKnownColor(KnownColor.Control)
                                Label評点表Y.BackColor = Color.FromKnownColor(KnownColor.Control)
                            End If
                        Else
                            ' With zero required strength, both scores are blank on the default
                            ' control colour.
                            Label評点表X.Text = ""
                            Label評点表Y.Text = ""
                            Label評点表X.BackColor = Color.FromKnownColor(KnownColor.Control)
                            Label評点表Y.BackColor = Color.FromKnownColor(KnownColor.Control)
                        End If
                    ElseIf WorkSentakuSyile = 0 Then
                        ' Only the X label is set here; the Y label keeps whatever it showed
                        ' before.
                        Label壁量Ｘ.Text = Format(SumYukaMenseki(Kaisu), "0.00")

                    ElseIf WorkSentakuSyile = 6 Then
                        Label壁量Ｘ.Text = Format(KoyauraMenseki(Kaisu), "0.00")

                    End If
                    '1224
                    ファイルToolStripMenuItem.Enabled = False
                    読込履歴ToolStripMenuItem.Enabled = False
                    編集ToolStripMenuItem.Enabled = False
                    表示ToolStripMenuItem.Enabled = False
                    印刷ToolStripMenuItem.Enabled = False
                    環境設定ToolStripMenuItem.Enabled = False
                    ヘルプToolStripMenuItem.Enabled = False

                    ' DoEvents lets the disabled menus repaint before the next steps.
                    Application.DoEvents()

                    ' These panels and controls, like the menus above, are disabled and are not
                    ' re-enabled anywhere in this method.
                    Panel入力状態.Enabled = False
                    GroupBox1.Enabled = False
                    GroupBox2.Enabled = False
                    Panel上下階枠.Enabled = False
                    Button接合金物一覧.Enabled = False
                    ToolStrip1.Enabled = False
                    Panel座標面積.Enabled = False
                    main_bord.Enabled = False
                    TabControl1.Enabled = False


                    '1112
                    ProgressBar進捗.Value = 80

                    ' This is only a warning, and the calculation still goes on.
                    If Check非木造割増.Checked = True And YukaMaisu(1) = 0 Then
                        MessageBox.Show("１階が非木造の場合でも、１階の床（部屋）を入力してください。" & vbCr & vbCr & "必要耐力計算に、使用します。", _
                                        "注意", _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Warning)

                    End If

                    ' More than 65 rooms on a floor gives a warning per floor, but the calculation
                    ' continues.
                    If YukaMaisu(1) > 65 Then
                        MessageBox.Show("１階の部屋数が、<" & YukaMaisu(1) & "> で 65 を超えました。" & vbCr & _
                                        "" & vbCr & _
                                        "計算できても、印刷できませんので、減らしてください。", _
                                        "注意", _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Warning)
                    End If

                    If YukaMaisu(2) > 65 Then
                        MessageBox.Show("２階の部屋数が、<" & YukaMaisu(2) & "> で 65 を超えました。" & vbCr & _
                                        "" & vbCr & _
                                        "計算できても、印刷できませんので、減らしてください。", _
                                        "注意", _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Warning)
                    End If
                    If YukaMaisu(3) > 65 Then
                        MessageBox.Show("３階の部屋数が、<" & YukaMaisu(3) & "> で 65 を超えました。" & vbCr & _
                                        "" & vbCr & _
                                        "計算できても、印刷できませんので、減らしてください。", _
                                        "注意", _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Warning)
                    End If
                    ' After these three routines run, nine flags covering the X, Y and diagonal
                    ' directions on floors 1 to 3 are read. Each true flag shows its own message
                    ' box.
                    Call Sujikai900MimanX()
                    Call Sujikai900MimanY()

                    Call Sujikai900MimanN()

                    If Sujikai900MimanChkX1 = True Then
                        MsgBox("Ｘ方向１階で" & vbCrLf & _
                                "900mm未満の壁に、筋かいがあります。" & vbCrLf & _
                                "その壁を耐力壁として評価している場合は、" & vbCrLf & _
                                "修正が必要です。", vbExclamation, "筋かい壁長さの確認")
                    End If

                    If Sujikai900MimanChkX2 = True Then
                        MsgBox("Ｘ方向２階で" & vbCrLf & _
                                "900mm未満の壁に、筋かいがあります。" & vbCrLf & _
                                "その壁を耐力壁として評価している場合は、" & vbCrLf & _
                                "修正が必要です。", vbExclamation, "筋かい壁長さの確認")
                    End If

                    If Sujikai900MimanChkX3 = True Then
                        MsgBox("Ｘ方向３階で" & vbCrLf & _
                                "900mm未満の壁に、筋かいがあります。" & vbCrLf & _
                                "その壁を耐力壁として評価している場合は、" & vbCrLf & _
                                "修正が必要です。", vbExclamation, "筋かい壁長さの確認")
                    End If

                    If Sujikai900MimanChkY1 = True Then
                        MsgBox("Ｙ方向１階で" & vbCrLf & _
                                "900mm未満の壁に、筋かいがあります。" & vbCrLf & _
                                "その壁を耐力壁として評価している場合は、" & vbCrLf & _
                                "修正が必要です。", vbExclamation, "筋かい壁長さの確認")
                    End If

                    If Sujikai900MimanChkY2 = True Then
                        MsgBox("Ｙ方向２階で" & vbCrLf & _
                                "900mm未満の壁に、筋かいがあります。" & vbCrLf & _
                                "その壁を耐力壁として評価している場合は、" & vbCrLf & _
                                "修正が必要です。", vbExclamation, "筋かい壁長さの確認")
                    End If

                    If Sujikai900MimanChkY3 = True Then
                        MsgBox("Ｙ方向３階で" & vbCrLf & _
                                "900mm未満の壁に、筋かいがあります。" & vbCrLf & _
                                "その壁を耐力壁として評価している場合は、" & vbCrLf & _
                                "修正が必要です。", vbExclamation, "筋かい壁長さの確認")
                    End If

                    If Sujikai900MimanChkN1 = True Then
                        MsgBox("斜め方向１階で" & vbCrLf & _
                                "900mm未満の壁に、筋かいがあります。" & vbCrLf & _
                                "その壁を耐力壁として評価している場合は、" & vbCrLf & _
                                "修正が必要です。", vbExclamation, "筋かい壁長さの確認")
                    End If

                    If Sujikai900MimanChkN2 = True Then
                        MsgBox("斜め方向２階で" & vbCrLf & _
                                "900mm未満の壁に、筋かいがあります。" & vbCrLf & _
                                "その壁を耐力壁として評価している場合は、" & vbCrLf & _
                                "修正が必要です。", vbExclamation, "筋かい壁長さの確認")
                    End If

                    If Sujikai900MimanChkN3 = True Then
                        MsgBox("斜め方向３階で" & vbCrLf & _
                                "900mm未満の壁に、筋かいがあります。" & vbCrLf & _
                                "その壁を耐力壁として評価している場合は、" & vbCrLf & _
                                "修正が必要です。", vbExclamation, "筋かい壁長さの確認")
                    End If


                    ' The progress bar is completed and hidden before the results form opens.
                    ProgressBar進捗.Value = 100
                    Panel進捗.Visible = False

                    ' Show is modeless, so this handler returns as soon as the form is opened.
                    keisan_kekka.Show()

                End If

            Case MouseButtons.Right
                ' A right click runs no calculation and leaves this button unchecked. It opens
                ' SetugoKekka only in mode 2 with KabeSujiHoseiChk set, with KekkaFormChk set to 4
                ' first.
                If TaiShindan = 2 And KabeSujiHoseiChk Then
                    KekkaFormChk = 4
                    SetugoKekka.Show()
                End If

        End Select

    End Sub

End Class
