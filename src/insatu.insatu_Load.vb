' Prepares the print-settings form before it is shown, gating printing on one of two licence paths
' and then filling every option control from shared settings and drawing data. The Load handler
' first decides whether printing is allowed, either from a work file plus a running helper process
' or from registry values passed to PasswordCHK10. Both paths set PTypeChk and the ten
' PrintkakuninChk fields, which a later block re-checks. It then loads KankyoSettei entries, floor
' counts, wall, axis and damper data into check boxes, radio buttons and printer combos. Finally
' it enables Button印刷 only for particular PTypeChk values.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any runtime error jumps to ErrorSYORI, which shows a message chosen by Kaunt and closes the
    ''' form. Close() calls in this method do not leave it, so the lines after each call still run
    ''' to the end of Load.
    ''' </summary>
    Private Sub insatu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '認証が取れていないときは印刷できない
        Dim FileName01 As String
        Dim FileDay01 As Date
        Dim PageSiteiMei1 As String
        Dim Kaunt As Integer

        ' Kaunt stays 0 until the licence and printer setup is done and becomes 1 before the
        ' drawing data is scanned, so the error handler can report which stage failed.
        Kaunt = 0

        On Error GoTo ErrorSYORI

        ' Places the form at a fixed offset from the main window's current position.
        Me.Left = maincad.Left + 110
        Me.Top = maincad.Top + 75
        Me.Width = 530
        Me.Height = 613

        ' The joint option copies the SetugoSiyoChk flag and is tinted when it is on, so the state
        ' is visible at a glance.
        If SetugoSiyoChk = True Then
            Check接合.Checked = True
            Check接合.BackColor = Color.FromArgb(192, 255, 255)
        Else
            Check接合.Checked = False
            Check接合.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

        PrintPreviewDialog1.Icon = Me.Icon

        ' All ten check fields are cleared here, so only a path below that assigns them can pass
        ' the comparisons further down.
        PrintkakuninChk1 = 0
        PrintkakuninChk2 = 0
        PrintkakuninChk3 = 0
        PrintkakuninChk4 = 0
        PrintkakuninChk5 = 0
        PrintkakuninChk6 = 0
        PrintkakuninChk7 = 0
        PrintkakuninChk8 = 0
        PrintkakuninChk9 = 0
        PrintkakuninChk0 = 0
        Siyoban5 = ""

        ' The whole licence block is skipped when PTypeChk already holds 1 on entry.
        If PTypeChk <> 1 Then
            ' Dir returns an empty string when the file is missing, so this branch runs only if at
            ' least one helper executable sits beside the application.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    ' The work file is read as three lines in fixed order: a diagnosis name, the
                    ' USB ID and a date.
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    FileName01 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    FileDay01 = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    ' Each of the two accepted names requires its own helper process to be
                    ' running, and any other name closes the form.
                    If FileName01 = "一般耐震診断" Then
                        For Each p As Process In Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff in days with Abs below 1 means the file date must fall
                                ' on the same day as Datechk. For example, a one-day difference
                                ' gives 1 and closes the form.
                                If Math.Abs(DateDiff("d", Datechk, FileDay01)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    Close()
                                End If
                                ' These fixed values are the ones the comparison block near the
                                ' end expects, so they must be changed together with it.
                                PrintkakuninChk2 = 75
                                PrintkakuninChk8 = 35
                                PrintkakuninChk3 = 91
                                PrintkakuninChk7 = 78
                                PrintkakuninChk5 = 24
                                PrintkakuninChk0 = 69
                                PrintkakuninChk6 = 46
                                PrintkakuninChk1 = 31
                                PrintkakuninChk9 = 51
                                PrintkakuninChk4 = 13
                                ' Jumping to label1 skips the Close that follows the loop, and
                                ' that Close runs only when no matching process was found.
                                GoTo label1
                            End If
                        Next
                        Close()
label1:
                    Else
                        If FileName01 = "精密耐震診断" Then
                            For Each p As Process In Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk2" Then
                                    ' Uses the same same-day rule as the other diagnosis name, but
                                    ' sets a different PTypeChk value, which later enables
                                    ' printing without the TaiShindan condition.
                                    If Math.Abs(DateDiff("d", Datechk, FileDay01)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        Close()
                                    End If
                                    PrintkakuninChk2 = 75
                                    PrintkakuninChk8 = 35
                                    PrintkakuninChk3 = 91
                                    PrintkakuninChk7 = 78
                                    PrintkakuninChk5 = 24
                                    PrintkakuninChk0 = 69
                                    PrintkakuninChk6 = 46
                                    PrintkakuninChk1 = 31
                                    PrintkakuninChk9 = 51
                                    PrintkakuninChk4 = 13
                                    GoTo label2
                                End If
                            Next
                            Close()
label2:
                        Else
                            Close()
                        End If
                    End If
                Else
                    Close()
                End If
            Else
                ' Without the helper executables, the licence data is read from the application's
                ' registry settings. An empty primary value closes the form.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Close()
                End If
                ' Both stored values are Base64 text that is decoded to UTF-8 before use.
                Dim bytes() As Byte = System.Convert.FromBase64String(PASSWORD1)   '暗号解除
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then
                Else
                    bytes = System.Convert.FromBase64String(PASSWORD3)   '暗号解除
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytes)
                End If

                ' Time_PASSWORD(0) is built from up to four settings, each adding Mid(value,
                ' TegWbb, TegWbb) only when the value is exactly four characters long. For
                ' example, with TegWbb of 1, "7319" adds "7", and a missing or shorter value adds
                ' nothing.
                Time_PASSWORD(0) = ""
                PageSiteiMei1 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(PageSiteiMei1) = 4 Then Time_PASSWORD(0) = Mid(PageSiteiMei1, TegWbb, TegWbb)
                PageSiteiMei1 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(PageSiteiMei1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PageSiteiMei1, TegWbb, TegWbb)
                PageSiteiMei1 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(PageSiteiMei1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PageSiteiMei1, TegWbb, TegWbb)
                PageSiteiMei1 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(PageSiteiMei1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PageSiteiMei1, TegWbb, TegWbb)

                ' Time_PASSWORD(3) is assembled the same way from four values under the abkTaPw
                ' key of HKEY_CURRENT_USER. It stays empty when that key does not exist.
                Time_PASSWORD(3) = ""
                Dim regkey As Microsoft.Win32.RegistryKey
                regkey = Microsoft.Win32.Registry.CurrentUser
                regkey = regkey.OpenSubKey(abkTaPw)
                PrintkakuninChk2 = 75
                PrintkakuninChk8 = 35
                PrintkakuninChk3 = 91
                PrintkakuninChk7 = 78
                PrintkakuninChk5 = 24
                PrintkakuninChk0 = 69
                PrintkakuninChk6 = 46
                PrintkakuninChk1 = 31
                PrintkakuninChk9 = 51
                PrintkakuninChk4 = 13

                If regkey Is Nothing Then
                Else
                    PageSiteiMei1 = regkey.GetValue("ProNo01")
                    If Len(PageSiteiMei1) = 4 Then Time_PASSWORD(3) = Mid(PageSiteiMei1, TegWbb, TegWbb)
                    PageSiteiMei1 = regkey.GetValue("ProNo02")
                    If Len(PageSiteiMei1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PageSiteiMei1, TegWbb, TegWbb)
                    PageSiteiMei1 = regkey.GetValue("ProNo03")
                    If Len(PageSiteiMei1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PageSiteiMei1, TegWbb, TegWbb)
                    PageSiteiMei1 = regkey.GetValue("ProNo04")
                    If Len(PageSiteiMei1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PageSiteiMei1, TegWbb, TegWbb)
                End If

                ' PTypeChk is set to 1 before PasswordCHK10 runs. If it is still 1 afterwards, or
                ' PASSWORD1 was empty so the call was skipped, the form closes.
                PTypeChk = 1
                If PASSWORD1 <> "" Then PasswordCHK10()

            End If

            If PTypeChk = 1 Then Close()
        End If

        ' The preview dialog's own print button is looked up by control and item name and
        ' disabled, so output goes only through this form's print button. TryCast yields Nothing
        ' if the tool strip is not found.
        Dim tStrip As ToolStrip = TryCast(PrintPreviewDialog1.Controls("toolStrip1"), ToolStrip)
        If tStrip IsNot Nothing Then
            tStrip.Items("printToolStripButton").Enabled = False
        End If

        ' Only the two listed fonts are accepted. Any other value is replaced and written back to
        ' KankyoSettei(67).
        If InsatuFont = "ＭＳ ゴシック" Or InsatuFont = "ＭＳ 明朝" Then
        Else
            InsatuFont = "ＭＳ 明朝"
            KankyoSettei(67) = "ＭＳ 明朝"
        End If

        ' Marks the print form as open and stops the main window's Timer2 while it is in use.
        InsatuFormChk = True
        maincad.Timer2.Enabled = False
        Label7.Text = " A4 縦方向で印刷"
        '印刷用ＤATAロード

        PrinterErrChk = False
        PrinterAllChk = True
        PrintChk = False
        KoyauraChk = False
        GridBairituChk = False
        HoulDownChk = False
        PrintMaisu = 1

        TyokuPrnSettei = False
        TyokuPrnSetteiKakuninChk = False

        JikuHyojiP = JikuHyoji '印刷用軸名表示のＯＮ・ＯＦＦ用

        ' KankyoSettei(402) holds the reduced-print flag, where 1 means checked.
        SmollPrint = Val(KankyoSettei(402))
        If SmollPrint = 1 Then
            Check縮小印刷.Checked = True
        Else
            Check縮小印刷.Checked = False
        End If

        ' KankyoSettei(407) selects the origin option 0 to 4. Any other value leaves every origin
        ' radio button as it was.
        KitenHyoji = Val(KankyoSettei(407))
        If KitenHyoji = 0 Then
            Radio原点ＤＦ.Checked = True
        End If
        If KitenHyoji = 1 Then
            Radio原点左下.Checked = True
        End If
        If KitenHyoji = 2 Then
            Radio原点左上.Checked = True
        End If
        If KitenHyoji = 3 Then
            Radio原点右上.Checked = True
        End If
        If KitenHyoji = 4 Then
            Radio原点右下.Checked = True
        End If

        Checkカラー印刷.Checked = False

        If GRIDONCHK = True Then
            Checkグリッド印刷.Checked = True
        Else
            Checkグリッド印刷.Checked = False
        End If

        Text軸組Ｘ方向Ｙ名.Text = ""
        Text軸組Ｙ方向Ｘ名.Text = ""
        Text軸組斜め軸.Text = ""
        Text印刷部数.Text = ""

        Radio全頁印刷有.Checked = True

        Label11.Enabled = False
        Text印刷開始番号.Enabled = False
        Text印刷開始番号.Text = 1
        InjiTyosei = 5

        If DATEinsatuCHK = 1 Then
            Check日付印刷.Checked = True
        Else
            Check日付印刷.Checked = False
        End If

        Text印刷部数.Text = "1"

        ' Diagnosis type 1 disables the horizontal-diaphragm option, while any other type disables
        ' the deterioration and notes options instead.
        If TaiShindan = 1 Then
            Check水平構面.Enabled = False
        Else
            Check劣化度低減.Enabled = False
            Check注意事項.Enabled = False
            Check平面劣化.Enabled = True
        End If

        If GRIDONCHK = True Then
            Checkグリッド印刷.Checked = True
        Else
            Checkグリッド印刷.Checked = False
        End If

        Text軸組Ｘ方向Ｙ名.Text = ""
        Text軸組Ｙ方向Ｘ名.Text = ""
        Text軸組斜め軸.Text = ""

        ' Kaidate 0 disables every second- and third-floor option, and Kaidate 1 disables only the
        ' third-floor ones.
        If Kaidate = 0 Then
            Check平面２階.Enabled = False
            Check平面３階.Enabled = False
            Check水平構２階.Enabled = False
            Check水平構３階.Enabled = False
            Check耐力要２階.Enabled = False
            Check耐力要３階.Enabled = False
        Else
            If Kaidate = 1 Then
                Check平面３階.Enabled = False
                Check水平構３階.Enabled = False
                Check耐力要３階.Enabled = False
            End If
        End If

        ' Wall-spec option 1 is enabled and checked only if some KabeYoso row from 0 to 19 has a
        ' positive value in column 6. Rows 20 to 39 control option 2 in the same way.
        For n5 = 0 To 19
            If KabeYoso(n5, 6) > 0 Then GoTo Kabe1
        Next n5
        Check壁仕様１.Enabled = False
        Check壁仕様１.Checked = False
        KabeSiyoON1 = False
        GoTo KabeKaku1
Kabe1:
        Check壁仕様１.Enabled = True
        Check壁仕様１.Checked = True
        KabeSiyoON1 = True
KabeKaku1:

        For n5 = 20 To 39
            If KabeYoso(n5, 6) > 0 Then GoTo Kabe2
        Next n5
        Check壁仕様２.Enabled = False
        Check壁仕様２.Checked = False
        KabeSiyoON2 = False
        GoTo KabeKaku2
Kabe2:
        Check壁仕様２.Enabled = True
        Check壁仕様２.Checked = True
        KabeSiyoON2 = True
KabeKaku2:

        ' The GroupBox2 options are usable only when KanaKeisanCHK is 1, and GroupBox2EnablChk
        ' records that they were turned off.
        If KanaKeisanCHK <> 1 Then
            GroupBox2.Enabled = False
            GroupBox2EnablChk = False
        End If

        ' With no axes, both axis-frame options and their name boxes are disabled. Diagonal axes
        ' are handled separately by NanameSinCount.
        If SinCount = 0 Then
            Check軸組Ｘ方向.Checked = False
            Check軸組Ｘ方向.Enabled = False
            Label1.Enabled = False
            Label2.Enabled = False
            Text軸組Ｘ方向Ｙ名.Enabled = False

            Check軸組Ｙ方向.Checked = False
            Check軸組Ｙ方向.Enabled = False
            Label3.Enabled = False
            Label5.Enabled = False
            Text軸組Ｙ方向Ｘ名.Enabled = False
        End If

        If NanameSinCount = 0 Then
            Check軸組斜め方向.Checked = False
            Check軸組斜め方向.Enabled = False
            Label4.Enabled = False
            Label6.Enabled = False
            Text軸組斜め軸.Enabled = False
        End If

        ' YTori keeps the smallest column-9 value among axes with 2 in columns 0 and 7. For
        ' example, values 5, 3 and 8 give 3. A result of 0 disables the X-direction frame and the
        ' N-value list.
        YTori = 0
        For i = 1 To SinCount
            If SinData(i, 0) = 2 And SinData(i, 7) = 2 Then
                If YTori = 0 Then
                    YTori = SinData(i, 9)
                Else
                    If YTori > SinData(i, 9) Then
                        YTori = SinData(i, 9)
                    End If
                End If
            End If
        Next i
        If YTori = 0 Then
            Check軸組Ｘ方向.Enabled = False
            Check軸組Ｘ方向.Checked = False
            CheckＮ値一覧.Enabled = False
            CheckＮ値一覧.Checked = False
        End If
        ' XTori scans axes with 1 in column 0 and 2 in column 7 in the same way, and a result of 0
        ' disables the Y-direction frame and the N-value list.
        XTori = 0
        For i = 1 To SinCount
            If SinData(i, 0) = 1 And SinData(i, 7) = 2 Then
                If XTori = 0 Then
                    XTori = SinData(i, 9)
                Else
                    If XTori > SinData(i, 9) Then
                        XTori = SinData(i, 9)
                    End If
                End If
            End If
        Next i

        If XTori = 0 Then
            Check軸組Ｙ方向.Enabled = False
            Check軸組Ｙ方向.Checked = False
            CheckＮ値一覧.Enabled = False
            CheckＮ値一覧.Checked = False
        End If

        KanaHyojiDesu = Val(KankyoSettei(409))
        If KanaHyojiDesu = 1 Then
            Check金物数量.Checked = True
        Else
            Check金物数量.Checked = False
        End If

        ' KankyoSettei entries 409 to 413 each hold 1 for a checked display option, and any other
        ' value leaves the option unchecked.
        If Val(KankyoSettei(410)) = 1.0 Then
            Check壁倍率表示.Checked = True
        Else
            Check壁倍率表示.Checked = False
        End If

        If Val(KankyoSettei(411)) = 1.0 Then
            CheckＮ値表示.Checked = True
        Else
            CheckＮ値表示.Checked = False
        End If

        If Val(KankyoSettei(412)) = 1.0 Then
            Check室名表示.Checked = True
        Else
            Check室名表示.Checked = False
        End If

        If Val(KankyoSettei(413)) = 1.0 Then
            Check頁印刷中央下.Checked = True
        Else
            Check頁印刷中央下.Checked = False
        End If

        ' Kaidate 2 disables the axis-frame, N-value and supplementary-note options, overriding
        ' the states set above.
        If Kaidate = 2 Then
            Check軸組Ｘ方向.Enabled = False
            Check軸組Ｙ方向.Enabled = False
            Check軸組斜め方向.Enabled = False
            CheckＮ値一覧.Enabled = False
            Check補足説明.Enabled = False
        End If

        If KanaKeisanCHK = 0 Then
            Check全頁選択.Checked = False
        Else
            Check全頁選択.Checked = True
        End If

        Radio全頁印刷有.Checked = True
        Checkカラー印刷.Checked = False

        ' In reduced-print mode, each axis-frame option that is still enabled is shown in blue,
        ' along with the reduced-print option itself.
        If Check縮小印刷.Checked = True Then
            If Check軸組Ｘ方向.Enabled = True Then Check軸組Ｘ方向.ForeColor = Color.Blue

            If Check軸組Ｙ方向.Enabled = True Then Check軸組Ｙ方向.ForeColor = Color.Blue

            If Check軸組斜め方向.Enabled = True Then Check軸組斜め方向.ForeColor = Color.Blue

            Check縮小印刷.ForeColor = Color.Blue
        End If

        TyokuPrnSetteiKakuninChk = True

        'プリンタリスト追加
        Dim pr As String
        プリンター列挙List.Items.Clear()

        'PrinterSettings.InstalledPrintersのコレクション内のPrinterをすべて追加する
        For Each pr In System.Drawing.Printing.PrinterSettings.InstalledPrinters '// 印刷が出来るプリンタをすべて取得
            プリンター列挙List.Items.Add(pr)
        Next

        Dim iScan As Integer

        For iScan = 0 To プリンター列挙List.Items.Count - 1
            Comboプリンター.Items.Add(プリンター列挙List.Items(iScan).ToString())
        Next
        プリンター列挙List.Items.Clear()

        ' A new PrintDocument reports the system default printer. A saved name in KankyoSettei(60)
        ' takes priority over it, and the default is used only when nothing is saved.
        Dim myPrinterDocument As New System.Drawing.Printing.PrintDocument()

        Dim strPRN01 As String
        strPRN01 = myPrinterDocument.PrinterSettings.PrinterName
        Pinsatu = KankyoSettei(60)

        If Pinsatu = "" Then
            If strPRN01 <> "" Then Comboプリンター.Text = strPRN01
        Else
            Comboプリンター.Text = Pinsatu
        End If

        '給紙方法ロード、設定変更
        If Val(KankyoSettei(400)) = 0 Then
            Check給紙方法.Checked = False
        Else
            Check給紙方法.Checked = True
        End If

        Combo給紙.Text = ""
        If Check給紙方法.Checked = False Then
            Combo給紙.Enabled = False
        Else
            Combo給紙.Text = KankyoSettei(401)
        End If

        '印刷設定の変更
        If Val(KankyoSettei(414)) = 1 Then
            Checkズレ修正.Checked = True
        Else
            Checkズレ修正.Checked = False
        End If

        Cursor.Current = Cursors.Default

        ' After the licence paths, every check field must still hold its fixed value whenever
        ' PTypeChk is above 1. Any mismatch closes the form.
        If PrintkakuninChk5 <> 24 And PTypeChk > 1 Then
            Close()
        End If
        If PrintkakuninChk2 <> 75 And PTypeChk > 1 Then
            Close()
        End If
        If PrintkakuninChk6 <> 46 And PTypeChk > 1 Then
            Close()
        End If
        If PrintkakuninChk1 <> 31 And PTypeChk > 1 Then
            Close()
        End If
        If PrintkakuninChk9 <> 51 And PTypeChk > 1 Then
            Close()
        End If
        If PrintkakuninChk0 <> 69 And PTypeChk > 1 Then
            Close()
        End If
        If PrintkakuninChk7 <> 78 And PTypeChk > 1 Then
            Close()
        End If
        If PrintkakuninChk3 <> 91 And PTypeChk > 1 Then
            Close()
        End If
        If PrintkakuninChk8 <> 35 And PTypeChk > 1 Then
            Close()
        End If
        If PrintkakuninChk4 <> 13 And PTypeChk > 1 Then
            Close()
        End If


        Kaunt = 1
        If HokokusyoBango = 2 Then
            Check必要保有耐力.Text = "上部構造評点算定表"
        End If

        ' Only when TairyokuKeisan is 3 are the wall-fill tables counted and the damper data
        ' scanned. Otherwise the code goes straight to the page reset.
        If TairyokuKeisan <> 3 Then GoTo Label0

        ' Each count is the number of leading rows, out of 100, whose column 1 is nonzero. For
        ' example, rows 1 to 4 filled and row 5 zero give 4. If all 100 rows are nonzero, the
        ' count is left unchanged.
        For i = 1 To 100
            If KabeJusokuData1UX(i, 1) = 0 Then
                JusokuUXcount(1) = i - 1
                Exit For
            End If
        Next i
        For i = 1 To 100
            If KabeJusokuData1DX(i, 1) = 0 Then
                JusokuDXcount(1) = i - 1
                Exit For
            End If
        Next i
        For i = 1 To 100
            If KabeJusokuData1LY(i, 1) = 0 Then
                JusokuLYcount(1) = i - 1
                Exit For
            End If
        Next i
        For i = 1 To 100
            If KabeJusokuData1RY(i, 1) = 0 Then
                JusokuRYcount(1) = i - 1
                Exit For
            End If
        Next i
        For i = 1 To 100
            If KabeJusokuData2UX(i, 1) = 0 Then
                JusokuUXcount(2) = i - 1
                Exit For
            End If
        Next i
        For i = 1 To 100
            If KabeJusokuData2DX(i, 1) = 0 Then
                JusokuDXcount(2) = i - 1
                Exit For
            End If
        Next i
        For i = 1 To 100
            If KabeJusokuData2LY(i, 1) = 0 Then
                JusokuLYcount(2) = i - 1
                Exit For
            End If
        Next i
        For i = 1 To 100
            If KabeJusokuData2RY(i, 1) = 0 Then
                JusokuRYcount(2) = i - 1
                Exit For
            End If
        Next i
        For i = 1 To 100
            If KabeJusokuData3UX(i, 1) = 0 Then
                JusokuUXcount(3) = i - 1
                Exit For
            End If
        Next i
        For i = 1 To 100
            If KabeJusokuData3DX(i, 1) = 0 Then
                JusokuDXcount(3) = i - 1
                Exit For
            End If
        Next i
        For i = 1 To 100
            If KabeJusokuData3LY(i, 1) = 0 Then
                JusokuLYcount(3) = i - 1
                Exit For
            End If
        Next i
        For i = 1 To 100
            If KabeJusokuData3RY(i, 1) = 0 Then
                JusokuRYcount(3) = i - 1
                Exit For
            End If
        Next i

        ' When neither damper flag is set, the damper scan is skipped.
        If DanperUMUchk = False And Danper2UMUchk = False Then GoTo Label0

        Danper1PrChk = False
        Danper2PrChk = False
        Dim iix As Integer
        Dim iiy As Integer

        ' Dampers are counted per floor from column 8, using only records whose type in column 0
        ' is 200. Column-10 codes 0 and 2 count toward Y and 1 and 3 toward X in slot 0, while
        ' codes 4 and 6 count toward Y and 5 and 7 toward X in slot 1. Row 0 of each table is
        ' cleared but never counted here.
        If DanperUMUchk = True Then
            For iix = 0 To 3
                For iiy = 0 To 1
                    DanX(iix, iiy) = 0
                    DanY(iix, iiy) = 0
                Next iiy
            Next iix

            For i = 1 To LineCount
                If CadData(i, 8) = 1 And CadData(i, 0) = 200 Then
                    If CadData(i, 10) = 0 Or CadData(i, 10) = 2 Then
                        DanY(1, 0) = DanY(1, 0) + 1
                    ElseIf CadData(i, 10) = 1 Or CadData(i, 10) = 3 Then
                        DanX(1, 0) = DanX(1, 0) + 1
                    ElseIf CadData(i, 10) = 4 Or CadData(i, 10) = 6 Then
                        DanY(1, 1) = DanY(1, 1) + 1
                    ElseIf CadData(i, 10) = 5 Or CadData(i, 10) = 7 Then
                        DanX(1, 1) = DanX(1, 1) + 1
                    End If
                ElseIf CadData(i, 8) = 2 And CadData(i, 0) = 200 Then
                    If CadData(i, 10) = 0 Or CadData(i, 10) = 2 Then
                        DanY(2, 0) = DanY(2, 0) + 1
                    ElseIf CadData(i, 10) = 1 Or CadData(i, 10) = 3 Then
                        DanX(2, 0) = DanX(2, 0) + 1
                    ElseIf CadData(i, 10) = 4 Or CadData(i, 10) = 6 Then
                        DanY(2, 1) = DanY(2, 1) + 1
                    ElseIf CadData(i, 10) = 5 Or CadData(i, 10) = 7 Then
                        DanX(2, 1) = DanX(2, 1) + 1
                    End If
                ElseIf CadData(i, 8) = 3 And CadData(i, 0) = 200 Then
                    If CadData(i, 10) = 0 Or CadData(i, 10) = 2 Then
                        DanY(3, 0) = DanY(3, 0) + 1
                    ElseIf CadData(i, 10) = 1 Or CadData(i, 10) = 3 Then
                        DanX(3, 0) = DanX(3, 0) + 1
                    ElseIf CadData(i, 10) = 4 Or CadData(i, 10) = 6 Then
                        DanY(3, 1) = DanY(3, 1) + 1
                    ElseIf CadData(i, 10) = 5 Or CadData(i, 10) = 7 Then
                        DanX(3, 1) = DanX(3, 1) + 1
                    End If
                End If

            Next i

            ' Danper1PrChk becomes true if any damper count is above zero.
            For iix = 0 To 3
                For iiy = 0 To 1
                    If DanX(iix, iiy) > 0 Then
                        Danper1PrChk = True
                    End If
                    If DanY(iix, iiy) > 0 Then
                        Danper1PrChk = True
                    End If
                Next iiy
            Next iix

        End If

        ' For type-201 records with a nonzero column 14 and a non-empty column 5, a key is built
        ' from columns 5, 14 and 15 separated by semicolons. The key is added to ListBox3 only if
        ' the same text is not already there, so two records giving "A;3;1" produce one entry.
        If Danper2UMUchk = True Then
            Dim k3 As Integer
            Dim Data_01 As String
            ListBox3.Items.Clear()

            For i = 1 To LineCount
                If CadData(i, 0) = 201 And Val(CadData(i, 14)) <> 0 Then
                    If CadData(i, 5) <> "" Then
                        W = CadData(i, 5) & ";" & CadData(i, 14) & ";" & CadData(i, 15)
                        If ListBox3.Items.Count = 0 Then
                            ListBox3.Items.Add(W)
                        Else
                            For k3 = 0 To ListBox3.Items.Count - 1
                                Data_01 = ListBox3.Items(k3).ToString
                                If Data_01 <> W Then
                                Else
                                    ' Jumping to label100 skips adding the duplicate and moves on
                                    ' to the next record.
                                    GoTo label100
                                End If
                            Next k3
                            ListBox3.Items.Add(W)
                        End If
                    End If
                End If
label100:
            Next i

            If ListBox3.Items.Count > 0 Then Danper2PrChk = True

        End If

Label0:
        ' Page records 0 to 30 are reset for every load, whichever path led here.
        For i = 0 To 30
            PageKiroku(i) = 0
        Next i

        ' Printing is enabled only for particular PTypeChk values. Two of them also require
        ' TaiShindan to be 1, while the other two do not.
        If (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
            Button印刷.Enabled = True
        End If

        If PTypeChk = 859746225 Or PTypeChk = 759746315 Then
            Button印刷.Enabled = True
        End If

        System.Windows.Forms.Application.DoEvents()
        Cursor.Current = Cursors.Default

        ' The preview print button is disabled again in case anything above has re-enabled it.
        Dim tStrip0 As ToolStrip = TryCast(PrintPreviewDialog1.Controls("toolStrip1"), ToolStrip)
        If tStrip0 IsNot Nothing Then
            tStrip0.Items("printToolStripButton").Enabled = False
        End If

        ' Exit Sub keeps the normal path out of the error handler below.
        Exit Sub

ErrorSYORI:
        ' Kaunt 0 means the failure came before the drawing-data stage and is reported as a
        ' printer problem, while 1 means it is reported as a data problem. Both cases then close
        ' the form.
        If Kaunt = 0 Then
            MessageBox.Show("接続されているプリンター内容が、" & vbCr & "読み込みできません。" & vbCr & vbCr & "Windowsのコントロールパネル「プリンター」で" & vbCr & "設定内容を確認して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

        End If
        If Kaunt = 1 Then
            MessageBox.Show("入力内容が、読み込みできません。" & vbCr & vbCr & "作者に、このＤＡＴＡを送って下さい。" & vbCr & "内容を確認してみます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End If

        Close()

    End Sub

End Class
