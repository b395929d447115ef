' Draws the shared header of one printed page in millimetres. The top-left holds a version/date
' line and an applicant line. A large silver trial-version watermark is drawn whenever the shared
' code PTypeChk is not one of the qualifying values. An optional page number is drawn last.
' PTypeChk is re-derived in one of two ways: from a work file in TempPath plus a check for a
' running helper process when helper executables sit beside the application, or otherwise from
' registry settings handed to PasswordCHK13/28/29. The PrintkakuninChk fields and Siyoban5 are
' cleared first and filled only when a watermark is drawn. PrintMaisu advances once per call, so
' pages must be drawn in order.
Imports VB = Microsoft.VisualBasic
Imports System.Text
Imports System.Drawing.Text
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Receives the page Graphics and switches it to millimetre units, so every position below is
    ''' in millimetres, not pixels. The method disposes the Font and StringFormat it created before
    ''' returning.
    ''' </summary>
    Private Sub ヘッダー34作図(ByVal g As System.Drawing.Graphics)
        Dim Ta5type As String
        Dim TateX As Single, YokoY As Single
        Dim MyPen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim MyBrush As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Fontsize As Single
        Dim Font As Drawing.Font
        Dim sf As New System.Drawing.StringFormat
        Dim size As SizeF
        Dim Wh_Date As Date
        Dim r As RegistryKey
        Dim r1 As RegistryKey
        Dim r2 As RegistryKey
        Dim Time_Wstr As String
        ' The initial 9 pt font is replaced before anything is drawn; it exists so that the first
        ' Font.Dispose below has an object to release.
        Fontsize = 9
        Font = New Font(InsatuFont, Fontsize, System.Drawing.FontStyle.Regular)

        ' These ten fields and Siyoban5 are reset on every call. After this method returns, a
        ' non-zero value means a watermark was drawn on this page, not on an earlier one.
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

        ' From here on, PLeft, PTop and all the constant offsets are millimetres on the page.
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        ' Left margin falls as the printer offset rises, up to 5 mm. With an offset of 3, PLeft is
        ' 17. At exactly 5, both branches give 15, so the margin is continuous across the
        ' boundary.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' Same rule for the top margin. An offset of 2 gives PTop 13, and any offset above 5 gives
        ' 10, matching the value at exactly 5.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' A page number centred at the bottom pulls the whole header 4 mm to the left.
        If Me.Check頁印刷中央下.Checked = True Then PLeft = PLeft - 4
        '左上
        If Val(DATEprint) = 0 Then
            W = "/" & "耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /" & "耐震Check5 " & VERSION & "/"
        End If
        ' The version line uses a smaller proportional face: proportional gothic when the print
        ' font is the fixed-pitch gothic, proportional mincho for any other print font.
        Fontsize = 8
        Font.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            Font = New Font("ＭＳ Ｐゴシック", Fontsize, System.Drawing.FontStyle.Regular)
        Else
            Font = New Font("ＭＳ Ｐ明朝", Fontsize, System.Drawing.FontStyle.Regular)
        End If
        ' The version line sits 10 mm above PTop. The page number drawn in the top-right corner
        ' later shares this baseline.
        g.DrawString(W, Font, Brushes.Black, PLeft, PTop - 10)
        Font.Dispose()
        ' Switches back to the user's print font at 8 pt for the applicant line, which sits 7 mm
        ' above PTop.
        Font = New Font(InsatuFont, Fontsize, System.Drawing.FontStyle.Regular)
        ' SindanNaiyoChk values 0 to 5 choose the suffix after the applicant name. Any other value
        ' leaves W holding the version text from above, so that text is drawn again on the
        ' applicant line.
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
        g.DrawString(W, Font, Brushes.Black, PLeft, PTop - 7)

        'タイプチェック
        If PTypeChk <> 1 Then
            ' Dir returns an empty string when no file matches. The presence of either helper
            ' executable selects the work-file route; otherwise the registry route runs.
            If Not Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) = "" Or Not Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) = "" Then
                Ta5type = Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal)
                If Ta5type <> "" Then
                    ' The work file holds at least three lines: the diagnosis type, the ID stored
                    ' in USBID, and a date. The third line is converted implicitly to a Date, so
                    ' it must parse as one.
                    fileNO = FreeFile()
                    'OPEN
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    'ヘッダー読込
                    Ta5type = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Wh_Date = LineInput(fileNO)
                    FileClose(fileNO)
                    ' The type text decides which helper process must be running and which code is
                    ' stored. Any other type text yields 1.
                    If Ta5type = "一般耐震診断" Then
                        For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses
                            If (p.ProcessName = "Ta5HspCk1") Then
                                ' DateDiff with "d" counts calendar-day boundaries, so a result
                                ' below 1 means Datechk and the file date fall on the same day.
                                ' For example, 23:59 and 00:01 on the next day give 1 and fail.
                                If Math.Abs(DateDiff("d", Datechk, Wh_Date)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                ' The jump skips the fallback assignment after the loop. Without
                                ' it, a matched process would always be overwritten with 1.
                                GoTo psys_label1
                            End If
                        Next
                        ' Reached only when no process with the required name is running.
                        PTypeChk = 1
psys_label1:
                    ElseIf Ta5type = "精密耐震診断" Then
                        For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses
                            If (p.ProcessName = "Ta5HspCk2") Then
                                If Math.Abs(DateDiff("d", Datechk, Wh_Date)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo psys_label2
                            End If
                        Next
                        PTypeChk = 1
psys_label2:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Registry route. The main value is read with GetSetting, Base64-decoded, and
                ' interpreted as UTF-8 text. A value that is present but not valid Base64 raises
                ' an exception here.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim Byte_Pw3 As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(Byte_Pw3)
                ' The second value is optional and is decoded only when non-empty; otherwise
                ' PASSWORD3 stays empty.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    Byte_Pw3 = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(Byte_Pw3)
                End If
                ' Time_PASSWORD(0) is built from four settings. Each contributes Mid(value,
                ' TegWbb, TegWbb), using TegWbb as both start and length, and only when the value
                ' is exactly 4 characters long. Missing or mis-sized values add nothing, so the
                ' result may be shorter.
                Time_PASSWORD(0) = ""
                Time_Wstr = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(Time_Wstr) = 4 Then
                    Time_PASSWORD(0) = Mid(Time_Wstr, TegWbb, TegWbb)
                End If
                Time_Wstr = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(Time_Wstr) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_Wstr, TegWbb, TegWbb)
                End If
                Time_Wstr = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(Time_Wstr) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_Wstr, TegWbb, TegWbb)
                End If
                Time_Wstr = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(Time_Wstr) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_Wstr, TegWbb, TegWbb)
                End If
                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is built the same way from four values under the current-user
                ' subkey abkTaPw. A missing subkey leaves it empty. A missing value comes back as
                ' Nothing, whose Len is 0, so that value is skipped.
                r = Registry.CurrentUser
                r = r.OpenSubKey(abkTaPw)
                If (r Is Nothing) Then
                Else
                    Time_Wstr = r.GetValue("ProNo01")
                    If Len(Time_Wstr) = 4 Then
                        Time_PASSWORD(3) = Mid(Time_Wstr, TegWbb, TegWbb)
                    End If
                    Time_Wstr = r.GetValue("ProNo02")
                    If Len(Time_Wstr) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_Wstr, TegWbb, TegWbb)
                    End If
                    Time_Wstr = r.GetValue("ProNo03")
                    If Len(Time_Wstr) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_Wstr, TegWbb, TegWbb)
                    End If
                    Time_Wstr = r.GetValue("ProNo04")
                    If Len(Time_Wstr) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_Wstr, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is forced to 1 before the check routine runs, so only that call can
                ' leave a qualifying value. When the decoded main value is empty, the call is
                ' skipped and 1 stands.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK28()
                End If
            End If
        End If

        ' A plan scale of 1.4 selects the wide layout. The watermark is centred at x = 205 mm
        ' instead of 105 mm, and the page number uses wider offsets.
        If HeimenBairitu = 1.4 Then
            ' Qualifying codes are 859746225 or 759746315 unconditionally, or 859746220 or
            ' 759746300 only when TaiShindan is 1. A qualifying code is re-verified rather than
            ' trusted from the previous call.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

                ' Repeats the same work-file or registry derivation as above. On the registry
                ' route, PasswordCHK29 is used instead of PasswordCHK28.
                If Not Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) = "" Or Not Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) = "" Then

                    Ta5type = Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal)
                    If Ta5type <> "" Then
                        fileNO = FreeFile()
                        'OPEN
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        'ヘッダー読込
                        Ta5type = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Wh_Date = LineInput(fileNO)
                        FileClose(fileNO)
                        If Ta5type = "一般耐震診断" Then
                            For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses
                                If (p.ProcessName = "Ta5HspCk1") Then
                                    If Math.Abs(DateDiff("d", Datechk, Wh_Date)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo psys_label3
                                End If
                            Next
                            PTypeChk = 1
psys_label3:
                        ElseIf Ta5type = "精密耐震診断" Then
                            For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses
                                If (p.ProcessName = "Ta5HspCk2") Then
                                    If Math.Abs(DateDiff("d", Datechk, Wh_Date)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo psys_label4
                                End If
                            Next
                            PTypeChk = 1
psys_label4:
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
                    Dim Byte_Pw5 As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(Byte_Pw5)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        Byte_Pw5 = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(Byte_Pw5)
                    End If
                    Time_PASSWORD(0) = ""
                    Time_Wstr = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(Time_Wstr) = 4 Then
                        Time_PASSWORD(0) = Mid(Time_Wstr, TegWbb, TegWbb)
                    End If
                    Time_Wstr = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(Time_Wstr) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_Wstr, TegWbb, TegWbb)
                    End If
                    Time_Wstr = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(Time_Wstr) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_Wstr, TegWbb, TegWbb)
                    End If
                    Time_Wstr = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(Time_Wstr) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_Wstr, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""
                    r1 = Registry.CurrentUser
                    r1 = r1.OpenSubKey(abkTaPw)
                    If (r1 Is Nothing) Then
                    Else
                        Time_Wstr = r1.GetValue("ProNo01")
                        If Len(Time_Wstr) = 4 Then
                            Time_PASSWORD(3) = Mid(Time_Wstr, TegWbb, TegWbb)
                        End If
                        Time_Wstr = r1.GetValue("ProNo02")
                        If Len(Time_Wstr) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_Wstr, TegWbb, TegWbb)
                        End If
                        Time_Wstr = r1.GetValue("ProNo03")
                        If Len(Time_Wstr) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_Wstr, TegWbb, TegWbb)
                        End If
                        Time_Wstr = r1.GetValue("ProNo04")
                        If Len(Time_Wstr) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_Wstr, TegWbb, TegWbb)
                        End If
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK29()
                    End If
                End If

                ' The condition is tested again after re-verification. When the code still
                ' qualifies, nothing is drawn and the check fields stay 0.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                Else
                    ' Wide watermark: a doubled word at 72 pt bold, measured with a 5000 mm width
                    ' limit so it is not wrapped. For a measured width of 180 mm, TateX is 205 −
                    ' 90 = 115. Each row is centred vertically on PTop plus 40, 90, 140, 190 and
                    ' 240 mm.
                    Fontsize = 72
                    Font.Dispose()
                    Font = New Font("ＭＳ ゴシック", Fontsize, System.Drawing.FontStyle.Bold)
                    W = "体験版　　　体験版"
                    size = g.MeasureString(W, Font, 5000, sf)
                    TateX = 205 - size.Width / 2
                    YokoY = PTop + 40 - size.Height / 2
                    g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)

                    TateX = 205 - size.Width / 2
                    YokoY = PTop + 90 - size.Height / 2
                    g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)
                    Siyoban5 = W
                    TateX = 205 - size.Width / 2
                    YokoY = PTop + 140 - size.Height / 2
                    g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)
                    TateX = 205 - size.Width / 2
                    YokoY = PTop + 190 - size.Height / 2
                    g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)
                    TateX = 205 - size.Width / 2
                    YokoY = PTop + 240 - size.Height / 2
                    g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)
                    ' These fixed values are written only in the watermark branches, so any later
                    ' reader can tell from them that this page was watermarked.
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
                ' Wide layout with a non-qualifying code: the same five-row watermark is drawn
                ' without any re-verification.
                Fontsize = 72
                Font.Dispose()
                Font = New Font("ＭＳ ゴシック", Fontsize, System.Drawing.FontStyle.Bold)
                W = "体験版　　　体験版"
                size = g.MeasureString(W, Font, 5000, sf)
                TateX = 205 - size.Width / 2
                YokoY = PTop + 40 - size.Height / 2
                g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)

                TateX = 205 - size.Width / 2
                YokoY = PTop + 90 - size.Height / 2
                g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)

                TateX = 205 - size.Width / 2
                YokoY = PTop + 140 - size.Height / 2
                g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)
                Siyoban5 = W
                TateX = 205 - size.Width / 2
                YokoY = PTop + 190 - size.Height / 2
                g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)
                TateX = 205 - size.Width / 2
                YokoY = PTop + 240 - size.Height / 2
                g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)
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

            If Not Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) = "" Or Not Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) = "" Then

                Ta5type = Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal)
                If Ta5type <> "" Then
                    fileNO = FreeFile()
                    'OPEN
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    'ヘッダー読込
                    Ta5type = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Wh_Date = LineInput(fileNO)
                    FileClose(fileNO)
                    If Ta5type = "一般耐震診断" Then
                        For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses
                            If (p.ProcessName = "Ta5HspCk1") Then
                                If Math.Abs(DateDiff("d", Datechk, Wh_Date)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo psys_label5
                            End If
                        Next
                        PTypeChk = 1
psys_label5:
                    ElseIf Ta5type = "精密耐震診断" Then
                        For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses
                            If (p.ProcessName = "Ta5HspCk2") Then
                                If Math.Abs(DateDiff("d", Datechk, Wh_Date)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo psys_label6
                            End If
                        Next
                        PTypeChk = 1
psys_label6:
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
                Dim Byte_Pw7 As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(Byte_Pw7)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    Byte_Pw7 = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(Byte_Pw7)
                End If
                Time_PASSWORD(0) = ""
                Time_Wstr = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(Time_Wstr) = 4 Then
                    Time_PASSWORD(0) = Mid(Time_Wstr, TegWbb, TegWbb)
                End If
                Time_Wstr = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(Time_Wstr) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_Wstr, TegWbb, TegWbb)
                End If
                Time_Wstr = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(Time_Wstr) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_Wstr, TegWbb, TegWbb)
                End If
                Time_Wstr = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(Time_Wstr) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_Wstr, TegWbb, TegWbb)
                End If
                Time_PASSWORD(3) = ""
                r2 = Registry.CurrentUser
                r2 = r2.OpenSubKey(abkTaPw)
                If (r2 Is Nothing) Then
                Else
                    Time_Wstr = r2.GetValue("ProNo01")
                    If Len(Time_Wstr) = 4 Then
                        Time_PASSWORD(3) = Mid(Time_Wstr, TegWbb, TegWbb)
                    End If
                    Time_Wstr = r2.GetValue("ProNo02")
                    If Len(Time_Wstr) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_Wstr, TegWbb, TegWbb)
                    End If
                    Time_Wstr = r2.GetValue("ProNo03")
                    If Len(Time_Wstr) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_Wstr, TegWbb, TegWbb)
                    End If
                    Time_Wstr = r2.GetValue("ProNo04")
                    If Len(Time_Wstr) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_Wstr, TegWbb, TegWbb)
                    End If
                End If
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK13()
                End If
            End If

            ' Only a code that still qualifies after re-verification suppresses the watermark
            ' here.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            Else
                Fontsize = 72
                Font.Dispose()
                Font = New Font("ＭＳ ゴシック", Fontsize, System.Drawing.FontStyle.Bold)
                ' The standard watermark is a single word centred at x = 105 mm, on the same five
                ' row centres as the wide version.
                W = "体験版"
                size = g.MeasureString(W, Font, 5000, sf)
                TateX = 105 - size.Width / 2
                YokoY = PTop + 40 - size.Height / 2
                g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)
                Siyoban5 = W

                TateX = 105 - size.Width / 2
                YokoY = PTop + 90 - size.Height / 2
                g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)
                TateX = 105 - size.Width / 2
                YokoY = PTop + 140 - size.Height / 2
                g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)
                TateX = 105 - size.Width / 2
                YokoY = PTop + 190 - size.Height / 2
                g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)
                TateX = 105 - size.Width / 2
                YokoY = PTop + 240 - size.Height / 2
                g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)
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
            ' Standard layout with a non-qualifying code: the watermark is drawn immediately.
            Fontsize = 72
            Font.Dispose()
            Font = New Font("ＭＳ ゴシック", Fontsize, System.Drawing.FontStyle.Bold)
            W = "体験版"
            size = g.MeasureString(W, Font, 5000, sf)
            TateX = 105 - size.Width / 2
            YokoY = PTop + 40 - size.Height / 2
            g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)

            TateX = 105 - size.Width / 2
            YokoY = PTop + 90 - size.Height / 2
            g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)
            Siyoban5 = W

            TateX = 105 - size.Width / 2
            YokoY = PTop + 140 - size.Height / 2
            g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)
            TateX = 105 - size.Width / 2
            YokoY = PTop + 190 - size.Height / 2
            g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)
            TateX = 105 - size.Width / 2
            YokoY = PTop + 240 - size.Height / 2
            g.DrawString(W, Font, Brushes.Silver, TateX, YokoY)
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

        ' Page numbers use the print font at 10.5 pt.
        Fontsize = 10.5
        Font.Dispose()
        Font = New Font(InsatuFont, Fontsize, System.Drawing.FontStyle.Regular)
        If Checkページ印刷.Checked = True Then
            ' In VB, + binds tighter than &, so the page number is added before being joined to "-
            ' ". For print job 31 with the plan option checked, the count jumps forward to
            ' PageKiroku(5)+1 but never moves back. With PageKiroku(5) = 7 and PrintMaisu = 5, the
            ' page prints "- 8" and PrintMaisu ends at 9.
            If INSATUNO = 31 And Check平面図.Checked And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked And Check平面図金物.Checked And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + Kaidate + 1
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf INSATUNO = 32 And Not Check金物一覧表.Checked And Check平面図金物.Checked And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1
            Else
                ' With a cover page, or a start number of zero or less, the running count prints
                ' as is. Otherwise the start number shifts it: start 3 with PrintMaisu 1 prints "-
                ' 3".
                If Check表紙.Checked = True Then
                    W = "- " & PrintMaisu
                ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                    W = "- " & PrintMaisu
                Else
                    W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                End If
            End If
            ' The counter advances on every page that gets a number, after the text has been
            ' formatted.
            PrintMaisu = PrintMaisu + 1
            ' The bottom-centred number gets a closing " -" and is centred on PLeft+90 mm
            ' (PLeft+180 mm in the wide layout). Its bottom edge sits at PTop+275 mm.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                size = g.MeasureString(W, Font, 1000, sf)
                If HeimenBairitu = 1 Then
                    TateX = PLeft + 90 - size.Width / 2
                    YokoY = PTop + 275 - size.Height
                Else
                    TateX = PLeft + 180 - size.Width / 2
                    YokoY = PTop + 275 - size.Height
                End If
                g.DrawString(W, Font, Brushes.Black, TateX, YokoY)
            Else
                ' Otherwise the number is right-aligned so it ends at PLeft+175 mm (PLeft+385 mm
                ' in the wide layout), on the same line as the version text.
                size = g.MeasureString(W, Font, 1000, sf)
                If HeimenBairitu = 1 Then
                    TateX = PLeft + 175 - size.Width
                Else
                    TateX = PLeft + 385 - size.Width
                End If
                YokoY = PTop - 10
                g.DrawString(W, Font, Brushes.Black, TateX, YokoY)
            End If
        End If
        ' Releases the drawing objects created at the start, whichever branches ran.
        Font.Dispose()
        sf.Dispose()
        MyPen.Dispose()
        MyBrush.Dispose()

    End Sub
End Class
