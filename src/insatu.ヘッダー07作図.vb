Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the fixed header of one printed page onto g in millimetres. It prints a version/date
    ''' line and an applicant line near the top margin. It then works out the licence state held in
    ''' PTypeChk and overlays large silver watermark rows when that state is not one of the accepted
    ''' values. Last, it prints the running page number. It reads and writes class-level state:
    ''' PLeft, PTop, W, PrintMaisu, PTypeChk, USBID, the password fields, Siyoban5 and the
    ''' PrintkakuninChk fields. Callers should therefore read those fields only after the call
    ''' returns.
    ''' </summary>
    Private Sub ヘッダー07作図(ByVal g As System.Drawing.Graphics)

        Dim myPen As System.Drawing.Pen
        Dim myBrush As System.Drawing.SolidBrush
        myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        myBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim PrintFont As Single = 9
        Dim f As Font
        ' Each time f is reassigned, the previous Font is disposed first, so only one Font object
        ' is live at a time. The last one is released at the end of the method.
        f = New Font(InsatuFont, PrintFont, FontStyle.Regular)
        Dim px, py As Single
        Dim sf As New System.Drawing.StringFormat
        ' Every call clears these markers and Siyoban5. They get nonzero values again only on the
        ' watermark paths below, so after the call they describe this page alone.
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
        ' Every px, py, margin and offset below is in millimetres because of this unit setting.
        g.PageUnit = Drawing.GraphicsUnit.Millimeter
        ' The margin keeps printer offset plus margin at 20 mm when the offset is small. For
        ' example, PrOffsetX = 3 gives PLeft = 17; any offset above 5 gives a flat 15. The top
        ' margin below works the same way against 15 and 10: PrOffsetY = 4 gives PTop = 11.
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

        ' Centring the page number at the bottom moves every PLeft-based position 4 mm left. The
        ' watermark rows use absolute x positions and do not move.
        If Check頁印刷中央下.Checked = True Then
            PLeft -= 4
        End If

        ' Val returns 0 for an empty or non-numeric DATEprint. In that case only the version tag
        ' is printed, without a date prefix.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  " & "/耐震Check5 " & VERSION & "/"
        End If

        PrintFont = 8
        f.Dispose()
        ' The 8 pt version line uses a proportional face. It picks proportional gothic when the
        ' chosen print font is the fixed-pitch gothic, and proportional mincho for any other
        ' InsatuFont.
        If InsatuFont = "ＭＳ ゴシック" Then
            f = New Font("ＭＳ Ｐゴシック", PrintFont, FontStyle.Regular)
        Else
            f = New Font("ＭＳ Ｐ明朝", PrintFont, FontStyle.Regular)
        End If
        px = PLeft
        py = PTop - 10
        g.DrawString(W, f, Brushes.Black, px, py)

        f.Dispose()
        ' PrintFont is still 8 here, so the applicant line uses the user's chosen face at 8 pt.
        f = New Font(InsatuFont, PrintFont, FontStyle.Regular)
        ' SindanNaiyoChk values 0 to 5 choose the stage suffix after the applicant's name. Any
        ' other value leaves W holding the version text from above.
        If SindanNaiyoChk = 0 Then
            W = "診断申込者：" + EhimeSyosiki(3) + "様"
        ElseIf SindanNaiyoChk = 1 Then
            W = "診断申込者：" + EhimeSyosiki(3) + "様" + "　　改修補強前"
        ElseIf SindanNaiyoChk = 2 Then
            W = "診断申込者：" + EhimeSyosiki(3) + "様" + "　　改修補強後"
        ElseIf SindanNaiyoChk = 3 Then
            W = "診断申込者：" + EhimeSyosiki(3) + "様" + "　　耐震診断時"
        ElseIf SindanNaiyoChk = 4 Then
            W = "診断申込者：" + EhimeSyosiki(3) + "様" + "　　改修耐震診断時"
        ElseIf SindanNaiyoChk = 5 Then
            W = "診断申込者：" + EhimeSyosiki(3) + "様" + "　　改修工事完了時"
        End If
        px = PLeft
        py = PTop - 7
        g.DrawString(W, f, Brushes.Black, px, py)
        Dim sizef As SizeF
        ' The licence check runs only when PTypeChk is not already 1. If either helper executable
        ' sits next to the application, the state comes from the temporary work file plus a
        ' running helper process. Otherwise it comes from stored settings and PasswordCHK27. Every
        ' outcome that does not reach an accepted value leaves PTypeChk = 1.
        If PTypeChk <> 1 Then '' 時間ロック
            If Dir$(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir$(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                If Dir$(TempPath & "Ta5work.DAT") <> "" Then
                    Dim 申込種別 As String
                    ' The work file must hold three lines in order: application type, USBID (kept
                    ' in the shared field) and a date. A third line that cannot convert to Date
                    ' makes the assignment throw.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    申込種別 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim PassWorkDate As Date
                    PassWorkDate = LineInput(fileNO)

                    FileClose(fileNO)
                    ' The application type string picks which helper process name to look for and
                    ' which accepted PTypeChk value it can grant. Any other type falls to 1.
                    If 申込種別 = "一般耐震診断" Then
                        Dim myProcesses() As Process = Process.GetProcesses
                        ' Each non-matching process sets PTypeChk to 1, and a match decides and
                        ' then exits. So the result depends only on whether a process of that name
                        ' is running. The date test passes only when DateDiff counts zero day
                        ' boundaries between Datechk and the file date, i.e. the same calendar
                        ' day; one day apart gives 1 and fails.
                        For Each myProcess As Process In myProcesses
                            If myProcess.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, PassWorkDate)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                Exit For
                            Else
                                PTypeChk = 1
                            End If
                        Next
                    ElseIf 申込種別 = "精密耐震診断" Then
                        Dim myProcesses() As Process = Process.GetProcesses
                        For Each myProcess As Process In myProcesses
                            If myProcess.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, PassWorkDate)) < 1 Then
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
                        PTypeChk = 1 '' 時間ロック
                    End If

                Else
                    PTypeChk = 1 '' 時間ロック
                End If
            Else
                ' This W is local to the branch, so it does not overwrite the header text held in
                ' the class-level W. Both stored values are Base64 text decoded as UTF-8.
                ' FromBase64String throws a FormatException on text that is not valid Base64.
                Dim W As String
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim bytEncodedBuffer() As Byte
                bytEncodedBuffer = System.Convert.FromBase64String(PASSWORD1)
                'byteを文字列に変換
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytEncodedBuffer)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    bytEncodedBuffer = System.Convert.FromBase64String(PASSWORD3)
                    'byteを文字列に変換
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytEncodedBuffer)
                End If
                ' Four settings each contribute Mid(W, TegWbb, TegWbb) only when exactly four
                ' characters long. A missing or differently sized value is skipped, so the joined
                ' result can be shorter than four pieces. Mid returns fewer characters when start
                ' plus length runs past the fourth character.
                Time_PASSWORD(0) = ""
                W = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then
                    Time_PASSWORD(0) = Mid(W, TegWbb, TegWbb)
                End If
                W = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(W, TegWbb, TegWbb)
                End If
                W = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(W, TegWbb, TegWbb)
                End If
                W = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(W, TegWbb, TegWbb)
                End If
                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is built the same way from four values under the current-user
                ' subkey abkTaPw. If the subkey is absent it stays empty. A missing value comes
                ' back as Nothing, whose Len is 0, so it is skipped.
                Dim ParentKey As Microsoft.Win32.RegistryKey
                ParentKey = Microsoft.Win32.Registry.CurrentUser
                ParentKey = ParentKey.OpenSubKey(abkTaPw)
                If ParentKey Is Nothing Then
                Else
                    W = ParentKey.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD(3) = Mid(W, TegWbb, TegWbb)
                    End If
                    W = ParentKey.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(W, TegWbb, TegWbb)
                    End If
                    W = ParentKey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(W, TegWbb, TegWbb)
                    End If
                    W = ParentKey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(W, TegWbb, TegWbb)
                    End If

                End If
                ' PTypeChk is set to 1 before PasswordCHK27 runs. The page therefore counts as not
                ' accepted unless that routine assigns an accepted value.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK27()
                End If


            End If
        End If ''
        ' A multiplier of 1.4 selects the wider layout. Here the watermark is centred at x = 205
        ' instead of 105, and the page number is right-aligned at PLeft + 385.
        If HeimenBairitu = 1.4 Then
            ' The state counts as accepted for either of the first two values alone, or for either
            ' of the other two values only when TaiShindan = 1. If it is accepted, the same check
            ' runs again here using PasswordCHK28. If it is not, no recheck runs and the watermark
            ' follows.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                If Dir$(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir$(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                    If Dir$(TempPath & "Ta5work.DAT") <> "" Then
                        Dim 申込種別 As String
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        申込種別 = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Dim PassWorkDate As Date
                        PassWorkDate = LineInput(fileNO)

                        FileClose(fileNO)
                        If 申込種別 = "一般耐震診断" Then
                            Dim myProcesses() As Process = Process.GetProcesses
                            For Each myProcess As Process In myProcesses
                                If myProcess.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, PassWorkDate)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                Else
                                    PTypeChk = 1
                                End If
                            Next
                        ElseIf 申込種別 = "精密耐震診断" Then
                            Dim myProcesses() As Process = Process.GetProcesses
                            For Each myProcess As Process In myProcesses
                                If myProcess.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, PassWorkDate)) < 1 Then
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
                            PTypeChk = 1 '' 時間ロック
                        End If

                    Else
                        PTypeChk = 1 '' 時間ロック
                    End If
                Else
                    Dim W As String
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim bytEncodedBuffer() As Byte
                    bytEncodedBuffer = System.Convert.FromBase64String(PASSWORD1)
                    'byteを文字列に変換
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytEncodedBuffer)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        bytEncodedBuffer = System.Convert.FromBase64String(PASSWORD3)
                        'byteを文字列に変換
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytEncodedBuffer)
                    End If
                    Time_PASSWORD(0) = ""
                    W = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD(0) = Mid(W, TegWbb, TegWbb)
                    End If
                    W = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(W, TegWbb, TegWbb)
                    End If
                    W = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(W, TegWbb, TegWbb)
                    End If
                    W = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(W, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""
                    Dim ParentKey As Microsoft.Win32.RegistryKey
                    ParentKey = Microsoft.Win32.Registry.CurrentUser
                    ParentKey = ParentKey.OpenSubKey(abkTaPw)
                    If ParentKey Is Nothing Then
                    Else
                        W = ParentKey.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD(3) = Mid(W, TegWbb, TegWbb)
                        End If
                        W = ParentKey.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(W, TegWbb, TegWbb)
                        End If
                        W = ParentKey.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(W, TegWbb, TegWbb)
                        End If
                        W = ParentKey.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(W, TegWbb, TegWbb)
                        End If

                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK28()
                    End If


                End If
            End If ''

            ' The accepted case draws nothing. Only the not-accepted case overlays the watermark.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            Else

                '5個  40         -50=-10  90-50=40   140-50=90    190-50=140    240-50=190

                PrintFont = 72
                f.Dispose()
                f = New Font("ＭＳ ゴシック", PrintFont, FontStyle.Bold)
                W = "体験版" + "　　　" + "体験版"
                ' Measuring with a 5000-wide limit keeps the 72 pt text on one line. Each row is
                ' then centred on x = 205 and on its row height. For example, with PTop = 10 the
                ' first row is centred at y = 50, so its top is at 50 minus half the measured
                ' height.
                sizef = g.MeasureString(W, f, 5000, sf)
                px = 205 - (sizef.Width / 2)
                py = PTop + 40 - (sizef.Height / 2)
                g.DrawString(W, f, Brushes.Silver, px, py)
                px = 205 - (sizef.Width / 2)
                py = PTop + 90 - (sizef.Height / 2)
                g.DrawString(W, f, Brushes.Silver, px, py)
                ' Siyoban5 records the watermark text, telling the rest of the class that this
                ' page was printed with it.
                Siyoban5 = W
                px = 205 - (sizef.Width / 2)
                py = PTop + 140 - (sizef.Height / 2)
                g.DrawString(W, f, Brushes.Silver, px, py)
                px = 205 - (sizef.Width / 2)
                py = PTop + 190 - (sizef.Height / 2)
                g.DrawString(W, f, Brushes.Silver, px, py)
                px = 205 - (sizef.Width / 2)
                py = PTop + 240 - (sizef.Height / 2)
                g.DrawString(W, f, Brushes.Silver, px, py)
                ' On every watermark path these markers get the same fixed nonzero values. A page
                ' printed in the accepted state keeps all of them at 0 from the reset above.
                PrintkakuninChk5 = 12 '' 'エキスパンドメタル
                PrintkakuninChk3 = 47 '' 'ボード類図
                PrintkakuninChk6 = 63 ''鉄筋組図
                PrintkakuninChk4 = 88 ''立面図
                PrintkakuninChk9 = 42 ''軸組図
                PrintkakuninChk0 = 64 ''アーマ窓
                PrintkakuninChk2 = 35 ''断面図
                PrintkakuninChk7 = 57 ''筋かい詳細
                PrintkakuninChk8 = 19 ''平面図
                PrintkakuninChk1 = 98 ''すべて
            End If
        ElseIf PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            If Dir$(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir$(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                If Dir$(TempPath & "Ta5work.DAT") <> "" Then
                    Dim 申込種別 As String
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    申込種別 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim PassWorkDate As Date
                    PassWorkDate = LineInput(fileNO)

                    FileClose(fileNO)
                    If 申込種別 = "一般耐震診断" Then
                        Dim myProcesses() As Process = Process.GetProcesses
                        For Each myProcess As Process In myProcesses
                            If myProcess.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, PassWorkDate)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                Exit For
                            Else
                                PTypeChk = 1
                            End If
                        Next
                    ElseIf 申込種別 = "精密耐震診断" Then
                        Dim myProcesses() As Process = Process.GetProcesses
                        For Each myProcess As Process In myProcesses
                            If myProcess.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, PassWorkDate)) < 1 Then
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
                        PTypeChk = 1 '' 時間ロック
                    End If

                Else
                    PTypeChk = 1 '' 時間ロック
                End If
            Else
                Dim W As String
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim bytEncodedBuffer() As Byte
                bytEncodedBuffer = System.Convert.FromBase64String(PASSWORD1)
                'byteを文字列に変換
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytEncodedBuffer)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    bytEncodedBuffer = System.Convert.FromBase64String(PASSWORD3)
                    'byteを文字列に変換
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytEncodedBuffer)
                End If
                Time_PASSWORD(0) = ""
                W = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then
                    Time_PASSWORD(0) = Mid(W, TegWbb, TegWbb)
                End If
                W = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(W, TegWbb, TegWbb)
                End If
                W = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(W, TegWbb, TegWbb)
                End If
                W = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(W, TegWbb, TegWbb)
                End If
                Time_PASSWORD(3) = ""
                Dim ParentKey As Microsoft.Win32.RegistryKey
                ParentKey = Microsoft.Win32.Registry.CurrentUser
                ParentKey = ParentKey.OpenSubKey(abkTaPw)
                If ParentKey Is Nothing Then
                Else
                    W = ParentKey.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD(3) = Mid(W, TegWbb, TegWbb)
                    End If
                    W = ParentKey.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(W, TegWbb, TegWbb)
                    End If
                    W = ParentKey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(W, TegWbb, TegWbb)
                    End If
                    W = ParentKey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(W, TegWbb, TegWbb)
                    End If

                End If
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK29()
                End If


            End If

            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            Else
                f.Dispose()
                PrintFont = 72 : f = New Font("ＭＳ ゴシック", PrintFont, FontStyle.Bold)
                ' In the narrow layout the watermark is a single word in each of five rows 50 mm
                ' apart, centred on x = 105.
                W = "体験版"
                sizef = g.MeasureString(W, f, 5000, sf)
                px = 105 - (sizef.Width / 2)
                py = PTop + 40 - (sizef.Height / 2)
                g.DrawString(W, f, Brushes.Silver, px, py)
                Siyoban5 = W
                px = 105 - (sizef.Width / 2)
                py = PTop + 90 - (sizef.Height / 2)
                g.DrawString(W, f, Brushes.Silver, px, py)
                px = 105 - (sizef.Width / 2)
                py = PTop + 140 - (sizef.Height / 2)
                g.DrawString(W, f, Brushes.Silver, px, py)
                px = 105 - (sizef.Width / 2)
                py = PTop + 190 - (sizef.Height / 2)
                g.DrawString(W, f, Brushes.Silver, px, py)
                px = 105 - (sizef.Width / 2)
                py = PTop + 240 - (sizef.Height / 2)
                g.DrawString(W, f, Brushes.Silver, px, py)
                PrintkakuninChk5 = 12 '' 'エキスパンドメタル
                PrintkakuninChk3 = 47 '' 'ボード類図
                PrintkakuninChk6 = 63 ''鉄筋組図
                PrintkakuninChk4 = 88 ''立面図
                PrintkakuninChk9 = 42 ''軸組図
                PrintkakuninChk0 = 64 ''アーマ窓
                PrintkakuninChk2 = 35 ''断面図
                PrintkakuninChk7 = 57 ''筋かい詳細
                PrintkakuninChk8 = 19 ''平面図
                PrintkakuninChk1 = 98 ''すべて
            End If
        Else
            ' This path is reached when the multiplier is not 1.4 and the state was not accepted.
            ' The watermark is drawn with no recheck at all.
            f.Dispose()
            PrintFont = 72 : f = New Font("ＭＳ ゴシック", PrintFont, FontStyle.Bold)
            W = "体験版"
            sizef = g.MeasureString(W, f, 5000, sf)
            px = 105 - (sizef.Width / 2)
            py = PTop + 40 - (sizef.Height / 2)
            g.DrawString(W, f, Brushes.Silver, px, py)
            px = 105 - (sizef.Width / 2)
            py = PTop + 90 - (sizef.Height / 2)
            g.DrawString(W, f, Brushes.Silver, px, py)
            Siyoban5 = W
            px = 105 - (sizef.Width / 2)
            py = PTop + 140 - (sizef.Height / 2)
            g.DrawString(W, f, Brushes.Silver, px, py)
            px = 105 - (sizef.Width / 2)
            py = PTop + 190 - (sizef.Height / 2)
            g.DrawString(W, f, Brushes.Silver, px, py)
            px = 105 - (sizef.Width / 2)
            py = PTop + 240 - (sizef.Height / 2)
            g.DrawString(W, f, Brushes.Silver, px, py)
            PrintkakuninChk5 = 12 '' 'エキスパンドメタル
            PrintkakuninChk3 = 47 '' 'ボード類図
            PrintkakuninChk6 = 63 ''鉄筋組図
            PrintkakuninChk4 = 88 ''立面図
            PrintkakuninChk9 = 42 ''軸組図
            PrintkakuninChk0 = 64 ''アーマ窓
            PrintkakuninChk2 = 35 ''断面図
            PrintkakuninChk7 = 57 ''筋かい詳細
            PrintkakuninChk8 = 19 ''平面図
            PrintkakuninChk1 = 98 ''すべて
        End If

        ' The page number uses the chosen print face at 10.5 pt.
        PrintFont = 10.5
        f.Dispose()
        f = New Font(InsatuFont, PrintFont, FontStyle.Regular)
        If Checkページ印刷.Checked = True Then
            ' For print jobs 31 and 32, the number can jump forward to a recorded page count plus
            ' one, whenever that is larger than the running count. For example, PageKiroku(5) = 4
            ' and PrintMaisu = 3 print "- 5" and set PrintMaisu to 5. The increment below then
            ' makes it 6. For job 32 with the hardware list also checked, Kaidate is added to the
            ' recorded count.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + Kaidate + 1
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1
            ElseIf Check表紙.Checked = True Then
                ' With the cover page checked, the running count is printed unchanged.
                W = "- " & PrintMaisu
            Else
                ' Fix(Val(...)) truncates the start-number text, so "10.7" counts as 10. For
                ' example, a start of 10 with PrintMaisu = 3 prints "- 12". A start that is empty,
                ' non-numeric or not above zero prints the raw count.
                If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                    W = "- " & PrintMaisu
                Else
                    W = "- " & PrintMaisu - 1 + Fix(Val(Text印刷開始番号.Text))
                End If
            End If
            ' Every call that prints a number advances PrintMaisu by one, so each page must be
            ' drawn exactly once to keep the numbers in sequence.
            PrintMaisu = PrintMaisu + 1
            If Check頁印刷中央下.Checked = True Then
                ' The trailing dash makes the centred form read like "- 5 -".
                W = W & " -"
                sizef = g.MeasureString(W, f, 1000, sf)
                If HeimenBairitu = 1 Then
                    ' The number is centred horizontally at PLeft + 90 for multiplier 1, or at
                    ' PLeft + 180 for any other multiplier. Subtracting the height puts its bottom
                    ' edge at PTop + 275.
                    px = PLeft + 90 - (sizef.Width / 2)
                Else
                    px = PLeft + 180 - (sizef.Width / 2)
                End If
                py = PTop + 275 - sizef.Height
                g.DrawString(W, f, Brushes.Black, px, py)
            Else
                sizef = g.MeasureString(W, f, 1000, sf)
                If HeimenBairitu = 1 Then
                    ' Without centring, the number is right-aligned so its right edge meets PLeft
                    ' + 175 (or PLeft + 385 for other multipliers). It shares the PTop − 10 row
                    ' with the version line.
                    px = PLeft + 175 - sizef.Width
                Else
                    px = PLeft + 385 - sizef.Width
                End If
                py = PTop - 10
                g.DrawString(W, f, Brushes.Black, px, py)
            End If
        End If

        ' Only the objects created here are disposed. The Graphics object g stays with the caller.
        f.Dispose()
        myPen.Dispose()
        myBrush.Dispose()
    End Sub
End Class
