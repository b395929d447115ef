Partial Public Class insatu
    Inherits System.Windows.Forms.Form

#Region "ヘッダー43作図"
    ''' <summary>
    ''' Draws one page header in millimetres: a version and date line, the applicant line, a silver
    ''' trial watermark unless PTypeChk holds a licensed code, and, if chosen, a page number.
    ''' Control first jumps to the reset block at the end and then returns, so PrintkakuninChk0 to 9
    ''' and Siyoban5 start each call at zero and empty. PTypeChk, PrintMaisu, PLeft, PTop, W,
    ''' Siyoban5 and the PrintkakuninChk values are shared state that this method changes, and
    ''' PrintMaisu advances by one on every call that prints a page number.
    ''' </summary>
    Private Sub ヘッダー43作図(ByVal g As Graphics)

        Dim 枠の作図 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim ブラシの設定 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim フォントの設定 As Font

        'デフォルト９のサイズ  
        Dim フォントサイズ As Single = 9
        フォントの設定 = New Font(InsatuFont, フォントサイズ, FontStyle.Regular)

        ' The reset block sits after Exit Sub, so this jump runs it first. Its own GoTo then
        ' brings control back to LBL_printfont70, where the drawing starts.
        GoTo LBL_printfont80

' Drawing starts here once the reset block has run. The page unit is switched to millimetres first
' because every coordinate below is in millimetres.
LBL_printfont70:

        '''システム日付表示の為
        g.PageUnit = GraphicsUnit.Millimeter    'ミリ単位にする

        'テキスト描写座標(X座標)
        If PrOffsetX <= 5 Then
            ' The printer's X offset is taken off a 20 mm margin and capped at 5 mm, so an offset
            ' of 3 gives PLeft 17 and any offset over 5 gives 15. There is no lower cap, so an
            ' offset of -2 gives 22.
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 20 - 5
        End If
        'テキスト描写座標(Y座標)
        If PrOffsetY <= 5 Then
            ' The Y offset is taken off 15 mm with the same cap. An offset of 3 gives PTop 12, and
            ' anything over 5 gives 10, which puts the version line at PTop - 10 = 0 mm.
            PTop = 15 - PrOffsetY
        Else
            PTop = 15 - 5
        End If

        If Check頁印刷中央下.Checked = True Then
            ' With the number at the bottom centre, PLeft moves 4 mm left, which shifts the header
            ' lines and the centred page number together.
            PLeft = PLeft - 4
        End If

        ' Val reads only a leading number, so an empty DATEprint or one that starts with a letter
        ' gives 0 and only the version is shown. Otherwise the date and the version are two spaces
        ' apart.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If

        'デフォルト８のサイズ  
        フォントサイズ = 8
        フォントの設定.Dispose()
        ' The version line uses a proportional face at 8 pt. Only an exact match on the gothic
        ' name picks the proportional gothic face, and any other print font gets the proportional
        ' Mincho face.
        If (InsatuFont = "ＭＳ ゴシック") Then
            フォントの設定 = New Font("ＭＳ Ｐゴシック", フォントサイズ, FontStyle.Regular)
        Else
            フォントの設定 = New Font("ＭＳ Ｐ明朝", フォントサイズ, FontStyle.Regular)
        End If
        ' This line is drawn 10 mm above PTop and is the topmost line of the header. The top-right
        ' page number shares this Y.
        g.DrawString(W, フォントの設定, Brushes.Black, PLeft, PTop - 10)

        フォントの設定.Dispose()
        フォントの設定 = New Font(InsatuFont, フォントサイズ, FontStyle.Regular)
        ' Only SindanNaiyoChk 0 to 5 set new text. Any other value leaves W holding the version
        ' string just drawn, so that string is printed a second time, 3 mm lower at PTop - 7.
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
        ' The applicant line uses the chosen print font at the same 8 pt size, 3 mm below the
        ' version line.
        g.DrawString(W, フォントの設定, Brushes.Black, PLeft, PTop - 7)

        Dim MySize As SizeF
        Dim DrawLeft As Single
        Dim DrawTop As Single
        Dim CommandStr As String
        Dim CommandStr3 As String
        Dim Datechk3 As Date
        Dim PASSWORD As Byte()
        Dim PASSWORDSUB As Byte()
        Dim PASSWORDSUB2 As Byte()
        Dim regkey As Microsoft.Win32.RegistryKey

        'ダウンロードＮＥＴ対応
        If PTypeChk <> 1 Then
            ' The check through a helper process is used when either helper executable sits in the
            ' startup folder. Otherwise the codes are rebuilt from registry settings.
            If Dir(Application.StartupPath & "\" & "Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\" & "Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then

                ' Without Ta5work.DAT in TempPath the result is 1. The file must hold at least
                ' three lines: the type, USBID and a time. The third line is assigned to a Date,
                ' so text that is not a date fails the conversion.
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    CommandStr = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Datechk3 = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Only the two exact type strings are recognised, each paired with its own
                    ' helper process name and result code. Any other first line gives 1.
                    If CommandStr = "一般耐震診断" Then
                        ' Every process that is not the helper sets PTypeChk to 1, and the loop
                        ' leaves early only on the helper. So the result is 1 whenever the helper
                        ' is not running, whatever order the processes come in.
                        For Each p As Process In Process.GetProcesses
                            If p.ProcessName = "Ta5HspCk1" Then
                                ' The helper counts only when DateDiff in days between Datechk and
                                ' the file's time is 0. A difference of one day or more, in either
                                ' direction, gives 1.
                                If Math.Abs(DateDiff("d", Datechk, Datechk3)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                Exit For
                            Else
                                PTypeChk = 1
                            End If
                        Next
                    ElseIf CommandStr = "精密耐震診断" Then
                        For Each p As Process In Process.GetProcesses
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Datechk3)) < 1 Then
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

                ' An empty PASSWORD1 asks the form to close, but the method carries on. Decoding
                ' an empty string gives an empty result, so PasswordCHK19 is then skipped. Text
                ' that is not valid Base64 makes FromBase64String raise a FormatException.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()
                PASSWORD = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(PASSWORD)
                ' PASSWORD3 is decoded only when it is present. An empty value is kept as it is.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    PASSWORD = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(PASSWORD)
                End If
                ' Each of the four settings adds TegWbb characters, taken from position TegWbb,
                ' and only when it is exactly four characters long. For example, with TegWbb 2 the
                ' value "abcd" adds "bc". A missing or other-length value adds nothing, so the
                ' result can come out shorter.
                Time_PASSWORD(0) = ""
                CommandStr3 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(CommandStr3) = 4 Then
                    Time_PASSWORD(0) = Mid(CommandStr3, TegWbb, TegWbb)
                End If
                CommandStr3 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(CommandStr3) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(CommandStr3, TegWbb, TegWbb)
                End If
                CommandStr3 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(CommandStr3) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(CommandStr3, TegWbb, TegWbb)
                End If
                CommandStr3 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(CommandStr3) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(CommandStr3, TegWbb, TegWbb)
                End If
                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is built the same way from the values under the abkTaPw subkey
                ' of the current user.
                regkey = Microsoft.Win32.Registry.CurrentUser
                regkey = regkey.OpenSubKey(abkTaPw)
                ' A missing subkey comes back as Nothing, so the reads are skipped and
                ' Time_PASSWORD(3) stays empty.
                If regkey Is Nothing Then
                    GoTo LBL_printfont530
                End If

                ' A missing value comes back as Nothing. CStr turns it into an empty string of
                ' length 0, so it is skipped.
                CommandStr3 = CStr(regkey.GetValue("ProNo01"))
                If Len(CommandStr3) = 4 Then
                    Time_PASSWORD(3) = Mid(CommandStr3, TegWbb, TegWbb)
                End If
                CommandStr3 = CStr(regkey.GetValue("ProNo02"))
                If Len(CommandStr3) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(CommandStr3, TegWbb, TegWbb)
                End If
                CommandStr3 = CStr(regkey.GetValue("ProNo03"))
                If Len(CommandStr3) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(CommandStr3, TegWbb, TegWbb)
                End If
                CommandStr3 = CStr(regkey.GetValue("ProNo04"))
                If Len(CommandStr3) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(CommandStr3, TegWbb, TegWbb)
                End If
LBL_printfont530:
                ' PTypeChk is reset to 1 first, so after this path it differs from 1 only if
                ' PasswordCHK19 sets it.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK19()
                End If
            End If
        End If

        ' This is an exact comparison. At 1.4 the watermark uses the wide two-word text centred at
        ' 205 mm, and any other value uses the single word centred at 105 mm.
        If HeimenBairitu = 1.4 Then
            ' Only these four codes count as licensed, and the 859746220 and 759746300 pair count
            ' only when TaiShindan is 1. Any other value skips the re-check and draws the
            ' watermark at once.
            If (PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1)) Then
                ' The same re-check as above runs again here, so a licensed code left over from an
                ' earlier page is confirmed before this page prints. Its registry path ends in
                ' PasswordCHK20.
                If Dir(Application.StartupPath & "\" & "Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\" & "Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        CommandStr = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Datechk3 = LineInput(fileNO)
                        FileClose(fileNO)
                        If CommandStr = "一般耐震診断" Then
                            For Each p As Process In Process.GetProcesses
                                If p.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, Datechk3)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                Else
                                    PTypeChk = 1
                                End If
                            Next
                        ElseIf CommandStr = "精密耐震診断" Then
                            For Each p As Process In Process.GetProcesses
                                If p.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, Datechk3)) < 1 Then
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
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then Me.Close()
                    PASSWORDSUB = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(PASSWORDSUB)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        PASSWORDSUB = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(PASSWORDSUB)
                    End If
                    Time_PASSWORD(0) = ""
                    CommandStr3 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(CommandStr3) = 4 Then
                        Time_PASSWORD(0) = Mid(CommandStr3, TegWbb, TegWbb)
                    End If
                    CommandStr3 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(CommandStr3) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(CommandStr3, TegWbb, TegWbb)
                    End If
                    CommandStr3 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(CommandStr3) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(CommandStr3, TegWbb, TegWbb)
                    End If
                    CommandStr3 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(CommandStr3) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(CommandStr3, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""
                    regkey = Microsoft.Win32.Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abkTaPw)
                    If regkey Is Nothing Then
                        GoTo LBL_printfont540
                    End If

                    CommandStr3 = CStr(regkey.GetValue("ProNo01"))
                    If Len(CommandStr3) = 4 Then
                        Time_PASSWORD(3) = Mid(CommandStr3, TegWbb, TegWbb)
                    End If
                    CommandStr3 = CStr(regkey.GetValue("ProNo02"))
                    If Len(CommandStr3) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(CommandStr3, TegWbb, TegWbb)
                    End If
                    CommandStr3 = CStr(regkey.GetValue("ProNo03"))
                    If Len(CommandStr3) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(CommandStr3, TegWbb, TegWbb)
                    End If
                    CommandStr3 = CStr(regkey.GetValue("ProNo04"))
                    If Len(CommandStr3) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(CommandStr3, TegWbb, TegWbb)
                    End If
LBL_printfont540:
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        Call PasswordCHK20()
                    End If
                End If
                ' The condition is tested again because the re-check may have set PTypeChk back to
                ' 1. The empty Then branch means a licensed page gets no watermark.
                If (PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1)) Then
                Else
                    フォントサイズ = 72
                    フォントの設定.Dispose()
                    フォントの設定 = New Font("ＭＳ ゴシック", フォントサイズ, FontStyle.Bold)

                    ' The text is measured once with a 5000-unit width limit. Each copy is centred
                    ' on 205 mm and on five rows 50 mm apart, from PTop + 40 to PTop + 240.
                    W = "体験版　　　体験版"
                    MySize = g.MeasureString(W, フォントの設定, 5000, New StringFormat)
                    DrawLeft = 205 - MySize.Width / 2
                    DrawTop = PTop + 40 - MySize.Height / 2
                    g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
                    DrawLeft = 205 - MySize.Width / 2
                    DrawTop = PTop + 90 - MySize.Height / 2
                    g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
                    ' Siyoban5 keeps the watermark text as a record that this page was
                    ' watermarked. It was cleared to empty at the start of the call.
                    Siyoban5 = W
                    DrawLeft = 205 - MySize.Width / 2
                    DrawTop = PTop + 140 - MySize.Height / 2
                    g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
                    DrawLeft = 205 - MySize.Width / 2
                    DrawTop = PTop + 190 - MySize.Height / 2
                    g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
                    DrawLeft = 205 - MySize.Width / 2
                    DrawTop = PTop + 240 - MySize.Height / 2
                    g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
                    ' These fixed values are set only when a watermark is drawn, in each of the
                    ' four drawing branches. On a page without one, they keep the zeros from the
                    ' reset block.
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

                フォントサイズ = 72
                フォントの設定.Dispose()
                フォントの設定 = New Font("ＭＳ ゴシック", フォントサイズ, FontStyle.Bold)

                ' No licensed code was held on entry, so the wide watermark is drawn without any
                ' re-check.
                W = "体験版　　　体験版"
                MySize = g.MeasureString(W, フォントの設定, 5000, New StringFormat)
                DrawLeft = 205 - MySize.Width / 2
                DrawTop = PTop + 40 - MySize.Height / 2
                g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
                DrawLeft = 205 - MySize.Width / 2
                DrawTop = PTop + 90 - MySize.Height / 2
                g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
                DrawLeft = 205 - MySize.Width / 2
                DrawTop = PTop + 140 - MySize.Height / 2
                g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
                Siyoban5 = W
                DrawLeft = 205 - MySize.Width / 2
                DrawTop = PTop + 190 - MySize.Height / 2
                g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
                DrawLeft = 205 - MySize.Width / 2
                DrawTop = PTop + 240 - MySize.Height / 2
                g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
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

        ElseIf (PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1)) Then
            ' This is the same re-check and test as in the 1.4 branch, and its registry path ends
            ' in PasswordCHK21. Only the watermark text and its centre differ below.
            If Dir(Application.StartupPath & "\" & "Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\" & "Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    CommandStr = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Datechk3 = LineInput(fileNO)
                    FileClose(fileNO)
                    If CommandStr = "一般耐震診断" Then
                        For Each p As Process In Process.GetProcesses
                            If p.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, Datechk3)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                Exit For
                            Else
                                PTypeChk = 1
                            End If
                        Next
                    ElseIf CommandStr = "精密耐震診断" Then
                        For Each p As Process In Process.GetProcesses
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Datechk3)) < 1 Then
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

                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()
                PASSWORDSUB2 = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(PASSWORDSUB2)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    PASSWORDSUB2 = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(PASSWORDSUB2)
                End If
                Time_PASSWORD(0) = ""
                CommandStr3 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(CommandStr3) = 4 Then
                    Time_PASSWORD(0) = Mid(CommandStr3, TegWbb, TegWbb)
                End If
                CommandStr3 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(CommandStr3) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(CommandStr3, TegWbb, TegWbb)
                End If
                CommandStr3 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(CommandStr3) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(CommandStr3, TegWbb, TegWbb)
                End If
                CommandStr3 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(CommandStr3) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(CommandStr3, TegWbb, TegWbb)
                End If
                Time_PASSWORD(3) = ""
                regkey = Microsoft.Win32.Registry.CurrentUser
                regkey = regkey.OpenSubKey(abkTaPw)
                If regkey Is Nothing Then
                    GoTo LBL_printfont550
                End If

                CommandStr3 = CStr(regkey.GetValue("ProNo01"))
                If Len(CommandStr3) = 4 Then
                    Time_PASSWORD(3) = Mid(CommandStr3, TegWbb, TegWbb)
                End If
                CommandStr3 = CStr(regkey.GetValue("ProNo02"))
                If Len(CommandStr3) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(CommandStr3, TegWbb, TegWbb)
                End If
                CommandStr3 = CStr(regkey.GetValue("ProNo03"))
                If Len(CommandStr3) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(CommandStr3, TegWbb, TegWbb)
                End If
                CommandStr3 = CStr(regkey.GetValue("ProNo04"))
                If Len(CommandStr3) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(CommandStr3, TegWbb, TegWbb)
                End If
LBL_printfont550:
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK21()
                End If
            End If

            If (PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1)) Then
            Else
                フォントサイズ = 72
                フォントの設定.Dispose()
                フォントの設定 = New Font("ＭＳ ゴシック", フォントサイズ, FontStyle.Bold)

                ' The single word is centred at 105 mm: for a text 50 mm wide, X is 105 - 25 = 80.
                ' The five rows match those of the wide watermark.
                W = "体験版"
                MySize = g.MeasureString(W, フォントの設定, 5000, New StringFormat)
                DrawLeft = 105 - MySize.Width / 2
                DrawTop = PTop + 40 - MySize.Height / 2
                g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
                Siyoban5 = W
                DrawLeft = 105 - MySize.Width / 2
                DrawTop = PTop + 90 - MySize.Height / 2
                g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
                DrawLeft = 105 - MySize.Width / 2
                DrawTop = PTop + 140 - MySize.Height / 2
                g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
                DrawLeft = 105 - MySize.Width / 2
                DrawTop = PTop + 190 - MySize.Height / 2
                g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
                DrawLeft = 105 - MySize.Width / 2
                DrawTop = PTop + 240 - MySize.Height / 2
                g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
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
            フォントサイズ = 72
            フォントの設定.Dispose()
            フォントの設定 = New Font("ＭＳ ゴシック", フォントサイズ, FontStyle.Bold)

            ' No licensed code was held on entry, so the single-word watermark is drawn straight
            ' away.
            W = "体験版"
            MySize = g.MeasureString(W, フォントの設定, 5000, New StringFormat)
            DrawLeft = 105 - MySize.Width / 2
            DrawTop = PTop + 40 - MySize.Height / 2
            g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
            DrawLeft = 105 - MySize.Width / 2
            DrawTop = PTop + 90 - MySize.Height / 2
            g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
            Siyoban5 = W
            DrawLeft = 105 - MySize.Width / 2
            DrawTop = PTop + 140 - MySize.Height / 2
            g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
            DrawLeft = 105 - MySize.Width / 2
            DrawTop = PTop + 190 - MySize.Height / 2
            g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
            DrawLeft = 105 - MySize.Width / 2
            DrawTop = PTop + 240 - MySize.Height / 2
            g.DrawString(W, フォントの設定, Brushes.Silver, DrawLeft, DrawTop)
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

        フォントサイズ = 10.5
        フォントの設定.Dispose()
        フォントの設定 = New Font(InsatuFont, フォントサイズ, FontStyle.Regular)

        ' The page number uses the chosen print font at 10.5 pt and is printed only when page
        ' printing is ticked. Otherwise PrintMaisu is left unchanged.
        If Checkページ印刷.Checked = True Then
            ' For the plan drawing (INSATUNO 31), numbering jumps to PageKiroku(5) + 1, but only
            ' when that is positive and ahead of PrintMaisu. For example, PageKiroku(5) = 7 and
            ' PrintMaisu = 3 print "- 8", and PrintMaisu becomes 9 after the increment below.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                W = "- " & (PageKiroku(5) + 1)
                PrintMaisu = PageKiroku(5) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
                W = "- " & (PageKiroku(17) + Kaidate + 1)
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                W = "- " & (PageKiroku(17) + 1)
                PrintMaisu = PageKiroku(17) + 1
            ElseIf Check表紙.Checked = True Then
                W = "- " & CStr(PrintMaisu)
            Else
                ' Fix drops any fraction, so "3.7" acts as 3, and a blank, non-numeric, zero or
                ' negative start is ignored. A start of 5 with PrintMaisu 1 prints "- 5", and the
                ' next page prints "- 6".
                If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                    W = "- " & CStr(PrintMaisu)
                Else
                    W = "- " & CStr(PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1)
                End If
            End If
            ' The count advances after every numbered page, including pages where it was reset
            ' above.
            PrintMaisu = PrintMaisu + 1
            ' At the bottom centre the number becomes "- n -". It is centred on PLeft + 90 mm, or
            ' on PLeft + 180 mm when HeimenBairitu is not exactly 1, with its bottom edge at PTop
            ' + 275.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                MySize = g.MeasureString(W, フォントの設定, 1000, New StringFormat)
                If HeimenBairitu = 1 Then
                    DrawLeft = (PLeft + 90) - (MySize.Width / 2)
                Else
                    DrawLeft = (PLeft + 180) - (MySize.Width / 2)
                End If
                DrawTop = (PTop + 275) - MySize.Height
                g.DrawString(W, フォントの設定, Brushes.Black, DrawLeft, DrawTop)
            Else
                ' At the top right the number is right-aligned to PLeft + 175 mm, or to PLeft +
                ' 385 mm when HeimenBairitu is not exactly 1, on the same line as the version
                ' text.
                MySize = g.MeasureString(W, フォントの設定, 1000, New StringFormat)

                If HeimenBairitu = 1 Then
                    DrawLeft = (PLeft + 175) - MySize.Width
                Else
                    DrawLeft = (PLeft + 385) - MySize.Width
                End If

                DrawTop = PTop - 10
                g.DrawString(W, フォントの設定, Brushes.Black, DrawLeft, DrawTop)
            End If
        End If
        フォントの設定.Dispose()
        枠の作図.Dispose()
        ブラシの設定.Dispose()
        ' Exit Sub keeps control from falling into the reset block below. Without it, the GoTo at
        ' the end of that block would send control back to the drawing code again and again.
        Exit Sub
' This block is reached only through the jump at the start. It clears the watermark markers and
' Siyoban5, so they stay zero and empty unless this page draws the watermark, then returns to
' LBL_printfont70.
LBL_printfont80:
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
        GoTo LBL_printfont70

    End Sub
#End Region

End Class
