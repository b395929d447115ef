' Draws the header lines and page number for one printed plan page onto a Graphics in millimetre
' units, and decides whether the page also gets a large silver "trial version" (体験版) stamp.
' ヘッダー06作図 first writes a version/date line and a diagnosis-applicant line above the top margin.
' Depending on PTypeChk, it then re-derives PTypeChk from a work file plus the list of running
' processes, or from stored settings passed to PasswordCHK25/26/27. The result decides whether the
' stamp is drawn and whether the PrintkakuninChk fields and Siyoban5 are filled or left at the
' zero/empty values set at the start. Finally it numbers the page from PageKiroku, PrintMaisu or
' the start-number box and advances PrintMaisu, so it must be called once per page in print order.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' g is the page's Graphics, and its PageUnit is changed here. The method reads shared form
    ''' state (InsatuFont, PrOffsetX/PrOffsetY, HeimenBairitu, TaiShindan, PrintMaisu, PageKiroku)
    ''' and writes PLeft, PTop, W, PTypeChk, USBID and the password fields as side effects.
    ''' </summary>
    Private Sub ヘッダー06作図(ByVal g As Graphics)
        Dim line1 As String
        '他プロセス名の格納用変数 
        Dim p As System.Diagnostics.Process
        '起動時刻格納用変数 
        Dim startTime As Date
        Dim mysize1 As Single

        Dim Pen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim SolidBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim TIP_TOP As Single
        Dim TIP_LEFT As Single
        Dim myFont As Font
        mysize1 = 9
        myFont = New Font(InsatuFont, mysize1, FontStyle.Regular)
        Dim sf As New StringFormat()

        ' All ten markers are cleared on every call, so a page that gets no stamp leaves them at
        ' zero. Only the stamping branches below assign them their fixed nonzero values.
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
        ' Siyoban5 stays empty unless a stamp is drawn, in which case it receives the stamp text.
        Siyoban5 = ""
        ' Every coordinate below is in millimetres; for example PTop - 10 places text 10 mm above
        ' the top margin.
        g.PageUnit = GraphicsUnit.Millimeter

        ' A small printer offset is subtracted from a 20 mm base, so an offset of 3 gives PLeft =
        ' 17. Any offset above 5 falls back to a fixed 15 mm.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' The same rule applies vertically from a 15 mm base: an offset of 3 gives PTop = 12, and
        ' an offset of 8 gives a fixed 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' With the page number centred at the bottom, the whole layout shifts 4 mm left.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If

        ' Val returns 0 for an empty or non-numeric DATEprint, and then the date prefix is dropped
        ' and only the version text is printed.
        If Val(DATEprint) = 0 Then
            W = "/" & "耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /" & "耐震Check5 " & VERSION & "/"
        End If

        ' The version line uses 8 pt in the proportional variant of the chosen face. The Gothic
        ' setting maps to proportional Gothic, and any other InsatuFont maps to proportional
        ' Mincho.
        mysize1 = 8
        myFont.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            myFont = New Font("ＭＳ Ｐゴシック", mysize1, FontStyle.Regular)
        Else
            myFont = New Font("ＭＳ Ｐ明朝", mysize1, FontStyle.Regular)
        End If
        TIP_LEFT = PLeft
        ' The version line sits 10 mm above PTop, on the same row that the top-right page number
        ' uses later.
        TIP_TOP = PTop - 10
        g.DrawString(W, myFont, Brushes.Black, TIP_LEFT, TIP_TOP)

        myFont.Dispose()
        ' The applicant line switches back to InsatuFont itself, still at 8 pt because mysize1 is
        ' unchanged.
        myFont = New Font(InsatuFont, mysize1, FontStyle.Regular)
        '2012-01-20
        If SindanNaiyoChk = 0 Then
            ' SindanNaiyoChk 0 prints only the applicant name from EhimeSyosiki(3). Values 1 to 5
            ' append a stage label: before retrofit, after retrofit, at diagnosis, at retrofit
            ' diagnosis, or at completion of retrofit work.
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
        TIP_LEFT = PLeft
        ' This line sits 7 mm above PTop, which is 3 mm below the version line.
        TIP_TOP = PTop - 7
        g.DrawString(W, myFont, Brushes.Black, TIP_LEFT, TIP_TOP)

        Dim TIP_SIZE As SizeF
        Dim Scckw As String
        ' When PTypeChk is already 1, this block is skipped and the value 1 carries into the
        ' stamping decision below. Any other value is recomputed here.
        If PTypeChk <> 1 Then
            ' If either helper executable sits next to the application, the work-file route is
            ' taken; otherwise the stored-settings route at the Else branch is used.
            If Dir(Application.StartupPath & "\" & "Ta5HspCk2" & ".exe", VB.FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\" & "Ta5HspCk1" & ".exe", VB.FileAttribute.Normal) <> "" Then
                ' Without the work file in TempPath, the page is treated as not accepted (PTypeChk
                ' = 1).
                If (Dir(TempPath & "Ta5work.DAT", VB.FileAttribute.Normal) <> "") Then
                    fileNO = FreeFile()
                    ' The work file is read as three lines in order: kind, USBID and start time.
                    ' Under Option Strict Off the third line is converted implicitly to Date, so
                    ' text that is not a date raises a conversion error here.
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    '種類
                    line1 = LineInput(fileNO)
                    'USBID
                    USBID = LineInput(fileNO)
                    '日付
                    startTime = LineInput(fileNO)

                    ' The file is closed before the process scan so it is not held open while
                    ' looping.
                    FileClose(fileNO)
                    ' The kind text chooses which process to look for: the general diagnosis
                    ' (一般耐震診断) looks for Ta5HspCk1, and the detailed diagnosis (精密耐震診断) looks for
                    ' Ta5HspCk2. Any other kind gives 1.
                    If line1 = "一般耐震診断" Then
                        ' The scan stops at the first process whose name matches exactly. Only
                        ' that process's existence matters; its other properties are not read.
                        For Each P In System.Diagnostics.Process.GetProcesses()
                            '他プロセスのプロセス名を調べ、該当の他プロセスが起動中か調べる 
                            If P.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries between Datechk
                                ' and startTime, so an absolute value below 1 means both fall on
                                ' the same date. For example, 09:00 and 23:00 on one day give 0,
                                ' but 23:59 and 00:01 the next day give 1, which results in
                                ' PTypeChk = 1.
                                If Math.Abs(DateDiff("d", Datechk, startTime)) < 1 Then '##初回起動日
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                ' Jumping to the label skips the fallback assignment that follows
                                ' the loop.
                                GoTo PTypeChkJump1
                            Else
                            End If
                        Next P
                        ' This line is reached only when no running process had the wanted name.
                        PTypeChk = 1
PTypeChkJump1:
                    ElseIf line1 = "精密耐震診断" Then
                        ' This mirrors the general-diagnosis scan, but for Ta5HspCk2 and its own
                        ' accepted value.
                        For Each P In System.Diagnostics.Process.GetProcesses()
                            '他プロセスのプロセス名を調べ、該当の他プロセスが起動中か調べる 
                            If P.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, startTime)) < 1 Then '初回起動日
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo PTypeChkJump2
                            Else
                            End If
                        Next P
                        PTypeChk = 1
PTypeChkJump2:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                Dim dat() As Byte
                Dim LmyKey As Microsoft.Win32.RegistryKey
                ' PASSWORD1 is stored as Base64 of UTF-8 text under the RG1REED/RG2REED/RG3REED
                ' setting and is decoded on the next two lines. When the setting is empty, the
                ' form is asked to close.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()

                dat = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(dat)

                ' PASSWORD3 is optional; it is decoded only when present and otherwise stays
                ' empty.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    dat = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(dat)
                End If
                ' Time_PASSWORD(0) is assembled from the settings Ktsc01 to Ktsc04 in order. Each
                ' value contributes only if it is exactly 4 characters long, and then Mid takes
                ' TegWbb characters starting at position TegWbb. Values of any other length are
                ' skipped, so the result can be shorter or empty.
                Time_PASSWORD(0) = ""
                Scckw = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(Scckw) = 4 Then
                    Time_PASSWORD(0) = Mid(Scckw, TegWbb, TegWbb)
                End If
                Scckw = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(Scckw) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Scckw, TegWbb, TegWbb)
                End If
                Scckw = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(Scckw) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Scckw, TegWbb, TegWbb)
                End If
                Scckw = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(Scckw) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Scckw, TegWbb, TegWbb)
                End If
                ' Time_PASSWORD(3) is built the same way from ProNo01 to ProNo04 under the
                ' current-user subkey abkTaPw. If the subkey is missing, it stays empty.
                Time_PASSWORD(3) = ""
                LmyKey = Microsoft.Win32.Registry.CurrentUser
                LmyKey = LmyKey.OpenSubKey(abkTaPw)
                If LmyKey Is Nothing Then       'KEYがない
                Else
                    ' A missing value comes back as Nothing, and Len(Nothing) is 0, so that piece
                    ' is skipped instead of failing.
                    Scckw = LmyKey.GetValue("ProNo01")
                    If Len(Scckw) = 4 Then
                        Time_PASSWORD(3) = Mid(Scckw, TegWbb, TegWbb)
                    End If
                    Scckw = LmyKey.GetValue("ProNo02")
                    If Len(Scckw) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Scckw, TegWbb, TegWbb)
                    End If
                    Scckw = LmyKey.GetValue("ProNo03")
                    If Len(Scckw) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Scckw, TegWbb, TegWbb)
                    End If
                    Scckw = LmyKey.GetValue("ProNo04")
                    If Len(Scckw) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Scckw, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is reset to 1 before PasswordCHK25 runs. Whatever that call leaves in
                ' PTypeChk is what the later stamping test sees.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK25()
                End If
            End If
        End If

        ''２号平面図
        If HeimenBairitu = 1.4 Then
            ' In the wide layout (HeimenBairitu 1.4), a page counts as accepted when PTypeChk is
            ' 859746225 or 759746315. It also counts when PTypeChk is 859746220 or 759746300, but
            ' only if TaiShindan is 1.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                ' An accepted value is verified again here, right before the stamping decision.
                ' This repeats the earlier work-file or stored-settings logic, using labels 3/4
                ' and PasswordCHK26.
                If Dir(Application.StartupPath & "\" & "Ta5HspCk2" & ".exe", VB.FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\" & "Ta5HspCk1" & ".exe", VB.FileAttribute.Normal) <> "" Then
                    If (Dir(TempPath & "Ta5work.DAT", VB.FileAttribute.Normal) <> "") Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        '種類
                        line1 = LineInput(fileNO)
                        'USBID
                        USBID = LineInput(fileNO)
                        '日付
                        startTime = LineInput(fileNO)

                        FileClose(fileNO)
                        If line1 = "一般耐震診断" Then
                            For Each P In System.Diagnostics.Process.GetProcesses()
                                '他プロセスのプロセス名を調べ、該当の他プロセスが起動中か調べる 
                                If P.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, startTime)) < 1 Then '##初回起動日
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo PTypeChkJump3
                                Else
                                End If
                            Next P
                            PTypeChk = 1
PTypeChkJump3:
                        ElseIf line1 = "精密耐震診断" Then
                            For Each P In System.Diagnostics.Process.GetProcesses()
                                '他プロセスのプロセス名を調べ、該当の他プロセスが起動中か調べる 
                                If P.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, startTime)) < 1 Then '初回起動日
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo PTypeChkJump4
                                Else
                                End If
                            Next P
                            PTypeChk = 1
PTypeChkJump4:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    Dim dat() As Byte
                    Dim LmyKey As Microsoft.Win32.RegistryKey
                    ' The stored-settings route repeats the earlier decoding and assembly steps
                    ' unchanged, except for the final check routine.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then Me.Close()

                    dat = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(dat)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        dat = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(dat)
                    End If
                    Time_PASSWORD(0) = ""
                    Scckw = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(Scckw) = 4 Then
                        Time_PASSWORD(0) = Mid(Scckw, TegWbb, TegWbb)
                    End If
                    Scckw = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(Scckw) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Scckw, TegWbb, TegWbb)
                    End If
                    Scckw = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(Scckw) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Scckw, TegWbb, TegWbb)
                    End If
                    Scckw = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(Scckw) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Scckw, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""
                    LmyKey = Microsoft.Win32.Registry.CurrentUser
                    LmyKey = LmyKey.OpenSubKey(abkTaPw)
                    If LmyKey Is Nothing Then       'KEYがない
                    Else
                        Scckw = LmyKey.GetValue("ProNo01")
                        If Len(Scckw) = 4 Then
                            Time_PASSWORD(3) = Mid(Scckw, TegWbb, TegWbb)
                        End If
                        Scckw = LmyKey.GetValue("ProNo02")
                        If Len(Scckw) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Scckw, TegWbb, TegWbb)
                        End If
                        Scckw = LmyKey.GetValue("ProNo03")
                        If Len(Scckw) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Scckw, TegWbb, TegWbb)
                        End If
                        Scckw = LmyKey.GetValue("ProNo04")
                        If Len(Scckw) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Scckw, TegWbb, TegWbb)
                        End If
                    End If
                    ' This is reset to 1 again so that only PasswordCHK26 can restore an accepted
                    ' value.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK26()
                    End If
                End If
                ' The empty Then branch means an accepted page draws no stamp and leaves the
                ' markers at zero.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                Else
                    ' The stamp is 72 pt bold Gothic text, two "trial version" words separated by
                    ' full-width spaces. It is measured with a 5000 mm layout width so the string
                    ' never wraps.
                    mysize1 = 72
                    myFont.Dispose()
                    myFont = New Font("ＭＳ ゴシック", mysize1, FontStyle.Bold)
                    W = "体験版" & "　　　" & "体験版"
                    TIP_SIZE = g.MeasureString(W, myFont, 5000, sf)
                    ' Each copy is centred horizontally on x = 205 mm and vertically on PTop + 40,
                    ' 90, 140, 190 and 240. For example, with PTop 12 and a text height h, the
                    ' first copy's top is 52 - h/2.
                    TIP_LEFT = 205 - (TIP_SIZE.Width / 2)
                    TIP_TOP = PTop + 40 - (TIP_SIZE.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)
                    TIP_LEFT = 205 - (TIP_SIZE.Width / 2)
                    TIP_TOP = PTop + 90 - (TIP_SIZE.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)
                    ' Siyoban5 records the stamp text once the page has been stamped.
                    Siyoban5 = W
                    TIP_LEFT = 205 - (TIP_SIZE.Width / 2)
                    TIP_TOP = PTop + 140 - (TIP_SIZE.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)
                    TIP_LEFT = 205 - (TIP_SIZE.Width / 2)
                    TIP_TOP = PTop + 190 - (TIP_SIZE.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)
                    TIP_LEFT = 205 - (TIP_SIZE.Width / 2)
                    TIP_TOP = PTop + 240 - (TIP_SIZE.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)

                    ' These fixed values are written only on stamped pages, in contrast to the
                    ' zeros set at the start.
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
                ' This branch handles a page whose PTypeChk was not accepted to begin with. It is
                ' stamped directly, with no re-check.
                mysize1 = 72
                myFont.Dispose()
                myFont = New Font("ＭＳ ゴシック", mysize1, FontStyle.Bold)
                W = "体験版" & "　　　" & "体験版"
                TIP_SIZE = g.MeasureString(W, myFont, 5000, sf)
                TIP_LEFT = 205 - (TIP_SIZE.Width / 2)
                TIP_TOP = PTop + 40 - (TIP_SIZE.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)
                TIP_LEFT = 205 - (TIP_SIZE.Width / 2)
                TIP_TOP = PTop + 90 - (TIP_SIZE.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)
                TIP_LEFT = 205 - (TIP_SIZE.Width / 2)
                TIP_TOP = PTop + 140 - (TIP_SIZE.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)
                Siyoban5 = W
                TIP_LEFT = 205 - (TIP_SIZE.Width / 2)
                TIP_TOP = PTop + 190 - (TIP_SIZE.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)
                TIP_LEFT = 205 - (TIP_SIZE.Width / 2)
                TIP_TOP = PTop + 240 - (TIP_SIZE.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)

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
            ' The narrow layout follows the same decision path as the wide one, but uses
            ' PasswordCHK27, a single-word stamp and a different centre line.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                If Dir(Application.StartupPath & "\" & "Ta5HspCk2" & ".exe", VB.FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\" & "Ta5HspCk1" & ".exe", VB.FileAttribute.Normal) <> "" Then
                    If (Dir(TempPath & "Ta5work.DAT", VB.FileAttribute.Normal) <> "") Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        '種類
                        line1 = LineInput(fileNO)
                        'USBID
                        USBID = LineInput(fileNO)
                        '日付
                        startTime = LineInput(fileNO)

                        FileClose(fileNO)
                        If line1 = "一般耐震診断" Then
                            ' This is the same first-match process scan, with labels 5/6 skipping
                            ' the fallback assignments.
                            For Each P In System.Diagnostics.Process.GetProcesses()
                                '他プロセスのプロセス名を調べ、該当の他プロセスが起動中か調べる 
                                If P.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, startTime)) < 1 Then '##初回起動日
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo PTypeChkJump5
                                Else
                                End If
                            Next P
                            PTypeChk = 1
PTypeChkJump5:
                        ElseIf line1 = "精密耐震診断" Then
                            For Each P In System.Diagnostics.Process.GetProcesses()
                                '他プロセスのプロセス名を調べ、該当の他プロセスが起動中か調べる 
                                If P.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, startTime)) < 1 Then '初回起動日
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo PTypeChkJump6
                                Else
                                End If
                            Next P
                            PTypeChk = 1
PTypeChkJump6:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    Dim dat() As Byte
                    Dim LmyKey As Microsoft.Win32.RegistryKey
                    ' The settings are read and decoded exactly as in the two earlier copies of
                    ' this route.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then Me.Close()

                    dat = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(dat)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        dat = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(dat)
                    End If
                    Time_PASSWORD(0) = ""
                    Scckw = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(Scckw) = 4 Then
                        Time_PASSWORD(0) = Mid(Scckw, TegWbb, TegWbb)
                    End If
                    Scckw = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(Scckw) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Scckw, TegWbb, TegWbb)
                    End If
                    Scckw = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(Scckw) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Scckw, TegWbb, TegWbb)
                    End If
                    Scckw = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(Scckw) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Scckw, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""
                    LmyKey = Microsoft.Win32.Registry.CurrentUser
                    LmyKey = LmyKey.OpenSubKey(abkTaPw)
                    If LmyKey Is Nothing Then       'KEYがない
                    Else
                        Scckw = LmyKey.GetValue("ProNo01")
                        If Len(Scckw) = 4 Then
                            Time_PASSWORD(3) = Mid(Scckw, TegWbb, TegWbb)
                        End If
                        Scckw = LmyKey.GetValue("ProNo02")
                        If Len(Scckw) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Scckw, TegWbb, TegWbb)
                        End If
                        Scckw = LmyKey.GetValue("ProNo03")
                        If Len(Scckw) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Scckw, TegWbb, TegWbb)
                        End If
                        Scckw = LmyKey.GetValue("ProNo04")
                        If Len(Scckw) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Scckw, TegWbb, TegWbb)
                        End If
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK27()
                    End If
                End If
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                Else
                    mysize1 = 72
                    myFont.Dispose()
                    myFont = New Font("ＭＳ ゴシック", mysize1, FontStyle.Bold)
                    ' The narrow page stamps one "trial version" word instead of two, measured the
                    ' same way.
                    W = "体験版"
                    TIP_SIZE = g.MeasureString(W, myFont, 5000, sf)
                    ' The narrow stamp is centred on x = 105 mm, against 205 mm in the wide
                    ' layout, with the same five vertical rows.
                    TIP_LEFT = 105 - (TIP_SIZE.Width / 2)
                    TIP_TOP = PTop + 40 - (TIP_SIZE.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)
                    ' As in the wide layout, Siyoban5 gets the stamp text.
                    Siyoban5 = W
                    TIP_LEFT = 105 - (TIP_SIZE.Width / 2)
                    TIP_TOP = PTop + 90 - (TIP_SIZE.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)
                    TIP_LEFT = 105 - (TIP_SIZE.Width / 2)
                    TIP_TOP = PTop + 140 - (TIP_SIZE.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)
                    TIP_LEFT = 105 - (TIP_SIZE.Width / 2)
                    TIP_TOP = PTop + 190 - (TIP_SIZE.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)
                    TIP_LEFT = 105 - (TIP_SIZE.Width / 2)
                    TIP_TOP = PTop + 240 - (TIP_SIZE.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)

                    ' These are the same marker values as the wide layout writes.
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
                ' An unaccepted narrow page is stamped without any re-check.
                mysize1 = 72
                myFont.Dispose()
                myFont = New Font("ＭＳ ゴシック", mysize1, FontStyle.Bold)
                W = "体験版"
                TIP_SIZE = g.MeasureString(W, myFont, 5000, sf)
                TIP_LEFT = 105 - (TIP_SIZE.Width / 2)
                TIP_TOP = PTop + 40 - (TIP_SIZE.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)
                TIP_LEFT = 105 - (TIP_SIZE.Width / 2)
                TIP_TOP = PTop + 90 - (TIP_SIZE.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)
                Siyoban5 = W
                TIP_LEFT = 105 - (TIP_SIZE.Width / 2)
                TIP_TOP = PTop + 140 - (TIP_SIZE.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)
                TIP_LEFT = 105 - (TIP_SIZE.Width / 2)
                TIP_TOP = PTop + 190 - (TIP_SIZE.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)
                TIP_LEFT = 105 - (TIP_SIZE.Width / 2)
                TIP_TOP = PTop + 240 - (TIP_SIZE.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, TIP_LEFT, TIP_TOP)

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

        '平面図文字
        mysize1 = 10.5
        ' The page number uses InsatuFont at 10.5 pt.
        myFont.Dispose()
        myFont = New Font(InsatuFont, mysize1, FontStyle.Regular)
        '頁
        If Checkページ印刷.Checked = True Then
            ' Plan pages (INSATUNO 31) jump to PageKiroku(5) + 1 only when that exceeds the
            ' running PrintMaisu. For example, PageKiroku(5) = 4 with PrintMaisu = 3 prints "- 5"
            ' and sets PrintMaisu to 5, and the increment below then makes it 6.
            If (INSATUNO = 31 And Check平面図.Checked = True) And (PageKiroku(5) + 1) > 0 And (PageKiroku(5) + 1) > PrintMaisu Then
                W = "- " & (PageKiroku(5) + 1)
                PrintMaisu = (PageKiroku(5) + 1)
            ElseIf (INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True) And (PageKiroku(17) + Kaidate + 1) > 0 And (PageKiroku(17) + Kaidate + 1) > PrintMaisu Then
                W = "- " & (PageKiroku(17) + Kaidate + 1)
                PrintMaisu = (PageKiroku(17) + Kaidate + 1)
            ElseIf (INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True) And (PageKiroku(17) + 1) > 0 And (PageKiroku(17) + 1) > PrintMaisu Then
                W = "- " & (PageKiroku(17) + 1)
                PrintMaisu = (PageKiroku(17) + 1)
            ElseIf Check表紙.Checked = True Then
                W = "- " & (PrintMaisu)
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " & (PrintMaisu)
            Else
                ' Otherwise the count is offset by the start number. For example, PrintMaisu 2
                ' with a start number of 10 prints "- 11".
                W = "- " & (PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1)
            End If
            ' PrintMaisu advances after every numbered page, so the next call continues from here.
            PrintMaisu = PrintMaisu + 1
            '头数
            If Check頁印刷中央下.Checked = True Then
                ' In the centred style, a trailing dash gives "- n -" and the text is centred on
                ' PLeft + 90 at scale 1, or on PLeft + 180 in any wider layout.
                W = W & " -"
                TIP_SIZE = g.MeasureString(W, myFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    TIP_LEFT = PLeft + 90 - (TIP_SIZE.Width / 2)
                Else
                    TIP_LEFT = PLeft + 180 - (TIP_SIZE.Width / 2)
                End If

                ' The text's bottom edge sits at PTop + 275, because its full height is subtracted
                ' from that line.
                TIP_TOP = PTop + 275 - (TIP_SIZE.Height)
                '文字列を描画する
                g.DrawString(W, myFont, Brushes.Black, TIP_LEFT, TIP_TOP)
            Else
                ' In the default style, the number is right-aligned to PLeft + 175, or to PLeft +
                ' 385 when HeimenBairitu is not 1, on the header row 10 mm above PTop.
                TIP_SIZE = g.MeasureString(W, myFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    TIP_LEFT = PLeft + 175 - (TIP_SIZE.Width)
                Else
                    TIP_LEFT = PLeft + 385 - (TIP_SIZE.Width)
                End If

                TIP_TOP = PTop - 10
                '文字列を描画する
                g.DrawString(W, myFont, Brushes.Black, TIP_LEFT, TIP_TOP)
            End If
        End If
        ' The last font created in any branch is released here, together with the pen and brush
        ' created at the start.
        myFont.Dispose()
        Pen.Dispose()
        SolidBrush.Dispose()
    End Sub
End Class
