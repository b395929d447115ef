' Draws the header layer of one printed page onto a Graphics in millimetre units: a version/date
' line, the applicant line, an optional repeated silver watermark, and an optional page number.
' Whether the watermark appears depends on the class-level code PTypeChk. That code is re-derived
' either from a work file in TempPath plus a scan of running processes, or from registry settings
' passed to one of the PasswordCHK routines. The method also leaves state in class fields: the
' PrintkakuninChk flags, Siyoban5, PLeft/PTop and the PrintMaisu page counter, which advances once
' per call.
Partial Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Call once per page. Every coordinate below is measured from PLeft/PTop, which this method
    ''' itself recomputes on each call.
    ''' </summary>
    Private Sub ヘッダー40作図(ByVal g As Graphics)

        Dim PEN1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim BlushBk As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim ch As Single

        ch = 9
        Dim Fonto As New Font(InsatuFont, ch, FontStyle.Regular)
        Dim Tmps As String

        Dim clsProcess As Process
        Dim Datework As Date
        Dim PLeft2, PTop2 As Single

        Dim myFontSize As System.Drawing.SizeF
        Dim myStringFormat As New System.Drawing.StringFormat

        ' All ten flags and Siyoban5 are cleared first and only set again where the watermark is
        ' drawn. After the call, nonzero flags and a non-empty Siyoban5 therefore mean this page
        ' carries the watermark.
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

        ' From here on every X/Y and font-measurement result is in millimetres, so the constants
        ' such as 205, 275 or 385 are page positions in mm.
        g.PageUnit = GraphicsUnit.Millimeter
        ' The margin shrinks by the printer offset only while that offset is at most 5. For
        ' example, PrOffsetX = 3 gives PLeft = 17, while 8 gives the fixed 15. At exactly 5 both
        ' branches give 15, so there is no jump at the boundary; the same holds for PTop at 10.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' Centred page numbering pulls the whole left margin in by 4 mm. Every later drawing on
        ' this page shifts with it, not only the number.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If

        ' Val returns 0 for blank or non-numeric leading text, and then only the version string is
        ' printed. Any text starting with a nonzero number puts DATEprint in front of it.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " + VERSION + "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If
        ' The 8 pt line uses the proportional face matching InsatuFont and sits 10 mm above PTop.
        ' The page number in the top-right mode later shares this same height.
        ch = 8
        Fonto.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            Fonto = New Font("ＭＳ Ｐゴシック", ch, FontStyle.Regular)
        Else
            Fonto = New Font("ＭＳ Ｐ明朝", ch, FontStyle.Regular)
        End If
        PLeft2 = PLeft
        PTop2 = PTop - 10
        g.DrawString(W, Fonto, Brushes.Black, PLeft2, PTop2)

        Fonto.Dispose()
        ' The applicant line is drawn 7 mm above PTop, 3 mm below the version line. SindanNaiyoChk
        ' 0 to 5 choose the suffix. Any other value leaves W still holding the version text, so
        ' that text is drawn again at this position.
        Fonto = New Font(InsatuFont, ch, FontStyle.Regular)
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
        PLeft2 = PLeft
        PTop2 = PTop - 7
        g.DrawString(W, Fonto, Brushes.Black, PLeft2, PTop2)

        ' A code of 1 skips the whole re-check. Any other value, including 0 or one of the
        ' accepted codes, is re-derived here, and every path through the block ends by assigning
        ' PTypeChk.
        If PTypeChk <> 1 Then
            ' If either helper executable sits in the application folder, the status comes from
            ' the work file and the running processes. Otherwise it comes from the registry branch
            ' below.
            If (Not Dir(Application.StartupPath + "\Ta5HspCk2.exe", FileAttribute.Normal) = "") _
    Or (Not Dir(Application.StartupPath + "\Ta5HspCk1.exe", FileAttribute.Normal) = "") Then

                ' The work file is read as three lines: a kind label, USBID, and a value converted
                ' to Date. A third line that cannot convert makes the assignment throw before
                ' FileClose runs. A missing file simply gives 1.
                If Dir(TempPath + "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath + "Ta5work.DAT", OpenMode.Input)
                    Tmps = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Datework = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each label pairs with one process name. The accepting code is kept only when
                    ' that process is running and DateDiff in days between Datechk and the file's
                    ' date is 0. An unknown label gives 1.
                    If Tmps = "一般耐震診断" Then
                        For Each clsProcess In Process.GetProcesses
                            If clsProcess.ProcessName = "Ta5HspCk1" Then
                                ' Because of Math.Abs, a file date one day before or one day after
                                ' Datechk fails equally.
                                If Math.Abs(DateDiff("d", Datechk, Datework)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If

                                ' The jump skips the fallback assignment after the loop. Without
                                ' it, a found process would always be overwritten with 1.
                                GoTo topnext
                            End If
                        Next
                        PTypeChk = 1
topnext:

                    ElseIf Tmps = "精密耐震診断" Then
                        For Each clsProcess In Process.GetProcesses
                            If clsProcess.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Datework)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If

                                GoTo topnext2
                            End If
                        Next
                        PTypeChk = 1
topnext2:


                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1

                End If

            Else
                ' The stored setting is Base64 text decoded as UTF-8. Me.Close does not leave this
                ' method, so decoding still runs when the setting is empty, and text that is not
                ' valid Base64 throws FormatException.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then Me.Close()
                Dim pWord() As Byte = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(pWord)
                ' The second setting is optional, and an empty value is left as it is rather than
                ' decoded.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then
                Else
                    pWord = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(pWord)

                End If

                Time_PASSWORD(0) = ""
                ' Each of the four settings contributes only if it is exactly 4 characters long,
                ' and then contributes Mid(Tmps, TegWbb, TegWbb): TegWbb characters starting at
                ' position TegWbb. For example, TegWbb = 2 and "ABCD" would add "BC". A setting of
                ' any other length adds nothing, so the result can be shorter than expected.
                Tmps = GetSetting("MineLix", "Settei", "Ktsc01")
                If Len(Tmps) = 4 Then
                    Time_PASSWORD(0) = Mid(Tmps, TegWbb, TegWbb)
                End If
                Tmps = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(Tmps) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Tmps, TegWbb, TegWbb)
                End If
                Tmps = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(Tmps) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Tmps, TegWbb, TegWbb)
                End If
                Tmps = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(Tmps) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Tmps, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                ' The same 4-character rule applies to values under the current-user key named by
                ' abkTaPw. A missing key leaves Time_PASSWORD(3) empty, and a missing value comes
                ' back as Nothing, which has length 0 and is skipped.
                Dim regkey As Microsoft.Win32.RegistryKey
                regkey = Microsoft.Win32.Registry.CurrentUser
                regkey = regkey.OpenSubKey(abkTaPw)
                If regkey Is Nothing Then
                Else
                    Tmps = regkey.GetValue("ProNo01")
                    If Len(Tmps) = 4 Then
                        Time_PASSWORD(3) = Mid(Tmps, TegWbb, TegWbb)
                    End If
                    Tmps = regkey.GetValue("ProNo02")
                    If Len(Tmps) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Tmps, TegWbb, TegWbb)
                    End If
                    Tmps = regkey.GetValue("ProNo03")
                    If Len(Tmps) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Tmps, TegWbb, TegWbb)
                    End If
                    Tmps = regkey.GetValue("ProNo04")
                    If Len(Tmps) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Tmps, TegWbb, TegWbb)
                    End If
                End If

                ' PTypeChk is reset to 1 before the check routine runs, so it stays 1 unless
                ' PasswordCHK28 changes it. An empty decoded setting skips the call entirely.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK28()
                End If


            End If
        End If

        ' This exact floating comparison selects the wide layout: watermark centred at x = 205 mm
        ' with doubled text. Any other HeimenBairitu value uses the x = 105 mm layout below.
        If HeimenBairitu = 1.4 Then
            ' And binds tighter than Or. TaiShindan = 1 is therefore required only for the
            ' 859746220 and 759746300 codes, while 859746225 and 759746315 pass on their own.
            ' Bracket explicitly if this condition is ever edited.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
                ' Even an accepted code is verified again here, this time through PasswordCHK29 on
                ' the registry path. A code that was valid earlier can still drop to 1 before the
                ' page is drawn.
                If (Not Dir(Application.StartupPath + "\Ta5HspCk2.exe", FileAttribute.Normal) = "") _
   Or (Not Dir(Application.StartupPath + "\Ta5HspCk1.exe", FileAttribute.Normal) = "") Then

                    If Dir(TempPath + "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath + "Ta5work.DAT", OpenMode.Input)
                        Tmps = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Datework = LineInput(fileNO)
                        FileClose(fileNO)

                        If Tmps = "一般耐震診断" Then
                            For Each clsProcess In Process.GetProcesses
                                If clsProcess.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, Datework)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If

                                    GoTo topnext3
                                End If
                            Next
                            PTypeChk = 1
topnext3:

                        ElseIf Tmps = "精密耐震診断" Then
                            For Each clsProcess In Process.GetProcesses
                                If clsProcess.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, Datework)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If

                                    GoTo topnext4
                                End If
                            Next
                            PTypeChk = 1
topnext4:

                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1

                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then Me.Close()
                    Dim pWord() As Byte = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(pWord)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                    If PASSWORD3 = "" Then
                    Else
                        pWord = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(pWord)

                    End If

                    Time_PASSWORD(0) = ""
                    Tmps = GetSetting("MineLix", "Settei", "Ktsc01")
                    If Len(Tmps) = 4 Then
                        Time_PASSWORD(0) = Mid(Tmps, TegWbb, TegWbb)
                    End If
                    Tmps = GetSetting("MineLix", "Settei", "Ktsc02")
                    If Len(Tmps) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Tmps, TegWbb, TegWbb)
                    End If
                    Tmps = GetSetting("MineLix", "Settei", "Ktsc03")
                    If Len(Tmps) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Tmps, TegWbb, TegWbb)
                    End If
                    Tmps = GetSetting("MineLix", "Settei", "Ktsc04")
                    If Len(Tmps) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Tmps, TegWbb, TegWbb)
                    End If

                    Time_PASSWORD(3) = ""
                    Dim regkey As Microsoft.Win32.RegistryKey
                    regkey = Microsoft.Win32.Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abkTaPw)
                    If regkey Is Nothing Then
                    Else
                        Tmps = regkey.GetValue("ProNo01")
                        If Len(Tmps) = 4 Then
                            Time_PASSWORD(3) = Mid(Tmps, TegWbb, TegWbb)
                        End If
                        Tmps = regkey.GetValue("ProNo02")
                        If Len(Tmps) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Tmps, TegWbb, TegWbb)
                        End If
                        Tmps = regkey.GetValue("ProNo03")
                        If Len(Tmps) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Tmps, TegWbb, TegWbb)
                        End If
                        Tmps = regkey.GetValue("ProNo04")
                        If Len(Tmps) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Tmps, TegWbb, TegWbb)
                        End If
                    End If

                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK29()

                    End If

                End If
                ' The same condition is evaluated on the refreshed PTypeChk. Only a failing result
                ' reaches the watermark branch.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
                Else
                    ' The 72 pt bold text is measured once and drawn five times, 50 mm apart. Each
                    ' copy is centred horizontally on x = 205 and vertically on its row. With PTop
                    ' = 15, the rows centre at 55, 105, 155, 205 and 255 mm.
                    ch = 72
                    Fonto.Dispose()
                    Fonto = New Font("ＭＳ ゴシック", ch, FontStyle.Bold)
                    W = "体験版　　　体験版"
                    myFontSize = g.MeasureString(W, Fonto, 5000, myStringFormat)
                    PLeft2 = 205 - myFontSize.Width / 2
                    PTop2 = PTop + 40 - myFontSize.Height / 2
                    g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
                    PLeft2 = 205 - myFontSize.Width / 2
                    PTop2 = PTop + 90 - myFontSize.Height / 2
                    g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
                    ' Siyoban5 receives the watermark text. Setting it between draws has no effect
                    ' on the output, only on the field's value after the call.
                    Siyoban5 = W
                    PLeft2 = 205 - myFontSize.Width / 2
                    PTop2 = PTop + 140 - myFontSize.Height / 2
                    g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
                    PLeft2 = 205 - myFontSize.Width / 2
                    PTop2 = PTop + 190 - myFontSize.Height / 2
                    g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
                    PLeft2 = 205 - myFontSize.Width / 2
                    PTop2 = PTop + 240 - myFontSize.Height / 2
                    g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
                    ' These fixed nonzero values are the marker that the watermark was drawn on
                    ' this page. They pair with the zeros written at the start of the method.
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
                ' Codes that fail the condition outright get the watermark without any re-check.
                ch = 72
                Fonto.Dispose()
                Fonto = New Font("ＭＳ ゴシック", ch, FontStyle.Bold)
                W = "体験版　　　体験版"
                myFontSize = g.MeasureString(W, Fonto, 5000, myStringFormat)
                PLeft2 = 205 - myFontSize.Width / 2
                PTop2 = PTop + 40 - myFontSize.Height / 2
                g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
                PLeft2 = 205 - myFontSize.Width / 2
                PTop2 = PTop + 90 - myFontSize.Height / 2
                g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
                PLeft2 = 205 - myFontSize.Width / 2
                PTop2 = PTop + 140 - myFontSize.Height / 2
                g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
                Siyoban5 = W
                PLeft2 = 205 - myFontSize.Width / 2
                PTop2 = PTop + 190 - myFontSize.Height / 2
                g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
                PLeft2 = 205 - myFontSize.Width / 2
                PTop2 = PTop + 240 - myFontSize.Height / 2
                g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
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
            ' This is the narrow-layout twin of the block above. The flow is the same, but the
            ' registry path calls PasswordCHK21 and the watermark is a single word centred at x =
            ' 105 mm.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
                If (Not Dir(Application.StartupPath + "\Ta5HspCk2.exe", FileAttribute.Normal) = "") _
   Or (Not Dir(Application.StartupPath + "\Ta5HspCk1.exe", FileAttribute.Normal) = "") Then

                    If Dir(TempPath + "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath + "Ta5work.DAT", OpenMode.Input)
                        Tmps = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Datework = LineInput(fileNO)
                        FileClose(fileNO)

                        If Tmps = "一般耐震診断" Then
                            For Each clsProcess In Process.GetProcesses
                                If clsProcess.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, Datework)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If

                                    GoTo topnext5
                                End If
                            Next
                            PTypeChk = 1
topnext5:

                        ElseIf Tmps = "精密耐震診断" Then
                            For Each clsProcess In Process.GetProcesses
                                If clsProcess.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, Datework)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If

                                    GoTo topnext6
                                End If
                            Next
                            PTypeChk = 1
topnext6:

                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1

                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then Me.Close()
                    Dim pWord() As Byte = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(pWord)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                    If PASSWORD3 = "" Then
                    Else
                        pWord = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(pWord)
                    End If

                    Time_PASSWORD(0) = ""
                    Tmps = GetSetting("MineLix", "Settei", "Ktsc01")
                    If Len(Tmps) = 4 Then
                        Time_PASSWORD(0) = Mid(Tmps, TegWbb, TegWbb)
                    End If
                    Tmps = GetSetting("MineLix", "Settei", "Ktsc02")
                    If Len(Tmps) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Tmps, TegWbb, TegWbb)
                    End If
                    Tmps = GetSetting("MineLix", "Settei", "Ktsc03")
                    If Len(Tmps) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Tmps, TegWbb, TegWbb)
                    End If
                    Tmps = GetSetting("MineLix", "Settei", "Ktsc04")
                    If Len(Tmps) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Tmps, TegWbb, TegWbb)
                    End If

                    Time_PASSWORD(3) = ""
                    Dim regkey As Microsoft.Win32.RegistryKey
                    regkey = Microsoft.Win32.Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abkTaPw)
                    If regkey Is Nothing Then
                    Else
                        Tmps = regkey.GetValue("ProNo01")
                        If Len(Tmps) = 4 Then
                            Time_PASSWORD(3) = Mid(Tmps, TegWbb, TegWbb)
                        End If
                        Tmps = regkey.GetValue("ProNo02")
                        If Len(Tmps) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Tmps, TegWbb, TegWbb)
                        End If
                        Tmps = regkey.GetValue("ProNo03")
                        If Len(Tmps) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Tmps, TegWbb, TegWbb)
                        End If
                        Tmps = regkey.GetValue("ProNo04")
                        If Len(Tmps) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Tmps, TegWbb, TegWbb)
                        End If
                    End If

                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK21()

                    End If

                End If
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
                Else
                    ' The rows are still PTop + 40 to PTop + 240 in 50 mm steps. Only the
                    ' horizontal centre and the text differ from the wide layout.
                    ch = 72
                    Fonto.Dispose()
                    Fonto = New Font("ＭＳ ゴシック", ch, FontStyle.Bold)
                    W = "体験版"
                    myFontSize = g.MeasureString(W, Fonto, 5000, myStringFormat)
                    PLeft2 = 105 - myFontSize.Width / 2
                    PTop2 = PTop + 40 - myFontSize.Height / 2
                    g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
                    Siyoban5 = W
                    PLeft2 = 105 - myFontSize.Width / 2
                    PTop2 = PTop + 90 - myFontSize.Height / 2
                    g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
                    PLeft2 = 105 - myFontSize.Width / 2
                    PTop2 = PTop + 140 - myFontSize.Height / 2
                    g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
                    PLeft2 = 105 - myFontSize.Width / 2
                    PTop2 = PTop + 190 - myFontSize.Height / 2
                    g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
                    PLeft2 = 105 - myFontSize.Width / 2
                    PTop2 = PTop + 240 - myFontSize.Height / 2
                    g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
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
                ch = 72
                Fonto.Dispose()
                Fonto = New Font("ＭＳ ゴシック", ch, FontStyle.Bold)
                W = "体験版"
                myFontSize = g.MeasureString(W, Fonto, 5000, myStringFormat)
                PLeft2 = 105 - myFontSize.Width / 2
                PTop2 = PTop + 40 - myFontSize.Height / 2
                g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
                PLeft2 = 105 - myFontSize.Width / 2
                PTop2 = PTop + 90 - myFontSize.Height / 2
                g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
                Siyoban5 = W
                PLeft2 = 105 - myFontSize.Width / 2
                PTop2 = PTop + 140 - myFontSize.Height / 2
                g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
                PLeft2 = 105 - myFontSize.Width / 2
                PTop2 = PTop + 190 - myFontSize.Height / 2
                g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
                PLeft2 = 105 - myFontSize.Width / 2
                PTop2 = PTop + 240 - myFontSize.Height / 2
                g.DrawString(W, Fonto, Brushes.Silver, PLeft2, PTop2)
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

        ' The page number is drawn at 10.5 pt in the base face, and only when page printing is
        ' ticked. PrintMaisu is therefore not advanced when page printing is off.
        ch = 10.5
        Fonto.Dispose()
        Fonto = New Font(InsatuFont, ch, FontStyle.Regular)
        If Checkページ印刷.Checked = True Then
            ' For report kinds 31 and 32, a recorded page index ahead of the running counter makes
            ' the counter jump forward. For example, PageKiroku(5) = 6 with PrintMaisu = 4 prints
            ' "- 7", sets PrintMaisu to 7, and the increment below leaves 8.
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
                ' With a cover page the raw counter is used. Otherwise a positive start number
                ' offsets it, so start 5 with PrintMaisu 1 prints "- 5". A blank or non-positive
                ' field gives no offset.
                If Check表紙.Checked = True Then
                    W = "- " & PrintMaisu
                Else
                    If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                        W = "- " & PrintMaisu
                    Else
                        W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                    End If
                End If
            End If
            ' The counter advances exactly once per call, after any jump above, so the next page
            ' continues from the printed number.
            PrintMaisu = PrintMaisu + 1
            ' Centred mode closes the number as "- 7 -". It is centred on PLeft + 90 (or + 180 in
            ' other layouts), and the text height is subtracted so its bottom edge sits at PTop +
            ' 275.
            If Check頁印刷中央下.Checked = True Then
                W = W & " " & "-"
                myFontSize = g.MeasureString(W, Fonto, 1000, myStringFormat)
                If HeimenBairitu = 1 Then
                    PLeft2 = PLeft + 90 - myFontSize.Width / 2
                Else
                    PLeft2 = PLeft + 180 - myFontSize.Width / 2

                End If

                PTop2 = PTop + 275 - myFontSize.Height
            Else
                ' Top-right mode right-aligns the number at PLeft + 175 (or + 385) on the same
                ' line as the version text.
                myFontSize = g.MeasureString(W, Fonto, 1000, myStringFormat)
                If HeimenBairitu = 1 Then
                    PLeft2 = PLeft + 175 - myFontSize.Width
                Else
                    PLeft2 = PLeft + 385 - myFontSize.Width
                End If
                PTop2 = PTop - 10
            End If
            g.DrawString(W, Fonto, Brushes.Black, PLeft2, PTop2)
        End If

        ' Only the last Font assigned to Fonto is still live here, since each earlier one was
        ' disposed when it was replaced.
        Fonto.Dispose()
        PEN1.Dispose()
        BlushBk.Dispose()
        myStringFormat.Dispose()

    End Sub



End Class
