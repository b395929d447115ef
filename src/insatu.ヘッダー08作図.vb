Option Explicit On

Imports Microsoft.Win32
Partial Public Class insatu
    Inherits System.Windows.Forms.Form
    '----------------------------------------------------------------------
    '　ヘッダー作図
    '----------------------------------------------------------------------

    Private Sub ヘッダー08作図(ByVal g As System.Drawing.Graphics)

        ' Draws the per-page header of a printout on the supplied Graphics and, when the licence
        ' state does not qualify, overlays a silver "体験版" watermark and updates the shared trial
        ' markers. Control first jumps to 印刷1 at the bottom, which clears the markers and returns
        ' to ヘッド1. It then runs top to bottom: margins and header text, then the licence check at
        ' ヘッド3 that sets PTypeChk, then the watermark, then the page number at 印刷2. It reads and
        ' writes many form-level fields, including PLeft, PTop, W, PTypeChk, PrintMaisu, Siyoban5
        ' and the PrintkakuninChk fields, so callers and later drawing code see the values this
        ' call leaves behind.
        Dim LPen01 As New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim SlbBrush01 As New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Font sizes are in points, but every coordinate below is in millimetres once PageUnit is
        ' set at ヘッド1.
        Dim fonthight As Single = 9
        Dim font_obj As New System.Drawing.Font(InsatuFont, fonthight, System.Drawing.FontStyle.Regular)
        Dim p As Process
        Dim 前ファイル中身 As String
        Dim 前ファイル作成時間 As Date
        Dim 設定値 As String
        Dim memoX As Single
        Dim memoY As Single
        Dim rectsize As System.Drawing.SizeF
        ' A default StringFormat is shared by every MeasureString call so that the measured sizes
        ' match what DrawString uses to centre and right-align text.
        Dim sf As New System.Drawing.StringFormat()
        ' Jumps to 印刷1 first so that the trial markers are reset before anything is drawn; 印刷1
        ' then jumps back to ヘッド1.
        GoTo 印刷1
ヘッド1:
        ' From here on, positions, widths and heights passed to or returned by g are millimetres.
        g.PageUnit = Drawing.GraphicsUnit.Millimeter
        ' Left margin compensates for the printer's hard offset: with PrOffsetX = 4 the margin is
        ' 20 - 4 = 16 mm, while any offset above 5 falls back to a fixed 15 mm.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' Same rule for the top margin with a 15 mm base: PrOffsetY = 3 gives PTop = 12, and
        ' offsets above 5 give a fixed 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' When the page number is printed centred at the bottom, the whole header moves 4 mm to
        ' the left.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If
        ' Val reads only a leading number, so an empty or non-numeric DATEprint gives 0 and the
        ' header shows only the program and version text.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else

            W = DATEprint & "  " & "/耐震Check5 " & VERSION & "/"
        End If
        ' Header lines use 8 pt. The first line is drawn in a proportional font chosen to match
        ' the family of InsatuFont, which is why font_obj is replaced here.
        fonthight = 8
        font_obj.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            font_obj = New System.Drawing.Font("ＭＳ Ｐゴシック", fonthight, System.Drawing.FontStyle.Regular)
        Else
            font_obj = New System.Drawing.Font("ＭＳ Ｐ明朝", fonthight, System.Drawing.FontStyle.Regular)
        End If
        ' The first header line sits 10 mm above PTop, inside the top margin.
        g.DrawString(W, font_obj, System.Drawing.Brushes.Black, PLeft, PTop - 10)
        font_obj.Dispose()
        ' The applicant line goes back to the user's chosen InsatuFont at the same 8 pt.
        font_obj = New System.Drawing.Font(InsatuFont, fonthight, System.Drawing.FontStyle.Regular)
        ' SindanNaiyoChk 0 to 5 chooses the stage suffix after the applicant name from
        ' EhimeSyosiki(3). For any other value W is left unchanged and still holds the header text
        ' built above.
        If SindanNaiyoChk = 0 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様"
        ElseIf SindanNaiyoChk = 1 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様　　改修補強前"
        ElseIf SindanNaiyoChk = 2 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様　　改修補強後"
        ElseIf SindanNaiyoChk = 3 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様　　耐震診断時"
        ElseIf SindanNaiyoChk = 4 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様　　改修耐震診断時"
        ElseIf SindanNaiyoChk = 5 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様　　改修工事完了時"
        End If
        ' Drawn 3 mm below the first header line, at PTop - 7.
        g.DrawString(W, font_obj, System.Drawing.Brushes.Black, PLeft, PTop - 7)
        font_obj.Dispose()

ヘッド3:
        ' ヘッド3, the licence check, runs only when PTypeChk is not already 1. A value of 1 skips
        ' straight to the watermark decision below.
        If PTypeChk <> 1 Then
            ' Either helper executable beside the application selects the helper-process route. If
            ' neither is present, the Else branch checks stored registry settings instead.
            If Dir(Application.StartupPath & "\" & "Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\" & "Ta5HspCk1.exe") <> "" Then
                ' The work file must hold three lines: a diagnosis kind, a value stored in USBID,
                ' and a timestamp. Without the file PTypeChk becomes 1.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    前ファイル中身 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    前ファイル作成時間 = LineInput(fileNO)
                    FileClose(fileNO)
                    ' The first diagnosis kind is paired with the first helper process, and the
                    ' ElseIf branch below pairs the second kind with the second helper. Any other
                    ' kind sets PTypeChk to 1.
                    If 前ファイル中身 = "一般耐震診断" Then

                        ' Scans the running processes for the matching helper. Each non-matching
                        ' process sets PTypeChk to 1, so the result stays 1 unless the helper is
                        ' found.
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then

                                ' DateDiff in days is below 1 only when Datechk and the work-file
                                ' timestamp fall on the same calendar day. Only then does PTypeChk
                                ' get the licensed value; otherwise it becomes 1.
                                If Math.Abs(DateDiff("d", Datechk, 前ファイル作成時間)) < 1 Then

                                    PTypeChk = 859746220

                                    Exit For '見つかったらもうループしない
                                Else
                                    PTypeChk = 1
                                    Exit For '見つかったらもうループしない

                                End If
                            End If
                            ' Reached only for processes that are not the helper. If the helper is
                            ' found later in the list, its branch overwrites this value and exits
                            ' the loop.
                            PTypeChk = 1
                        Next p

                    ElseIf 前ファイル中身 = "精密耐震診断" Then
                        ' Same scan as above for the second helper process, which gives the other
                        ' licensed value on a same-day timestamp.
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk2" Then

                                If Math.Abs(DateDiff("d", Datechk, 前ファイル作成時間)) < 1 Then


                                    PTypeChk = 859746225

                                    Exit For '見つかったらもうループしない
                                Else
                                    PTypeChk = 1
                                    Exit For '見つかったらもうループしない

                                End If

                            End If
                            PTypeChk = 1
                        Next p
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1

                End If
            Else
                ' Without a helper executable the check uses stored settings. PASSWORD1 and
                ' PASSWORD3 are stored as Base64 text and decoded to UTF-8 strings, and an empty
                ' PASSWORD3 is left as it is.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim Bytes As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(Bytes)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    Bytes = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(Bytes)
                End If
                ' Time_PASSWORD(0) is built by joining a slice taken from each of four settings.
                ' Mid takes TegWbb characters starting at position TegWbb, and a setting that is
                ' not exactly 4 characters long adds nothing.
                Time_PASSWORD(0) = ""
                設定値 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(設定値) = 4 Then
                    Time_PASSWORD(0) = Mid(設定値, TegWbb, TegWbb)
                End If
                設定値 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(設定値) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(設定値, TegWbb, TegWbb)
                End If
                設定値 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(設定値) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(設定値, TegWbb, TegWbb)
                End If
                設定値 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(設定値) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(設定値, TegWbb, TegWbb)
                End If
                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is built the same way from four values under the current user's
                ' abkTaPw subkey. If that subkey is missing, the entry stays empty.
                Dim regkey001 As RegistryKey = Registry.CurrentUser
                '目的のキーを開く
                regkey001 = regkey001.OpenSubKey(abkTaPw)
                If regkey001 Is Nothing Then
                Else
                    'キーの値を修得する
                    設定値 = regkey001.GetValue("ProNo01")
                    If Len(設定値) = 4 Then
                        Time_PASSWORD(3) = Mid(設定値, TegWbb, TegWbb)
                    End If
                    設定値 = regkey001.GetValue("ProNo02")
                    If Len(設定値) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(設定値, TegWbb, TegWbb)
                    End If
                    設定値 = regkey001.GetValue("ProNo03")
                    If Len(設定値) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(設定値, TegWbb, TegWbb)
                    End If
                    設定値 = regkey001.GetValue("ProNo04")
                    If Len(設定値) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(設定値, TegWbb, TegWbb)
                    End If
                End If

                ' PTypeChk is set to 1 before PasswordCHK10 is called. Any other value it holds
                ' afterwards comes only from that call, which runs only when PASSWORD1 is not
                ' empty.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    Call PasswordCHK10()
                End If
            End If
        End If

        ' The HeimenBairitu = 1.4 branch draws a wider watermark centred at x = 205 mm; every
        ' other value uses a single word centred at x = 105 mm. Both branches apply the same
        ' licence test.
        If HeimenBairitu = 1.4 Then
            ' Qualifying states are 859746225 or 759746315 on their own, or 859746220 or 759746300
            ' only when TaiShindan = 1. Any other value goes straight to the watermark in the Else
            ' branch.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                ' A state that qualifies is checked again here in the same way as at ヘッド3, so that
                ' the helper and work file are still valid on this page. Here the registry route
                ' calls PasswordCHK11.
                If Dir(Application.StartupPath & "\" & "Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\" & "Ta5HspCk1.exe") <> "" Then
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        前ファイル中身 = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        前ファイル作成時間 = LineInput(fileNO)
                        FileClose(fileNO)
                        If 前ファイル中身 = "一般耐震診断" Then

                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk1" Then

                                    If Math.Abs(DateDiff("d", Datechk, 前ファイル作成時間)) < 1 Then

                                        PTypeChk = 859746220

                                        Exit For '見つかったらもうループしない
                                    Else
                                        PTypeChk = 1
                                        Exit For '見つかったらもうループしない

                                    End If
                                End If
                                PTypeChk = 1
                            Next p

                        ElseIf 前ファイル中身 = "精密耐震診断" Then
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk2" Then

                                    If Math.Abs(DateDiff("d", Datechk, 前ファイル作成時間)) < 1 Then


                                        PTypeChk = 859746225

                                        Exit For '見つかったらもうループしない
                                    Else
                                        PTypeChk = 1
                                        Exit For '見つかったらもうループしない

                                    End If

                                End If
                                PTypeChk = 1
                            Next p
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1

                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim Bytes As Byte() = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(Bytes)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        Bytes = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(Bytes)
                    End If
                    Time_PASSWORD(0) = ""
                    設定値 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(設定値) = 4 Then
                        Time_PASSWORD(0) = Mid(設定値, TegWbb, TegWbb)
                    End If
                    設定値 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(設定値) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(設定値, TegWbb, TegWbb)
                    End If
                    設定値 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(設定値) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(設定値, TegWbb, TegWbb)
                    End If
                    設定値 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(設定値) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(設定値, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""
                    Dim regkey002 As RegistryKey = Registry.CurrentUser
                    '目的のキーを開く
                    regkey002 = regkey002.OpenSubKey(abkTaPw)
                    If regkey002 Is Nothing Then
                    Else
                        'キーの値を修得する
                        設定値 = regkey002.GetValue("ProNo01")
                        If Len(設定値) = 4 Then
                            Time_PASSWORD(3) = Mid(設定値, TegWbb, TegWbb)
                        End If
                        設定値 = regkey002.GetValue("ProNo02")
                        If Len(設定値) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(設定値, TegWbb, TegWbb)
                        End If
                        設定値 = regkey002.GetValue("ProNo03")
                        If Len(設定値) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(設定値, TegWbb, TegWbb)
                        End If
                        設定値 = regkey002.GetValue("ProNo04")
                        If Len(設定値) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(設定値, TegWbb, TegWbb)
                        End If
                    End If

                    PTypeChk = 1

                    If PASSWORD1 <> "" Then
                        Call PasswordCHK11()
                    End If
                End If
                ' After the recheck, the same test decides between drawing nothing and drawing the
                ' watermark.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

                Else
                    ' The watermark uses 72 pt bold text drawn in silver so that it sits visibly
                    ' over the page content.
                    fonthight = 72
                    font_obj = New System.Drawing.Font("ＭＳ ゴシック", fonthight, System.Drawing.FontStyle.Bold)
                    W = "体験版　　　体験版"
                    ' The layout width of 5000 mm is large enough that the text never wraps, so
                    ' rectsize is the single-line size used for centring.
                    rectsize = g.MeasureString(W, font_obj, 5000, sf)
                    ' Each copy is centred on x = 205 and on a row centre at PTop + 40, 90, 140,
                    ' 190 and 240 mm. Subtracting half of the measured width and height moves the
                    ' text's top-left corner to that point.
                    memoX = 205 - rectsize.Width / 2
                    memoY = PTop + 40 - rectsize.Height / 2
                    g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)
                    memoX = 205 - rectsize.Width / 2
                    memoY = PTop + 90 - rectsize.Height / 2
                    g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)

                    ' Siyoban5 takes the watermark text, so after this call a non-empty Siyoban5
                    ' means the page was watermarked. 印刷1 resets it to "" on every call.
                    Siyoban5 = W

                    memoX = 205 - rectsize.Width / 2
                    memoY = PTop + 140 - rectsize.Height / 2
                    g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)
                    memoX = 205 - rectsize.Width / 2
                    memoY = PTop + 190 - rectsize.Height / 2
                    g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)
                    memoX = 205 - rectsize.Width / 2
                    memoY = PTop + 240 - rectsize.Height / 2
                    g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)

                    ' These fixed non-zero markers record that the watermark was drawn on this
                    ' page. 印刷1 sets them back to 0 at the start of each call, so they reflect
                    ' only the most recent page.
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
                ' A state that does not qualify at all gets the same five watermark rows and
                ' markers with no recheck.
                fonthight = 72
                font_obj = New System.Drawing.Font("ＭＳ ゴシック", fonthight, System.Drawing.FontStyle.Bold)
                W = "体験版　　　体験版"
                rectsize = g.MeasureString(W, font_obj, 5000, sf)
                memoX = 205 - rectsize.Width / 2
                memoY = PTop + 40 - rectsize.Height / 2
                g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)
                memoX = 205 - rectsize.Width / 2
                memoY = PTop + 90 - rectsize.Height / 2
                g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)
                memoX = 205 - rectsize.Width / 2
                memoY = PTop + 140 - rectsize.Height / 2
                g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)

                Siyoban5 = W

                memoX = 205 - rectsize.Width / 2
                memoY = PTop + 190 - rectsize.Height / 2
                g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)
                memoX = 205 - rectsize.Width / 2
                memoY = PTop + 240 - rectsize.Height / 2
                g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)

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

            ' Narrower-layout counterpart of the branch above. Here the registry route calls
            ' PasswordCHK12, and the watermark is the single word centred at x = 105.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                If Dir(Application.StartupPath & "\" & "Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\" & "Ta5HspCk1.exe") <> "" Then
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        前ファイル中身 = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        前ファイル作成時間 = LineInput(fileNO)
                        FileClose(fileNO)
                        If 前ファイル中身 = "一般耐震診断" Then

                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk1" Then

                                    If Math.Abs(DateDiff("d", Datechk, 前ファイル作成時間)) < 1 Then

                                        PTypeChk = 859746220

                                        Exit For '見つかったらもうループしない
                                    Else
                                        PTypeChk = 1
                                        Exit For '見つかったらもうループしない

                                    End If
                                End If
                                PTypeChk = 1
                            Next p

                        ElseIf 前ファイル中身 = "精密耐震診断" Then
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk2" Then

                                    If Math.Abs(DateDiff("d", Datechk, 前ファイル作成時間)) < 1 Then


                                        PTypeChk = 859746225

                                        Exit For '見つかったらもうループしない
                                    Else
                                        PTypeChk = 1
                                        Exit For '見つかったらもうループしない

                                    End If

                                End If
                                PTypeChk = 1
                            Next p
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1

                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim Bytes As Byte() = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(Bytes)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        Bytes = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(Bytes)
                    End If
                    Time_PASSWORD(0) = ""
                    設定値 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(設定値) = 4 Then
                        Time_PASSWORD(0) = Mid(設定値, TegWbb, TegWbb)
                    End If
                    設定値 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(設定値) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(設定値, TegWbb, TegWbb)
                    End If
                    設定値 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(設定値) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(設定値, TegWbb, TegWbb)
                    End If
                    設定値 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(設定値) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(設定値, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""
                    Dim regkey003 As RegistryKey = Registry.CurrentUser
                    '目的のキーを開く
                    regkey003 = regkey003.OpenSubKey(abkTaPw)
                    If regkey003 Is Nothing Then
                    Else
                        'キーの値を修得する
                        設定値 = regkey003.GetValue("ProNo01")
                        If Len(設定値) = 4 Then
                            Time_PASSWORD(3) = Mid(設定値, TegWbb, TegWbb)
                        End If
                        設定値 = regkey003.GetValue("ProNo02")
                        If Len(設定値) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(設定値, TegWbb, TegWbb)
                        End If
                        設定値 = regkey003.GetValue("ProNo03")
                        If Len(設定値) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(設定値, TegWbb, TegWbb)
                        End If
                        設定値 = regkey003.GetValue("ProNo04")
                        If Len(設定値) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(設定値, TegWbb, TegWbb)
                        End If
                    End If

                    PTypeChk = 1

                    If PASSWORD1 <> "" Then
                        Call PasswordCHK12()
                    End If
                End If
                ' The licence test is repeated after the recheck. Only a state that still does not
                ' qualify draws the narrow watermark.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

                Else

                    fonthight = 72
                    font_obj = New System.Drawing.Font("ＭＳ ゴシック", fonthight, System.Drawing.FontStyle.Bold)
                    ' The single word is centred at x = 105 mm on the same five rows, PTop + 40 to
                    ' PTop + 240.
                    W = "体験版"
                    rectsize = g.MeasureString(W, font_obj, 5000, sf)
                    memoX = 105 - rectsize.Width / 2
                    memoY = PTop + 40 - rectsize.Height / 2
                    g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)

                    Siyoban5 = W

                    memoX = 105 - rectsize.Width / 2
                    memoY = PTop + 90 - rectsize.Height / 2
                    g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)
                    memoX = 105 - rectsize.Width / 2
                    memoY = PTop + 140 - rectsize.Height / 2
                    g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)
                    memoX = 105 - rectsize.Width / 2
                    memoY = PTop + 190 - rectsize.Height / 2
                    g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)
                    memoX = 105 - rectsize.Width / 2
                    memoY = PTop + 240 - rectsize.Height / 2
                    g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)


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

                ' A state that did not qualify before the recheck draws the same narrow watermark
                ' and markers directly.
                fonthight = 72
                font_obj = New System.Drawing.Font("ＭＳ ゴシック", fonthight, System.Drawing.FontStyle.Bold)
                W = "体験版"
                rectsize = g.MeasureString(W, font_obj, 5000, sf)
                memoX = 105 - rectsize.Width / 2
                memoY = PTop + 40 - rectsize.Height / 2
                g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)
                memoX = 105 - rectsize.Width / 2
                memoY = PTop + 90 - rectsize.Height / 2
                g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)

                Siyoban5 = W

                memoX = 105 - rectsize.Width / 2
                memoY = PTop + 140 - rectsize.Height / 2
                g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)
                memoX = 105 - rectsize.Width / 2
                memoY = PTop + 190 - rectsize.Height / 2
                g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)
                memoX = 105 - rectsize.Width / 2
                memoY = PTop + 240 - rectsize.Height / 2
                g.DrawString(W, font_obj, System.Drawing.Brushes.Silver, memoX, memoY)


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

印刷2:
        ' The page number is drawn in InsatuFont at 10.5 pt, and font_obj is replaced so that the
        ' watermark or header font is released first.
        fonthight = 10.5
        font_obj.Dispose()
        font_obj = New System.Drawing.Font(InsatuFont, fonthight, System.Drawing.FontStyle.Regular)

        ' A page number is drawn only when the page-number option is checked; otherwise PrintMaisu
        ' is not advanced.
        If Checkページ印刷.Checked = True Then

            ' For print job 31 with the floor plan option, the number jumps forward to
            ' PageKiroku(5) + 1 when that is ahead of PrintMaisu. For example, PageKiroku(5) = 7
            ' and PrintMaisu = 3 print "- 8", PrintMaisu becomes 8, and the increment below makes
            ' it 9.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then

                ' In VB + binds tighter than &, so the sum is computed before it is joined to "-
                ' ".
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + Kaidate + 1
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1

            ElseIf Check表紙.Checked = True Then
                ' With a cover page the running count PrintMaisu is printed as it is.
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                ' A start number that is empty, zero or negative also prints the running count
                ' unchanged.
                W = "- " & PrintMaisu
            Else
                ' Otherwise the count is shifted so that the first page shows the start number.
                ' For example, start 5 with PrintMaisu = 1 prints "- 5", and the next page prints
                ' "- 6".
                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
            End If

            ' The counter advances once per page drawn with a number, after the number for this
            ' page has been chosen.
            PrintMaisu = PrintMaisu + 1
            ' A centred bottom number gets a closing " -", for example "- 5 -". It is centred on
            ' PLeft + 90 for HeimenBairitu = 1, or on PLeft + 180 otherwise.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                rectsize = g.MeasureString(W, font_obj, 1000, sf)
                If HeimenBairitu = 1 Then
                    memoX = PLeft + 90 - rectsize.Width / 2
                Else
                    memoX = PLeft + 180 - rectsize.Width / 2
                End If
                ' The bottom of the text sits at PTop + 275 mm, because the measured height is
                ' subtracted from that line.
                memoY = PTop + 275 - rectsize.Height
                g.DrawString(W, font_obj, System.Drawing.Brushes.Black, memoX, memoY)
            Else
                ' Otherwise the number is right-aligned: its right edge sits at PLeft + 175 for
                ' HeimenBairitu = 1, or at PLeft + 385 otherwise.
                rectsize = g.MeasureString(W, font_obj, 1000, sf)
                If HeimenBairitu = 1 Then
                    memoX = PLeft + 175 - rectsize.Width
                Else
                    memoX = PLeft + 385 - rectsize.Width
                End If
                ' The right-aligned number shares the top header line at PTop - 10.
                memoY = PTop - 10
                g.DrawString(W, font_obj, System.Drawing.Brushes.Black, memoX, memoY)
            End If
        End If
        ' The drawing objects are released here because the routine ends at the Exit Sub below,
        ' before reaching the code at 印刷1.
        font_obj.Dispose()
        LPen01.Dispose()
        SlbBrush01.Dispose()
        ' Without this the routine would fall into 印刷1 and jump back to ヘッド1, drawing the page
        ' again.
        Exit Sub
印刷1:
        ' Clears the trial markers and Siyoban5 so that only a watermark drawn during this call
        ' sets them.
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
        ' Returns to the top of the drawing sequence now that the state has been reset.
        GoTo ヘッド1

    End Sub
End Class
