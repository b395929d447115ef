' Draws the header of one printed page onto a Graphics surface in millimetres: a date and version
' line, the diagnosis applicant line, an optional large silver 体験版 watermark, and an optional page
' number. Whether the watermark is drawn depends on the shared PTypeChk field. PTypeChk is set
' either from a work file in TempPath plus a scan of running helper processes, or from registry
' values followed by PasswordCHK13, 14 or 15, and is then compared against a fixed set of accepted
' values. Execution first jumps to a reset block that clears the PrintkakuninChk fields and
' Siyoban5, then returns, so each call starts with those markers cleared. When page numbering is
' on, PrintMaisu is advanced once per call.
Imports Microsoft.Win32
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads and writes many form-level fields (PLeft, PTop, W, USBID, PTypeChk, PASSWORD1,
    ''' PASSWORD3, Time_PASSWORD, PrintMaisu, Siyoban5 and the PrintkakuninChk fields), so callers
    ''' see those values changed after it returns, not just the drawing on g.
    ''' </summary>
    Private Sub ヘッダー22作図(ByVal g As System.Drawing.Graphics)

        Dim Pen1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0))) '黒　枠線指定
        Dim SB As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0))) '黒 ブラシ
        Dim Fs As Single = 9 'フォントサイズ
        ' newFont is replaced several times below; each replacement disposes the previous Font
        ' first, and whichever Font is current at the end is disposed before Exit Sub.
        Dim newFont As Font = New Font(InsatuFont, Fs, FontStyle.Regular)
        Dim ValueSelect As String

        ' Jumps to the reset block at the end of the method, which zeroes the PrintkakuninChk
        ' fields and clears Siyoban5 before jumping back here, so no page inherits the previous
        ' page's watermark markers.
        GoTo LABEL_200201_08

LABEL_200201_00:

        ' From here on every coordinate is in millimetres, so the margins, the 105 and 205 centres
        ' and the 50 mm steps between watermark copies are physical page positions.
        g.PageUnit = GraphicsUnit.Millimeter

        ' When the printer's hard offset is at most 5 mm, the margin is reduced by that offset so
        ' the mark lands at the same place on paper; e.g. PrOffsetX = 4 gives PLeft = 16, while
        ' PrOffsetX = 6 falls back to a fixed 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' Same rule vertically: PrOffsetY = 3 gives PTop = 12, and any offset above 5 gives a
        ' fixed PTop of 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' Bottom-centre page numbering shifts every header item 4 mm to the left; e.g. PLeft = 16
        ' becomes 12.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If
        'ヘッダー 印刷日
        W = ""
        ' Val returns 0 for an empty or non-numeric DATEprint, and then only the version text is
        ' printed, without a date.
        If Val(DATEprint) = 0 Then
            W = "/" & "耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  " & "/耐震Check5 " & VERSION & "/"

        End If
        Fs = 8 'フォントサイズ
        newFont.Dispose()
        ' The date line uses the proportional variant of the chosen print font at 8 pt; newFont is
        ' rebuilt in InsatuFont right after drawing, for the applicant line.
        If InsatuFont = "ＭＳ ゴシック" Then
            newFont = New Font("ＭＳ Ｐゴシック", Fs, FontStyle.Regular)
        Else
            newFont = New Font("ＭＳ Ｐ明朝", Fs, FontStyle.Regular)
        End If

        ' Drawn 10 mm above PTop, in the margin above the page body.
        g.DrawString(W, newFont, Brushes.Black, PLeft, PTop - 10)
        newFont.Dispose()
        newFont = New Font(InsatuFont, Fs, FontStyle.Regular)

        '診断申込者名
        If SindanNaiyoChk = 0 Then
            ' SindanNaiyoChk 0 prints only the applicant name taken from EhimeSyosiki(3); values 1
            ' to 5 add a label for the stage of the diagnosis.
            W = "診断申込者：" & EhimeSyosiki(3) & "様"
        ElseIf SindanNaiyoChk = 1 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様" & "　　改修補強前"
        ElseIf SindanNaiyoChk = 2 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様" & "　　改修補強後"
        ElseIf SindanNaiyoChk = 3 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様" & "　　耐震診断時"
        ElseIf SindanNaiyoChk = 4 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様" & "　　改修耐震診断時"
        ElseIf SindanNaiyoChk = 5 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様" & "　　改修工事完了時"
        End If
        ' Placed 3 mm below the date line, still inside the top margin.
        g.DrawString(W, newFont, Brushes.Black, PLeft, PTop - 7)

        ' A PTypeChk of 1 left by an earlier call skips this lookup entirely; any other value,
        ' including an accepted one, triggers a fresh lookup.
        If PTypeChk <> 1 Then
            ' If either helper executable is present beside the application, the status comes from
            ' Ta5work.DAT and the running processes; otherwise it comes from registry values and
            ' PasswordCHK13.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then

                ' A missing work file means no accepted state, so PTypeChk becomes 1.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    Dim 種別 As String
                    Dim 関連日時 As Date

                    ' The work file must supply three lines in order: a type name, the value
                    ' stored into the shared USBID field, and a date that converts to Date.
                    ' LineInput throws if a line is missing.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    種別 = LineInput(fileNO) '種別
                    USBID = LineInput(fileNO) 'USBID
                    関連日時 = LineInput(fileNO) '関連日時
                    FileClose(fileNO)

                    ' Only the two type names shown are recognised; any other first line sets
                    ' PTypeChk = 1.
                    If 種別 = "一般耐震診断" Then
                        ' Every running process is scanned. Each non-matching name sets PTypeChk =
                        ' 1 and the scan goes on, so the loop ends accepted only if a process with
                        ' the expected name exists and the work-file date is fresh. DateDiff
                        ' counts day boundaries: the same calendar day as Datechk gives 0 and is
                        ' accepted, while the next day gives 1 and fails the < 1 test.
                        Dim ps As System.Diagnostics.Process
                        '実行されているすべてのプロセスについて繰り返し
                        For Each ps In System.Diagnostics.Process.GetProcesses()
                            'プロセス名が指定されたものと一致するか調べる
                            If ps.ProcessName = "Ta5HspCk1" Then
                                'プロセスが見つかった時
                                If Math.Abs(DateDiff("d", Datechk, 関連日時)) < 1 Then
                                    PTypeChk = 859746220
                                    Exit For
                                Else
                                    PTypeChk = 1
                                End If
                            Else
                                'プロセスが見つからなかった時
                                PTypeChk = 1
                            End If
                        Next

                    ElseIf 種別 = "精密耐震診断" Then
                        ' Same scan as the branch above, but with the other type name, the other
                        ' helper process and its own accepted value.
                        Dim ps As System.Diagnostics.Process
                        '実行されているすべてのプロセスについて繰り返し
                        For Each ps In System.Diagnostics.Process.GetProcesses()
                            'プロセス名が指定されたものと一致するか調べる
                            If ps.ProcessName = "Ta5HspCk2" Then
                                'プロセスが見つかった時
                                If Math.Abs(DateDiff("d", Datechk, 関連日時)) < 1 Then
                                    PTypeChk = 859746225

                                    Exit For
                                Else
                                    PTypeChk = 1
                                End If
                            Else
                                'プロセスが見つからなかった時
                                PTypeChk = 1
                            End If
                        Next
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else

                ' No helper executable is present, so the status is rebuilt from registry values
                ' instead.
                Dim Byt As Byte()

                '解除パスワード取得
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' Close only asks the form to close; the rest of this method still runs in the
                ' current call.
                If PASSWORD1 = "" Then
                    Close()
                End If
                ' The stored value is Base64-encoded UTF-8 text; a value that is not valid Base64
                ' makes FromBase64String throw.
                Byt = Convert.FromBase64String(PASSWORD1)  '文字列→Byte配列
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(Byt) 'Byte配列→文字列

                ' The second stored value is optional: when it is empty it stays an empty string
                ' and is not decoded.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    Byt = Convert.FromBase64String(PASSWORD3)  '文字列→Byte配列
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(Byt) 'Byte配列→文字列
                End If

                ' Time_PASSWORD(0) is assembled from up to four registry values. Each value
                ' contributes only when it is exactly four characters long, and its slice starts
                ' at position TegWbb and is TegWbb characters long. A missing or wrongly sized
                ' value drops its slice, which makes the result shorter.
                Time_PASSWORD(0) = ""
                ValueSelect = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(ValueSelect) = 4 Then
                    Time_PASSWORD(0) = Mid(ValueSelect, TegWbb, TegWbb)
                End If
                ValueSelect = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(ValueSelect) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ValueSelect, TegWbb, TegWbb)
                End If
                ValueSelect = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(ValueSelect) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ValueSelect, TegWbb, TegWbb)
                End If
                ValueSelect = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(ValueSelect) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ValueSelect, TegWbb, TegWbb)
                End If
                ' Time_PASSWORD(3) is assembled the same way from four values under the current
                ' user's abkTaPw key.
                Time_PASSWORD(3) = ""

                Dim rk2 As RegistryKey = Registry.CurrentUser
                ' OpenSubKey returns Nothing when the key is absent, which leaves Time_PASSWORD(3)
                ' empty. A missing named value also comes back as Nothing, has length 0, and is
                ' skipped.
                Dim rk As RegistryKey = rk2.OpenSubKey(abkTaPw)

                If rk Is Nothing Then
                Else
                    ValueSelect = rk.GetValue("ProNo01")
                    If Len(ValueSelect) = 4 Then
                        Time_PASSWORD(3) = Mid(ValueSelect, TegWbb, TegWbb)
                    End If
                    ValueSelect = rk.GetValue("ProNo02")
                    If Len(ValueSelect) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ValueSelect, TegWbb, TegWbb)
                    End If
                    ValueSelect = rk.GetValue("ProNo03")
                    If Len(ValueSelect) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ValueSelect, TegWbb, TegWbb)
                    End If
                    ValueSelect = rk.GetValue("ProNo04")
                    If Len(ValueSelect) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ValueSelect, TegWbb, TegWbb)
                    End If
                End If

                ' PTypeChk is preset to 1, so the result stays "not accepted" whenever PASSWORD1
                ' is empty and PasswordCHK13 is not called.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK13()
                Else
                End If
            End If

        End If

        ' HeimenBairitu = 1.4 selects the wide layout, in which the watermark is centred at 205 mm
        ' and shows the text twice per row. Every other value uses the narrow layout centred at
        ' 105 mm.
        If HeimenBairitu = 1.4 Then
            ' Values 859746225 and 759746315 are accepted for any TaiShindan; 859746220 and
            ' 759746300 are accepted only when TaiShindan = 1. An accepted state is re-checked
            ' below before the page is printed without a watermark.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                ' Repeats the lookup made above. A helper process that has stopped since then, or
                ' a work-file date that no longer matches Datechk, now turns the page into a
                ' watermarked one even though the earlier check passed.
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then

                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        Dim 種別 As String
                        Dim 関連日時 As Date

                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        種別 = LineInput(fileNO) '種別
                        USBID = LineInput(fileNO) 'USBID
                        関連日時 = LineInput(fileNO) '関連日時
                        FileClose(fileNO)

                        If 種別 = "一般耐震診断" Then
                            Dim ps As System.Diagnostics.Process
                            '実行されているすべてのプロセスについて繰り返し
                            For Each ps In System.Diagnostics.Process.GetProcesses()
                                'プロセス名が指定されたものと一致するか調べる
                                If ps.ProcessName = "Ta5HspCk1" Then
                                    'プロセスが見つかった時

                                    If Math.Abs(DateDiff("d", Datechk, 関連日時)) < 1 Then
                                        PTypeChk = 859746220
                                        Exit For
                                    Else
                                        PTypeChk = 1
                                    End If

                                Else
                                    'プロセスが見つからなかった時

                                    PTypeChk = 1
                                End If
                            Next

                        ElseIf 種別 = "精密耐震診断" Then
                            Dim ps As System.Diagnostics.Process
                            '実行されているすべてのプロセスについて繰り返し
                            For Each ps In System.Diagnostics.Process.GetProcesses()
                                'プロセス名が指定されたものと一致するか調べる
                                If ps.ProcessName = "Ta5HspCk2" Then
                                    'プロセスが見つかった時
                                    If Math.Abs(DateDiff("d", Datechk, 関連日時)) < 1 Then
                                        PTypeChk = 859746225

                                        Exit For
                                    Else
                                        PTypeChk = 1
                                    End If

                                Else
                                    'プロセスが見つからなかった時

                                    PTypeChk = 1
                                End If
                            Next
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else


                    ' Registry-based re-check for the wide layout; it ends in PasswordCHK14 rather
                    ' than PasswordCHK13.
                    Dim Byt As Byte()

                    '解除パスワード取得
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    Byt = Convert.FromBase64String(PASSWORD1)  '文字列→Byte配列
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(Byt) 'Byte配列→文字列

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        Byt = Convert.FromBase64String(PASSWORD3)  '文字列→Byte配列
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(Byt) 'Byte配列→文字列
                    End If

                    Time_PASSWORD(0) = ""
                    ValueSelect = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(ValueSelect) = 4 Then
                        Time_PASSWORD(0) = Mid(ValueSelect, TegWbb, TegWbb)
                    End If
                    ValueSelect = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(ValueSelect) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ValueSelect, TegWbb, TegWbb)
                    End If
                    ValueSelect = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(ValueSelect) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ValueSelect, TegWbb, TegWbb)
                    End If
                    ValueSelect = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(ValueSelect) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ValueSelect, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""

                    Dim rk2 As RegistryKey = Registry.CurrentUser
                    Dim rk As RegistryKey = rk2.OpenSubKey(abkTaPw)

                    If rk Is Nothing Then
                    Else
                        ValueSelect = rk.GetValue("ProNo01")
                        If Len(ValueSelect) = 4 Then
                            Time_PASSWORD(3) = Mid(ValueSelect, TegWbb, TegWbb)
                        End If
                        ValueSelect = rk.GetValue("ProNo02")
                        If Len(ValueSelect) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ValueSelect, TegWbb, TegWbb)
                        End If
                        ValueSelect = rk.GetValue("ProNo03")
                        If Len(ValueSelect) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ValueSelect, TegWbb, TegWbb)
                        End If
                        ValueSelect = rk.GetValue("ProNo04")
                        If Len(ValueSelect) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ValueSelect, TegWbb, TegWbb)
                        End If
                    End If

                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        ' Called only when the decoded PASSWORD1 is non-empty; otherwise PTypeChk
                        ' stays at the 1 set just before.
                        PasswordCHK14()
                    Else
                    End If
                End If

                ' The recomputed status goes through the same accept test again; only a failing
                ' result reaches the watermark drawing in the Else part.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

                Else
                    Dim size As SizeF
                    Fs = 72 'フォントサイズ
                    newFont.Dispose()
                    newFont = New Font("ＭＳ ゴシック", Fs, FontStyle.Bold)
                    Dim sf As New StringFormat
                    W = "体験版" & "　　　" & "体験版"
                    ' The measured size centres each copy: x = 205 − width/2, and y = PTop + 40,
                    ' 90, 140, 190 or 240 minus half the height, giving five copies 50 mm apart.
                    ' For example, a width of 180 mm puts each copy's left edge at 115 mm.
                    size = g.MeasureString(W, newFont, 5000, sf)
                    sf.Dispose()
                    g.DrawString(W, newFont, Brushes.Silver, 205 - (size.Width / 2), PTop + 40 - (size.Height / 2))
                    g.DrawString(W, newFont, Brushes.Silver, 205 - (size.Width / 2), PTop + 90 - (size.Height / 2))
                    ' Siyoban5 was cleared at entry, so after the call a non-empty Siyoban5 shows
                    ' that the watermark was drawn on this page.
                    Siyoban5 = W
                    g.DrawString(W, newFont, Brushes.Silver, 205 - (size.Width / 2), PTop + 140 - (size.Height / 2))
                    g.DrawString(W, newFont, Brushes.Silver, 205 - (size.Width / 2), PTop + 190 - (size.Height / 2))
                    g.DrawString(W, newFont, Brushes.Silver, 205 - (size.Width / 2), PTop + 240 - (size.Height / 2))

                    ' These fixed values replace the zeros set at entry, so after the call the
                    ' PrintkakuninChk fields record that a watermark branch ran. The same values
                    ' are assigned in each of the four watermark branches.
                    PrintkakuninChk5 = 12
                    PrintkakuninChk3 = 47
                    PrintkakuninChk6 = 63
                    PrintkakuninChk4 = 88

                    PrintkakuninChk9 = 42
                    PrintkakuninChk0 = 64
                    PrintkakuninChk2 = 35
                    PrintkakuninChk7 = 57
                    PrintkakuninChk8 = 19
                    PrintkakuninChk1 = 98
                End If
            Else
                ' The first check already failed, so the watermark is drawn without a re-check;
                ' the drawing and markers match the branch above.
                Dim size As SizeF
                Fs = 72 'フォントサイズ
                newFont.Dispose()
                newFont = New Font("ＭＳ ゴシック", Fs, FontStyle.Bold)
                Dim sf As New StringFormat
                W = "体験版" & "　　　" & "体験版"
                size = g.MeasureString(W, newFont, 5000, sf)
                sf.Dispose()
                g.DrawString(W, newFont, Brushes.Silver, 205 - (size.Width / 2), PTop + 40 - (size.Height / 2))
                g.DrawString(W, newFont, Brushes.Silver, 205 - (size.Width / 2), PTop + 90 - (size.Height / 2))
                g.DrawString(W, newFont, Brushes.Silver, 205 - (size.Width / 2), PTop + 140 - (size.Height / 2))
                Siyoban5 = W
                g.DrawString(W, newFont, Brushes.Silver, 205 - (size.Width / 2), PTop + 190 - (size.Height / 2))
                g.DrawString(W, newFont, Brushes.Silver, 205 - (size.Width / 2), PTop + 240 - (size.Height / 2))

                PrintkakuninChk5 = 12
                PrintkakuninChk3 = 47
                PrintkakuninChk6 = 63
                PrintkakuninChk4 = 88

                PrintkakuninChk9 = 42
                PrintkakuninChk0 = 64
                PrintkakuninChk2 = 35
                PrintkakuninChk7 = 57
                PrintkakuninChk8 = 19
                PrintkakuninChk1 = 98
            End If
        Else
            ' Narrow layout: the accept test and re-check match the wide branch, but the registry
            ' path ends in PasswordCHK15.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then

                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        Dim 種別 As String
                        Dim 関連日時 As Date

                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        種別 = LineInput(fileNO) '種別
                        USBID = LineInput(fileNO) 'USBID
                        関連日時 = LineInput(fileNO) '関連日時
                        FileClose(fileNO)

                        If 種別 = "一般耐震診断" Then
                            Dim ps As System.Diagnostics.Process
                            '実行されているすべてのプロセスについて繰り返し
                            For Each ps In System.Diagnostics.Process.GetProcesses()
                                'プロセス名が指定されたものと一致するか調べる
                                If ps.ProcessName = "Ta5HspCk1" Then
                                    'プロセスが見つかった時
                                    If Math.Abs(DateDiff("d", Datechk, 関連日時)) < 1 Then
                                        PTypeChk = 859746220
                                        Exit For
                                    Else
                                        PTypeChk = 1
                                    End If
                                Else
                                    'プロセスが見つからなかった時
                                    PTypeChk = 1
                                End If
                            Next

                        ElseIf 種別 = "精密耐震診断" Then
                            Dim ps As System.Diagnostics.Process
                            '実行されているすべてのプロセスについて繰り返し
                            For Each ps In System.Diagnostics.Process.GetProcesses()
                                'プロセス名が指定されたものと一致するか調べる
                                If ps.ProcessName = "Ta5HspCk2" Then
                                    'プロセスが見つかった時
                                    If Math.Abs(DateDiff("d", Datechk, 関連日時)) < 1 Then
                                        PTypeChk = 859746225

                                        Exit For
                                    Else
                                        PTypeChk = 1
                                    End If
                                Else
                                    'プロセスが見つからなかった時
                                    PTypeChk = 1
                                End If
                            Next
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' Registry-based re-check for the narrow layout, with the same value handling
                    ' as the two copies above.
                    Dim Byt As Byte()

                    '解除パスワード取得
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    Byt = Convert.FromBase64String(PASSWORD1)  '文字列→Byte配列
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(Byt) 'Byte配列→文字列

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        Byt = Convert.FromBase64String(PASSWORD3)  '文字列→Byte配列
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(Byt) 'Byte配列→文字列
                    End If

                    Time_PASSWORD(0) = ""
                    ValueSelect = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(ValueSelect) = 4 Then
                        Time_PASSWORD(0) = Mid(ValueSelect, TegWbb, TegWbb)
                    End If
                    ValueSelect = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(ValueSelect) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ValueSelect, TegWbb, TegWbb)
                    End If
                    ValueSelect = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(ValueSelect) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ValueSelect, TegWbb, TegWbb)
                    End If
                    ValueSelect = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(ValueSelect) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ValueSelect, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""

                    Dim rk2 As RegistryKey = Registry.CurrentUser
                    Dim rk As RegistryKey = rk2.OpenSubKey(abkTaPw)

                    If rk Is Nothing Then
                    Else
                        ValueSelect = rk.GetValue("ProNo01")
                        If Len(ValueSelect) = 4 Then
                            Time_PASSWORD(3) = Mid(ValueSelect, TegWbb, TegWbb)
                        End If
                        ValueSelect = rk.GetValue("ProNo02")
                        If Len(ValueSelect) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ValueSelect, TegWbb, TegWbb)
                        End If
                        ValueSelect = rk.GetValue("ProNo03")
                        If Len(ValueSelect) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ValueSelect, TegWbb, TegWbb)
                        End If
                        ValueSelect = rk.GetValue("ProNo04")
                        If Len(ValueSelect) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ValueSelect, TegWbb, TegWbb)
                        End If
                    End If

                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        ' PTypeChk stays 1 unless this call is made, and it is made only when
                        ' PASSWORD1 decoded to non-empty text.
                        PasswordCHK15()
                    End If
                End If

                ' Final accept test for the narrow layout; only failure draws the watermark.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

                Else
                    Dim size As SizeF
                    Fs = 72 'フォントサイズ
                    newFont.Dispose()
                    newFont = New Font("ＭＳ ゴシック", Fs, FontStyle.Bold)
                    ' The narrow layout prints a single 体験版 per row, centred at x = 105 − width/2,
                    ' in the same five rows 50 mm apart.
                    W = "体験版"
                    Dim sf As New StringFormat
                    size = g.MeasureString(W, newFont, 5000, sf)
                    sf.Dispose()
                    g.DrawString(W, newFont, Brushes.Silver, 105 - (size.Width / 2), PTop + 40 - (size.Height / 2))
                    Siyoban5 = W
                    g.DrawString(W, newFont, Brushes.Silver, 105 - (size.Width / 2), PTop + 90 - (size.Height / 2))

                    g.DrawString(W, newFont, Brushes.Silver, 105 - (size.Width / 2), PTop + 140 - (size.Height / 2))
                    g.DrawString(W, newFont, Brushes.Silver, 105 - (size.Width / 2), PTop + 190 - (size.Height / 2))
                    g.DrawString(W, newFont, Brushes.Silver, 105 - (size.Width / 2), PTop + 240 - (size.Height / 2))

                    PrintkakuninChk5 = 12
                    PrintkakuninChk3 = 47
                    PrintkakuninChk6 = 63
                    PrintkakuninChk4 = 88

                    PrintkakuninChk9 = 42
                    PrintkakuninChk0 = 64
                    PrintkakuninChk2 = 35
                    PrintkakuninChk7 = 57
                    PrintkakuninChk8 = 19
                    PrintkakuninChk1 = 98
                End If
            Else
                ' First check failed in the narrow layout: the watermark is drawn straight away
                ' with the same rows and markers.
                Dim size As SizeF
                Fs = 72 'フォントサイズ
                newFont.Dispose()
                newFont = New Font("ＭＳ ゴシック", Fs, FontStyle.Bold)
                W = "体験版"
                Dim sf As New StringFormat
                size = g.MeasureString(W, newFont, 5000, sf)
                sf.Dispose()
                g.DrawString(W, newFont, Brushes.Silver, 105 - (size.Width / 2), PTop + 40 - (size.Height / 2))
                g.DrawString(W, newFont, Brushes.Silver, 105 - (size.Width / 2), PTop + 90 - (size.Height / 2))
                Siyoban5 = W
                g.DrawString(W, newFont, Brushes.Silver, 105 - (size.Width / 2), PTop + 140 - (size.Height / 2))
                g.DrawString(W, newFont, Brushes.Silver, 105 - (size.Width / 2), PTop + 190 - (size.Height / 2))
                g.DrawString(W, newFont, Brushes.Silver, 105 - (size.Width / 2), PTop + 240 - (size.Height / 2))

                PrintkakuninChk5 = 12
                PrintkakuninChk3 = 47
                PrintkakuninChk6 = 63
                PrintkakuninChk4 = 88

                PrintkakuninChk9 = 42
                PrintkakuninChk0 = 64
                PrintkakuninChk2 = 35
                PrintkakuninChk7 = 57
                PrintkakuninChk8 = 19
                PrintkakuninChk1 = 98
            End If
        End If

' Every path through the licence checks and watermark drawing ends here, before the page number is
' drawn.
LABEL_200201_05:
        ' Page numbers use 10.5 pt in the print font.
        Fs = 10.5 'フォントサイズ
        newFont.Dispose()
        newFont = New Font(InsatuFont, Fs, FontStyle.Regular)
        '頁表示
        If Checkページ印刷.Checked = True Then
            '頁表示
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                ' For print job 31 with the plan drawing selected, numbering jumps forward to one
                ' past PageKiroku(5) when that is ahead of PrintMaisu. For example, PageKiroku(5)
                ' = 7 with PrintMaisu = 5 prints "- 8" and sets PrintMaisu to 8, which the
                ' increment below then raises to 9.
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
                ' Job 32 with the hardware list also selected adds Kaidate pages to the jump; e.g.
                ' PageKiroku(17) = 10 with Kaidate = 2 prints "- 13" when PrintMaisu is lower.
                W = "- " & PageKiroku(17) + Kaidate + 1
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                ' Job 32 without the hardware list jumps only to PageKiroku(17) + 1.
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1
            Else
                If Check表紙.Checked = False Then
                    ' With no cover page, a start number above 0 offsets the count; e.g. start 3
                    ' and PrintMaisu 2 prints "- 4". Fix(Val(...)) turns empty or non-numeric text
                    ' into 0 and drops any fraction, so such input prints the plain count.
                    If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                        W = "- " & PrintMaisu
                    Else
                        W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                    End If
                Else
                    ' With a cover page, the start number field is ignored and the plain count is
                    ' printed.
                    W = "- " & PrintMaisu
                End If
            End If
            ' Advanced after every numbered page so the next call prints the following number; the
            ' jumps above only move it forward, never back.
            PrintMaisu = PrintMaisu + 1

            ' Bottom centre: the number is wrapped as "- n -" and centred on PLeft + 90, or on
            ' PLeft + 180 for any HeimenBairitu other than 1, with its bottom edge at PTop + 275
            ' mm.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                Dim size As SizeF
                Dim sf As New StringFormat
                size = g.MeasureString(W, newFont, 1000, sf)
                sf.Dispose()
                If HeimenBairitu = 1 Then
                    g.DrawString(W, newFont, Brushes.Black, PLeft + 90 - (size.Width / 2), PTop + 275 - size.Height)
                Else
                    g.DrawString(W, newFont, Brushes.Black, PLeft + 180 - (size.Width / 2), PTop + 275 - size.Height)
                End If
            Else
                Dim size As SizeF
                Dim sf As New StringFormat
                size = g.MeasureString(W, newFont, 1000, sf)
                sf.Dispose()
                If HeimenBairitu = 1 Then
                    g.DrawString(W, newFont, Brushes.Black, PLeft + 175 - size.Width, PTop - 10)
                Else
                    g.DrawString(W, newFont, Brushes.Black, PLeft + 385 - size.Width, PTop - 10)
                End If
            End If

        End If

        ' Releases the drawing objects created in this call; newFont at this point is whichever
        ' Font was assigned last.
        Pen1.Dispose()
        SB.Dispose()
        newFont.Dispose()
        Exit Sub

' Reset block reached only through the jump at the top; it clears the markers that the watermark
' branches set, then jumps back to start drawing.
LABEL_200201_08:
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
        ' Returns to the start of the drawing code; the Exit Sub above keeps execution from
        ' falling into this block again.
        GoTo LABEL_200201_00

    End Sub


End Class
