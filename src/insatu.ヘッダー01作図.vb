' Draws the fixed header of one printed page onto the given Graphics: a date/version line and an
' applicant line above the top margin, then a large silver trial watermark when the licence state
' is not one of the accepted values, and finally an optional page number. The licence state is
' kept in the shared field PTypeChk and is re-derived during the call, either from a three-line
' work file plus a check that a helper process is running, or from registry values handed to a
' PasswordCHK1x routine. The ten PrintkakuninChk fields and Siyoban5 are cleared first and are set
' to nonzero values and the watermark text only on paths that draw the watermark, so code that
' runs after this method can read them to learn whether the page was marked. PrintMaisu is a page
' counter shared across calls and advanced once per numbered page, so pages must be drawn in print
' order for the numbers to come out right. All positions are in millimetres, measured from PLeft
' and PTop, which depend on the printer offsets.
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets g.PageUnit to millimetres, so every coordinate below is in mm. The method reads and
    ''' writes many shared form fields (W, PLeft, PTop, PTypeChk, PrintMaisu, USBID, the PASSWORD
    ''' and Time_PASSWORD values), so it is not independent of the order in which pages are drawn.
    ''' </summary>
    Private Sub ヘッダー01作図(ByVal g As System.Drawing.Graphics)
        Dim pn As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim sb As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        'ベースになるフォントを作成する
        Dim FontH As Single = 9
        ' This first font is replaced before anything is drawn. Each later replacement disposes
        ' the previous Font first, so only one Font is held at a time and the last one is disposed
        ' at the end.
        Dim fo As New System.Drawing.Font(InsatuFont, FontH, System.Drawing.FontStyle.Regular)

        ' Huyo is the x and Huyo2 the y of each string, in mm. They are recomputed before every
        ' DrawString.
        Dim Huyo As Single
        Dim Huyo2 As Single
        Dim sf As New System.Drawing.StringFormat()
        Dim objSize As System.Drawing.SizeF

        ' Resets the watermark markers for this page so that a watermark drawn on an earlier page
        ' does not carry over. They get their fixed nonzero values only in the four watermark
        ' branches below.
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
RETRY_ETO:
        '基本単位(1inch = 25.4 mm)
        g.PageUnit = Drawing.GraphicsUnit.Millimeter
        '紙のスタートポジション
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' The top start works the same way: a Y offset of 2 gives PTop = 13, and any offset above
        ' 5 gives PTop = 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' When the page number is centred at the bottom, the whole header moves 4 mm left. For
        ' example, PLeft 17 becomes 13.
        If Check頁印刷中央下.Checked = True Then
            PLeft -= 4
        End If
        ' Val returns 0 for an empty DATEprint, and for one that does not begin with a nonzero
        ' number. In that case only the version text is printed.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震" & "Check5 " & VERSION & "/"
        End If

        ' The date/version line uses an 8 pt proportional face. The gothic print font maps to the
        ' proportional gothic face, and every other print font maps to proportional mincho.
        FontH = 8
        fo.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            fo = New System.Drawing.Font("ＭＳ Ｐゴシック", FontH, System.Drawing.FontStyle.Regular)
        Else
            fo = New System.Drawing.Font("ＭＳ Ｐ明朝", FontH, System.Drawing.FontStyle.Regular)
        End If
        Huyo = PLeft
        Huyo2 = PTop - 10
        g.DrawString(W, fo, System.Drawing.Brushes.Black, Huyo, Huyo2)
        fo.Dispose()
        ' The applicant line goes back to the user's print font, still at 8 pt.
        fo = New System.Drawing.Font(InsatuFont, FontH, System.Drawing.FontStyle.Regular)
        ' SindanNaiyoChk values 0 to 5 choose the suffix after the applicant name, which is taken
        ' from EhimeSyosiki(3). Any other value leaves W holding the version string, so that text
        ' is drawn a second time on the applicant row.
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

        Huyo = PLeft
        Huyo2 = PTop - 7
        g.DrawString(W, fo, System.Drawing.Brushes.Black, Huyo, Huyo2)

        Dim buf1 As Byte()
        Dim buf3 As Byte()
        Dim TIMEpassword1, TIMEpassword2, TIMEpassword3, TIMEpassword4 As String

        Dim rk As Microsoft.Win32.RegistryKey


        ' The first licence pass runs only while PTypeChk is not 1. Once a page has set it to 1,
        ' later pages skip this pass. The source is chosen by whether either helper executable
        ' sits next to the application: if one does, the work file is used; if not, the registry
        ' is used.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                ' The work file must hold three lines: a mode string, an ID that is stored in the
                ' shared USBID field, and a date. A third line that cannot be converted to Date
                ' throws. If the file is missing, PTypeChk is set to 1.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Dim SV As String
                    Dim SV2 As Date
                    SV = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    SV2 = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Each mode string is paired with one helper process name. The mode is
                    ' accepted only if that process is running and DateDiff in days between
                    ' Datechk and the file's date comes out as 0. A difference of one or more days
                    ' in either direction gives 1. The loop stops at the first process with a
                    ' matching name.
                    If SV = "一般耐震診断" Then
                        Dim procFound As Boolean = False
                        For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, SV2)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                procFound = True
                                Exit For
                            End If
                        Next p
                        ' If no matching process is running, the state becomes 1. Any mode string
                        ' other than the two known ones also gives 1.
                        If procFound = False Then PTypeChk = 1
                    ElseIf SV = "精密耐震診断" Then
                        Dim procFound As Boolean = False
                        For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, SV2)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                procFound = True
                                Exit For
                            End If
                        Next p
                        If procFound = False Then PTypeChk = 1
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Registry path. The values named by the RG*REED fields are Base64 text, decoded
                ' as UTF-8 into PASSWORD1 and PASSWORD3. PASSWORD3 stays empty when its value is
                ' absent.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                buf1 = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(buf1)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else

                    buf3 = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(buf3)
                End If

                ' Time_PASSWORD(0) is built from four settings in a fixed section. Each one adds
                ' Mid(value, TegWbb, TegWbb) only when the value is exactly 4 characters long, so
                ' a missing or odd-length value silently shortens the result. Example: with TegWbb
                ' = 2, the value "abcd" adds "bc".
                Time_PASSWORD(0) = ""
                TIMEpassword1 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(TIMEpassword1) = 4 Then
                    Time_PASSWORD(0) = Mid(TIMEpassword1, TegWbb, TegWbb)
                End If
                TIMEpassword2 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(TIMEpassword2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TIMEpassword2, TegWbb, TegWbb)
                End If
                TIMEpassword3 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(TIMEpassword3) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TIMEpassword3, TegWbb, TegWbb)
                End If
                TIMEpassword4 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(TIMEpassword4) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TIMEpassword4, TegWbb, TegWbb)
                End If
                ' Time_PASSWORD(3) is built the same way from the ProNo01 to ProNo04 values under
                ' the current-user subkey abkTaPw. If the subkey is missing, it stays empty. A
                ' missing value reads as Nothing, which has length 0, so it is skipped.
                Time_PASSWORD(3) = ""
                'SubKeyを開く
                rk = Registry.CurrentUser
                rk = rk.OpenSubKey(abkTaPw)
                If rk Is Nothing Then

                Else
                    TIMEpassword1 = rk.GetValue("ProNo01")
                    If Len(TIMEpassword1) = 4 Then
                        Time_PASSWORD(3) = Mid(TIMEpassword1, TegWbb, TegWbb)
                    End If
                    TIMEpassword2 = rk.GetValue("ProNo02")
                    If Len(TIMEpassword2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TIMEpassword2, TegWbb, TegWbb)
                    End If
                    TIMEpassword3 = rk.GetValue("ProNo03")
                    If Len(TIMEpassword3) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TIMEpassword3, TegWbb, TegWbb)
                    End If
                    TIMEpassword4 = rk.GetValue("ProNo04")
                    If Len(TIMEpassword4) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TIMEpassword4, TegWbb, TegWbb)
                    End If
                End If

                ' PTypeChk is forced to 1 before the check, so any accepted value must come from
                ' PasswordCHK11. When PASSWORD1 is empty, the state stays 1.
                PTypeChk = 1
                If PASSWORD1 <> "" Then PasswordCHK11()

            End If
        End If

        ' A HeimenBairitu of exactly 1.4 selects the wide layout: the watermark has two words,
        ' centred on x = 205 mm. Any other value uses one word centred on x = 105 mm. The
        ' page-number position below tests for 1 instead, so a value such as 1.2 gets the narrow
        ' watermark but the wide page-number position.
        If HeimenBairitu = 1.4 Then
            ' The accepted set has two values that always pass, and two more that pass only when
            ' TaiShindan = 1. A state outside the set goes straight to the watermark in the Else
            ' branch, without being re-derived.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

                ' The state is re-derived exactly as in the first pass, except that the registry
                ' path calls PasswordCHK12. The result is then tested again against the same
                ' accepted set.
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        Dim SV As String
                        Dim SV2 As Date
                        SV = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        SV2 = LineInput(fileNO)
                        FileClose(fileNO)
                        If SV = "一般耐震診断" Then
                            Dim procFound As Boolean = False
                            For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, SV2)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    procFound = True
                                    Exit For
                                End If
                            Next p
                            If procFound = False Then PTypeChk = 1
                        ElseIf SV = "精密耐震診断" Then
                            Dim procFound As Boolean = False
                            For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, SV2)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    procFound = True
                                    Exit For
                                End If
                            Next p
                            If procFound = False Then PTypeChk = 1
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
                    buf1 = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(buf1)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else

                        buf3 = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(buf3)
                    End If

                    Time_PASSWORD(0) = ""
                    TIMEpassword1 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(TIMEpassword1) = 4 Then
                        Time_PASSWORD(0) = Mid(TIMEpassword1, TegWbb, TegWbb)
                    End If
                    TIMEpassword2 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(TIMEpassword2) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TIMEpassword2, TegWbb, TegWbb)
                    End If
                    TIMEpassword3 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(TIMEpassword3) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TIMEpassword3, TegWbb, TegWbb)
                    End If
                    TIMEpassword4 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(TIMEpassword4) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TIMEpassword4, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""
                    'SubKeyを開く
                    rk = Registry.CurrentUser
                    rk = rk.OpenSubKey(abkTaPw)
                    If rk Is Nothing Then

                    Else
                        TIMEpassword1 = rk.GetValue("ProNo01")
                        If Len(TIMEpassword1) = 4 Then
                            Time_PASSWORD(3) = Mid(TIMEpassword1, TegWbb, TegWbb)
                        End If
                        TIMEpassword2 = rk.GetValue("ProNo02")
                        If Len(TIMEpassword2) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TIMEpassword2, TegWbb, TegWbb)
                        End If
                        TIMEpassword3 = rk.GetValue("ProNo03")
                        If Len(TIMEpassword3) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TIMEpassword3, TegWbb, TegWbb)
                        End If
                        TIMEpassword4 = rk.GetValue("ProNo04")
                        If Len(TIMEpassword4) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TIMEpassword4, TegWbb, TegWbb)
                        End If
                    End If

                    PTypeChk = 1
                    If PASSWORD1 <> "" Then PasswordCHK12()

                End If
                ' This is the second test after re-deriving. The watermark is drawn only when the
                ' fresh state is still outside the accepted set.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

                Else
                    ' The watermark is 72 pt bold gothic, measured once. Five copies are drawn 50
                    ' mm apart, each centred by subtracting half the measured width and half the
                    ' measured height. With PTop = 13, the centres fall at y = 53, 103, 153, 203
                    ' and 253 mm.
                    FontH = 72
                    fo.Dispose()
                    fo = New System.Drawing.Font("ＭＳ ゴシック", FontH, System.Drawing.FontStyle.Bold)
                    W = "体験版　　　体験版"
                    objSize = g.MeasureString(W, fo, 5000, sf)
                    Huyo = 205 - objSize.Width / 2
                    Huyo2 = PTop + 40 - objSize.Height / 2
                    g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)

                    Huyo = 205 - objSize.Width / 2
                    Huyo2 = PTop + 90 - objSize.Height / 2
                    g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)
                    ' Siyoban5 records the watermark text. Together with the PrintkakuninChk
                    ' values set below, it tells later code that this page was marked.
                    Siyoban5 = W
                    Huyo = 205 - objSize.Width / 2
                    Huyo2 = PTop + 140 - objSize.Height / 2
                    g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)
                    Huyo = 205 - objSize.Width / 2
                    Huyo2 = PTop + 190 - objSize.Height / 2
                    g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)

                    Huyo = 205 - objSize.Width / 2
                    Huyo2 = PTop + 240 - objSize.Height / 2
                    g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)
                    ' These fixed values replace the zeros set at the start. They are set only
                    ' when the watermark has been drawn.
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
                ' The state was outside the accepted set before the re-check, so the wide
                ' watermark is drawn at once, with the same five positions and markers.
                FontH = 72
                fo.Dispose()
                fo = New System.Drawing.Font("ＭＳ ゴシック", FontH, System.Drawing.FontStyle.Bold)
                W = "体験版　　　体験版"
                objSize = g.MeasureString(W, fo, 5000, sf)
                Huyo = 205 - objSize.Width / 2
                Huyo2 = PTop + 40 - objSize.Height / 2
                g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)

                Huyo = 205 - objSize.Width / 2
                Huyo2 = PTop + 90 - objSize.Height / 2
                g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)

                Huyo = 205 - objSize.Width / 2
                Huyo2 = PTop + 140 - objSize.Height / 2
                g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)
                Siyoban5 = W
                Huyo = 205 - objSize.Width / 2
                Huyo2 = PTop + 190 - objSize.Height / 2
                g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)
                Huyo = 205 - objSize.Width / 2
                Huyo2 = PTop + 240 - objSize.Height / 2
                g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)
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
            ' This is the narrow-layout counterpart of the block above. The logic is the same, but
            ' the registry path calls PasswordCHK13.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

                If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        Dim SV As String
                        Dim SV2 As Date
                        SV = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        SV2 = LineInput(fileNO)
                        FileClose(fileNO)
                        If SV = "一般耐震診断" Then
                            Dim procFound As Boolean = False
                            For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, SV2)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    procFound = True
                                    Exit For
                                End If
                            Next p
                            If procFound = False Then PTypeChk = 1
                        ElseIf SV = "精密耐震診断" Then
                            Dim procFound As Boolean = False
                            For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, SV2)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    procFound = True
                                    Exit For
                                End If
                            Next p
                            If procFound = False Then PTypeChk = 1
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
                    buf1 = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(buf1)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else

                        buf3 = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(buf3)
                    End If

                    Time_PASSWORD(0) = ""
                    TIMEpassword1 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(TIMEpassword1) = 4 Then
                        Time_PASSWORD(0) = Mid(TIMEpassword1, TegWbb, TegWbb)
                    End If
                    TIMEpassword2 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(TIMEpassword2) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TIMEpassword2, TegWbb, TegWbb)
                    End If
                    TIMEpassword3 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(TIMEpassword3) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TIMEpassword3, TegWbb, TegWbb)
                    End If
                    TIMEpassword4 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(TIMEpassword4) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TIMEpassword4, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""
                    'SubKeyを開く
                    rk = Registry.CurrentUser
                    rk = rk.OpenSubKey(abkTaPw)
                    If rk Is Nothing Then

                    Else
                        TIMEpassword1 = rk.GetValue("ProNo01")
                        If Len(TIMEpassword1) = 4 Then
                            Time_PASSWORD(3) = Mid(TIMEpassword1, TegWbb, TegWbb)
                        End If
                        TIMEpassword2 = rk.GetValue("ProNo02")
                        If Len(TIMEpassword2) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TIMEpassword2, TegWbb, TegWbb)
                        End If
                        TIMEpassword3 = rk.GetValue("ProNo03")
                        If Len(TIMEpassword3) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TIMEpassword3, TegWbb, TegWbb)
                        End If
                        TIMEpassword4 = rk.GetValue("ProNo04")
                        If Len(TIMEpassword4) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TIMEpassword4, TegWbb, TegWbb)
                        End If
                    End If

                    PTypeChk = 1
                    If PASSWORD1 <> "" Then PasswordCHK13()

                End If
                ' This is the re-test after re-deriving in the narrow layout. Only a state still
                ' outside the set gets the watermark.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

                Else
                    FontH = 72
                    fo.Dispose()
                    fo = New System.Drawing.Font("ＭＳ ゴシック", FontH, System.Drawing.FontStyle.Bold)
                    ' The narrow watermark is a single word, centred on x = 105 mm. It uses the
                    ' same 72 pt font and the same five rows 50 mm apart.
                    W = "体験版"
                    objSize = g.MeasureString(W, fo, 5000, sf)
                    Huyo = 105 - objSize.Width / 2
                    Huyo2 = PTop + 40 - objSize.Height / 2
                    g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)
                    Siyoban5 = W
                    Huyo = 105 - objSize.Width / 2
                    Huyo2 = PTop + 90 - objSize.Height / 2
                    g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)

                    Huyo = 105 - objSize.Width / 2
                    Huyo2 = PTop + 140 - objSize.Height / 2
                    g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)
                    Huyo = 105 - objSize.Width / 2
                    Huyo2 = PTop + 190 - objSize.Height / 2
                    g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)
                    Huyo = 105 - objSize.Width / 2
                    Huyo2 = PTop + 240 - objSize.Height / 2
                    g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)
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
                ' The state was outside the accepted set before the re-check, so the narrow
                ' watermark is drawn directly.
                FontH = 72
                fo.Dispose()
                fo = New System.Drawing.Font("ＭＳ ゴシック", FontH, System.Drawing.FontStyle.Bold)
                W = "体験版"
                objSize = g.MeasureString(W, fo, 5000, sf)
                Huyo = 105 - objSize.Width / 2
                Huyo2 = PTop + 40 - objSize.Height / 2
                g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)

                Huyo = 105 - objSize.Width / 2
                Huyo2 = PTop + 90 - objSize.Height / 2
                g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)
                Siyoban5 = W
                Huyo = 105 - objSize.Width / 2
                Huyo2 = PTop + 140 - objSize.Height / 2
                g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)
                Huyo = 105 - objSize.Width / 2
                Huyo2 = PTop + 190 - objSize.Height / 2
                g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)
                Huyo = 105 - objSize.Width / 2
                Huyo2 = PTop + 240 - objSize.Height / 2
                g.DrawString(W, fo, System.Drawing.Brushes.Silver, Huyo, Huyo2)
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

        ' The page number uses the user's print font at 10.5 pt.
        FontH = 10.5
        fo.Dispose()
        fo = New System.Drawing.Font(InsatuFont, FontH, System.Drawing.FontStyle.Regular)

        ' The number is printed only when page printing is enabled, and otherwise PrintMaisu is
        ' left unchanged. For print job 31 with the plan drawing selected, the number jumps to the
        ' recorded page PageKiroku(5) + 1 when that is larger than the counter. Example:
        ' PageKiroku(5) = 7 and PrintMaisu = 4 print "- 8", and PrintMaisu becomes 8, then 9 after
        ' the increment below.
        If Checkページ印刷.Checked = True Then
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
                W = "- " & (PageKiroku(17) + Kaidate + 1)
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                W = "- " & (PageKiroku(17) + 1)
                PrintMaisu = PageKiroku(17) + 1
            Else
                ' In the fallback case, the counter is printed as is when a cover page is
                ' included. Otherwise the start number from the text box is added to it, minus
                ' one. Example: a start number of 5 and PrintMaisu = 1 print "- 5". A blank or
                ' non-numeric box gives 0, and fractions are dropped by Fix, so a value below 1
                ' adds no offset.
                If Check表紙.Checked = True Then
                    W = "- " & PrintMaisu
                Else
                    If Fix(Val(Text印刷開始番号.Text)) > 0 Then
                        W = "- " & CStr(PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1)
                    Else
                        W = "- " & PrintMaisu
                    End If
                End If
            End If
            ' The counter advances once per numbered page, after the text is chosen, so the next
            ' page is one higher.
            PrintMaisu = PrintMaisu + 1

            ' Centred style: "- n -" is centred on PLeft + 90 mm in the narrow layout
            ' (HeimenBairitu = 1) or PLeft + 180 mm otherwise, with its bottom at PTop + 275 mm.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                objSize = g.MeasureString(W, fo, 1000, sf)
                If HeimenBairitu = 1 Then
                    Huyo = PLeft + 90 - objSize.Width / 2
                Else
                    Huyo = PLeft + 180 - objSize.Width / 2
                End If
                Huyo2 = PTop + 275 - objSize.Height
                g.DrawString(W, fo, System.Drawing.Brushes.Black, Huyo, Huyo2)
            Else
                ' Corner style: "- n" is right-aligned to PLeft + 175 mm or PLeft + 385 mm, on the
                ' same row as the version line at PTop − 10.
                objSize = g.MeasureString(W, fo, 1000, sf)
                If HeimenBairitu = 1 Then
                    Huyo = PLeft + 175 - objSize.Width
                Else
                    Huyo = PLeft + 385 - objSize.Width
                End If
                Huyo2 = PTop - 10
                g.DrawString(W, fo, System.Drawing.Brushes.Black, Huyo, Huyo2)
            End If
        End If
        ' The current font and the drawing objects created at the top are released here. Fonts
        ' replaced earlier were disposed at each swap.
        fo.Dispose()
        sf.Dispose()
        pn.Dispose()
        sb.Dispose()
    End Sub
End Class
