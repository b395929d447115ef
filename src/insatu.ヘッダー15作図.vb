Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the shared header of a printed page in millimetres: a version line, the applicant
    ''' line, a silver 体験版 watermark when the value in PTypeChk does not pass the checks below, and
    ''' then the page number. It reads and writes form-level state (PLeft, PTop, W, PTypeChk,
    ''' Siyoban5, the PrintkakuninChk fields and PrintMaisu). PLeft and PTop stay set for the rest
    ''' of the page, and PrintMaisu advances by one on each call made while page numbering is on.
    ''' </summary>
    Private Sub ヘッダー15作図(ByVal g As Graphics)
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fntSize As Single = 9
        Dim myFont As New Font(InsatuFont, fntSize, FontStyle.Regular)

        Dim X1 As Single, Y1 As Single
        Dim Pentax As Process
        Dim KeyW As String

        Dim sf As New System.Drawing.StringFormat()


        ' The Do…Loop makes a single pass, because every path reaches the Exit Do at its bottom.
        ' The Exit Do statements inside let a passing recheck leave before any watermark is drawn
        ' and go straight to the page number.
        Do
            ' These markers and Siyoban5 are cleared on every call, so they hold the watermark
            ' values only when this call actually drew the watermark.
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

            ' All coordinates below are millimetres from the page origin, which is why the margins
            ' and offsets are small plain numbers.
            g.PageUnit = GraphicsUnit.Millimeter
            ' The printer's hard offset is subtracted so the printed margin stays near 20 mm. For
            ' example, PrOffsetX = 3 gives PLeft = 17, and any offset of 5 or more yields PLeft
            ' 15.
            If PrOffsetX <= 5 Then
                PLeft = 20 - PrOffsetX
            Else
                PLeft = 15
            End If
            ' The top follows the same rule: PrOffsetY = 2 gives PTop = 13, and any offset above 5
            ' gives PTop 10.
            If PrOffsetY <= 5 Then
                PTop = 15 - PrOffsetY
            Else
                PTop = 10
            End If
            ' When the page number is centred at the bottom of the narrow layout, the whole header
            ' moves 4 mm to the left.
            If Check頁印刷中央下.Checked And HeimenBairitu = 1 Then
                PLeft = PLeft - 4
            End If
            ' Val returns 0 for an empty or non-numeric DATEprint, so the date prefix appears only
            ' when DATEprint starts with a number.
            If Val(DATEprint) = 0 Then
                W = "/耐震Check5 " & VERSION & "/"
            Else
                W = DATEprint & "  /耐震Check5 " & VERSION & "/"
            End If
            fntSize = 8
            ' The previous font is disposed before each replacement so no font handle is left
            ' open; the same pattern repeats at every size change below.
            myFont.Dispose()
            ' The version line uses a proportional font. The Gothic print font maps to its P
            ' variant, and every other print font falls back to proportional Mincho.
            If InsatuFont = "ＭＳ ゴシック" Then
                myFont = New Font("ＭＳ Ｐゴシック", fntSize, FontStyle.Regular)
            Else
                myFont = New Font("ＭＳ Ｐ明朝", fntSize, FontStyle.Regular)
            End If
            X1 = PLeft
            ' The version line sits 10 mm above PTop, inside the top margin; a right-aligned page
            ' number is drawn at the same height.
            Y1 = PTop - 10
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
            myFont.Dispose()
            ' Restores the user's print font, at 8 points, for the applicant line.
            myFont = New Font(InsatuFont, fntSize, FontStyle.Regular)

            ' SindanNaiyoChk values 0 to 5 choose the suffix after the name taken from
            ' EhimeSyosiki(3). For any other value no branch assigns W, so W still holds the
            ' version text, and that text is drawn again 3 mm lower.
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
            X1 = PLeft
            Y1 = PTop - 7
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
            ' The check runs only while PTypeChk is not 1. Once a check has ended at 1, later
            ' calls skip straight to the watermark decision with that value.
            If PTypeChk <> 1 Then

                ' If either helper executable sits beside the program, the key-file path is used;
                ' only when neither exists does the registry path run.
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                    ' Ta5work.DAT must hold three lines in order: the diagnosis type, the ID
                    ' stored in USBID, and a date. CDate throws if the third line is not a date,
                    ' and a missing file leaves PTypeChk at 1.
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        Dim ShindanType As String
                        Dim DATEkeyUSB As Date
                        ShindanType = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        DATEkeyUSB = CDate(LineInput(fileNO))
                        FileClose(fileNO)

                        ' PTypeChk starts at 1 and changes only if a process named for this
                        ' diagnosis type is running; the scan stops at the first such process.
                        If ShindanType = "一般耐震診断" Then
                            PTypeChk = 1
                            For Each Pentax In System.Diagnostics.Process.GetProcesses
                                If Pentax.ProcessName = "Ta5HspCk1" Then
                                    ' DateDiff with "d" counts calendar-day boundaries, so the
                                    ' test passes only when Datechk and the file's date fall on
                                    ' the same day. For example, 23:59 on one day and 00:01 on the
                                    ' next give 1 and fail.
                                    If Math.Abs(DateDiff("d", Datechk, DATEkeyUSB)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                End If
                            Next

                        ElseIf ShindanType = "精密耐震診断" Then
                            ' Same logic as the branch above, with the other process name and the
                            ' other result value.
                            PTypeChk = 1
                            For Each Pentax In System.Diagnostics.Process.GetProcesses
                                If Pentax.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, DATEkeyUSB)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                End If
                            Next

                        Else
                            ' Any other diagnosis type text leaves the value at 1.
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' Registry path: the stored setting is Base64 text that is decoded to a UTF-8
                    ' string.
                    Dim b() As Byte
                    Dim Registrykey1 As Microsoft.Win32.RegistryKey
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    ' Me.Close only asks the form to close, and this call keeps running. An empty
                    ' setting decodes to an empty string, so PASSWORD1 stays empty and
                    ' PasswordCHK13 is skipped below.
                    If PASSWORD1 = "" Then Me.Close()
                    b = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(b)
                    ' PASSWORD3 is optional; when empty it is kept as is rather than decoded.
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)

                    If PASSWORD3 = "" Then
                    Else
                        b = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(b)
                    End If

                    ' Time_PASSWORD(0) is built from up to four settings. Each adds Mid(KeyW,
                    ' TegWbb, TegWbb) only when the setting is exactly four characters, so a
                    ' missing or differently sized setting adds nothing and later parts move
                    ' forward.
                    Time_PASSWORD(0) = ""
                    'ProgramNO取り込み
                    KeyW = GetSetting("MineLix", "Settei", "Ktsc01")
                    If Len(KeyW) = 4 Then Time_PASSWORD(0) = Mid(KeyW, TegWbb, TegWbb)
                    KeyW = GetSetting("MineLix", "Settei", "Ktsc02")
                    If Len(KeyW) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyW, TegWbb, TegWbb)
                    KeyW = GetSetting("MineLix", "Settei", "Ktsc03")
                    If Len(KeyW) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyW, TegWbb, TegWbb)
                    KeyW = GetSetting("MineLix", "Settei", "Ktsc04")
                    If Len(KeyW) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyW, TegWbb, TegWbb)

                    ' Time_PASSWORD(3) is built the same way from the ProNo values under the
                    ' abkTaPw key of HKEY_CURRENT_USER; it stays empty when that key is absent.
                    Time_PASSWORD(3) = ""

                    Registrykey1 = Microsoft.Win32.Registry.CurrentUser
                    Registrykey1 = Registrykey1.OpenSubKey(abkTaPw)
                    If Registrykey1 Is Nothing Then

                    Else
                        ' GetValue returns Nothing for a missing value, and Len of Nothing is 0,
                        ' so the length test skips it.
                        KeyW = Registrykey1.GetValue("ProNo01")
                        If Len(KeyW) = 4 Then Time_PASSWORD(3) = Mid(KeyW, TegWbb, TegWbb)
                        KeyW = Registrykey1.GetValue("ProNo02")
                        If Len(KeyW) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyW, TegWbb, TegWbb)
                        KeyW = Registrykey1.GetValue("ProNo03")
                        If Len(KeyW) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyW, TegWbb, TegWbb)
                        KeyW = Registrykey1.GetValue("ProNo04")
                        If Len(KeyW) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyW, TegWbb, TegWbb)


                    End If
                    ' PTypeChk is set to 1 just before PasswordCHK13, so within this method any
                    ' other value from here on comes from that call.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then PasswordCHK13() 'Pro№・不備調査込みチェック
                End If
            End If

            ' HeimenBairitu = 1.4 selects the wide page, where the watermark is centred at 205 mm
            ' and doubled in each row. Every other value uses the narrow centre at 105 mm.
            If HeimenBairitu = 1.4 Then
                ' These four values are the ones this method treats as passing. The two ending in
                ' 220 and 300 pass only when TaiShindan is 1.
                If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or
                  ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                    ' A value that already passed is checked again here, using PasswordCHK14 on
                    ' the registry path, so each page is judged on a fresh result.
                    If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then

                        If Dir(TempPath & "Ta5work.DAT") <> "" Then
                            fileNO = FreeFile()
                            FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                            Dim ShindanType As String
                            Dim DATEkeyUSB As Date
                            ShindanType = LineInput(fileNO)
                            USBID = LineInput(fileNO)
                            DATEkeyUSB = CDate(LineInput(fileNO))
                            FileClose(fileNO)

                            If ShindanType = "一般耐震診断" Then
                                PTypeChk = 1
                                For Each Pentax In System.Diagnostics.Process.GetProcesses
                                    If Pentax.ProcessName = "Ta5HspCk1" Then
                                        If Math.Abs(DateDiff("d", Datechk, DATEkeyUSB)) < 1 Then
                                            PTypeChk = 859746220
                                        Else
                                            PTypeChk = 1
                                        End If
                                        Exit For
                                    End If
                                Next

                            ElseIf ShindanType = "精密耐震診断" Then
                                PTypeChk = 1
                                For Each Pentax In System.Diagnostics.Process.GetProcesses
                                    If Pentax.ProcessName = "Ta5HspCk2" Then
                                        If Math.Abs(DateDiff("d", Datechk, DATEkeyUSB)) < 1 Then
                                            PTypeChk = 859746225
                                        Else
                                            PTypeChk = 1
                                        End If
                                        Exit For
                                    End If
                                Next

                            Else
                                PTypeChk = 1
                            End If
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        Dim b() As Byte
                        Dim Registrykey1 As Microsoft.Win32.RegistryKey
                        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                        If PASSWORD1 = "" Then Me.Close()
                        b = System.Convert.FromBase64String(PASSWORD1)
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(b)
                        PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)

                        If PASSWORD3 = "" Then
                        Else
                            b = System.Convert.FromBase64String(PASSWORD3)
                            PASSWORD3 = System.Text.Encoding.UTF8.GetString(b)
                        End If

                        Time_PASSWORD(0) = ""
                        'ProgramNO取り込み
                        KeyW = GetSetting("MineLix", "Settei", "Ktsc01")
                        If Len(KeyW) = 4 Then Time_PASSWORD(0) = Mid(KeyW, TegWbb, TegWbb)
                        KeyW = GetSetting("MineLix", "Settei", "Ktsc02")
                        If Len(KeyW) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyW, TegWbb, TegWbb)
                        KeyW = GetSetting("MineLix", "Settei", "Ktsc03")
                        If Len(KeyW) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyW, TegWbb, TegWbb)
                        KeyW = GetSetting("MineLix", "Settei", "Ktsc04")
                        If Len(KeyW) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyW, TegWbb, TegWbb)

                        Time_PASSWORD(3) = ""

                        Registrykey1 = Microsoft.Win32.Registry.CurrentUser
                        Registrykey1 = Registrykey1.OpenSubKey(abkTaPw)
                        If Registrykey1 Is Nothing Then

                        Else
                            KeyW = Registrykey1.GetValue("ProNo01")
                            If Len(KeyW) = 4 Then Time_PASSWORD(3) = Mid(KeyW, TegWbb, TegWbb)
                            KeyW = Registrykey1.GetValue("ProNo02")
                            If Len(KeyW) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyW, TegWbb, TegWbb)
                            KeyW = Registrykey1.GetValue("ProNo03")
                            If Len(KeyW) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyW, TegWbb, TegWbb)
                            KeyW = Registrykey1.GetValue("ProNo04")
                            If Len(KeyW) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyW, TegWbb, TegWbb)


                        End If
                        PTypeChk = 1
                        If PASSWORD1 <> "" Then PasswordCHK14() 'Pro№・不備調査込みチェック
                    End If

                    ' Leaving the Do here skips the watermark and its markers, so Siyoban5 stays
                    ' empty and the markers stay 0 for this page.
                    If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or
                  ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then Exit Do

                    ' Reached only when the recheck did not pass. The watermark is 72-point bold
                    ' Gothic whatever print font was chosen.
                    fntSize = 72
                    myFont.Dispose()
                    myFont = New Font("ＭＳ ゴシック", fntSize, FontStyle.Bold)

                    W = "体験版　　　体験版"
                    ' MeasureString is given a 5000 mm width so the text never wraps and the size
                    ' measured is that of one line.
                    Dim stringSize3 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                    ' Each row is centred on x = 205 mm and on PTop plus 40, 90, 140, 190 and 240
                    ' mm, giving five rows 50 mm apart. With PTop 13, the first row's centre is at
                    ' 53 mm.
                    X1 = 205 - stringSize3.Width / 2
                    Y1 = PTop + 40 - stringSize3.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

                    X1 = 205 - stringSize3.Width / 2
                    Y1 = PTop + 90 - stringSize3.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

                    ' Siyoban5 records the watermark text only when a watermark is drawn; on a
                    ' passing path it keeps the empty string set at the top.
                    Siyoban5 = W

                    X1 = 205 - stringSize3.Width / 2
                    Y1 = PTop + 140 - stringSize3.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

                    X1 = 205 - stringSize3.Width / 2
                    Y1 = PTop + 190 - stringSize3.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

                    X1 = 205 - stringSize3.Width / 2
                    Y1 = PTop + 240 - stringSize3.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

                    ' These fixed values are set together whenever the watermark is drawn; on a
                    ' passing path they all remain 0.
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
                    ' Wide page whose value did not pass the first test: the watermark is drawn
                    ' directly, without a second check.
                    fntSize = 72
                    myFont.Dispose()
                    myFont = New Font("ＭＳ ゴシック", fntSize, FontStyle.Bold)

                    W = "体験版　　　体験版"
                    Dim stringSize3 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                    X1 = 205 - stringSize3.Width / 2
                    Y1 = PTop + 40 - stringSize3.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

                    X1 = 205 - stringSize3.Width / 2
                    Y1 = PTop + 90 - stringSize3.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

                    X1 = 205 - stringSize3.Width / 2
                    Y1 = PTop + 140 - stringSize3.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

                    Siyoban5 = W

                    X1 = 205 - stringSize3.Width / 2
                    Y1 = PTop + 190 - stringSize3.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

                    X1 = 205 - stringSize3.Width / 2
                    Y1 = PTop + 240 - stringSize3.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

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
            ElseIf (PTypeChk = 859746225 Or PTypeChk = 759746315) Or
                  ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                ' Narrow page with a passing value: it is rechecked in the same way, this time
                ' calling PasswordCHK15 on the registry path.
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then

                    'USBkey
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        Dim ShindanType As String
                        Dim DATEkeyUSB As Date
                        ShindanType = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        DATEkeyUSB = CDate(LineInput(fileNO))
                        FileClose(fileNO)

                        If ShindanType = "一般耐震診断" Then
                            PTypeChk = 1
                            For Each Pentax In System.Diagnostics.Process.GetProcesses
                                If Pentax.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, DATEkeyUSB)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                End If
                            Next

                        ElseIf ShindanType = "精密耐震診断" Then
                            PTypeChk = 1
                            For Each Pentax In System.Diagnostics.Process.GetProcesses
                                If Pentax.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, DATEkeyUSB)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                End If
                            Next

                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    Dim b() As Byte
                    Dim Registrykey1 As Microsoft.Win32.RegistryKey
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then Me.Close()
                    b = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(b)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)

                    If PASSWORD3 = "" Then
                    Else
                        b = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(b)
                    End If

                    Time_PASSWORD(0) = ""
                    'ProgramNO取り込み
                    KeyW = GetSetting("MineLix", "Settei", "Ktsc01")
                    If Len(KeyW) = 4 Then Time_PASSWORD(0) = Mid(KeyW, TegWbb, TegWbb)
                    KeyW = GetSetting("MineLix", "Settei", "Ktsc02")
                    If Len(KeyW) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyW, TegWbb, TegWbb)
                    KeyW = GetSetting("MineLix", "Settei", "Ktsc03")
                    If Len(KeyW) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyW, TegWbb, TegWbb)
                    KeyW = GetSetting("MineLix", "Settei", "Ktsc04")
                    If Len(KeyW) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyW, TegWbb, TegWbb)

                    Time_PASSWORD(3) = ""

                    Registrykey1 = Microsoft.Win32.Registry.CurrentUser
                    Registrykey1 = Registrykey1.OpenSubKey(abkTaPw)
                    If Registrykey1 Is Nothing Then

                    Else
                        KeyW = Registrykey1.GetValue("ProNo01")
                        If Len(KeyW) = 4 Then Time_PASSWORD(3) = Mid(KeyW, TegWbb, TegWbb)
                        KeyW = Registrykey1.GetValue("ProNo02")
                        If Len(KeyW) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyW, TegWbb, TegWbb)
                        KeyW = Registrykey1.GetValue("ProNo03")
                        If Len(KeyW) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyW, TegWbb, TegWbb)
                        KeyW = Registrykey1.GetValue("ProNo04")
                        If Len(KeyW) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyW, TegWbb, TegWbb)


                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then PasswordCHK15() 'Pro№・不備調査込みチェック
                End If

                ' As on the wide page, a passing recheck leaves the Do before any watermark is
                ' drawn.
                If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or
                      ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then Exit Do

                fntSize = 72
                myFont.Dispose()
                myFont = New Font("ＭＳ ゴシック", fntSize, FontStyle.Bold)

                ' The narrow page draws a single 体験版 per row, centred at x = 105 mm, using the
                ' same five row heights.
                W = "体験版"
                Dim stringSize4 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                X1 = 105 - stringSize4.Width / 2
                Y1 = PTop + 40 - stringSize4.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

                Siyoban5 = W

                X1 = 105 - stringSize4.Width / 2
                Y1 = PTop + 90 - stringSize4.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

                X1 = 105 - stringSize4.Width / 2
                Y1 = PTop + 140 - stringSize4.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

                X1 = 105 - stringSize4.Width / 2
                Y1 = PTop + 190 - stringSize4.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

                X1 = 105 - stringSize4.Width / 2
                Y1 = PTop + 240 - stringSize4.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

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
                ' Narrow page whose value did not pass: the watermark is drawn without a second
                ' check.
                fntSize = 72
                myFont.Dispose()
                myFont = New Font("ＭＳ ゴシック", fntSize, FontStyle.Bold)

                W = "体験版"
                Dim stringSize4 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                X1 = 105 - stringSize4.Width / 2
                Y1 = PTop + 40 - stringSize4.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

                X1 = 105 - stringSize4.Width / 2
                Y1 = PTop + 90 - stringSize4.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

                Siyoban5 = W

                X1 = 105 - stringSize4.Width / 2
                Y1 = PTop + 140 - stringSize4.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

                X1 = 105 - stringSize4.Width / 2
                Y1 = PTop + 190 - stringSize4.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

                X1 = 105 - stringSize4.Width / 2
                Y1 = PTop + 240 - stringSize4.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, X1, Y1)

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

            ' Ends the single pass, so the Loop line is never reached.
            Exit Do
        Loop

        ' The page number uses the print font at 10.5 points.
        fntSize = 10.5
        myFont.Dispose()
        myFont = New Font(InsatuFont, fntSize, FontStyle.Regular)

        ' Page numbering happens only when this box is ticked; otherwise PrintMaisu is left
        ' unchanged.
        If Checkページ印刷.Checked Then
            ' For print job 31 with the plan ticked, the number jumps to PageKiroku(5) + 1 when
            ' that is above PrintMaisu. For example, PageKiroku(5) = 7 and PrintMaisu = 3 give "-
            ' 8" and PrintMaisu 8, which the increment below makes 9. A lower value keeps normal
            ' counting.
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
                ' With a cover page the counter is printed as is. Without one, a positive start
                ' number offsets it: PrintMaisu 2 and start 10 give "- 11".
                If Check表紙.Checked Then
                    W = "- " & PrintMaisu
                Else
                    ' Val followed by Fix truncates the start-number text, so "3.7" becomes 3 and
                    ' non-numeric text becomes 0, which falls back to the plain counter.
                    If Fix(Val((Text印刷開始番号.Text))) <= 0 Then
                        W = "- " & PrintMaisu
                    Else
                        W = "- " & PrintMaisu + Fix(Val((Text印刷開始番号.Text))) - 1
                    End If
                End If
            End If
            ' The increment comes after the label is built, so the next call prints the following
            ' number.
            PrintMaisu = PrintMaisu + 1
            If Check頁印刷中央下.Checked Then
                ' A centred number gets a trailing " -" to read "- n -"; a right-aligned one keeps
                ' only the leading dash.
                W = W & " -"
                Dim stringSize = g.MeasureString(W, myFont, 1000, sf)
                ' Only HeimenBairitu exactly 1 uses the narrow positions here. Any other value
                ' takes the wide ones, while the watermark above uses the wide layout only for
                ' 1.4.
                If HeimenBairitu = 1 Then
                    ' Centres the label on PLeft + 90 mm (180 mm on the wide page) and puts its
                    ' bottom edge at PTop + 275 mm.
                    X1 = PLeft + 90 - stringSize.Width / 2
                Else
                    X1 = PLeft + 180 - stringSize.Width / 2
                End If
                Y1 = PTop + 275 - stringSize.Height
                g.DrawString(W, myFont, Brushes.Black, X1, Y1)
            Else
                Dim stringSize2 = g.MeasureString(W, myFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    ' Right-aligns the label so its right edge sits at PLeft + 175 mm (385 mm on
                    ' the wide page), at the same height as the version line.
                    X1 = PLeft + 175 - stringSize2.Width
                Else
                    X1 = PLeft + 385 - stringSize2.Width
                End If
                Y1 = PTop - 10
                g.DrawString(W, myFont, Brushes.Black, X1, Y1)
            End If
        End If

        ' Only objects created in this method are disposed. The stock Brushes.Black and
        ' Brushes.Silver used for drawing are shared and are left alone.
        myFont.Dispose()
        myBrush.Dispose()
        myPen.Dispose()
    End Sub

End Class
