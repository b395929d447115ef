' Draws the header of one printed page onto a Graphics in millimetres: a version line with an
' optional date, an applicant line with a stage suffix, and, if enabled, a page number. Between
' these it decides whether to lay large silver "体験版" text down the page. It does this by
' re-evaluating PTypeChk from a work file plus a running-process check, or from registry settings
' handed to PasswordCHK13, 14 or 15. HeimenBairitu 1.4 selects a wide layout centred at X 205;
' other values centre a shorter text at X 105. Class-level state it writes includes PLeft, PTop,
' W, PTypeChk, USBID, Siyoban5, the ten PrintkakuninChk fields and PrintMaisu.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic

Partial Public Class insatu
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Call once per printed page. Each call with page printing checked advances PrintMaisu by at
    ''' least one, so extra calls skip page numbers. The caller keeps ownership of g; only the font
    ''' and the objects created here are disposed at the end.
    ''' </summary>
    Private Sub ヘッダー36作図(ByVal g As Graphics)
        ' mojiSize only sizes the first font, which is disposed before anything is drawn; the two
        ' header lines use mojiSize_ (8 pt).
        Const mojiSize = 9.0
        Const mojiSize_ = 8.0
        Dim Time_P As String
        Dim Date_P As Date
        Dim procFound As Boolean
        'ページ出力
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim mojiSize_dec As Single = mojiSize
        Dim drawFont As New Font(InsatuFont, mojiSize_dec, FontStyle.Regular)

        Dim myProc As System.Diagnostics.Process
        ' A default StringFormat is used only for measuring text, so centring and right alignment
        ' work from the measured size.
        Dim sf As New StringFormat()

        '文字列X,Yの設定
        Dim drawX As Single
        Dim drawY As Single

        ' All ten PrintkakuninChk fields and Siyoban5 are cleared on every call, so they hold
        ' non-default values only on pages where the overlay is drawn below.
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

        ' From here on every coordinate and size passed to g is in millimetres, including the
        ' MeasureString results.
        g.PageUnit = GraphicsUnit.Millimeter
        '１ページ目の見出し
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' The same rule applies vertically with a 15 mm base: PrOffsetY 3 gives PTop 12, and any
        ' offset above 5 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' When the page number is centred at the bottom, the whole header moves 4 mm left, e.g.
        ' PLeft 16 becomes 12.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If


        ' Val returns 0 for an empty or non-numeric DATEprint, and then the date prefix is left
        ' out of the version line.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If

        mojiSize_dec = mojiSize_
        drawFont.Dispose()
        ' Picks the proportional face matching the chosen print font: "ＭＳ ゴシック" maps to "ＭＳ
        ' Ｐゴシック", and any other InsatuFont value maps to "ＭＳ Ｐ明朝".
        If InsatuFont = "ＭＳ ゴシック" Then
            drawFont = New Font("ＭＳ Ｐゴシック", mojiSize_dec, FontStyle.Regular)
        Else
            drawFont = New Font("ＭＳ Ｐ明朝", mojiSize_dec, FontStyle.Regular)
        End If
        drawX = PLeft
        ' PTop - 10 puts the version line above the top margin; with PTop 10 it prints at Y 0.
        drawY = PTop - 10
        g.DrawString(W, drawFont, Brushes.Black, drawX, drawY)

        drawFont.Dispose()
        ' The applicant line returns to InsatuFont itself but keeps the 8 pt size.
        drawFont = New Font(InsatuFont, mojiSize_dec, FontStyle.Regular)
        ' SindanNaiyoChk 0 to 5 chooses the stage suffix. Any other value leaves W holding the
        ' version string, so that string is printed a second time on the applicant line.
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
        drawX = PLeft
        ' Placed 3 mm below the version line.
        drawY = PTop - 7
        g.DrawString(W, drawFont, Brushes.Black, drawX, drawY)


        ' A PTypeChk of 1 skips this first refresh. Any other value is re-derived below before the
        ' overlay decision.
        If (PTypeChk <> 1) Then
            ' If either helper executable sits beside the application, status comes from the work
            ' file and process list; otherwise it comes from registry settings.
            If (Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "") Or (Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "") Then
                ' A missing work file sets PTypeChk to 1.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    ' The work file is read as three lines: a mode label, the USBID, and a date.
                    ' CDate throws if the third line is not a date, and nothing here catches it.
                    Time_P = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Date_P = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    ' The label selects which helper process must be running: "一般耐震診断" needs
                    ' Ta5HspCk1 and "精密耐震診断" needs Ta5HspCk2. Any other label gives 1.
                    If Time_P = "一般耐震診断" Then
                        procFound = False
                        ' ProcessName has no ".exe" extension, so it is compared with the bare
                        ' name. The loop stops at the first match.
                        For Each myProc In System.Diagnostics.Process.GetProcesses()
                            If myProc.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so the
                                ' absolute value is under 1 only when Datechk and the file date
                                ' fall on the same day. Dates one day apart give 1 and set
                                ' PTypeChk to 1.
                                If Math.Abs(DateDiff("d", Datechk, Date_P)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                procFound = True
                                Exit For
                            End If
                        Next myProc

                        ' If no process with the required name is running, the result is 1
                        ' regardless of the file date.
                        If Not procFound Then
                            PTypeChk = 1
                        End If
                    ElseIf Time_P = "精密耐震診断" Then
                        procFound = False
                        For Each myProc In System.Diagnostics.Process.GetProcesses()
                            If myProc.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Date_P)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                procFound = True
                                Exit For
                            End If
                        Next myProc

                        If Not procFound Then
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' The setting is stored as Base64 text and decoded as UTF-8. Close does not end
                ' this method; an empty setting decodes to an empty string, so PasswordCHK13 is
                ' skipped below and PTypeChk stays 1.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then Me.Close()
                Dim byteDec1() As Byte = System.Convert.FromBase64String(PASSWORD1)
                Dim strDec1 As String = System.Text.Encoding.UTF8.GetString(byteDec1)
                PASSWORD1 = strDec1

                ' The second setting is optional; when it is empty, PASSWORD3 stays empty and is
                ' not decoded.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then
                Else
                    Dim byteDec3() As Byte = System.Convert.FromBase64String(PASSWORD3)
                    Dim strDec3 As String = System.Text.Encoding.UTF8.GetString(byteDec3)
                    PASSWORD3 = strDec3
                End If

                ' Time_PASSWORD(0) is built from four settings in order. Only values of exactly
                ' four characters add their Mid(…, TegWbb, TegWbb) piece, so missing or malformed
                ' entries just make the result shorter.
                Time_PASSWORD(0) = ""
                Time_P = GetSetting("MineLix", "Settei", "Ktsc01")
                If Len(Time_P) = 4 Then
                    Time_PASSWORD(0) = Mid(Time_P, TegWbb, TegWbb)
                End If
                Time_P = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(Time_P) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_P, TegWbb, TegWbb)
                End If
                Time_P = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(Time_P) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_P, TegWbb, TegWbb)
                End If
                Time_P = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(Time_P) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_P, TegWbb, TegWbb)
                End If

                ' Time_PASSWORD(3) is built the same way from the HKCU subkey abkTaPw. A missing
                ' subkey leaves it empty, and a missing value gives Nothing, whose Len is 0, so it
                ' is skipped.
                Time_PASSWORD(3) = ""
                Dim regkey3 As Microsoft.Win32.RegistryKey
                regkey3 = Microsoft.Win32.Registry.CurrentUser
                regkey3 = regkey3.OpenSubKey(abkTaPw)
                If (regkey3 Is Nothing) Then
                Else
                    Time_P = regkey3.GetValue("ProNo01")
                    If Len(Time_P) = 4 Then
                        Time_PASSWORD(3) = Mid(Time_P, TegWbb, TegWbb)
                    End If
                    Time_P = regkey3.GetValue("ProNo02")
                    If Len(Time_P) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_P, TegWbb, TegWbb)
                    End If
                    Time_P = regkey3.GetValue("ProNo03")
                    If Len(Time_P) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_P, TegWbb, TegWbb)
                    End If
                    Time_P = regkey3.GetValue("ProNo04")
                    If Len(Time_P) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_P, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is forced to 1 first, so any other value after this point can only come
                ' from PasswordCHK13.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK13()
                End If
            End If
        End If


        ' This is an exact floating-point comparison; only HeimenBairitu equal to 1.4 takes the
        ' wide layout.
        If HeimenBairitu = 1.4 Then
            ' The accepted-value test is applied twice: once to decide whether to refresh, and
            ' again after the refresh. A value that fails here gets no refresh and goes straight
            ' to the overlay in the Else branch.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 _
                Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                ' This refresh matches the one above, except that the registry route calls
                ' PasswordCHK14.
                If (Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "") Or (Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "") Then
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        Time_P = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Date_P = CDate(LineInput(fileNO))
                        FileClose(fileNO)
                        If Time_P = "一般耐震診断" Then
                            procFound = False
                            For Each myProc In System.Diagnostics.Process.GetProcesses()
                                If myProc.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, Date_P)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    procFound = True
                                    Exit For
                                End If
                            Next myProc

                            If Not procFound Then
                                PTypeChk = 1
                            End If
                        ElseIf Time_P = "精密耐震診断" Then
                            procFound = False
                            For Each myProc In System.Diagnostics.Process.GetProcesses()
                                If myProc.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, Date_P)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    procFound = True
                                    Exit For
                                End If
                            Next myProc

                            If Not procFound Then
                                PTypeChk = 1
                            End If
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then Me.Close()
                    Dim byteDec1() As Byte = System.Convert.FromBase64String(PASSWORD1)
                    Dim strDec1 As String = System.Text.Encoding.UTF8.GetString(byteDec1)
                    PASSWORD1 = strDec1

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                    If PASSWORD3 = "" Then
                    Else
                        Dim byteDec3() As Byte = System.Convert.FromBase64String(PASSWORD3)
                        Dim strDec3 As String = System.Text.Encoding.UTF8.GetString(byteDec3)
                        PASSWORD3 = strDec3
                    End If

                    Time_PASSWORD(0) = ""
                    Time_P = GetSetting("MineLix", "Settei", "Ktsc01")
                    If Len(Time_P) = 4 Then
                        Time_PASSWORD(0) = Mid(Time_P, TegWbb, TegWbb)
                    End If
                    Time_P = GetSetting("MineLix", "Settei", "Ktsc02")
                    If Len(Time_P) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_P, TegWbb, TegWbb)
                    End If
                    Time_P = GetSetting("MineLix", "Settei", "Ktsc03")
                    If Len(Time_P) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_P, TegWbb, TegWbb)
                    End If
                    Time_P = GetSetting("MineLix", "Settei", "Ktsc04")
                    If Len(Time_P) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_P, TegWbb, TegWbb)
                    End If

                    Time_PASSWORD(3) = ""
                    Dim regkey3 As Microsoft.Win32.RegistryKey
                    regkey3 = Microsoft.Win32.Registry.CurrentUser
                    regkey3 = regkey3.OpenSubKey(abkTaPw)
                    If (regkey3 Is Nothing) Then
                    Else
                        Time_P = regkey3.GetValue("ProNo01")
                        If Len(Time_P) = 4 Then
                            Time_PASSWORD(3) = Mid(Time_P, TegWbb, TegWbb)
                        End If
                        Time_P = regkey3.GetValue("ProNo02")
                        If Len(Time_P) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_P, TegWbb, TegWbb)
                        End If
                        Time_P = regkey3.GetValue("ProNo03")
                        If Len(Time_P) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_P, TegWbb, TegWbb)
                        End If
                        Time_P = regkey3.GetValue("ProNo04")
                        If Len(Time_P) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_P, TegWbb, TegWbb)
                        End If
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK14()
                    End If
                End If
                ' Re-tested after the refresh: an accepted value leaves the page without an
                ' overlay, and anything else draws it.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 _
                Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then


                Else
                    '印刷フォントの設定
                    mojiSize_dec = 72
                    drawFont.Dispose()
                    ' The overlay always uses 72 pt bold "ＭＳ ゴシック", whatever InsatuFont is set to.
                    drawFont = New Font("ＭＳ ゴシック", mojiSize_dec, FontStyle.Bold)

                    W = "体験版　　　体験版"

                    '文字列を描画するときの基点となる位置を設定
                    Dim pt As SizeF = g.MeasureString(W, drawFont, 5000, sf)
                    '文字列X,Yの設定

                    drawX = 205 - (pt.Width / 2)
                    ' Each row is centred on a point: X 205 and PTop+40, +90, +140, +190, +240.
                    ' With PTop 10 the row centres are at Y 50, 100, 150, 200 and 250. The 5000 mm
                    ' layout width in MeasureString keeps the text from wrapping.
                    drawY = PTop + 40 - pt.Height / 2
                    g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                    drawX = 205 - (pt.Width / 2)
                    drawY = PTop + 90 - pt.Height / 2
                    g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                    ' Siyoban5 receives the overlay text. Where this assignment sits among the
                    ' rows does not change its value.
                    Siyoban5 = W
                    drawX = 205 - (pt.Width / 2)
                    drawY = PTop + 140 - pt.Height / 2
                    g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                    drawX = 205 - (pt.Width / 2)
                    drawY = PTop + 190 - pt.Height / 2
                    g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                    drawX = 205 - (pt.Width / 2)
                    drawY = PTop + 240 - pt.Height / 2
                    g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)
                    ' These fixed values are written only together with the overlay; on other
                    ' pages the fields keep the zeros set at the start.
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
                '印刷フォントの設定
                mojiSize_dec = 72
                ' The wide layout draws the same doubled overlay when the stored value fails the
                ' first test, without a refresh.
                drawFont.Dispose()
                drawFont = New Font("ＭＳ ゴシック", mojiSize_dec, FontStyle.Bold)

                W = "体験版　　　体験版"

                '文字列を描画するときの基点となる位置を設定
                Dim pt As SizeF = g.MeasureString(W, drawFont, 5000, sf)
                '文字列X,Yの設定

                drawX = 205 - (pt.Width / 2)
                drawY = PTop + 40 - pt.Height / 2
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                drawX = 205 - (pt.Width / 2)
                drawY = PTop + 90 - pt.Height / 2
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                drawX = 205 - (pt.Width / 2)
                drawY = PTop + 140 - pt.Height / 2
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                Siyoban5 = W
                drawX = 205 - (pt.Width / 2)
                drawY = PTop + 190 - pt.Height / 2
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                drawX = 205 - (pt.Width / 2)
                drawY = PTop + 240 - pt.Height / 2
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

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
        ElseIf PTypeChk = 859746225 Or PTypeChk = 759746315 _
                Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            ' For every layout other than 1.4, the refresh runs the same way, but the registry
            ' route calls PasswordCHK15.
            If (Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "") Or (Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "") Then
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Time_P = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Date_P = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    If Time_P = "一般耐震診断" Then
                        procFound = False
                        For Each myProc In System.Diagnostics.Process.GetProcesses()
                            If myProc.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, Date_P)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                procFound = True
                                Exit For
                            End If
                        Next myProc

                        If Not procFound Then
                            PTypeChk = 1
                        End If
                    ElseIf Time_P = "精密耐震診断" Then
                        procFound = False
                        For Each myProc In System.Diagnostics.Process.GetProcesses()
                            If myProc.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Date_P)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                procFound = True
                                Exit For
                            End If
                        Next myProc

                        If Not procFound Then
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then Me.Close()
                Dim byteDec1() As Byte = System.Convert.FromBase64String(PASSWORD1)
                Dim strDec1 As String = System.Text.Encoding.UTF8.GetString(byteDec1)
                PASSWORD1 = strDec1

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then
                Else
                    Dim byteDec3() As Byte = System.Convert.FromBase64String(PASSWORD3)
                    Dim strDec3 As String = System.Text.Encoding.UTF8.GetString(byteDec3)
                    PASSWORD3 = strDec3
                End If

                Time_PASSWORD(0) = ""
                Time_P = GetSetting("MineLix", "Settei", "Ktsc01")
                If Len(Time_P) = 4 Then
                    Time_PASSWORD(0) = Mid(Time_P, TegWbb, TegWbb)
                End If
                Time_P = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(Time_P) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_P, TegWbb, TegWbb)
                End If
                Time_P = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(Time_P) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_P, TegWbb, TegWbb)
                End If
                Time_P = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(Time_P) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_P, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                Dim regkey3 As Microsoft.Win32.RegistryKey
                regkey3 = Microsoft.Win32.Registry.CurrentUser
                regkey3 = regkey3.OpenSubKey(abkTaPw)
                If (regkey3 Is Nothing) Then
                Else
                    Time_P = regkey3.GetValue("ProNo01")
                    If Len(Time_P) = 4 Then
                        Time_PASSWORD(3) = Mid(Time_P, TegWbb, TegWbb)
                    End If
                    Time_P = regkey3.GetValue("ProNo02")
                    If Len(Time_P) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_P, TegWbb, TegWbb)
                    End If
                    Time_P = regkey3.GetValue("ProNo03")
                    If Len(Time_P) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_P, TegWbb, TegWbb)
                    End If
                    Time_P = regkey3.GetValue("ProNo04")
                    If Len(Time_P) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_P, TegWbb, TegWbb)
                    End If
                End If
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK15()
                End If
            End If
            ' Same post-refresh test as in the wide layout; only the text and the centre X differ
            ' below.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 _
                Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then


            Else
                '印刷フォントの設定
                mojiSize_dec = 72
                drawFont.Dispose()
                drawFont = New Font("ＭＳ ゴシック", mojiSize_dec, FontStyle.Bold)

                ' The single word is centred at X 105, half the wide layout's centre, using the
                ' same five row heights.
                W = "体験版"

                '文字列を描画するときの基点となる位置を設定
                Dim pt As SizeF = g.MeasureString(W, drawFont, 5000, sf)
                '文字列X,Yの設定

                drawX = 105 - (pt.Width / 2)
                drawY = PTop + 40 - pt.Height / 2
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                ' Siyoban5 records the single-word overlay text.
                Siyoban5 = W
                drawX = 105 - (pt.Width / 2)
                drawY = PTop + 90 - pt.Height / 2
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                drawX = 105 - (pt.Width / 2)
                drawY = PTop + 140 - pt.Height / 2
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                drawX = 105 - (pt.Width / 2)
                drawY = PTop + 190 - pt.Height / 2
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                drawX = 105 - (pt.Width / 2)
                drawY = PTop + 240 - pt.Height / 2
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)
                ' The same fixed set of PrintkakuninChk values as in the wide layout.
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
            '印刷フォントの設定
            mojiSize_dec = 72
            ' The value failed the first test, so the single-word overlay is drawn directly
            ' without any refresh.
            drawFont.Dispose()
            drawFont = New Font("ＭＳ ゴシック", mojiSize_dec, FontStyle.Bold)

            W = "体験版"

            '文字列を描画するときの基点となる位置を設定
            Dim pt As SizeF = g.MeasureString(W, drawFont, 5000, sf)
            '文字列X,Yの設定

            drawX = 105 - (pt.Width / 2)
            drawY = PTop + 40 - pt.Height / 2
            g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

            drawX = 105 - (pt.Width / 2)
            drawY = PTop + 90 - pt.Height / 2
            g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

            Siyoban5 = W
            drawX = 105 - (pt.Width / 2)
            drawY = PTop + 140 - pt.Height / 2
            g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

            drawX = 105 - (pt.Width / 2)
            drawY = PTop + 190 - pt.Height / 2
            g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

            drawX = 105 - (pt.Width / 2)
            drawY = PTop + 240 - pt.Height / 2
            g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)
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

        ' The page number uses InsatuFont at 10.5 pt.
        mojiSize_dec = 10.5

        drawFont.Dispose()
        drawFont = New Font(InsatuFont, mojiSize_dec, FontStyle.Regular)
        If Checkページ印刷.Checked = True Then
            ' For INSATUNO 31 with 平面図 checked, the number comes from PageKiroku(5)+1 when it is
            ' positive and ahead of PrintMaisu. PrintMaisu jumps to it: PageKiroku(5) 7 and
            ' PrintMaisu 3 print "- 8", then PrintMaisu becomes 9.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                W = "- " & (PageKiroku(5) + 1)
                PrintMaisu = PageKiroku(5) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And (PageKiroku(17) + Kaidate + 1) > 0 And (PageKiroku(17) + Kaidate + 1) > PrintMaisu Then
                W = "- " & (PageKiroku(17) + Kaidate + 1)
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And (PageKiroku(17) + 1) > 0 And (PageKiroku(17) + 1) > PrintMaisu Then
                W = "- " & (PageKiroku(17) + 1)
                PrintMaisu = PageKiroku(17) + 1
            Else
                ' The default numbering uses PrintMaisu as is when a cover page is printed.
                If Check表紙.Checked = True Then
                    W = "- " & PrintMaisu
                Else
                    ' Otherwise it is shifted by the start number: start 5 and PrintMaisu 2 print
                    ' "- 6". Fix truncates, so "3.7" counts as 3, and a start of 0, a negative
                    ' value or non-numeric text falls back to raw PrintMaisu.
                    If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                        W = "- " & PrintMaisu
                    Else
                        W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                    End If
                End If
            End If

            ' The counter advances after the text is chosen, so the next page gets the following
            ' number.
            PrintMaisu = PrintMaisu + 1
            If Check頁印刷中央下.Checked = True Then
                ' The centred form closes the dash, e.g. "- 6 -". Its bottom edge sits at
                ' PTop+275, centred at PLeft+90 when HeimenBairitu is 1 and PLeft+180 for any
                ' other value.
                W = W & " -"
                '文字列を描画するときの基点となる位置を設定
                Dim pt As SizeF = g.MeasureString(W, drawFont, 1000, sf)

                '文字列X,Yの設定
                If HeimenBairitu = 1 Then
                    drawX = PLeft + 90 - (pt.Width / 2)
                Else
                    drawX = PLeft + 180 - (pt.Width / 2)
                End If
                drawY = PTop + 275 - pt.Height
                g.DrawString(W, drawFont, Brushes.Black, drawX, drawY)
            Else
                '文字列を描画するときの基点となる位置を設定
                Dim pt As SizeF = g.MeasureString(W, drawFont, 1000, sf)

                '文字列X,Yの設定

                If HeimenBairitu = 1 Then
                    ' The top form is right-aligned so that its end meets PLeft+175, or PLeft+385
                    ' when HeimenBairitu is not 1. It shares the version line's Y.
                    drawX = PLeft + 175 - pt.Width
                Else
                    drawX = PLeft + 385 - pt.Width
                End If
                drawY = PTop - 10
                g.DrawString(W, drawFont, Brushes.Black, drawX, drawY)
            End If
        End If
        ' Only objects created in this method are disposed; g belongs to the caller.
        drawFont.Dispose()
        myPen.Dispose()
        myBrush.Dispose()
        sf.Dispose()
    End Sub
End Class
