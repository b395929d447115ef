' Draws the header of one printed page in millimetres: a version and date line, the applicant
' line, a repeated silver "体験版" watermark when the license state held in PTypeChk is not accepted,
' and, optionally, a page number. When PTypeChk is not 1 the state is worked out again here. One
' way reads Base64 settings from the registry and calls a PasswordCHK routine. The other reads
' Ta5work.DAT and looks for a running checker process. Shared fields tie the steps together: PLeft
' and PTop position every later element, PrintMaisu counts pages across calls, and Siyoban5 and
' the ten PrintkakuninChk fields are reset at entry and filled only when the watermark is drawn.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every coordinate is derived from PLeft and PTop, which are fields set here, so they stay set
    ''' after the method returns.
    ''' </summary>
    Private Sub ヘッダー27作図(ByVal g As System.Drawing.Graphics)
        Dim XX, XXX As Single
        Dim StrLine As String
        Dim font As Font     'フォント
        Dim hankei As Single
        Dim pen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))          '実線で描く
        Dim myBrush As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))) '黒色で塗りつぶす

        Dim pp As System.Diagnostics.Process
        Dim START_DATE As Date
        Dim strTest As String
        Dim pwBytes As Byte()
        Dim regKey As Microsoft.Win32.RegistryKey

        hankei = 9
        font = New Font(InsatuFont, hankei, FontStyle.Regular)
        Dim rect3 As SizeF
        Dim sf1 As New StringFormat()
        ' The markers are cleared on every page, so they hold nonzero values and text only if this
        ' page gets a watermark further down.
        PrintkakuninChk1 = 0 : PrintkakuninChk2 = 0 : PrintkakuninChk3 = 0 : PrintkakuninChk4 = 0 : PrintkakuninChk5 = 0 : PrintkakuninChk6 = 0 : PrintkakuninChk7 = 0 : PrintkakuninChk8 = 0 : PrintkakuninChk9 = 0 : PrintkakuninChk0 = 0
        Siyoban5 = ""
        ' From here on, every x, y and string measurement is in millimetres.
        g.PageUnit = GraphicsUnit.Millimeter
        ' The left margin makes up for small offsets. With PrOffsetX = 3 the margin is 20 - 3 =
        ' 17. Any offset above 5 gives a fixed 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15 - 0
        End If
        ' The top margin works the same way. With PrOffsetY = 4 the margin is 15 - 4 = 11. Any
        ' offset above 5 gives a fixed 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10 - 0
        End If
        ' Moving the origin 4 mm left applies only when the page number is printed at the bottom
        ' centre.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4 '基準点は右下角
        End If
        ' Val reads only a leading number, so an empty or non-numeric DATEprint gives 0 and the
        ' line shows just the program label with VERSION.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If
        hankei = 8
        ' The small first line uses the proportional variant of whichever family InsatuFont names:
        ' the gothic one if it is MS Gothic, the mincho one otherwise.
        If InsatuFont = "ＭＳ ゴシック" Then
            font = New Font("ＭＳ Ｐゴシック", hankei, FontStyle.Regular)
        Else
            font = New Font("ＭＳ Ｐ明朝", hankei, FontStyle.Regular)
        End If
        XX = PLeft
        ' The line sits in the top margin, 10 mm above PTop. With PTop = 15 it is drawn at y = 5.
        XXX = PTop - 10
        g.DrawString(W, font, System.Drawing.Brushes.Black, XX, XXX)
        ' The plain print font at 8 pt is restored for the applicant line.
        font = New Font(InsatuFont, hankei, FontStyle.Regular)    '印刷フォント

        ' SindanNaiyoChk values 0 to 5 each add a stage suffix after the applicant name taken from
        ' EhimeSyosiki(3). Any other value leaves W unchanged, so the version line is drawn a
        ' second time here.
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
        XX = PLeft
        ' The applicant line is drawn 3 mm below the version line.
        XXX = PTop - 7
        g.DrawString(W, font, System.Drawing.Brushes.Black, XX, XXX)

        ' The state is worked out again only while PTypeChk is not 1. Every path inside ends by
        ' setting PTypeChk, so it settles at 1 or at one of the accepted values.
        If PTypeChk <> 1 Then
            ' When neither checker executable is in the startup folder, the state comes from
            ' stored settings and not from a running process.
            If (Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe") = "") And (Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe") = "") Then
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Close()
                End If
                ' The stored value is Base64 text holding UTF-8, and it is decoded in place into
                ' PASSWORD1.
                pwBytes = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(pwBytes)
                ' PASSWORD3 is optional. An empty setting stays empty and is not decoded.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    pwBytes = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(pwBytes)
                End If
                ' Time_PASSWORD(0) is built from four MineLix/Settei values. Only a value exactly
                ' 4 characters long adds anything: Mid(value, TegWbb, TegWbb). If TegWbb were 2,
                ' "ABCD" would add "BC". Shorter, longer or missing values are skipped, so the
                ' result can be shorter.
                Time_PASSWORD(0) = ""
                strTest = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(strTest) = 4 Then
                    Time_PASSWORD(0) = Mid(strTest, TegWbb, TegWbb)
                End If
                strTest = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(strTest) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(strTest, TegWbb, TegWbb)
                End If
                strTest = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(strTest) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(strTest, TegWbb, TegWbb)
                End If
                strTest = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(strTest) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(strTest, TegWbb, TegWbb)
                End If
                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is built the same way from four values under the current-user
                ' subkey abkTaPw. A missing subkey leaves it empty, and a missing value has length
                ' 0, so it is skipped.
                regKey = Microsoft.Win32.Registry.CurrentUser
                regKey = regKey.OpenSubKey(abkTaPw)
                If regKey Is Nothing Then
                Else
                    strTest = regKey.GetValue("ProNo01")
                    If Len(strTest) = 4 Then
                        Time_PASSWORD(3) = Mid(strTest, TegWbb, TegWbb)
                    End If
                    strTest = regKey.GetValue("ProNo02")
                    If Len(strTest) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(strTest, TegWbb, TegWbb)
                    End If
                    strTest = regKey.GetValue("ProNo03")
                    If Len(strTest) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(strTest, TegWbb, TegWbb)
                    End If
                    strTest = regKey.GetValue("ProNo04")
                    If Len(strTest) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(strTest, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is set to 1 first, so the state stays 1 unless PasswordCHK28 changes
                ' it. The check runs only when PASSWORD1 is not empty.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK28()
                End If
            Else
                ' With a checker executable present, Ta5work.DAT in TempPath is read instead. If
                ' the file is missing, the state is 1.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    ' The file must hold three lines: a diagnosis label, USBID, and a start value
                    ' that has to convert to a Date.
                    StrLine = LineInput(fileNO) : USBID = LineInput(fileNO) : START_DATE = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Each diagnosis label needs its own process: the general one needs Ta5HspCk1,
                    ' and the precise one at the ElseIf below needs Ta5HspCk2.
                    If StrLine = "一般耐震診断" Then
                        For Each pp In System.Diagnostics.Process.GetProcesses()
                            If pp.ProcessName = "Ta5HspCk1" Then
                                ' The difference is counted in calendar days, so only a START_DATE
                                ' on the same day as Datechk gives 0 and is accepted. A start one
                                ' day apart gives 1 and falls to 1.
                                If Math.Abs(DateDiff("d", Datechk, START_DATE)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                ' The jump skips the fallback assignment after the loop, which
                                ' keeps the value just set. If no process matches, the loop ends
                                ' and the fallback sets 1.
                                GoTo PCHK1
                            End If
                        Next
                        PTypeChk = 1
PCHK1:
                    ElseIf StrLine = "精密耐震診断" Then
                        For Each pp In System.Diagnostics.Process.GetProcesses()
                            If pp.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, START_DATE)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo PCHK2
                            End If
                        Next
                        PTypeChk = 1
PCHK2:
                    Else
                        ' Any other label in the file counts as not licensed.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            End If
        End If
        ' When HeimenBairitu is 1.4, a wider two-word watermark is centred at x = 205 mm. The
        ' other branches centre a single word at x = 105 mm.
        If HeimenBairitu = 1.4 Then
            ' Four values are accepted: two always, and the other two only when TaiShindan is 1.
            ' An accepted state is checked again before the watermark is skipped, and an
            ' unaccepted one goes straight to the watermark.
            If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                If (Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe") = "") And (Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe") = "") Then
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    pwBytes = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(pwBytes)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        pwBytes = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(pwBytes)
                    End If
                    Time_PASSWORD(0) = ""
                    strTest = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(strTest) = 4 Then
                        Time_PASSWORD(0) = Mid(strTest, TegWbb, TegWbb)
                    End If
                    strTest = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(strTest) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(strTest, TegWbb, TegWbb)
                    End If
                    strTest = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(strTest) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(strTest, TegWbb, TegWbb)
                    End If
                    strTest = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(strTest) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(strTest, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""
                    regKey = Microsoft.Win32.Registry.CurrentUser
                    regKey = regKey.OpenSubKey(abkTaPw)
                    If regKey Is Nothing Then
                    Else
                        strTest = regKey.GetValue("ProNo01")
                        If Len(strTest) = 4 Then
                            Time_PASSWORD(3) = Mid(strTest, TegWbb, TegWbb)
                        End If
                        strTest = regKey.GetValue("ProNo02")
                        If Len(strTest) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(strTest, TegWbb, TegWbb)
                        End If
                        strTest = regKey.GetValue("ProNo03")
                        If Len(strTest) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(strTest, TegWbb, TegWbb)
                        End If
                        strTest = regKey.GetValue("ProNo04")
                        If Len(strTest) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(strTest, TegWbb, TegWbb)
                        End If
                    End If
                    ' This layout runs PasswordCHK29 on the registry path, where the single-width
                    ' branch runs PasswordCHK17.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK29()
                    End If
                Else
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        StrLine = LineInput(fileNO) : USBID = LineInput(fileNO) : START_DATE = LineInput(fileNO)
                        FileClose(fileNO)
                        If StrLine = "一般耐震診断" Then
                            For Each pp In System.Diagnostics.Process.GetProcesses()
                                If pp.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, START_DATE)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo PCHK3
                                End If
                            Next
                            PTypeChk = 1
PCHK3:
                        ElseIf StrLine = "精密耐震診断" Then
                            For Each pp In System.Diagnostics.Process.GetProcesses()
                                If pp.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, START_DATE)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo PCHK4
                                End If
                            Next
                            PTypeChk = 1
PCHK4:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                End If
                ' If the state is still accepted after the recheck, the jump to SKIP2 skips the
                ' watermark. Otherwise the code falls through and draws it.
                If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                    GoTo SKIP2
                End If
                ' A 72 pt bold string is measured once and drawn five times, 50 mm apart, each
                ' copy centred on x = 205. With PTop = 15 the vertical centres are at 55, 105,
                ' 155, 205 and 255 mm.
                hankei = 72
                font = New Font("ＭＳ ゴシック", hankei, FontStyle.Bold)    '印刷フォント(太字)
                W = "体験版　　　体験版"
                ' The measured string's width is used only to centre each copy. With a very large
                ' layout width, the long string is measured as one line.
                rect3 = g.MeasureString(W, font, 5000, sf1)
                XX = 205 - rect3.Width / 2
                XXX = (PTop + 40) - (rect3.Height / 2)
                g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
                XX = 205 - rect3.Width / 2
                XXX = (PTop + 90) - (rect3.Height / 2)
                g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
                ' Siyoban5 becomes the watermark text, so it is non-empty only on pages that carry
                ' one. Where this sits among the draw calls has no effect.
                Siyoban5 = W
                XX = 205 - rect3.Width / 2
                XXX = (PTop + 140) - (rect3.Height / 2)
                g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
                XX = 205 - rect3.Width / 2
                XXX = (PTop + 190) - (rect3.Height / 2)
                g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
                XX = 205 - rect3.Width / 2
                XXX = (PTop + 240) - (rect3.Height / 2)
                g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
                ' The ten markers get fixed nonzero values only here and in the other three
                ' watermark paths. On pages without a watermark they stay at the zeros set at
                ' entry.
                PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88 : PrintkakuninChk9 = 42 : PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57 : PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98
            Else
                ' An unaccepted state gets the same five-copy wide watermark without any recheck.
                hankei = 72
                font = New Font("ＭＳ ゴシック", hankei, FontStyle.Bold)    '印刷フォント(太字)
                W = "体験版　　　体験版"
                rect3 = g.MeasureString(W, font, 5000, sf1)
                XX = 205 - rect3.Width / 2
                XXX = (PTop + 40) - (rect3.Height / 2)
                g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
                XX = 205 - rect3.Width / 2
                XXX = (PTop + 90) - (rect3.Height / 2)
                g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
                XX = 205 - rect3.Width / 2
                XXX = (PTop + 140) - (rect3.Height / 2)
                g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
                Siyoban5 = W
                XX = 205 - rect3.Width / 2
                XXX = (PTop + 190) - (rect3.Height / 2)
                g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
                XX = 205 - rect3.Width / 2
                XXX = (PTop + 240) - (rect3.Height / 2)
                g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
                PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88 : PrintkakuninChk9 = 42 : PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57 : PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98
            End If
        ElseIf (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            If (Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe") = "") And (Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe") = "") Then
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Close()
                End If
                pwBytes = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(pwBytes)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    pwBytes = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(pwBytes)
                End If
                Time_PASSWORD(0) = ""
                strTest = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(strTest) = 4 Then
                    Time_PASSWORD(0) = Mid(strTest, TegWbb, TegWbb)
                End If
                strTest = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(strTest) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(strTest, TegWbb, TegWbb)
                End If
                strTest = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(strTest) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(strTest, TegWbb, TegWbb)
                End If
                strTest = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(strTest) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(strTest, TegWbb, TegWbb)
                End If
                Time_PASSWORD(3) = ""
                regKey = Microsoft.Win32.Registry.CurrentUser
                regKey = regKey.OpenSubKey(abkTaPw)
                If regKey Is Nothing Then
                Else
                    strTest = regKey.GetValue("ProNo01")
                    If Len(strTest) = 4 Then
                        Time_PASSWORD(3) = Mid(strTest, TegWbb, TegWbb)
                    End If
                    strTest = regKey.GetValue("ProNo02")
                    If Len(strTest) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(strTest, TegWbb, TegWbb)
                    End If
                    strTest = regKey.GetValue("ProNo03")
                    If Len(strTest) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(strTest, TegWbb, TegWbb)
                    End If
                    strTest = regKey.GetValue("ProNo04")
                    If Len(strTest) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(strTest, TegWbb, TegWbb)
                    End If
                End If
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK17()
                End If
            Else
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    StrLine = LineInput(fileNO) : USBID = LineInput(fileNO) : START_DATE = LineInput(fileNO)
                    FileClose(fileNO)
                    If StrLine = "一般耐震診断" Then
                        For Each pp In System.Diagnostics.Process.GetProcesses()
                            If pp.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, START_DATE)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo PCHK5
                            End If
                        Next
                        PTypeChk = 1
PCHK5:
                    ElseIf StrLine = "精密耐震診断" Then
                        For Each pp In System.Diagnostics.Process.GetProcesses()
                            If pp.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, START_DATE)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo PCHK6
                            End If
                        Next
                        PTypeChk = 1
PCHK6:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            End If
            ' As in the wide layout, a state still accepted after the recheck skips the watermark.
            If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                GoTo SKIP2
            End If
            hankei = 72
            font = New Font("ＭＳ ゴシック", hankei, FontStyle.Bold)    '印刷フォント(太字)
            ' The single-word watermark is centred at x = 105 mm, on the same five rows 50 mm
            ' apart.
            W = "体験版"
            rect3 = g.MeasureString(W, font, 5000, sf1)
            XX = 105 - rect3.Width / 2
            XXX = (PTop + 40) - (rect3.Height / 2)
            g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
            Siyoban5 = W
            XX = 105 - rect3.Width / 2
            XXX = (PTop + 90) - (rect3.Height / 2)
            g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
            XX = 105 - rect3.Width / 2
            XXX = (PTop + 140) - (rect3.Height / 2)
            g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
            XX = 105 - rect3.Width / 2
            XXX = (PTop + 190) - (rect3.Height / 2)
            g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
            XX = 105 - rect3.Width / 2
            XXX = (PTop + 240) - (rect3.Height / 2)
            g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
            PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88 : PrintkakuninChk9 = 42 : PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57 : PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98
        Else
            ' For an unaccepted state the narrow watermark is drawn with no recheck, and the
            ' markers are set as in the other watermark paths.
            hankei = 72
            font = New Font("ＭＳ ゴシック", hankei, FontStyle.Bold)    '印刷フォント(太字)
            W = "体験版"
            rect3 = g.MeasureString(W, font, 5000, sf1)
            XX = 105 - rect3.Width / 2
            XXX = (PTop + 40) - (rect3.Height / 2)
            g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
            XX = 105 - rect3.Width / 2
            XXX = (PTop + 90) - (rect3.Height / 2)
            g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
            Siyoban5 = W
            XX = 105 - rect3.Width / 2
            XXX = (PTop + 140) - (rect3.Height / 2)
            g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
            XX = 105 - rect3.Width / 2
            XXX = (PTop + 190) - (rect3.Height / 2)
            g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
            XX = 105 - rect3.Width / 2
            XXX = (PTop + 240) - (rect3.Height / 2)
            g.DrawString(W, font, System.Drawing.Brushes.Silver, XX, XXX)
            PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88 : PrintkakuninChk9 = 42 : PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57 : PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98
        End If
' Every path, with or without a watermark, meets here before the page number.
SKIP2:
        ' The page number uses the print font at 10.5 pt.
        hankei = 10.5
        font = New Font(InsatuFont, hankei, FontStyle.Regular)    '印刷フォント
        If Checkページ印刷.Checked = True Then
            ' Some print jobs jump the counter forward to a recorded page. For example, with
            ' INSATUNO 31, plan drawing ticked, PageKiroku(5) = 4 and PrintMaisu = 3, the page
            ' shows "- 5" and PrintMaisu becomes 5. The counter never moves backward, because the
            ' record must exceed PrintMaisu.
            If (INSATUNO = 31 And Check平面図.Checked = True) And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
            ElseIf (INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True) And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + Kaidate + 1
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf (INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True) And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1
            Else
                ' Without a cover page, a start number of 1 or more shifts the count. With
                ' PrintMaisu = 3 and a start of 10, the page shows "- 12". Fix drops fractions,
                ' and non-numeric text gives 0, which adds no offset.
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
            ' The counter advances once per numbered page, and only when page printing is ticked.
            PrintMaisu = PrintMaisu + 1
            ' A bottom-centre number is wrapped as "- n -" and centred 90 mm right of PLeft, or
            ' 180 mm for any HeimenBairitu other than 1. Its bottom edge sits at PTop + 275. With
            ' PLeft = 16 the centre is at x = 106.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                rect3 = g.MeasureString(W, font, 1000, sf1)
                If HeimenBairitu = 1 Then
                    XX = PLeft + 90 - (rect3.Width / 2)
                Else
                    XX = PLeft + 180 - (rect3.Width / 2)
                End If
                XXX = PTop + 275 - rect3.Height
                g.DrawString(W, font, System.Drawing.Brushes.Black, XX, XXX)
            Else
                ' Otherwise the number is right-aligned at PLeft + 175, or PLeft + 385 for other
                ' layouts. It sits on the same line as the version text, 10 mm above PTop.
                rect3 = g.MeasureString(W, font, 1000, sf1)
                If HeimenBairitu = 1 Then
                    XX = PLeft + 175 - rect3.Width
                Else
                    XX = PLeft + (385 + 0) - rect3.Width
                End If
                XXX = PTop - 10
                g.DrawString(W, font, System.Drawing.Brushes.Black, XX, XXX)
            End If
        End If
        ' The pen and brush created at entry are released before returning.
        pen.Dispose()
        myBrush.Dispose()
    End Sub
End Class
