Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the page header into g, with all coordinates in millimetres. It writes a version line
    ''' and an applicant line in the top margin, and it may write a page number. Depending on
    ''' HeimenBairitu and the status held in PTypeChk, it can also draw a silver watermark five
    ''' times down the page. Along the way it resets and may set the ten PrintkakuninChk fields,
    ''' Siyoban5, PrintMaisu, USBID and the PASSWORD/Time_PASSWORD fields, which are all shared
    ''' state of the class.
    ''' </summary>
    Private Sub ヘッダー41作図(ByVal g As System.Drawing.Graphics)
        Dim pn As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim sb40 As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Pfont As Single
        Dim STATUSVL As String
        Dim DATEV As Date
        Dim LpProcess As Process
        Pfont = 9
        ' fontp starts at 9 pt in InsatuFont and is replaced several times below. Each replacement
        ' disposes the previous instance first, so only one Font is alive at a time, and the last
        ' one is disposed at the end of the method.
        Dim fontp As New System.Drawing.Font(InsatuFont, Pfont, Drawing.FontStyle.Regular)
Label02:
        Dim sf As New System.Drawing.StringFormat()
        ' All ten check fields are cleared on every call. They therefore only carry the nonzero
        ' values assigned further down when this particular call draws a watermark.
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
        ' Cleared for the same reason; Siyoban5 only receives text when a watermark is drawn on
        ' this call.
        Siyoban5 = ""
        With g
            Dim x As Single, y As Single
            .PageUnit = Drawing.GraphicsUnit.Millimeter
            ' The margins compensate for the printer's hard offset when it is 5 mm or less. For
            ' example, PrOffsetX = 3 gives PLeft = 17 and PrOffsetY = 4 gives PTop = 11. Larger
            ' offsets fall back to fixed margins of 15 and 10.
            If PrOffsetX <= 5 Then PLeft = 20 - PrOffsetX Else PLeft = 15
            If PrOffsetY <= 5 Then PTop = 15 - PrOffsetY Else PTop = 10
            ' The 4 mm shift changes PLeft itself, so every later item positioned from PLeft moves
            ' left, not just the page number.
            If Check頁印刷中央下.Checked Then
                PLeft = PLeft - 4
            End If

            ' Val returns 0 for an empty or non-numeric DATEprint, and then the line shows only
            ' the version text. Otherwise the date and two spaces come before it.
            If Val(DATEprint) = 0 Then
                W = "/耐震Check5 " & VERSION & "/"
            Else
                W = DATEprint & "  /耐震Check5 " & VERSION & "/"
            End If

            ' 描画する文字列を決定する
            Pfont = 8
            ' The header line uses the proportional counterpart of the chosen family at 8 pt. Any
            ' InsatuFont other than ＭＳ ゴシック gets ＭＳ Ｐ明朝.
            fontp.Dispose()
            If InsatuFont = "ＭＳ ゴシック" Then
                fontp = New System.Drawing.Font("ＭＳ Ｐゴシック", Pfont, Drawing.FontStyle.Regular)
            Else
                fontp = New System.Drawing.Font("ＭＳ Ｐ明朝", Pfont, Drawing.FontStyle.Regular)
            End If

            ' The version line sits 10 mm above PTop, inside the top margin. The applicant line
            ' below is drawn 3 mm lower, at PTop - 7.
            x = PLeft
            y = PTop - 10
            .DrawString(W, fontp, Brushes.Black, x, y)

            fontp.Dispose()
            ' Pfont is still 8 here, so the applicant line uses InsatuFont at 8 pt.
            fontp = New System.Drawing.Font(InsatuFont, Pfont, Drawing.FontStyle.Regular)
            ' SindanNaiyoChk chooses the suffix after the applicant name. A value outside 0 to 5
            ' assigns nothing, so W still holds the version text and that text is drawn again at
            ' the applicant position.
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
            x = PLeft
            y = PTop - 7
            .DrawString(W, fontp, Brushes.Black, x, y)
            Dim stringSize As SizeF

            ' A PTypeChk of 1 skips this whole first check. Since most outcomes below set it to 1,
            ' later calls skip this block until something else changes PTypeChk.
            If PTypeChk <> 1 Then
                ' There are two ways to determine the status. If either helper executable sits
                ' beside the application, the work file and the running processes decide.
                ' Otherwise the stored settings and PasswordCHK10 decide.
                If (Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "") Or (Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "") Then
                    ' A missing work file leaves PTypeChk at 1.
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        ' The work file is read as three lines: a status label, an ID that is
                        ' stored into the shared USBID field, and a date. Converting the third
                        ' line to Date raises an exception if it is not a valid date.
                        STATUSVL = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        DATEV = LineInput(fileNO)
                        FileClose(fileNO)
                        If STATUSVL = "一般耐震診断" Then
                            ' Every process that is not the helper sets PTypeChk to 1, and the
                            ' loop exits at the first match. The result therefore depends only on
                            ' whether the helper is running at all and, if it is, on the date
                            ' test. With no match, PTypeChk ends at 1.
                            For Each LpProcess In Process.GetProcesses()
                                If LpProcess.ProcessName = "Ta5HspCk1" Then
                                    ' DateDiff with "d" counts calendar-day boundaries, so an
                                    ' absolute value below 1 means Datechk and DATEV fall on the
                                    ' same day. One day apart gives 1, and the check fails.
                                    If Math.Abs(DateDiff("d", Datechk, DATEV)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                Else
                                    PTypeChk = 1
                                End If
                            Next
                        ElseIf STATUSVL = "精密耐震診断" Then
                            For Each LpProcess In Process.GetProcesses()
                                If LpProcess.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, DATEV)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                Else
                                    PTypeChk = 1
                                End If
                            Next
                        Else
                            ' Any status label other than the two known ones gives 1.
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' In the settings path, PTypeChk is reset to 1 near the end of the block. Any
                    ' other value can only come from PasswordCHK10, which is called last and only
                    ' when PASSWORD1 is non-empty.
                    Dim TimeBASE64 As String
                    Dim TimeBASE64bt() As Byte
                    Dim ResultBir As Microsoft.Win32.RegistryKey

                    ' Me.Close only requests that the form close and does not stop this method.
                    ' With an empty setting, FromBase64String returns an empty array, PASSWORD1
                    ' stays empty, and PasswordCHK10 is skipped.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    'Base64StringをByte型配列に変換
                    TimeBASE64bt = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(TimeBASE64bt)

                    ' PASSWORD3 is optional. An empty setting is left as it is instead of being
                    ' decoded.
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                    If PASSWORD3 = "" Then
                    Else
                        'Base64StringをByte型配列に変換
                        TimeBASE64bt = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(TimeBASE64bt)
                    End If

                    '-----------------
                    Time_PASSWORD(0) = ""
                    ' Time_PASSWORD(0) is built from four settings. Each one contributes
                    ' Mid(value, TegWbb, TegWbb) only when its value is exactly four characters
                    ' long, and shorter, longer or missing values are skipped. For example, if
                    ' TegWbb held 2, the value "ABCD" would contribute "BC".
                    TimeBASE64 = GetSetting("MineLix", "Settei", "Ktsc01")
                    If Len(TimeBASE64) = 4 Then
                        Time_PASSWORD(0) = Mid(TimeBASE64, TegWbb, TegWbb)
                    End If

                    TimeBASE64 = GetSetting("MineLix", "Settei", "Ktsc02")
                    If Len(TimeBASE64) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TimeBASE64, TegWbb, TegWbb)
                    End If

                    TimeBASE64 = GetSetting("MineLix", "Settei", "Ktsc03")
                    If Len(TimeBASE64) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TimeBASE64, TegWbb, TegWbb)
                    End If

                    TimeBASE64 = GetSetting("MineLix", "Settei", "Ktsc04")
                    If Len(TimeBASE64) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TimeBASE64, TegWbb, TegWbb)
                    End If

                    Time_PASSWORD(3) = ""
                    ' Time_PASSWORD(3) is built the same way from ProNo01 to ProNo04 under the
                    ' abkTaPw subkey of HKEY_CURRENT_USER. A missing subkey leaves it empty. A
                    ' missing value returns Nothing, whose Len is 0, so it is skipped.
                    ResultBir = Microsoft.Win32.Registry.CurrentUser
                    ResultBir = ResultBir.OpenSubKey(abkTaPw)
                    If ResultBir Is Nothing Then
                    Else
                        TimeBASE64 = ResultBir.GetValue("ProNo01")
                        If Len(TimeBASE64) = 4 Then
                            Time_PASSWORD(3) = Mid(TimeBASE64, TegWbb, TegWbb)
                        End If

                        TimeBASE64 = ResultBir.GetValue("ProNo02")
                        If Len(TimeBASE64) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TimeBASE64, TegWbb, TegWbb)
                        End If
                        TimeBASE64 = ResultBir.GetValue("ProNo03")
                        If Len(TimeBASE64) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TimeBASE64, TegWbb, TegWbb)
                        End If
                        TimeBASE64 = ResultBir.GetValue("ProNo04")
                        If Len(TimeBASE64) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TimeBASE64, TegWbb, TegWbb)
                        End If
                    End If
                    '-----------------------

                    PTypeChk = 1

                    ' This is the only call that can move PTypeChk away from 1 in this branch.
                    If PASSWORD1 <> "" Then PasswordCHK10()
                End If
            End If

            ' HeimenBairitu = 1.4 selects the wide layout. In it the watermark is centred at x =
            ' 205 mm with the text doubled, and the page number uses the wider offsets further
            ' down.
            If HeimenBairitu = 1.4 Then
                ' Four PTypeChk values are accepted. The pair 859746225 and 759746315 pass on
                ' their own, while 859746220 and 759746300 pass only when TaiShindan = 1. An
                ' accepted value is not trusted as it stands but is checked again below.
                If ((PTypeChk = 859746225) Or (PTypeChk = 759746315)) Or (((PTypeChk = 859746220) Or (PTypeChk = 759746300)) And TaiShindan = 1) Then
                    ' The re-check repeats the same file-and-process or settings logic as above.
                    ' The only difference is that the settings path ends in PasswordCHK11.
                    If (Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "") Or (Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "") Then
                        If Dir(TempPath & "Ta5work.DAT") <> "" Then
                            fileNO = FreeFile()
                            FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                            STATUSVL = LineInput(fileNO)
                            USBID = LineInput(fileNO)
                            DATEV = LineInput(fileNO)
                            FileClose(fileNO)
                            If STATUSVL = "一般耐震診断" Then
                                For Each LpProcess In Process.GetProcesses()
                                    If LpProcess.ProcessName = "Ta5HspCk1" Then
                                        If Math.Abs(DateDiff("d", Datechk, DATEV)) < 1 Then
                                            PTypeChk = 859746220
                                        Else
                                            PTypeChk = 1
                                        End If
                                        Exit For
                                    Else
                                        PTypeChk = 1
                                    End If
                                Next
                            ElseIf STATUSVL = "精密耐震診断" Then
                                For Each LpProcess In Process.GetProcesses()
                                    If LpProcess.ProcessName = "Ta5HspCk2" Then
                                        If Math.Abs(DateDiff("d", Datechk, DATEV)) < 1 Then
                                            PTypeChk = 859746225
                                        Else
                                            PTypeChk = 1
                                        End If
                                        Exit For
                                    Else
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
                        Dim TimeBASE64 As String
                        Dim TimeBASE64bt() As Byte
                        Dim ResultBir As Microsoft.Win32.RegistryKey

                        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                        If PASSWORD1 = "" Then
                            Me.Close()
                        End If
                        'Base64StringをByte型配列に変換
                        TimeBASE64bt = System.Convert.FromBase64String(PASSWORD1)
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(TimeBASE64bt)

                        PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                        If PASSWORD3 = "" Then
                        Else
                            'Base64StringをByte型配列に変換
                            TimeBASE64bt = System.Convert.FromBase64String(PASSWORD3)
                            PASSWORD3 = System.Text.Encoding.UTF8.GetString(TimeBASE64bt)
                        End If

                        '-----------------
                        Time_PASSWORD(0) = ""
                        TimeBASE64 = GetSetting("MineLix", "Settei", "Ktsc01")
                        If Len(TimeBASE64) = 4 Then
                            Time_PASSWORD(0) = Mid(TimeBASE64, TegWbb, TegWbb)
                        End If

                        TimeBASE64 = GetSetting("MineLix", "Settei", "Ktsc02")
                        If Len(TimeBASE64) = 4 Then
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TimeBASE64, TegWbb, TegWbb)
                        End If

                        TimeBASE64 = GetSetting("MineLix", "Settei", "Ktsc03")
                        If Len(TimeBASE64) = 4 Then
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TimeBASE64, TegWbb, TegWbb)
                        End If

                        TimeBASE64 = GetSetting("MineLix", "Settei", "Ktsc04")
                        If Len(TimeBASE64) = 4 Then
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TimeBASE64, TegWbb, TegWbb)
                        End If

                        Time_PASSWORD(3) = ""
                        ResultBir = Microsoft.Win32.Registry.CurrentUser
                        ResultBir = ResultBir.OpenSubKey(abkTaPw)
                        If ResultBir Is Nothing Then
                        Else
                            TimeBASE64 = ResultBir.GetValue("ProNo01")
                            If Len(TimeBASE64) = 4 Then
                                Time_PASSWORD(3) = Mid(TimeBASE64, TegWbb, TegWbb)
                            End If

                            TimeBASE64 = ResultBir.GetValue("ProNo02")
                            If Len(TimeBASE64) = 4 Then
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TimeBASE64, TegWbb, TegWbb)
                            End If
                            TimeBASE64 = ResultBir.GetValue("ProNo03")
                            If Len(TimeBASE64) = 4 Then
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TimeBASE64, TegWbb, TegWbb)
                            End If
                            TimeBASE64 = ResultBir.GetValue("ProNo04")
                            If Len(TimeBASE64) = 4 Then
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TimeBASE64, TegWbb, TegWbb)
                            End If
                        End If
                        '-----------------------

                        PTypeChk = 1

                        If PASSWORD1 <> "" Then PasswordCHK11()
                    End If
                    ' If the re-check still passes, the jump skips all watermark drawing. The
                    ' check fields stay 0 and Siyoban5 stays empty for this call.
                    If ((PTypeChk = 859746225) Or (PTypeChk = 759746315)) Or (((PTypeChk = 859746220) Or (PTypeChk = 759746300)) And TaiShindan = 1) Then
                        GoTo SKIPTYUUI
                    End If
                    ' If the re-check fails, the watermark is drawn in 72 pt bold.
                    Pfont = 72
                    fontp.Dispose()
                    fontp = New System.Drawing.Font("ＭＳ ゴシック", Pfont, System.Drawing.FontStyle.Bold)
                    W = "体験版　　　体験版"
                    ' The text is measured once with a 5000 mm width limit, so it never wraps. All
                    ' five copies reuse this size.
                    stringSize = g.MeasureString(W, fontp, 5000, sf)
                    ' x = 205 - width/2 centres every copy on x = 205 mm. The copies are 50 mm
                    ' apart, starting 40 mm below PTop, so PTop = 11 puts their vertical centres
                    ' at 51, 101, 151, 201 and 251 mm.
                    x = 205 - stringSize.Width / 2
                    y = PTop + 40 - (stringSize.Height / 2)
                    .DrawString(W, fontp, Brushes.Silver, x, y)
                    x = 205 - stringSize.Width / 2
                    y = PTop + 90 - (stringSize.Height / 2)
                    .DrawString(W, fontp, Brushes.Silver, x, y)
                    ' Siyoban5 records the watermark text, which marks that this call drew one.
                    Siyoban5 = W
                    x = 205 - stringSize.Width / 2
                    y = PTop + 140 - (stringSize.Height / 2)
                    .DrawString(W, fontp, Brushes.Silver, x, y)
                    x = 205 - stringSize.Width / 2
                    y = PTop + 190 - (stringSize.Height / 2)
                    .DrawString(W, fontp, Brushes.Silver, x, y)
                    x = 205 - stringSize.Width / 2
                    y = PTop + 240 - (stringSize.Height / 2)
                    .DrawString(W, fontp, Brushes.Silver, x, y)
                    ' Whenever a watermark is drawn, the ten check fields receive the same fixed
                    ' nonzero set in all four watermark branches. Together with Siyoban5, they
                    ' show after the call whether a watermark was drawn.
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
                Else
                    Pfont = 72
                    fontp.Dispose()
                    fontp = New System.Drawing.Font("ＭＳ ゴシック", Pfont, System.Drawing.FontStyle.Bold)
                    W = "体験版　　　体験版"
                    stringSize = g.MeasureString(W, fontp, 5000, sf)
                    x = 205 - stringSize.Width / 2
                    y = PTop + 40 - (stringSize.Height / 2)
                    .DrawString(W, fontp, Brushes.Silver, x, y)
                    x = 205 - stringSize.Width / 2
                    y = PTop + 90 - (stringSize.Height / 2)
                    .DrawString(W, fontp, Brushes.Silver, x, y)
                    x = 205 - stringSize.Width / 2
                    y = PTop + 140 - (stringSize.Height / 2)
                    .DrawString(W, fontp, Brushes.Silver, x, y)
                    Siyoban5 = W
                    x = 205 - stringSize.Width / 2
                    y = PTop + 190 - (stringSize.Height / 2)
                    .DrawString(W, fontp, Brushes.Silver, x, y)
                    x = 205 - stringSize.Width / 2
                    y = PTop + 240 - (stringSize.Height / 2)
                    .DrawString(W, fontp, Brushes.Silver, x, y)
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
            ElseIf ((PTypeChk = 859746225) Or (PTypeChk = 759746315)) Or (((PTypeChk = 859746220) Or (PTypeChk = 759746300)) And TaiShindan = 1) Then
                If (Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "") Or (Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "") Then
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        STATUSVL = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        DATEV = LineInput(fileNO)
                        FileClose(fileNO)
                        If STATUSVL = "一般耐震診断" Then
                            For Each LpProcess In Process.GetProcesses()
                                If LpProcess.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, DATEV)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                Else
                                    PTypeChk = 1
                                End If
                            Next
                        ElseIf STATUSVL = "精密耐震診断" Then
                            For Each LpProcess In Process.GetProcesses()
                                If LpProcess.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, DATEV)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                Else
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
                    Dim TimeBASE64 As String
                    Dim TimeBASE64bt() As Byte
                    Dim ResultBir As Microsoft.Win32.RegistryKey

                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    'Base64StringをByte型配列に変換
                    TimeBASE64bt = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(TimeBASE64bt)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                    If PASSWORD3 = "" Then
                    Else
                        'Base64StringをByte型配列に変換
                        TimeBASE64bt = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(TimeBASE64bt)
                    End If

                    '-----------------
                    Time_PASSWORD(0) = ""
                    TimeBASE64 = GetSetting("MineLix", "Settei", "Ktsc01")
                    If Len(TimeBASE64) = 4 Then
                        Time_PASSWORD(0) = Mid(TimeBASE64, TegWbb, TegWbb)
                    End If

                    TimeBASE64 = GetSetting("MineLix", "Settei", "Ktsc02")
                    If Len(TimeBASE64) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TimeBASE64, TegWbb, TegWbb)
                    End If

                    TimeBASE64 = GetSetting("MineLix", "Settei", "Ktsc03")
                    If Len(TimeBASE64) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TimeBASE64, TegWbb, TegWbb)
                    End If

                    TimeBASE64 = GetSetting("MineLix", "Settei", "Ktsc04")
                    If Len(TimeBASE64) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TimeBASE64, TegWbb, TegWbb)
                    End If

                    Time_PASSWORD(3) = ""
                    ResultBir = Microsoft.Win32.Registry.CurrentUser
                    ResultBir = ResultBir.OpenSubKey(abkTaPw)
                    If ResultBir Is Nothing Then
                    Else
                        TimeBASE64 = ResultBir.GetValue("ProNo01")
                        If Len(TimeBASE64) = 4 Then
                            Time_PASSWORD(3) = Mid(TimeBASE64, TegWbb, TegWbb)
                        End If

                        TimeBASE64 = ResultBir.GetValue("ProNo02")
                        If Len(TimeBASE64) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TimeBASE64, TegWbb, TegWbb)
                        End If
                        TimeBASE64 = ResultBir.GetValue("ProNo03")
                        If Len(TimeBASE64) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TimeBASE64, TegWbb, TegWbb)
                        End If
                        TimeBASE64 = ResultBir.GetValue("ProNo04")
                        If Len(TimeBASE64) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TimeBASE64, TegWbb, TegWbb)
                        End If
                    End If
                    '-----------------------

                    PTypeChk = 1

                    If PASSWORD1 <> "" Then PasswordCHK12()
                End If
                ' An empty Then branch means that passing the re-check draws nothing, which
                ' matches the jump used in the wide layout.
                If ((PTypeChk = 859746225) Or (PTypeChk = 759746315)) Or (((PTypeChk = 859746220) Or (PTypeChk = 759746300)) And TaiShindan = 1) Then
                Else
                    Pfont = 72
                    fontp.Dispose()
                    fontp = New Font("ＭＳ ゴシック", Pfont, FontStyle.Bold)
                    W = "体験版"
                    stringSize = g.MeasureString(W, fontp, 5000, sf)
                    ' The standard layout shows a single-word watermark centred on x = 105 mm,
                    ' half the wide-layout centre, with the same 50 mm vertical spacing.
                    x = 105 - stringSize.Width / 2
                    y = PTop + 40 - (stringSize.Height / 2)
                    .DrawString(W, fontp, Brushes.Silver, x, y)
                    Siyoban5 = W
                    x = 105 - stringSize.Width / 2
                    y = PTop + 90 - (stringSize.Height / 2)
                    .DrawString(W, fontp, Brushes.Silver, x, y)
                    x = 105 - stringSize.Width / 2
                    y = PTop + 140 - (stringSize.Height / 2)
                    .DrawString(W, fontp, Brushes.Silver, x, y)
                    x = 105 - stringSize.Width / 2
                    y = PTop + 190 - (stringSize.Height / 2)
                    .DrawString(W, fontp, Brushes.Silver, x, y)
                    x = 105 - stringSize.Width / 2
                    y = PTop + 240 - (stringSize.Height / 2)
                    .DrawString(W, fontp, Brushes.Silver, x, y)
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
                ' If the status is not accepted in the standard layout, the watermark is drawn
                ' directly with no re-check.
                Pfont = 72
                fontp.Dispose()
                fontp = New Font("ＭＳ ゴシック", Pfont, FontStyle.Bold)
                W = "体験版"
                stringSize = g.MeasureString(W, fontp, 5000, sf)
                x = 105 - stringSize.Width / 2
                y = PTop + 40 - (stringSize.Height / 2)
                .DrawString(W, fontp, Brushes.Silver, x, y)
                x = 105 - stringSize.Width / 2
                y = PTop + 90 - (stringSize.Height / 2)
                .DrawString(W, fontp, Brushes.Silver, x, y)
                Siyoban5 = W
                x = 105 - stringSize.Width / 2
                y = PTop + 140 - (stringSize.Height / 2)
                .DrawString(W, fontp, Brushes.Silver, x, y)
                x = 105 - stringSize.Width / 2
                y = PTop + 190 - (stringSize.Height / 2)
                .DrawString(W, fontp, Brushes.Silver, x, y)
                x = 105 - stringSize.Width / 2
                y = PTop + 240 - (stringSize.Height / 2)
                .DrawString(W, fontp, Brushes.Silver, x, y)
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
' Every path, with or without a watermark, reaches the page-number step.
SKIPTYUUI:
            ' The page number uses InsatuFont at 10.5 pt.
            Pfont = 10.5
            fontp.Dispose()
            fontp = New System.Drawing.Font(InsatuFont, Pfont, Drawing.FontStyle.Regular)

            'ページ数
            If Checkページ印刷.Checked = True Then
                ' The first three cases let specific print jobs jump the counter to a recorded
                ' page position plus 1. Job 31 with the plan view uses PageKiroku(5). Job 32 uses
                ' PageKiroku(17), plus Kaidate when the hardware list is also printed. The jump
                ' only happens when the target is above PrintMaisu, so the counter never moves
                ' backward. For example, PageKiroku(5) = 6 and PrintMaisu = 4 give "- 7", and
                ' PrintMaisu becomes 7.
                If (INSATUNO = 31 And Check平面図.Checked = True) And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                    W = "- " & PageKiroku(5) + 1
                    PrintMaisu = PageKiroku(5) + 1
                ElseIf (INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True) And (PageKiroku(17) + Kaidate) + 1 > 0 And (PageKiroku(17) + Kaidate) + 1 > PrintMaisu Then
                    W = "- " & (PageKiroku(17) + Kaidate) + 1
                    PrintMaisu = (PageKiroku(17) + Kaidate) + 1
                ElseIf (INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True) And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                    W = "- " & PageKiroku(17) + 1
                    PrintMaisu = PageKiroku(17) + 1
                Else
                    ' With a cover page, or with a start number of 0 or less, the number is
                    ' PrintMaisu itself. Otherwise the start number shifts it, so PrintMaisu 3
                    ' with a start of 10 shows "- 12". Fix(Val()) drops fractions, so "2.7" counts
                    ' as 2.
                    If Check表紙.Checked = True Then
                        W = "- " & PrintMaisu
                    ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                        W = "- " & PrintMaisu
                    Else
                        W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                    End If
                End If
                ' The increment happens after any jump, so in the example above the next page
                ' starts from 8.
                PrintMaisu = PrintMaisu + 1
                ' For a centred bottom number, a trailing " -" is added. The text is centred on
                ' PLeft + 90, or PLeft + 180 when HeimenBairitu is not 1, with its bottom edge at
                ' PTop + 275.
                If Check頁印刷中央下.Checked = True Then
                    W = W & " -"
                    stringSize = g.MeasureString(W, fontp, 1000, sf)
                    If HeimenBairitu = 1 Then
                        x = (PLeft + 90) - (stringSize.Width / 2)
                    Else
                        x = (PLeft + 180) - (stringSize.Width / 2)
                    End If
                    y = (PTop + 275) - (stringSize.Height)
                Else
                    ' Otherwise the number is right-aligned so that its end sits at PLeft + 175,
                    ' or PLeft + 385 when HeimenBairitu is not 1. It is placed in the top margin
                    ' at PTop - 10, on the same line as the version text.
                    stringSize = g.MeasureString(W, fontp, 1000, sf)
                    If HeimenBairitu = 1 Then
                        x = (PLeft + 175) - (stringSize.Width)
                    Else
                        x = (PLeft + 385) - (stringSize.Width)
                    End If
                    y = PTop - 10
                End If
                .DrawString(W, fontp, Brushes.Black, x, y)
            End If
        End With
        ' Releases the last font created above, together with the pen and brush made at the start.
        fontp.Dispose()
        pn.Dispose()
        sb40.Dispose()
    End Sub
End Class
