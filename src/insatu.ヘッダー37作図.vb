' Draws the shared header of one printed page onto a Graphics in millimetres: a date and version
' line, the applicant line with the diagnosis stage, an optional large silver watermark repeated
' down the page, and an optional page number. Control first jumps to a block at the end that
' zeroes the ten PrintkakuninChk fields and Siyoban5, then jumps back to the drawing code, so
' those resets always come before any drawing. Whether the watermark is drawn depends on the
' shared field PTypeChk. That field is refreshed either from a work file plus a scan of running
' processes, or from stored settings followed by PasswordCHK16, 17 or 18. PrintMaisu is a shared
' page counter that advances on every call that prints a page number.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws on the caller's Graphics and returns nothing. Its results are the drawing plus side
    ''' effects on form fields: PLeft, PTop, W, PTypeChk, PASSWORD1, PASSWORD3, Time_PASSWORD,
    ''' USBID, Siyoban5, the PrintkakuninChk fields and PrintMaisu. The caller keeps ownership of g,
    ''' while every font created here is disposed here.
    ''' </summary>
    Private Sub ヘッダー37作図(g As Graphics)
        Dim Datechk1 As System.DateTime
        Dim myFont As Font
        Dim FontSize As Single
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        FontSize = 9
        ' This first font is disposed before it is used, once the 8-point header font replaces it,
        ' so the size set here never reaches the page.
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        Dim checkproc As Process
        Dim printX, printy As Single
        Dim sf As New StringFormat()
        ' Jumping to PrintChkClear first means the watermark markers are zero and Siyoban5 is
        ' empty unless this call draws a watermark.
        GoTo PrintChkClear

        ' 毎頁共通印字 ###############################################################
BasicPrint:
        ' Every coordinate below is in millimetres from the page's printable origin, including the
        ' fixed offsets such as 205, 105 and 275.
        g.PageUnit = GraphicsUnit.Millimeter

        ' Folds the printer's hard margin into the left margin. With an offset of 3, PLeft becomes
        ' 17; with any offset above 5, PLeft is a flat 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' Same rule for the top. With an offset of 2, PTop becomes 13; with any offset above 5,
        ' PTop is a flat 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' When the page number is centred at the bottom, the whole header, not only the number,
        ' starts 4 mm further left.
        If Check頁印刷中央下.Checked Then
            PLeft = PLeft - 4
        End If
        ' Val returns 0 for an empty or non-numeric DATEprint, so the line then shows only the
        ' version text.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If

        FontSize = 8
        myFont.Dispose()
        ' Chooses the proportional face of the same family as InsatuFont: the Gothic setting gets
        ' proportional Gothic, and any other setting gets proportional Mincho.
        If InsatuFont = "ＭＳ ゴシック" Then
            myFont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)
        Else
            myFont = New Font("ＭＳ Ｐ明朝", FontSize, FontStyle.Regular)
        End If
        printX = PLeft
        printy = PTop - 10
        g.DrawString(W, myFont, Brushes.Black, printX, printy)

        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' SindanNaiyoChk values 0 to 5 choose the stage suffix after the applicant name taken from
        ' EhimeSyosiki(3). Any other value leaves W as it was set above.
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
        printX = PLeft
        printy = PTop - 7
        g.DrawString(W, myFont, Brushes.Black, printX, printy)

        '=================
        ' 体験版　シリアルNO　印字
        ' 簡易モードの　体験版は印刷しない
        '=================
        Dim strread As String
        Dim sizeLblTemp As SizeF
        Dim tempByte() As Byte
        Dim regkey As Microsoft.Win32.RegistryKey
        Dim tempByte2() As Byte
        Dim regkey2 As Microsoft.Win32.RegistryKey
        Dim tempByte3() As Byte
        Dim regkey3 As Microsoft.Win32.RegistryKey
        ' The first refresh runs only when PTypeChk is not already 1, so a page after one that
        ' reset PTypeChk to 1 skips straight to the scale test.
        If PTypeChk <> 1 Then
            ' If either helper executable sits in the startup folder, the status comes from the
            ' work file and process list; otherwise it comes from stored settings.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                'ワークファイルの有無
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) = "" Then
                    PTypeChk = 1
                Else
                    fileNO = FreeFile()
                    ' The work file is read as three lines in a fixed order: the diagnosis kind,
                    ' the value kept in USBID, then a date. Converting the third line to Date
                    ' throws if it cannot be parsed.
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input, OpenAccess.Default, OpenShare.Default)
                    strread = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Datechk1 = LineInput(fileNO)
                    FileClose(fileNO)
                    '１．一般診断か精密診断か
                    If strread = "一般耐震診断" Then
                        '２．一般診断プロセス?
                        For Each checkproc In Process.GetProcesses
                            If checkproc.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries. An absolute
                                ' value below 1 therefore means the same date, for example 09:00
                                ' and 23:00 on one day, but not 23:59 and 00:01 the next day.
                                If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                ' Leaving the loop by GoTo skips the fallback assignment below.
                                GoTo ProcChkEnd1
                            End If
                        Next
                        ' Reached only when no running process had the matching name.
                        PTypeChk = 1
ProcChkEnd1:
                    ElseIf strread = "精密耐震診断" Then
                        '２．精密診断プロセス?
                        For Each checkproc In Process.GetProcesses
                            If checkproc.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo ProcChkEnd2
                            End If
                        Next
                        PTypeChk = 1
ProcChkEnd2:
                    Else
                        PTypeChk = 1
                    End If
                End If
            Else
                ' The settings path reads a Base64 value and decodes it to UTF-8 text.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    ' Me.Close does not leave this Sub, so execution continues. Decoding an empty
                    ' string yields empty text, so PASSWORD1 stays empty and the check call below
                    ' is skipped.
                    Me.Close()
                End If
                tempByte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(tempByte)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    tempByte = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(tempByte)
                End If
                Time_PASSWORD(0) = ""
                ' Builds Time_PASSWORD(0) from four settings. Each one adds Mid(value, TegWbb,
                ' TegWbb) only when the value is exactly 4 characters long, and any value of
                ' another length adds nothing, so the result may be shorter. For example, with
                ' TegWbb = 2 the value "abcd" adds "bc".
                strread = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(strread) = 4 Then
                    Time_PASSWORD(0) = Mid(strread, TegWbb, TegWbb)
                End If
                strread = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(strread) = 4 Then
                    Time_PASSWORD(0) &= Mid(strread, TegWbb, TegWbb)
                End If
                strread = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(strread) = 4 Then
                    Time_PASSWORD(0) &= Mid(strread, TegWbb, TegWbb)
                End If
                strread = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(strread) = 4 Then
                    Time_PASSWORD(0) &= Mid(strread, TegWbb, TegWbb)
                End If
                Time_PASSWORD(3) = ""
                ' Builds Time_PASSWORD(3) the same way from four values under a current-user
                ' subkey. If the subkey is missing, it stays empty.
                regkey = Microsoft.Win32.Registry.CurrentUser
                regkey = regkey.OpenSubKey(abkTaPw)
                If regkey Is Nothing Then
                Else
                    ' A missing value comes back as Nothing, Len(Nothing) is 0, and so it is
                    ' skipped like a value of the wrong length.
                    strread = regkey.GetValue("ProNo01")
                    If Len(strread) = 4 Then
                        Time_PASSWORD(3) = Mid(strread, TegWbb, TegWbb)
                    End If
                    strread = regkey.GetValue("ProNo02")
                    If Len(strread) = 4 Then
                        Time_PASSWORD(3) &= Mid(strread, TegWbb, TegWbb)
                    End If
                    strread = regkey.GetValue("ProNo03")
                    If Len(strread) = 4 Then
                        Time_PASSWORD(3) &= Mid(strread, TegWbb, TegWbb)
                    End If
                    strread = regkey.GetValue("ProNo04")
                    If Len(strread) = 4 Then
                        Time_PASSWORD(3) &= Mid(strread, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is reset to 1 before the call, so on this path the outcome rests on
                ' PasswordCHK16 alone.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK16()
                End If
            End If
        End If
        ' A HeimenBairitu of exactly 1.4 selects the wide layout, with the watermark doubled and
        ' centred on x = 205 mm; any other value uses one word centred on x = 105 mm.
        If HeimenBairitu = 1.4 Then
            ' And binds tighter than Or, so this reads: 859746225, or 759746315, or (859746220 or
            ' 759746300, and TaiShindan = 1). For example, 859746220 with TaiShindan = 0 fails and
            ' leads to the watermark.
            If PTypeChk = 859746225 Or
            PTypeChk = 759746315 Or
            (PTypeChk = 859746220 Or PTypeChk = 759746300) And
            TaiShindan = 1 Then
                ' A status that already passes is checked again here by the same work-file or
                ' settings logic, this time ending in PasswordCHK17.
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                    'ワークファイルの有無
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) = "" Then
                        PTypeChk = 1
                    Else
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input, OpenAccess.Default, OpenShare.Default)
                        strread = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Datechk1 = LineInput(fileNO)
                        FileClose(fileNO)
                        '１．一般診断か精密診断か
                        If strread = "一般耐震診断" Then
                            '２．一般診断プロセス?
                            For Each checkproc In Process.GetProcesses
                                If checkproc.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo ProcChkEnd3
                                End If
                            Next
                            PTypeChk = 1
ProcChkEnd3:
                        ElseIf strread = "精密耐震診断" Then
                            '２．精密診断プロセス?
                            For Each checkproc In Process.GetProcesses
                                If checkproc.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo ProcChkEnd4
                                End If
                            Next
                            PTypeChk = 1
ProcChkEnd4:
                        Else
                            PTypeChk = 1
                        End If
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    tempByte2 = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(tempByte2)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        tempByte2 = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(tempByte2)
                    End If
                    Time_PASSWORD(0) = ""
                    strread = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(strread) = 4 Then
                        Time_PASSWORD(0) = Mid(strread, TegWbb, TegWbb)
                    End If
                    strread = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(strread) = 4 Then
                        Time_PASSWORD(0) &= Mid(strread, TegWbb, TegWbb)
                    End If
                    strread = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(strread) = 4 Then
                        Time_PASSWORD(0) &= Mid(strread, TegWbb, TegWbb)
                    End If
                    strread = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(strread) = 4 Then
                        Time_PASSWORD(0) &= Mid(strread, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""
                    regkey2 = Microsoft.Win32.Registry.CurrentUser
                    regkey2 = regkey2.OpenSubKey(abkTaPw)
                    If regkey2 Is Nothing Then
                    Else
                        strread = regkey2.GetValue("ProNo01")
                        If Len(strread) = 4 Then
                            Time_PASSWORD(3) = Mid(strread, TegWbb, TegWbb)
                        End If
                        strread = regkey2.GetValue("ProNo02")
                        If Len(strread) = 4 Then
                            Time_PASSWORD(3) &= Mid(strread, TegWbb, TegWbb)
                        End If
                        strread = regkey2.GetValue("ProNo03")
                        If Len(strread) = 4 Then
                            Time_PASSWORD(3) &= Mid(strread, TegWbb, TegWbb)
                        End If
                        strread = regkey2.GetValue("ProNo04")
                        If Len(strread) = 4 Then
                            Time_PASSWORD(3) &= Mid(strread, TegWbb, TegWbb)
                        End If
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK17()
                    End If
                End If
                ' The same condition is tested on the refreshed PTypeChk, so a status can pass on
                ' entry and still fail here.
                If PTypeChk = 859746225 Or
                PTypeChk = 759746315 Or
                (PTypeChk = 859746220 Or PTypeChk = 759746300) And
                TaiShindan = 1 Then
                    ' 登録済みの場合は何もしない
                Else
                    ' The text is measured once and drawn five times, at PTop + 40, 90, 140, 190
                    ' and 240 mm, each centred on x = 205. For example, text 300 mm wide starts at
                    ' x = 55.
                    FontSize = 72
                    myFont.Dispose()
                    myFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
                    W = "体験版　　　体験版"
                    sizeLblTemp = g.MeasureString(W, myFont, 5000, sf)
                    printX = 205 - sizeLblTemp.Width / 2
                    printy = PTop + 40 - sizeLblTemp.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, printX, printy)
                    printX = 205 - sizeLblTemp.Width / 2
                    printy = PTop + 90 - sizeLblTemp.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, printX, printy)

                    ' Siyoban5 receives the watermark text only in the branches that draw it, so
                    ' an empty Siyoban5 means no watermark was drawn in this call.
                    Siyoban5 = W
                    printX = 205 - sizeLblTemp.Width / 2
                    printy = PTop + 140 - sizeLblTemp.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, printX, printy)

                    printX = 205 - sizeLblTemp.Width / 2
                    printy = PTop + 190 - sizeLblTemp.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, printX, printy)
                    printX = 205 - sizeLblTemp.Width / 2
                    printy = PTop + 240 - sizeLblTemp.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, printX, printy)
                    ' These ten fields are set to fixed values only where a watermark is drawn;
                    ' otherwise they keep the zeros from PrintChkClear.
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
                FontSize = 72
                myFont.Dispose()
                myFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
                W = "体験版　　　体験版"
                sizeLblTemp = g.MeasureString(W, myFont, 5000, sf)
                printX = 205 - sizeLblTemp.Width / 2
                printy = PTop + 40 - sizeLblTemp.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, printX, printy)
                printX = 205 - sizeLblTemp.Width / 2
                printy = PTop + 90 - sizeLblTemp.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, printX, printy)
                printX = 205 - sizeLblTemp.Width / 2
                printy = PTop + 140 - sizeLblTemp.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, printX, printy)

                Siyoban5 = W
                printX = 205 - sizeLblTemp.Width / 2
                printy = PTop + 190 - sizeLblTemp.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, printX, printy)
                printX = 205 - sizeLblTemp.Width / 2
                printy = PTop + 240 - sizeLblTemp.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, printX, printy)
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
            ' Same flow for the other scales: the refresh ends in PasswordCHK18 and the watermark
            ' is a single word.
            If PTypeChk = 859746225 Or
            PTypeChk = 759746315 Or
            (PTypeChk = 859746220 Or PTypeChk = 759746300) And
            TaiShindan = 1 Then
                ' Identical work-file or settings refresh to the one in the wide layout.
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                    'ワークファイルの有無
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) = "" Then
                        PTypeChk = 1
                    Else
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input, OpenAccess.Default, OpenShare.Default)
                        strread = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Datechk1 = LineInput(fileNO)
                        FileClose(fileNO)
                        '１．一般診断か精密診断か
                        If strread = "一般耐震診断" Then
                            '２．一般診断プロセス?
                            For Each checkproc In Process.GetProcesses
                                If checkproc.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo ProcChkEnd5
                                End If
                            Next
                            PTypeChk = 1
ProcChkEnd5:
                        ElseIf strread = "精密耐震診断" Then
                            '２．精密診断プロセス?
                            For Each checkproc In Process.GetProcesses
                                If checkproc.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo ProcChkEnd6
                                End If
                            Next
                            PTypeChk = 1
ProcChkEnd6:
                        Else
                            PTypeChk = 1
                        End If
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    tempByte3 = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(tempByte3)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        tempByte3 = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(tempByte3)
                    End If
                    Time_PASSWORD(0) = ""
                    strread = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(strread) = 4 Then
                        Time_PASSWORD(0) = Mid(strread, TegWbb, TegWbb)
                    End If
                    strread = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(strread) = 4 Then
                        Time_PASSWORD(0) &= Mid(strread, TegWbb, TegWbb)
                    End If
                    strread = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(strread) = 4 Then
                        Time_PASSWORD(0) &= Mid(strread, TegWbb, TegWbb)
                    End If
                    strread = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(strread) = 4 Then
                        Time_PASSWORD(0) &= Mid(strread, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""
                    regkey3 = Microsoft.Win32.Registry.CurrentUser
                    regkey3 = regkey3.OpenSubKey(abkTaPw)
                    If regkey3 Is Nothing Then
                    Else
                        strread = regkey3.GetValue("ProNo01")
                        If Len(strread) = 4 Then
                            Time_PASSWORD(3) = Mid(strread, TegWbb, TegWbb)
                        End If
                        strread = regkey3.GetValue("ProNo02")
                        If Len(strread) = 4 Then
                            Time_PASSWORD(3) &= Mid(strread, TegWbb, TegWbb)
                        End If
                        strread = regkey3.GetValue("ProNo03")
                        If Len(strread) = 4 Then
                            Time_PASSWORD(3) &= Mid(strread, TegWbb, TegWbb)
                        End If
                        strread = regkey3.GetValue("ProNo04")
                        If Len(strread) = 4 Then
                            Time_PASSWORD(3) &= Mid(strread, TegWbb, TegWbb)
                        End If
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK18()
                    End If
                End If
                ' The refreshed status decides the watermark, as in the wide layout.
                If PTypeChk = 859746225 Or
                PTypeChk = 759746315 Or
                (PTypeChk = 859746220 Or PTypeChk = 759746300) And
                TaiShindan = 1 Then
                    ' 登録済みの場合は何もしない
                Else
                    FontSize = 72
                    myFont.Dispose()
                    myFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
                    W = "体験版"
                    sizeLblTemp = g.MeasureString(W, myFont, 5000, sf)
                    ' Centred on x = 105 mm. For example, text 60 mm wide starts at x = 75.
                    printX = 105 - sizeLblTemp.Width / 2
                    printy = PTop + 40 - sizeLblTemp.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, printX, printy)

                    Siyoban5 = W
                    printX = 105 - sizeLblTemp.Width / 2
                    printy = PTop + 90 - sizeLblTemp.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, printX, printy)

                    printX = 105 - sizeLblTemp.Width / 2
                    printy = PTop + 140 - sizeLblTemp.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, printX, printy)

                    printX = 105 - sizeLblTemp.Width / 2
                    printy = PTop + 190 - sizeLblTemp.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, printX, printy)
                    printX = 105 - sizeLblTemp.Width / 2
                    printy = PTop + 240 - sizeLblTemp.Height / 2
                    g.DrawString(W, myFont, Brushes.Silver, printX, printy)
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
                ' A failing status on entry draws the watermark without a refresh.
                FontSize = 72
                myFont.Dispose()
                myFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
                W = "体験版"
                sizeLblTemp = g.MeasureString(W, myFont, 5000, sf)
                printX = 105 - sizeLblTemp.Width / 2
                printy = PTop + 40 - sizeLblTemp.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, printX, printy)

                printX = 105 - sizeLblTemp.Width / 2
                printy = PTop + 90 - sizeLblTemp.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, printX, printy)

                Siyoban5 = W
                printX = 105 - sizeLblTemp.Width / 2
                printy = PTop + 140 - sizeLblTemp.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, printX, printy)

                printX = 105 - sizeLblTemp.Width / 2
                printy = PTop + 190 - sizeLblTemp.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, printX, printy)
                printX = 105 - sizeLblTemp.Width / 2
                printy = PTop + 240 - sizeLblTemp.Height / 2
                g.DrawString(W, myFont, Brushes.Silver, printX, printy)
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
        '=================

        FontSize = 10.5
        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' The page number is drawn only when page printing is checked; PrintMaisu advances only
        ' inside this block.
        If Checkページ印刷.Checked Then
            ' For print types 31 and 32, the number is taken from PageKiroku plus one when that is
            ' above PrintMaisu, and PrintMaisu is moved up to match. For example, PageKiroku(5) =
            ' 4 and PrintMaisu = 3 give "- 5", and PrintMaisu ends at 6.
            If INSATUNO = 31 And Check平面図.Checked And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked And Check平面図金物.Checked And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + Kaidate + 1
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1
            Else
                ' A cover page, or a start number of 0 or less, prints the counter as is.
                ' Otherwise the counter is shifted by the start number minus 1; for example, start
                ' 10 and PrintMaisu 2 give "- 11".
                If Check表紙.Checked = True Then
                    W = "- " & PrintMaisu
                ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                    W = "- " & PrintMaisu
                Else
                    W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                End If
            End If
            ' Incremented after the text is built, so the next call numbers the following page.
            PrintMaisu = PrintMaisu + 1
            ' A centred number gets a trailing dash and is centred on PLeft + 90, or PLeft + 180
            ' when HeimenBairitu is not 1. Its bottom edge sits at PTop + 275.
            If Check頁印刷中央下.Checked Then
                W = W & " -"
                sizeLblTemp = g.MeasureString(W, myFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    printX = PLeft + 90 - sizeLblTemp.Width / 2
                Else
                    printX = PLeft + 180 - sizeLblTemp.Width / 2
                End If
                printy = PTop + 275 - sizeLblTemp.Height()
                g.DrawString(W, myFont, Brushes.Black, printX, printy)
            Else
                ' Otherwise the number is right-aligned, ending at PLeft + 175, or PLeft + 385 for
                ' other scales, on the same row as the version line.
                sizeLblTemp = g.MeasureString(W, myFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    printX = PLeft + 175 - sizeLblTemp.Width()
                Else
                    printX = PLeft + 385 - sizeLblTemp.Width()
                End If
                printy = PTop - 10
                g.DrawString(W, myFont, Brushes.Black, printX, printy)
            End If
        End If
        ' Only myFont and the objects created in this method are disposed; the Graphics belongs to
        ' the caller.
        myFont.Dispose()
        sf.Dispose()
        myBrush.Dispose()
        myPen.Dispose()
        ' Without this exit, execution would fall into PrintChkClear and loop back to BasicPrint
        ' without end.
        Exit Sub

' Runs once per call, before any drawing, because of the jump at the top of the method.
PrintChkClear:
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
        ' Returns to the shared drawing code with the markers cleared.
        GoTo BasicPrint
    End Sub

End Class
