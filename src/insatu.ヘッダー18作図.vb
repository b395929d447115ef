Partial Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the fixed header of one page onto g in millimetres. It prints a version/date line and
    ''' an applicant line at the top, a silver watermark over the page body whenever PTypeChk is not
    ''' in an accepted state, and optionally a page number. Besides drawing, it updates shared
    ''' state: PTypeChk, USBID, the PASSWORD and Time_PASSWORD fields, Siyoban5, the ten
    ''' PrintkakuninChk fields and PrintMaisu, which advances by one on each call with page printing
    ''' on.
    ''' </summary>
    Private Sub ヘッダー18作図(ByVal g As Graphics)
        Dim Brush6 As New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Pen2 As New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim PointF2 As Single = 9
        Dim F1 As New Font(InsatuFont, PointF2, FontStyle.Regular)
        Dim sf As New StringFormat
        Dim proc As System.Diagnostics.Process
        Dim xpos, ypos As Single 'X、Y座標
        Dim WSize As SizeF
        Dim sWork As String
        Dim sDATEchk As Date
        Dim sReg As String

        ' All ten PrintkakuninChk fields and Siyoban5 are cleared on every call. After the call
        ' they hold non-zero values and the watermark text only if this page got a watermark;
        ' otherwise they stay 0 and empty.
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

        ' The Do loop runs exactly once, since every path reaches Exit Do; its end always falls
        ' through to the disposal of the drawing objects below.
        Do
            'ｲﾒｰｼﾞのサイズをMMにする
            g.PageUnit = GraphicsUnit.Millimeter

            '印刷開始位置の計算
            If PrOffsetX <= 5 Then
                ' The left margin makes up for a printer offset of up to 5: offset 0 gives 20,
                ' offset 3 gives 17 and offset 5 gives 15. Any larger offset keeps PLeft at 15
                ' instead of going lower.
                PLeft = 20 - PrOffsetX
            Else
                PLeft = 15
            End If
            If PrOffsetY <= 5 Then
                ' The top follows the same rule: offset 0 gives PTop 15 and offset 5 gives 10, and
                ' larger offsets stay at 10. Every y below is relative to PTop, so the two top
                ' lines sit 10 and 7 mm above it.
                PTop = 15 - PrOffsetY
            Else
                PTop = 10
            End If
            If Check頁印刷中央下.Checked = True Then
                ' When the page number is centred at the bottom, the whole layout moves 4 mm left,
                ' and the later page-number x positions add to this reduced PLeft.
                PLeft = PLeft - 4
            End If

            ' Val returns 0 for an empty or non-numeric DATEprint, and then only the version tag
            ' is printed. A value starting with a non-zero number is printed in front of the tag.
            If Val(DATEprint) = 0 Then
                W = "/耐震Check5 " & VERSION & "/"
            Else
                W = DATEprint & "  /耐震Check5 " & VERSION & "/"
            End If
            ' The version line uses an 8 pt proportional face chosen by InsatuFont: the P-gothic
            ' face when InsatuFont is the fixed-pitch gothic, and the P-mincho face for any other
            ' font.
            PointF2 = 8
            F1.Dispose()
            If InsatuFont = "ＭＳ ゴシック" Then
                F1 = New Font("ＭＳ Ｐゴシック", PointF2, FontStyle.Regular)
            Else
                F1 = New Font("ＭＳ Ｐ明朝", PointF2, FontStyle.Regular)
            End If
            xpos = PLeft
            ' This line is drawn 10 mm above PTop, which is the same line the right-aligned page
            ' number uses when it is not centred.
            ypos = PTop - 10
            g.DrawString(W, F1, Brushes.Black, xpos, ypos)

            F1.Dispose()
            F1 = New Font(InsatuFont, PointF2, FontStyle.Regular)
            ' SindanNaiyoChk 0 prints only the applicant name from EhimeSyosiki(3), and 1 to 5
            ' append a stage label. For any other value W is not reassigned, so it keeps the
            ' version text built above.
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
            xpos = PLeft
            ' This is the second top line, 3 mm below the version line.
            ypos = PTop - 7
            g.DrawString(W, F1, Brushes.Black, xpos, ypos)
            ' F1 is disposed here and is not recreated until the watermark or page-number code, so
            ' any branch that draws text must create its own font first.
            F1.Dispose()
            '	ADOロック解除
            If PTypeChk <> 1 Then
                ' This re-check runs only when PTypeChk holds a value other than 1. If either
                ' helper executable sits in the application folder, the work file decides the
                ' state; otherwise the stored settings are decoded and passed on to PasswordCHK22.
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                    ' If there is no work file, PTypeChk falls back to 1.
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        ' The work file is read as three lines in a fixed order: the diagnosis
                        ' type, the id kept in USBID, and a date. A missing line, or a third line
                        ' that does not convert to Date, raises an error at this point.
                        sWork = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        sDATEchk = LineInput(fileNO)
                        FileClose(fileNO)
                        ' The type line decides which process must be running: Ta5HspCk1 for the
                        ' first type and Ta5HspCk2 for the second. Any other text gives PTypeChk
                        ' 1.
                        If sWork = "一般耐震診断" Then
                            For Each proc In System.Diagnostics.Process.GetProcesses()
                                If proc.ProcessName = "Ta5HspCk1" Then
                                    ' DateDiff with "d" counts calendar-day boundaries, so the
                                    ' file date must fall on the same calendar day as Datechk. For
                                    ' example, 10:00 and 23:59 on one day give 0 and pass, while
                                    ' 23:00 and 01:00 the next day give 1 and fail.
                                    If Math.Abs(DateDiff("d", Datechk, sDATEchk)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    ' Only the first process with that name is checked, and the
                                    ' GoTo skips the fallback assignment below.
                                    GoTo JPK1
                                End If
                            Next
                            ' This is reached only when no process with that name is running.
                            PTypeChk = 1
JPK1:
                        ElseIf sWork = "精密耐震診断" Then
                            For Each proc In System.Diagnostics.Process.GetProcesses()
                                If proc.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, sDATEchk)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo JPK2
                                End If
                            Next
                            PTypeChk = 1
JPK2:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' Without the helper executables, the state comes from stored settings.
                    ' PASSWORD1 and PASSWORD3 are Base64 text that decodes to UTF-8 strings.
                    Dim PassByte() As Byte
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    ' Me.Close() returns to this method and execution carries on. Base64 decoding
                    ' of the empty string yields an empty result, so PASSWORD1 stays empty and the
                    ' later PasswordCHK22 call is skipped.
                    If PASSWORD1 = "" Then Me.Close()
                    PassByte = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(PassByte)
                    ' An empty PASSWORD3 is kept as it is; only a non-empty value is decoded.
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        PassByte = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(PassByte)
                    End If
                    ' Time_PASSWORD(0) is assembled from the settings Ktsc01 to Ktsc04, in that
                    ' order. Each one adds Mid(sReg, TegWbb, TegWbb) only when it is exactly four
                    ' characters long; otherwise it is skipped and the rest are still appended.
                    Time_PASSWORD(0) = ""
                    sReg = GetSetting("MineLix", "Settei", "Ktsc01")
                    If Len(sReg) = 4 Then Time_PASSWORD(0) = Mid(sReg, TegWbb, TegWbb)
                    sReg = GetSetting("MineLix", "Settei", "Ktsc02")
                    If Len(sReg) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(sReg, TegWbb, TegWbb)
                    sReg = GetSetting("MineLix", "Settei", "Ktsc03")
                    If Len(sReg) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(sReg, TegWbb, TegWbb)
                    sReg = GetSetting("MineLix", "Settei", "Ktsc04")
                    If Len(sReg) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(sReg, TegWbb, TegWbb)
                    Time_PASSWORD(3) = ""
                    '	ADOレジストリ
                    Dim regkey As Microsoft.Win32.RegistryKey
                    ' Time_PASSWORD(3) is built the same way from the values ProNo01 to ProNo04
                    ' under the current-user key abkTaPw. If that key does not exist, the jump
                    ' leaves Time_PASSWORD(3) empty.
                    regkey = Microsoft.Win32.Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abkTaPw)
                    If regkey Is Nothing Then GoTo JPT0
                    ' A missing value comes back as Nothing, whose Len is 0, so it is skipped like
                    ' a value of the wrong length.
                    sReg = regkey.GetValue("ProNo01")
                    If Len(sReg) = 4 Then Time_PASSWORD(3) = Mid(sReg, TegWbb, TegWbb)
                    sReg = regkey.GetValue("ProNo02")
                    If Len(sReg) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(sReg, TegWbb, TegWbb)
                    sReg = regkey.GetValue("ProNo03")
                    If Len(sReg) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(sReg, TegWbb, TegWbb)
                    sReg = regkey.GetValue("ProNo04")
                    If Len(sReg) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(sReg, TegWbb, TegWbb)
JPT0:
                    ' PTypeChk is reset to 1 before the check, so it stays 1 unless PasswordCHK22
                    ' changes it, and that call is skipped when PASSWORD1 is empty.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK22()
                    End If
                End If
            End If
            ' HeimenBairitu picks the watermark layout: exactly 1.4 uses the doubled text centred
            ' at x = 205 mm, and any other value uses the single word at x = 105 mm. In each
            ' layout an accepted PTypeChk is checked again first, while a non-accepted one gets
            ' the watermark straight away.
            If HeimenBairitu = 1.4 Then
                ' The accepted states are 859746225 or 759746315 on their own, and 859746220 or
                ' 759746300 only when TaiShindan is 1. The same test appears again after each
                ' re-check.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                    '	ADOロック解除
                    If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                        ' This is the same work-file check as above, run again to confirm the
                        ' state right before the watermark decision.
                        If Dir(TempPath & "Ta5work.DAT") <> "" Then
                            fileNO = FreeFile()
                            FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                            sWork = LineInput(fileNO)
                            USBID = LineInput(fileNO)
                            sDATEchk = LineInput(fileNO)
                            FileClose(fileNO)
                            If sWork = "一般耐震診断" Then
                                For Each proc In System.Diagnostics.Process.GetProcesses()
                                    If proc.ProcessName = "Ta5HspCk1" Then
                                        If Math.Abs(DateDiff("d", Datechk, sDATEchk)) < 1 Then
                                            PTypeChk = 859746220
                                        Else
                                            PTypeChk = 1
                                        End If
                                        GoTo JPK3
                                    End If
                                Next
                                PTypeChk = 1
JPK3:
                            ElseIf sWork = "精密耐震診断" Then
                                For Each proc In System.Diagnostics.Process.GetProcesses()
                                    If proc.ProcessName = "Ta5HspCk2" Then
                                        If Math.Abs(DateDiff("d", Datechk, sDATEchk)) < 1 Then
                                            PTypeChk = 859746225
                                        Else
                                            PTypeChk = 1
                                        End If
                                        GoTo JPK4
                                    End If
                                Next
                                PTypeChk = 1
JPK4:
                            Else
                                PTypeChk = 1
                            End If
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        ' This is the same settings path as the first re-check, but it ends in
                        ' PasswordCHK23.
                        Dim PassByte() As Byte
                        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                        If PASSWORD1 = "" Then Me.Close()
                        PassByte = Convert.FromBase64String(PASSWORD1)
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(PassByte)
                        PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                        If PASSWORD3 = "" Then
                        Else
                            PassByte = Convert.FromBase64String(PASSWORD3)
                            PASSWORD3 = System.Text.Encoding.UTF8.GetString(PassByte)
                        End If
                        Time_PASSWORD(0) = ""
                        sReg = GetSetting("MineLix", "Settei", "Ktsc01")
                        If Len(sReg) = 4 Then Time_PASSWORD(0) = Mid(sReg, TegWbb, TegWbb)
                        sReg = GetSetting("MineLix", "Settei", "Ktsc02")
                        If Len(sReg) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(sReg, TegWbb, TegWbb)
                        sReg = GetSetting("MineLix", "Settei", "Ktsc03")
                        If Len(sReg) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(sReg, TegWbb, TegWbb)
                        sReg = GetSetting("MineLix", "Settei", "Ktsc04")
                        If Len(sReg) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(sReg, TegWbb, TegWbb)
                        Time_PASSWORD(3) = ""
                        '	ADOレジストリ
                        Dim regkey As Microsoft.Win32.RegistryKey
                        regkey = Microsoft.Win32.Registry.CurrentUser
                        regkey = regkey.OpenSubKey(abkTaPw)
                        If regkey Is Nothing Then GoTo JPT1
                        sReg = regkey.GetValue("ProNo01")
                        If Len(sReg) = 4 Then Time_PASSWORD(3) = Mid(sReg, TegWbb, TegWbb)
                        sReg = regkey.GetValue("ProNo02")
                        If Len(sReg) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(sReg, TegWbb, TegWbb)
                        sReg = regkey.GetValue("ProNo03")
                        If Len(sReg) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(sReg, TegWbb, TegWbb)
                        sReg = regkey.GetValue("ProNo04")
                        If Len(sReg) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(sReg, TegWbb, TegWbb)
JPT1:
                        PTypeChk = 1
                        If PASSWORD1 <> "" Then
                            PasswordCHK23()
                        End If
                    End If
                    ' The Then branch is empty, so an accepted state draws nothing; only the Else
                    ' branch draws the watermark.
                    If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                    Else
                        ' The watermark uses a 72 pt bold font, which replaces F1 after F1 was
                        ' disposed above.
                        PointF2 = 72
                        F1 = New Font("ＭＳ ゴシック", PointF2, FontStyle.Bold)             '###222
                        W = "体験版　　　体験版"
                        WSize = g.MeasureString(W, F1, 5000, sf)
                        ' A layout width of 5000 keeps the text on one line, so subtracting half
                        ' its measured width and height centres it on the point (205, PTop + 40).
                        xpos = 30 + 175 - (WSize.Width / 2)
                        ' There are five rows at PTop + 40, 90, 140, 190 and 240, each 50 mm
                        ' apart; with PTop 15 the centres are at 55, 105, 155, 205 and 255 mm. x
                        ' does not use PLeft, so the printer offset never moves the watermark
                        ' sideways.
                        ypos = PTop + 40 - (WSize.Height / 2)
                        g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
                        xpos = 30 + 175 - (WSize.Width / 2)
                        ypos = PTop + 90 - (WSize.Height / 2)
                        g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
                        ' Siyoban5 gets the watermark text only on a watermark path; otherwise it
                        ' keeps the empty value set at the start.
                        Siyoban5 = W
                        xpos = 30 + 175 - (WSize.Width / 2)
                        ypos = PTop + 140 - (WSize.Height / 2)
                        g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
                        xpos = 30 + 175 - (WSize.Width / 2)
                        ypos = PTop + 190 - (WSize.Height / 2)
                        g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
                        xpos = 30 + 175 - (WSize.Width / 2)
                        ypos = PTop + 240 - (WSize.Height / 2)
                        g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
                        ' Every watermark path gives the ten PrintkakuninChk fields these fixed
                        ' values, and they stay 0 whenever no watermark is drawn.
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
                    ' This path handles a non-accepted state at HeimenBairitu 1.4: it draws the
                    ' same wide watermark without a re-check.
                    PointF2 = 72																'###134'###863
                    F1 = New Font("ＭＳ ゴシック", PointF2, FontStyle.Bold)             '###222
                    W = "体験版　　　体験版"  '###134'###863
                    WSize = g.MeasureString(W, F1, 5000, sf)												'###134
                    xpos = 30 + 175 - (WSize.Width / 2)											'###134'###863'###144
                    ypos = PTop + 40 - (WSize.Height / 2)												    '###134'###863'###144
                    g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
                    xpos = 30 + 175 - (WSize.Width / 2)											'###134'###863'###144
                    ypos = PTop + 90 - (WSize.Height / 2)												    '###134'###863'###144
                    g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
                    xpos = 30 + 175 - (WSize.Width / 2)											'###134'###863'###144
                    ypos = PTop + 140 - (WSize.Height / 2)												    '###134'###863'###144
                    g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
                    Siyoban5 = W																		'###134
                    xpos = 30 + 175 - (WSize.Width / 2)											'###134'###863'###144
                    ypos = PTop + 190 - (WSize.Height / 2)												    '###134'###863'###144
                    g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
                    xpos = 30 + 175 - (WSize.Width / 2)											'###134'###863'###144
                    ypos = PTop + 240 - (WSize.Height / 2)												    '###134'###863'###144
                    g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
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
            ElseIf PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                '	ADOロック解除
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                    ' This re-check for the 105 mm layout matches the first one, except that its
                    ' settings path ends in PasswordCHK24.
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        sWork = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        sDATEchk = LineInput(fileNO)
                        FileClose(fileNO)
                        If sWork = "一般耐震診断" Then
                            For Each proc In System.Diagnostics.Process.GetProcesses()
                                If proc.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, sDATEchk)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo JPK5
                                End If
                            Next
                            PTypeChk = 1
JPK5:
                        ElseIf sWork = "精密耐震診断" Then
                            For Each proc In System.Diagnostics.Process.GetProcesses()
                                If proc.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, sDATEchk)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo JPK6
                                End If
                            Next
                            PTypeChk = 1
JPK6:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    Dim PassByte() As Byte
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then Me.Close()
                    PassByte = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(PassByte)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        PassByte = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(PassByte)
                    End If
                    Time_PASSWORD(0) = ""
                    sReg = GetSetting("MineLix", "Settei", "Ktsc01")
                    If Len(sReg) = 4 Then Time_PASSWORD(0) = Mid(sReg, TegWbb, TegWbb)
                    sReg = GetSetting("MineLix", "Settei", "Ktsc02")
                    If Len(sReg) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(sReg, TegWbb, TegWbb)
                    sReg = GetSetting("MineLix", "Settei", "Ktsc03")
                    If Len(sReg) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(sReg, TegWbb, TegWbb)
                    sReg = GetSetting("MineLix", "Settei", "Ktsc04")
                    If Len(sReg) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(sReg, TegWbb, TegWbb)
                    Time_PASSWORD(3) = ""
                    '	ADOレジストリ
                    Dim regkey As Microsoft.Win32.RegistryKey
                    regkey = Microsoft.Win32.Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abkTaPw)
                    If regkey Is Nothing Then GoTo JPT2
                    sReg = regkey.GetValue("ProNo01")
                    If Len(sReg) = 4 Then Time_PASSWORD(3) = Mid(sReg, TegWbb, TegWbb)
                    sReg = regkey.GetValue("ProNo02")
                    If Len(sReg) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(sReg, TegWbb, TegWbb)
                    sReg = regkey.GetValue("ProNo03")
                    If Len(sReg) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(sReg, TegWbb, TegWbb)
                    sReg = regkey.GetValue("ProNo04")
                    If Len(sReg) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(sReg, TegWbb, TegWbb)
JPT2:
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK24()
                    End If
                End If
                ' If the state is still accepted after the re-check, nothing is drawn.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                Else
                    PointF2 = 72																	'###135'###863
                    F1 = New Font("ＭＳ ゴシック", PointF2, FontStyle.Bold)             '###222
                    W = "体験版"																			'###135'###863
                    WSize = g.MeasureString(W, F1, 5000, sf)												'###135
                    ' The single word is centred at x = 30 + 75 = 105 mm, using the same five y
                    ' positions as the wide layout.
                    xpos = 30 + 75 - (WSize.Width / 2)											'###135'###863'###144
                    ypos = PTop + 40 - (WSize.Height / 2)												    '###135'###863'###144
                    g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
                    Siyoban5 = W																		'###135
                    xpos = 30 + 75 - (WSize.Width / 2)											'###135'###863'###144
                    ypos = PTop + 90 - (WSize.Height / 2)													'###135'###863'###144
                    g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
                    xpos = 30 + 75 - (WSize.Width / 2)											'###135'###863'###144
                    ypos = PTop + 140 - (WSize.Height / 2)												    '###135'###863'###144
                    g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
                    xpos = 30 + 75 - (WSize.Width / 2)											'###135'###863'###144
                    ypos = PTop + 190 - (WSize.Height / 2)												    '###135'###863'###144
                    g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
                    xpos = 30 + 75 - (WSize.Width / 2)											'###135'###863'###144
                    ypos = PTop + 240 - (WSize.Height / 2)												    '###135'###863'###144
                    g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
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
                ' When the state is not accepted and HeimenBairitu is not 1.4, the narrow
                ' watermark is drawn without a re-check.
                PointF2 = 72
                F1 = New Font("ＭＳ ゴシック", PointF2, FontStyle.Bold)
                W = "体験版"
                WSize = g.MeasureString(W, F1, 5000, sf)
                xpos = 30 + 75 - (WSize.Width / 2)
                ypos = PTop + 40 - (WSize.Height / 2)
                g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
                xpos = 30 + 75 - (WSize.Width / 2)
                ypos = PTop + 90 - (WSize.Height / 2)
                g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
                Siyoban5 = W
                xpos = 30 + 75 - (WSize.Width / 2)
                ypos = PTop + 140 - (WSize.Height / 2)
                g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
                xpos = 30 + 75 - (WSize.Width / 2)
                ypos = PTop + 190 - (WSize.Height / 2)
                g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
                xpos = 30 + 75 - (WSize.Width / 2)
                ypos = PTop + 240 - (WSize.Height / 2)
                g.DrawString(W, F1, Brushes.Silver, xpos, ypos)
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

            ' The page number uses the print font at 10.5 pt. It is created fresh because F1 is
            ' either disposed or holds the 72 pt watermark font.
            PointF2 = 10.5
            F1.Dispose()
            F1 = New Font(InsatuFont, PointF2, FontStyle.Regular)
            ' PrintMaisu is the running page counter; the number is formed first and the counter
            ' is then advanced by one.
            If Checkページ印刷.Checked = True Then
                ' For INSATUNO 31 with Check平面図 on, the number jumps to PageKiroku(5) + 1 when
                ' that is ahead of the counter. For example, PageKiroku(5) = 6 and PrintMaisu = 4
                ' print "- 7", and the counter becomes 7 and then 8. Because + binds tighter than
                ' &, the sum is printed rather than the digits side by side.
                If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                    W = "- " & PageKiroku(5) + 1
                    PrintMaisu = PageKiroku(5) + 1
                ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
                    W = "- " & PageKiroku(17) + Kaidate + 1
                    PrintMaisu = PageKiroku(17) + Kaidate + 1
                ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                    W = "- " & PageKiroku(17) + 1
                    PrintMaisu = PageKiroku(17) + 1
                Else
                    ' Otherwise the counter itself is printed when Check表紙 is checked or the start
                    ' number is 0 or less.
                    If Check表紙.Checked = True Then
                        W = "- " & PrintMaisu
                    Else
                        If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                            W = "- " & PrintMaisu
                        Else
                            ' A positive start number shifts the printed value, so PrintMaisu 3
                            ' with start 10 prints "- 12". Val reads the leading number and Fix
                            ' drops any fraction, so "10.7" counts as 10.
                            W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                        End If
                    End If
                End If
                PrintMaisu = PrintMaisu + 1
                ' When centred at the bottom, the number is framed as "- n -".
                If Check頁印刷中央下.Checked = True Then
                    W = W & " -"
                    WSize = g.MeasureString(W, F1, 1000, sf)
                    ' The centre line is PLeft + 90 when HeimenBairitu is exactly 1, and PLeft +
                    ' 180 for any other value; this test is on 1, while the watermark test is on
                    ' 1.4. For example, PLeft 16 and a width of 10 give xpos 101.
                    If HeimenBairitu = 1 Then
                        xpos = PLeft + 90 - (WSize.Width / 2)
                    Else
                        xpos = PLeft + 180 - (WSize.Width / 2)
                    End If
                    ' The bottom edge of the text sits at PTop + 275, because its measured height
                    ' is subtracted from that line.
                    ypos = PTop + 275 - (WSize.Height)
                    g.DrawString(W, F1, Brushes.Black, xpos, ypos)
                Else
                    WSize = g.MeasureString(W, F1, 1000, sf)
                    If HeimenBairitu = 1 Then
                        ' When right-aligned, the text ends at PLeft + 175, or at PLeft + 385 when
                        ' HeimenBairitu is not 1. For example, PLeft 20 and a width of 8 give xpos
                        ' 187.
                        xpos = PLeft + 175 - (WSize.Width)
                    Else
                        xpos = PLeft + 385 - (WSize.Width)
                    End If
                    ' This uses the same line as the version text at the top left.
                    ypos = PTop - 10
                    g.DrawString(W, F1, Brushes.Black, xpos, ypos)
                End If
            End If
            ' This leaves the single-pass loop so that the cleanup below runs.
            Exit Do
        Loop
        ' The objects created in this method are released here, and F1 at this point is whichever
        ' font was created last.
        F1.Dispose()
        sf.Dispose()
        Brush6.Dispose()
        Pen2.Dispose()
    End Sub

End Class
