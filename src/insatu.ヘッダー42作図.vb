' Draws the running header of one printed page onto the given Graphics in millimetre units: a
' version line with an optional print date, the diagnosis applicant line and, if enabled, a page
' number at the top right or bottom centre. Before the page number it decides, through the shared
' field PTypeChk, whether to overlay large silver trial-version text. That decision either reads a
' work file and looks for a running helper process, or reads stored registry values and hands off
' to a PasswordCHK routine. Each call first clears the PrintkakuninChk fields and Siyoban5, and
' sets them again only when the overlay is drawn, so callers can read them afterwards to see what
' happened.
Imports Microsoft.Win32
Imports Microsoft.Win32.Registry
Imports System.Text
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Changes g.PageUnit to millimetres and does not restore it, so every X and Y below, and any
    ''' later drawing the caller does on g, is in millimetres.
    ''' </summary>
    Private Sub ヘッダー42作図(ByVal g As Graphics)
        Dim pen1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim brushp As SolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fontp As Font
        ' fontsize is reassigned before each font change, and the first font built from it is
        ' replaced before anything is drawn.
        Dim fontsize As Single = 9
        fontp = New System.Drawing.Font(InsatuFont, fontsize, FontStyle.Regular)
        Dim DataTaiSyosai As String
        Dim DateSyosai As Date
        Dim syo As Process
        Dim X, Y As Single
        Dim SF As StringFormat = New StringFormat
        Dim size As SizeF
        ' Entry jumps to syokikapoint near the end, which zeroes the ten PrintkakuninChk fields
        ' and empties Siyoban5 and then returns to retrypoint, so this reset precedes all drawing
        ' in the same call.
        GoTo syokikapoint
retrypoint:
        g.PageUnit = GraphicsUnit.Millimeter
        ' Margins depend on the printer's hard offset. At or under 5 mm the offset is subtracted
        ' from a 20 mm left or 15 mm top base, so PrOffsetX = 3 gives PLeft = 17. Above 5 mm the
        ' fixed values 15 and 10 are used.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX  '印刷位置設定
        Else
            PLeft = 15
        End If
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY  '印刷位置設定
        Else
            PTop = 10
        End If
        ' Bottom-centre page numbering shifts the whole header 4 mm left, so a PLeft of 17 becomes
        ' 13.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If
        ' Val returns 0 when DATEprint does not start with a number, so an empty or non-numeric
        ' DATEprint drops the date prefix and only the version text is printed.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If
        fontsize = 8
        fontp.Dispose()
        ' The header line uses a proportional face: MS Gothic maps to MS PGothic, and every other
        ' InsatuFont falls back to MS PMincho.
        If InsatuFont = "ＭＳ ゴシック" Then
            fontp = New System.Drawing.Font("ＭＳ Ｐゴシック", fontsize, FontStyle.Regular)
        Else
            fontp = New System.Drawing.Font("ＭＳ Ｐ明朝", fontsize, FontStyle.Regular)
        End If
        X = PLeft
        ' The version line sits 10 mm above PTop, inside the top margin, and the applicant line
        ' follows at 7 mm above PTop.
        Y = PTop - 10
        g.DrawString(W, fontp, Brushes.Black, X, Y)
        fontp.Dispose()
        ' Switches back to InsatuFont at the same 8 pt for the applicant line.
        fontp = New System.Drawing.Font(InsatuFont, fontsize, FontStyle.Regular)
        ' SindanNaiyoChk picks a suffix placed after the applicant name taken from
        ' EhimeSyosiki(3). W is reassigned only for values 0 through 5.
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
        X = PLeft
        Y = PTop - 7
        g.DrawString(W, fontp, Brushes.Black, X, Y)
        ' Verification here runs only when PTypeChk is not 1. Once a check has left it at 1, later
        ' calls skip this block.
        If PTypeChk <> 1 Then
            ' The presence of either helper executable beside the application decides the path.
            ' With one present, the work file and the running processes are checked; otherwise
            ' registry values are read.
            If (Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "") Or (Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "") Then
                ' A missing work file sets PTypeChk to 1.
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    ' Ta5work.DAT is read as three lines in order: the diagnosis type text, the
                    ' value for USBID, and a date. The third line is converted to Date on
                    ' assignment, so text that is not a valid date throws here.
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    DataTaiSyosai = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DateSyosai = LineInput(fileNO)
                    FileClose(fileNO)
                    ' The type text selects which helper process must be running: the general type
                    ' needs Ta5HspCk1 and the detailed type needs Ta5HspCk2. Any other text sets
                    ' 1.
                    If DataTaiSyosai = "一般耐震診断" Then
                        ' Only the first process with the matching name is examined, because its
                        ' branch jumps to kakuninEnd1 whether or not the date matches. The loop
                        ' falls through to PTypeChk = 1 only when no such process exists.
                        For Each syo In Process.GetProcesses
                            If syo.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff must count zero days between Datechk and the file's
                                ' date. In that case PTypeChk gets the code for this diagnosis
                                ' type; otherwise it gets 1.
                                If Math.Abs(DateDiff("d", Datechk, DateSyosai)) < 1 Then
                                    PTypeChk = 859746220
                                    GoTo kakuninEnd1
                                End If
                                PTypeChk = 1
                                GoTo kakuninEnd1
                            End If
                        Next
                        PTypeChk = 1
kakuninEnd1:
                    ElseIf DataTaiSyosai = "精密耐震診断" Then
                        For Each syo In Process.GetProcesses
                            If syo.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DateSyosai)) < 1 Then
                                    PTypeChk = 859746225
                                    GoTo kakuninEnd2
                                End If
                                PTypeChk = 1
                                GoTo kakuninEnd2
                            End If
                        Next
                        PTypeChk = 1
kakuninEnd2:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' On the registry path, stored values are Base64 text decoded as UTF-8. Me.Close
                ' is requested when the first value is empty.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim bPass0() As Byte = Convert.FromBase64String(PASSWORD1)
                Dim sPass0 As String = System.Text.Encoding.UTF8.GetString(bPass0)
                PASSWORD1 = sPass0

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                ' PASSWORD3 is optional, and an empty value is kept as is rather than decoded.
                If PASSWORD3 = "" Then
                Else
                    Dim bPass1() As Byte = Convert.FromBase64String(PASSWORD3)
                    Dim sPass1 As String = System.Text.Encoding.UTF8.GetString(bPass1)
                    PASSWORD3 = sPass1
                End If

                Dim SettingP As String
                ' Time_PASSWORD(0) is built from the four settings Ktsc01 to Ktsc04. Each value
                ' exactly four characters long appends Mid(value, TegWbb, TegWbb), and a value of
                ' any other length is skipped without stopping the chain.
                Time_PASSWORD(0) = ""
                SettingP = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(SettingP) = 4 Then Time_PASSWORD(0) = Mid(SettingP, TegWbb, TegWbb)
                SettingP = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(SettingP) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(SettingP, TegWbb, TegWbb)
                SettingP = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(SettingP) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(SettingP, TegWbb, TegWbb)
                SettingP = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(SettingP) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(SettingP, TegWbb, TegWbb)

                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is built the same way from ProNo01 to ProNo04 under the abkTaPw
                ' subkey of HKEY_CURRENT_USER, and stays empty when the subkey is absent. GetValue
                ' returns Nothing for a missing value, and Len of Nothing is 0, so missing values
                ' are skipped like short ones.
                Dim keyProgNo_1 As RegistryKey = CurrentUser
                keyProgNo_1 = keyProgNo_1.OpenSubKey(abkTaPw)
                If keyProgNo_1 Is Nothing Then
                Else
                    SettingP = keyProgNo_1.GetValue("ProNo01")
                    If Len(SettingP) = 4 Then Time_PASSWORD(3) = Mid(SettingP, TegWbb, TegWbb)
                    SettingP = keyProgNo_1.GetValue("ProNo02")
                    If Len(SettingP) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(SettingP, TegWbb, TegWbb)
                    SettingP = keyProgNo_1.GetValue("ProNo03")
                    If Len(SettingP) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(SettingP, TegWbb, TegWbb)
                    SettingP = keyProgNo_1.GetValue("ProNo04")
                    If Len(SettingP) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(SettingP, TegWbb, TegWbb)
                End If
                ' PTypeChk is set to 1 before PasswordCHK16 is called. The call happens only when
                ' the decoded first value is non-empty, so with an empty value this path ends at
                ' 1.
                PTypeChk = 1 'キー有り無し操作無し
                If PASSWORD1 <> "" Then
                    PasswordCHK16()
                End If
            End If
        End If

        ' The wide layout centres the overlay at 205 mm and repeats the word twice per row. Every
        ' other HeimenBairitu uses a single word centred at 105 mm.
        If HeimenBairitu = 1.4 Then       ' A3 7枚／頁
            ' And binds tighter than Or, so TaiShindan = 1 is required only for 859746220 and
            ' 759746300, while 859746225 and 759746315 pass regardless of TaiShindan. When this
            ' test fails, the overlay is drawn without any new check.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
                ' Repeats the verification made earlier in this method, ending in PasswordCHK17 on
                ' the registry path. A value that passed the test above must be confirmed again
                ' before the overlay is skipped.
                If (Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "") Or (Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "") Then
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        DataTaiSyosai = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        DateSyosai = LineInput(fileNO)
                        FileClose(fileNO)
                        If DataTaiSyosai = "一般耐震診断" Then
                            For Each syo In Process.GetProcesses
                                If syo.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, DateSyosai)) < 1 Then
                                        PTypeChk = 859746220
                                        GoTo kakuninEnd3
                                    End If
                                    PTypeChk = 1
                                    GoTo kakuninEnd3
                                End If
                            Next
                            PTypeChk = 1
kakuninEnd3:
                        ElseIf DataTaiSyosai = "精密耐震診断" Then
                            For Each syo In Process.GetProcesses
                                If syo.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, DateSyosai)) < 1 Then
                                        PTypeChk = 859746225
                                        GoTo kakuninEnd4
                                    End If
                                    PTypeChk = 1
                                    GoTo kakuninEnd4
                                End If
                            Next
                            PTypeChk = 1
kakuninEnd4:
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
                    Dim bPass0() As Byte = Convert.FromBase64String(PASSWORD1)
                    Dim sPass0 As String = System.Text.Encoding.UTF8.GetString(bPass0)
                    PASSWORD1 = sPass0

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        Dim bPass1() As Byte = Convert.FromBase64String(PASSWORD3)
                        Dim sPass1 As String = System.Text.Encoding.UTF8.GetString(bPass1)
                        PASSWORD3 = sPass1
                    End If

                    Dim SettingP As String
                    Time_PASSWORD(0) = ""
                    SettingP = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(SettingP) = 4 Then Time_PASSWORD(0) = Mid(SettingP, TegWbb, TegWbb)
                    SettingP = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(SettingP) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(SettingP, TegWbb, TegWbb)
                    SettingP = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(SettingP) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(SettingP, TegWbb, TegWbb)
                    SettingP = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(SettingP) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(SettingP, TegWbb, TegWbb)

                    Time_PASSWORD(3) = ""
                    Dim keyProgNo_1 As RegistryKey = CurrentUser
                    keyProgNo_1 = keyProgNo_1.OpenSubKey(abkTaPw)
                    If keyProgNo_1 Is Nothing Then
                    Else
                        SettingP = keyProgNo_1.GetValue("ProNo01")
                        If Len(SettingP) = 4 Then Time_PASSWORD(3) = Mid(SettingP, TegWbb, TegWbb)
                        SettingP = keyProgNo_1.GetValue("ProNo02")
                        If Len(SettingP) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(SettingP, TegWbb, TegWbb)
                        SettingP = keyProgNo_1.GetValue("ProNo03")
                        If Len(SettingP) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(SettingP, TegWbb, TegWbb)
                        SettingP = keyProgNo_1.GetValue("ProNo04")
                        If Len(SettingP) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(SettingP, TegWbb, TegWbb)
                    End If
                    PTypeChk = 1 'キー有り無し操作無し
                    If PASSWORD1 <> "" Then
                        PasswordCHK17()
                    End If

                End If
                ' The same test is applied to the refreshed PTypeChk, and only a passing value
                ' leaves the page without the overlay.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
                Else
                    ' The overlay uses a fixed 72 pt bold MS Gothic regardless of InsatuFont.
                    fontsize = 72
                    fontp.Dispose()
                    fontp = New System.Drawing.Font("ＭＳ ゴシック", fontsize, FontStyle.Bold)
                    W = "体験版　　　体験版"

                    ' MeasureString with a 5000-unit width limit keeps the text on one line, so
                    ' size.Width is its full width and X centres it on 205 mm.
                    size = g.MeasureString(W, fontp, 5000, SF)
                    X = (200 + 5) - (size.Width / 2)                     'プレビュー中央
                    ' Five copies are stacked 50 mm apart, centred at PTop + 40, 90, 140, 190 and
                    ' 240. With PTop = 15 the last centre falls at 255 mm.
                    Y = (PTop + 40) - (size.Height / 2)

                    g.DrawString(W, fontp, Brushes.Silver, X, Y)

                    X = (200 + 5) - (size.Width / 2)                     'プレビュー中央
                    Y = (PTop + 90) - (size.Height / 2)

                    g.DrawString(W, fontp, Brushes.Silver, X, Y)
                    ' Siyoban5 receives the overlay text, replacing the empty string set at entry.
                    Siyoban5 = W
                    X = (200 + 5) - (size.Width / 2)                     'プレビュー中央
                    Y = (PTop + 140) - (size.Height / 2)
                    g.DrawString(W, fontp, Brushes.Silver, X, Y)
                    X = (200 + 5) - (size.Width / 2)                     'プレビュー中央
                    Y = (PTop + 190) - (size.Height / 2)
                    g.DrawString(W, fontp, Brushes.Silver, X, Y)
                    X = (200 + 5) - (size.Width / 2)                     'プレビュー中央
                    Y = (PTop + 240) - (size.Height / 2)
                    g.DrawString(W, fontp, Brushes.Silver, X, Y)
                    ' These fixed values are written only when the overlay is drawn. Otherwise the
                    ' fields keep the zeros set at entry.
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
                ' This is the overlay drawn directly when the earlier PTypeChk test fails, using
                ' the same positions and field values as the branch above.
                fontsize = 72
                fontp.Dispose()
                fontp = New System.Drawing.Font("ＭＳ ゴシック", fontsize, FontStyle.Bold)
                W = "体験版　　　体験版"

                size = g.MeasureString(W, fontp, 5000, SF)
                X = (200 + 5) - (size.Width / 2)                     'プレビュー中央
                Y = (PTop + 40) - (size.Height / 2)

                g.DrawString(W, fontp, Brushes.Silver, X, Y)

                X = (200 + 5) - (size.Width / 2)                     'プレビュー中央
                Y = (PTop + 90) - (size.Height / 2)

                g.DrawString(W, fontp, Brushes.Silver, X, Y)
                X = (200 + 5) - (size.Width / 2)                     'プレビュー中央
                Y = (PTop + 140) - (size.Height / 2)
                g.DrawString(W, fontp, Brushes.Silver, X, Y)
                Siyoban5 = W
                X = (200 + 5) - (size.Width / 2)                     'プレビュー中央
                Y = (PTop + 190) - (size.Height / 2)
                g.DrawString(W, fontp, Brushes.Silver, X, Y)
                X = (200 + 5) - (size.Width / 2)                     'プレビュー中央
                Y = (PTop + 240) - (size.Height / 2)
                g.DrawString(W, fontp, Brushes.Silver, X, Y)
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
        ElseIf (PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            If (Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "") Or (Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "") Then
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    DataTaiSyosai = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DateSyosai = LineInput(fileNO)
                    FileClose(fileNO)
                    If DataTaiSyosai = "一般耐震診断" Then
                        For Each syo In Process.GetProcesses
                            If syo.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, DateSyosai)) < 1 Then
                                    PTypeChk = 859746220
                                    GoTo kakuninEnd5
                                End If
                                PTypeChk = 1
                                GoTo kakuninEnd5
                            End If
                        Next
                        PTypeChk = 1
kakuninEnd5:
                    ElseIf DataTaiSyosai = "精密耐震診断" Then
                        For Each syo In Process.GetProcesses
                            If syo.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DateSyosai)) < 1 Then
                                    PTypeChk = 859746225
                                    GoTo kakuninEnd6
                                End If
                                PTypeChk = 1
                                GoTo kakuninEnd6
                            End If
                        Next
                        PTypeChk = 1
kakuninEnd6:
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
                Dim bPass0() As Byte = Convert.FromBase64String(PASSWORD1)
                Dim sPass0 As String = System.Text.Encoding.UTF8.GetString(bPass0)
                PASSWORD1 = sPass0

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    Dim bPass1() As Byte = Convert.FromBase64String(PASSWORD3)
                    Dim sPass1 As String = System.Text.Encoding.UTF8.GetString(bPass1)
                    PASSWORD3 = sPass1
                End If

                Dim SettingP As String
                Time_PASSWORD(0) = ""
                SettingP = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(SettingP) = 4 Then Time_PASSWORD(0) = Mid(SettingP, TegWbb, TegWbb)
                SettingP = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(SettingP) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(SettingP, TegWbb, TegWbb)
                SettingP = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(SettingP) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(SettingP, TegWbb, TegWbb)
                SettingP = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(SettingP) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(SettingP, TegWbb, TegWbb)

                Time_PASSWORD(3) = ""
                Dim keyProgNo_1 As RegistryKey = CurrentUser
                keyProgNo_1 = keyProgNo_1.OpenSubKey(abkTaPw)
                If keyProgNo_1 Is Nothing Then
                Else
                    SettingP = keyProgNo_1.GetValue("ProNo01")
                    If Len(SettingP) = 4 Then Time_PASSWORD(3) = Mid(SettingP, TegWbb, TegWbb)
                    SettingP = keyProgNo_1.GetValue("ProNo02")
                    If Len(SettingP) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(SettingP, TegWbb, TegWbb)
                    SettingP = keyProgNo_1.GetValue("ProNo03")
                    If Len(SettingP) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(SettingP, TegWbb, TegWbb)
                    SettingP = keyProgNo_1.GetValue("ProNo04")
                    If Len(SettingP) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(SettingP, TegWbb, TegWbb)
                End If
                PTypeChk = 1 'キー有り無し操作無し
                If PASSWORD1 <> "" Then
                    PasswordCHK18()
                End If
            End If
            ' The test is re-applied after verification, and a failing value gets the single-word
            ' overlay centred at 105 mm.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
            Else
                fontsize = 72
                fontp.Dispose()
                fontp = New System.Drawing.Font("ＭＳ ゴシック", fontsize, FontStyle.Bold)
                W = "体験版"
                size = g.MeasureString(W, fontp, 5000, SF)
                X = (100 + 5) - (size.Width / 2)                     'プレビュー中央
                Y = (PTop + 40) - (size.Height / 2)

                g.DrawString(W, fontp, Brushes.Silver, X, Y)
                Siyoban5 = W

                X = (100 + 5) - (size.Width / 2)                     'プレビュー中央
                Y = (PTop + 90) - (size.Height / 2)
                g.DrawString(W, fontp, Brushes.Silver, X, Y)
                X = (100 + 5) - (size.Width / 2)                     'プレビュー中央
                Y = (PTop + 140) - (size.Height / 2)
                g.DrawString(W, fontp, Brushes.Silver, X, Y)
                X = (100 + 5) - (size.Width / 2)                     'プレビュー中央
                Y = (PTop + 190) - (size.Height / 2)
                g.DrawString(W, fontp, Brushes.Silver, X, Y)
                X = (100 + 5) - (size.Width / 2)                     'プレビュー中央
                Y = (PTop + 240) - (size.Height / 2)
                g.DrawString(W, fontp, Brushes.Silver, X, Y)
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
            ' Any layout other than the wide one whose PTypeChk fails the test gets the overlay
            ' without a verification attempt.
            fontsize = 72
            fontp.Dispose()
            fontp = New System.Drawing.Font("ＭＳ ゴシック", fontsize, FontStyle.Bold)
            W = "体験版"
            size = g.MeasureString(W, fontp, 5000, SF)
            X = (100 + 5) - (size.Width / 2)                     'プレビュー中央
            Y = (PTop + 40) - (size.Height / 2)

            g.DrawString(W, fontp, Brushes.Silver, X, Y)

            X = (100 + 5) - (size.Width / 2)                     'プレビュー中央
            Y = (PTop + 90) - (size.Height / 2)
            g.DrawString(W, fontp, Brushes.Silver, X, Y)
            Siyoban5 = W
            X = (100 + 5) - (size.Width / 2)                     'プレビュー中央
            Y = (PTop + 140) - (size.Height / 2)
            g.DrawString(W, fontp, Brushes.Silver, X, Y)
            X = (100 + 5) - (size.Width / 2)                     'プレビュー中央
            Y = (PTop + 190) - (size.Height / 2)
            g.DrawString(W, fontp, Brushes.Silver, X, Y)
            X = (100 + 5) - (size.Width / 2)                     'プレビュー中央
            Y = (PTop + 240) - (size.Height / 2)
            g.DrawString(W, fontp, Brushes.Silver, X, Y)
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
        ' Page numbers use InsatuFont at 10.5 pt.
        fontsize = 10.5
        fontp.Dispose()
        fontp = New System.Drawing.Font(InsatuFont, fontsize, FontStyle.Regular)
        If Checkページ印刷.Checked = True Then
            ' For INSATUNO 31 with the plan view checked, PageKiroku(5) + 1 is printed when it
            ' exceeds PrintMaisu, and PrintMaisu jumps to it. For example, PageKiroku(5) = 3 and
            ' PrintMaisu = 2 print "- 4" and leave PrintMaisu at 5 after the increment below.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(5) + 1 > 0 And (PageKiroku(5) + 1 > PrintMaisu) Then
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And (PageKiroku(17) + Kaidate + 1 > 0) And (PageKiroku(17) + Kaidate + 1 > PrintMaisu) Then
                W = "- " & PageKiroku(17) + Kaidate + 1
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(17) + 1 > 0 And (PageKiroku(17) + 1 > PrintMaisu) Then
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1
            ElseIf Check表紙.Checked = True Then
                W = "- " & PrintMaisu
            Else
                ' Otherwise the start number offsets the count. Fix(Val(...)) of a blank or
                ' non-numeric box is 0, so PrintMaisu is printed unchanged. With 10 entered and
                ' PrintMaisu = 3, the page prints "- 12".
                If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                    W = "- " & PrintMaisu
                Else
                    W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                End If
            End If
            ' PrintMaisu advances once per numbered page, after any jump above.
            PrintMaisu = PrintMaisu + 1
            ' Bottom-centre numbers get a closing dash. They are centred 90 mm right of PLeft (180
            ' mm for other HeimenBairitu values), with the text's bottom edge at PTop + 275.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                size = g.MeasureString(W, fontp, 1000, SF)
                If HeimenBairitu = 1 Then
                    X = (PLeft + 90) - (size.Width / 2)                     'プレビュー中央
                Else
                    X = (PLeft + 180) - (size.Width / 2)                     'プレビュー中央
                End If
                Y = (PTop + 275) - (size.Height)
                g.DrawString(W, fontp, Brushes.Black, X, Y)
            Else
                ' Otherwise the number is right-aligned so its right edge lands at PLeft + 175
                ' (385 for other layouts), on the same line as the version text.
                size = g.MeasureString(W, fontp, 1000, SF)
                If HeimenBairitu = 1 Then
                    X = (PLeft + 175) - (size.Width)
                Else
                    X = (PLeft + 385) - (size.Width)
                End If
                Y = PTop - 10
                g.DrawString(W, fontp, Brushes.Black, X, Y)
            End If
        End If
        ' Only the last font created is still live here, because earlier ones were disposed before
        ' each replacement.
        fontp.Dispose()
        pen1.Dispose()
        brushp.Dispose()
        ' Exit Sub keeps execution from falling into the reset block below.
        Exit Sub
syokikapoint:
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
        ' Returns to the drawing code; this jump is the only route into retrypoint.
        GoTo retrypoint
    End Sub

End Class
