Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the page header: a small title line and an applicant line with the inspection stage.
    ''' When PTypeChk is not one of the accepted codes, it also overlays five rows of a large silver
    ''' 体験版 watermark. In that case it sets Siyoban5 and the PrintkakuninChk fields, which routines
    ''' such as 一般床作図 test before drawing their parts. PTypeChk is shared and is re-derived here in
    ''' one of two ways: from a helper process plus its work file, or from registry values passed to
    ''' a PasswordCHK routine.
    ''' </summary>
    Private Sub ヘッダー直下壁作図(ByVal g As Graphics)
        Dim Word As String
        Dim WorkDate As Date
        Dim p1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim b As SolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fs As Single = 9
        ' fnt is replaced several times below (8 pt title, InsatuFont, 72 pt watermark). Each
        ' replacement disposes the previous instance first, so only the last one is left for the
        ' cleanup before Exit Sub.
        Dim fnt As Font = New Font(InsatuFont, fs, FontStyle.Regular)
        Dim x, y As Single
        ' sf is a default StringFormat used only to measure the watermark text, so the centring
        ' arithmetic matches how DrawString lays it out.
        Dim sf As New StringFormat()
        Dim WORDS As String
        ' There are three registry key variables, one per copy of the registry check: the first
        ' check, the 1.4-scale check and the normal-scale check. Each copy opens the same subkey
        ' abkTaPw under HKEY_CURRENT_USER.
        Dim 診断 As Microsoft.Win32.RegistryKey
        Dim 前 As Microsoft.Win32.RegistryKey
        Dim 後 As Microsoft.Win32.RegistryKey

        ' Every call first jumps to insatuEND, which zeroes all PrintkakuninChk fields and empties
        ' Siyoban5, and then jumps back to 標準枠. A page therefore starts without the watermark
        ' state left by an earlier call, and the state is set again only if a watermark branch
        ' below runs.
        GoTo insatuEND

標準枠:

        ' Switching to millimetres makes every position, measurement and offset below a page
        ' distance in mm. The watermark centres 205 and 105 and the 50 mm row spacing rely on
        ' this.
        g.PageUnit = GraphicsUnit.Millimeter

        'ヘッダー作図------------------------------------------------------------------------------------------------------------
        If PrOffsetX <= 5 Then
            ' The left margin absorbs a printer hard offset of up to 5 mm; for example, PrOffsetX
            ' 3 gives PLeft 17. Any larger offset falls back to a fixed 15.
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If

        ' The top margin works the same way: PrOffsetY 4 gives PTop 11, and more than 5 gives 10.
        ' Both header lines are drawn above PTop, at PTop - 10 and PTop - 7, so with PTop 10 the
        ' title sits at y 0.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' Val returns 0 for an empty DATEprint or one that does not start with a number, so in
        ' those cases only the slash-wrapped product name and VERSION are printed. Otherwise the
        ' date comes first, followed by two spaces.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /" & "耐震Check5 " & VERSION & "/"
        End If
        ' The title is 8 pt in the proportional variant of the chosen face: ＭＳ ゴシック maps to ＭＳ
        ' Ｐゴシック, and any other InsatuFont maps to ＭＳ Ｐ明朝.
        fs = 8
        fnt.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            fnt = New Font("ＭＳ Ｐゴシック", fs, FontStyle.Regular)
        Else
            fnt = New Font("ＭＳ Ｐ明朝", fs, FontStyle.Regular)
        End If
        x = PLeft
        y = PTop - 10
        g.DrawString(W, fnt, Brushes.Black, x, y)

        'フォントを戻す
        fnt.Dispose()
        ' The font goes back to InsatuFont but keeps fs = 8, so the applicant line is also 8 pt.
        fnt = New Font(InsatuFont, fs, FontStyle.Regular)

        ' SindanNaiyoChk 0 prints only the applicant name from EhimeSyosiki(3) with 様. Values 1 to
        ' 5 append a stage suffix after a full-width gap. Any other value leaves W holding the
        ' title string, so the title is drawn a second time at PTop - 7.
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

        x = PLeft
        y = PTop - 7
        g.DrawString(W, fnt, Brushes.Black, x, y)

        '一般耐震診断のデモ
        If PTypeChk <> 1 Then
            ' This runs only when PTypeChk is not already 1. If either helper executable sits in
            ' Application.StartupPath, the state comes from the helper's work file and its running
            ' process; otherwise it comes from the registry branch further down.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" _
            Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                ' Without Ta5work.DAT in TempPath, the helper path cannot confirm anything and
                ' PTypeChk becomes 1.
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
IPA:
                    ' The work file is read as three lines in fixed order: a diagnosis-type word,
                    ' the USBID kept in the shared field, and a date. A third line that CDate
                    ' cannot convert raises an exception that this method does not handle.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Word = LineInput(fileNO)
                    USBID = LineInput(fileNO)      'R05.6.22 USBID
                    WorkDate = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    ' The word decides which helper process must be running. The first process
                    ' found with that name settles the result and jumps straight to PasChKPrint.
                    ' If the loop ends without a match, PTypeChk is set to 1.
                    If Word = "一般耐震診断" Then
                        Dim pr As System.Diagnostics.Process
                        For Each pr In System.Diagnostics.Process.GetProcesses()
                            If pr.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so an absolute
                                ' value below 1 means Datechk and the work-file date fall on the
                                ' same day. For example, a date one day earlier gives 1 and sets
                                ' PTypeChk to 1 even while the helper runs.
                                If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                    PTypeChk = 859746220
                                    GoTo PasChKPrint
                                Else
                                    PTypeChk = 1
                                    GoTo PasChKPrint
                                End If
                            End If
                        Next
                        PTypeChk = 1
                    ElseIf Word = "精密耐震診断" Then
                        Dim pr As System.Diagnostics.Process
                        For Each pr In System.Diagnostics.Process.GetProcesses()
                            If pr.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                    PTypeChk = 859746225
                                    GoTo PasChKPrint
                                Else
                                    PTypeChk = 1
                                    GoTo PasChKPrint
                                End If
                            End If
                        Next
                        PTypeChk = 1
                    Else
                        ' A first line that is neither 一般耐震診断 nor 精密耐震診断 is treated as
                        ' unconfirmed.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' In the registry path, Me.Close() is requested when the value is missing, but the
                ' method keeps running. Decoding an empty string yields an empty string, so
                ' PasswordCHK14 is not called and PTypeChk stays 1.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                ' The stored value is treated as Base64 of UTF-8 text. A value that is not valid
                ' Base64 makes FromBase64String throw.
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String(PASSWORD1))

                ' PASSWORD3 is optional: it is decoded only when present and otherwise stays
                ' empty.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String(PASSWORD3))
                End If

                ' Time_PASSWORD(0) is assembled from the four Ktsc settings. A setting counts only
                ' if it is exactly four characters long, and it contributes Mid(value, TegWbb,
                ' TegWbb); for instance, if TegWbb were 2, "ABCD" would add "BC". Missing or
                ' wrong-length settings add nothing, so the result can be shorter than four
                ' pieces.
                Time_PASSWORD(0) = ""
                WORDS = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(WORDS) = 4 Then
                    Time_PASSWORD(0) = Mid(WORDS, TegWbb, TegWbb)
                End If
                WORDS = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(WORDS) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WORDS, TegWbb, TegWbb)
                End If
                WORDS = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(WORDS) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WORDS, TegWbb, TegWbb)
                End If
                WORDS = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(WORDS) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WORDS, TegWbb, TegWbb)
                End If

                ' Time_PASSWORD(3) follows the same rule using ProNo01 to ProNo04 under abkTaPw.
                ' It stays empty when the subkey does not exist. A missing value name gives
                ' Nothing, whose Len is 0, so that piece is skipped.
                Time_PASSWORD(3) = ""
                診断 = Microsoft.Win32.Registry.CurrentUser
                診断 = 診断.OpenSubKey(abkTaPw)
                If 診断 Is Nothing Then
                Else
                    WORDS = 診断.GetValue("ProNo01")
                    If Len(WORDS) = 4 Then
                        Time_PASSWORD(3) = Mid(WORDS, TegWbb, TegWbb)
                    End If

                    WORDS = 診断.GetValue("ProNo02")
                    If Len(WORDS) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WORDS, TegWbb, TegWbb)
                    End If

                    WORDS = 診断.GetValue("ProNo03")
                    If Len(WORDS) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WORDS, TegWbb, TegWbb)
                    End If

                    WORDS = 診断.GetValue("ProNo04")
                    If Len(WORDS) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WORDS, TegWbb, TegWbb)
                    End If
                End If

                ' PTypeChk is forced to 1 before the call, so unless PasswordCHK14 changes it, the
                ' registry path ends in the watermark case. The call is made only when the decoded
                ' PASSWORD1 is non-empty.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK14()
                End If
            End If

' All paths of the first check end here, either by GoTo from inside a process loop or by falling
' through after PTypeChk was set to 1.
PasChKPrint:

        End If

        ' HeimenBairitu 1.4 selects the wider layout, where the watermark is the doubled word
        ' centred at x 205. Any other value uses a single word centred at 105. Each layout repeats
        ' the license check with its own label (PasChKPrintB or PasChKPrintC) and its own
        ' PasswordCHK routine (15 or 16).
        If HeimenBairitu = 1.4 Then
            ' And binds tighter than Or, so 859746225 or 759746315 pass on their own, while
            ' 859746220 and 759746300 pass only with TaiShindan = 1. For example, 859746220 with
            ' TaiShindan 0 fails and goes straight to the watermark.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 _
            Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
                ' Passing the first test is not final. The state is derived again from the helper
                ' files or the registry, and the same condition is tested again at PasChKPrintB.
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" _
                Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
IPAB:
                        ' This is the same three-line read as before. It overwrites USBID and can
                        ' change PTypeChk even though PTypeChk just passed the test above.
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        Word = LineInput(fileNO)
                        USBID = LineInput(fileNO)      'R05.6.22 USBID
                        WorkDate = CDate(LineInput(fileNO))
                        FileClose(fileNO)
                        If Word = "一般耐震診断" Then
                            Dim pr As System.Diagnostics.Process
                            For Each pr In System.Diagnostics.Process.GetProcesses()
                                If pr.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                        PTypeChk = 859746220
                                        GoTo PasChKPrintB
                                    Else
                                        PTypeChk = 1
                                        GoTo PasChKPrintB
                                    End If
                                End If
                            Next
                            PTypeChk = 1
                        ElseIf Word = "精密耐震診断" Then
                            Dim pr As System.Diagnostics.Process
                            For Each pr In System.Diagnostics.Process.GetProcesses()
                                If pr.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                        PTypeChk = 859746225
                                        GoTo PasChKPrintB
                                    Else
                                        PTypeChk = 1
                                        GoTo PasChKPrintB
                                    End If
                                End If
                            Next
                            PTypeChk = 1
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' This registry branch mirrors the first one, with its own subkey variable,
                    ' and ends in PasswordCHK15 instead of PasswordCHK14.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String(PASSWORD1))

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String(PASSWORD3))
                    End If

                    Time_PASSWORD(0) = ""
                    WORDS = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(WORDS) = 4 Then
                        Time_PASSWORD(0) = Mid(WORDS, TegWbb, TegWbb)
                    End If
                    WORDS = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(WORDS) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WORDS, TegWbb, TegWbb)
                    End If
                    WORDS = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(WORDS) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WORDS, TegWbb, TegWbb)
                    End If
                    WORDS = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(WORDS) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WORDS, TegWbb, TegWbb)
                    End If

                    ' A missing abkTaPw subkey leaves Time_PASSWORD(3) empty before PasswordCHK15
                    ' runs.
                    Time_PASSWORD(3) = ""
                    前 = Microsoft.Win32.Registry.CurrentUser
                    前 = 前.OpenSubKey(abkTaPw)
                    If 前 Is Nothing Then
                    Else
                        WORDS = 前.GetValue("ProNo01")
                        If Len(WORDS) = 4 Then
                            Time_PASSWORD(3) = Mid(WORDS, TegWbb, TegWbb)
                        End If

                        WORDS = 前.GetValue("ProNo02")
                        If Len(WORDS) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WORDS, TegWbb, TegWbb)
                        End If

                        WORDS = 前.GetValue("ProNo03")
                        If Len(WORDS) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WORDS, TegWbb, TegWbb)
                        End If

                        WORDS = 前.GetValue("ProNo04")
                        If Len(WORDS) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WORDS, TegWbb, TegWbb)
                        End If
                    End If

                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        Call PasswordCHK15()
                    End If
                End If
' Only if the re-derived PTypeChk still satisfies the condition is the page left without a
' watermark; every other outcome falls into the Else.
PasChKPrintB:
                If PTypeChk = 859746225 Or PTypeChk = 759746315 _
                Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
                Else
                    ' The watermark is 72 pt bold Gothic. It is measured once, and each of the
                    ' five rows is centred at x 205 and at PTop + 40, 90, 140, 190 and 240 (50 mm
                    ' apart). For example, a 150 by 25 mm measurement with PTop 10 puts the first
                    ' row at x 130, y 37.5.
                    fs = 72
                    fnt.Dispose()
                    fnt = New Font("ＭＳ ゴシック", fs, FontStyle.Bold)
                    W = "体験版　　　体験版"

                    ' The 5000 layout width is far wider than a page, so the measured size is that
                    ' of a single unwrapped line.
                    Dim towSz As SizeF = g.MeasureString(W, fnt, 5000, sf)
                    x = 205 - (towSz.Width / 2)
                    y = PTop + 40 - (towSz.Height / 2)
                    g.DrawString(W, fnt, Brushes.Silver, x, y)

                    x = 205 - (towSz.Width / 2)
                    y = PTop + 90 - (towSz.Height / 2)
                    g.DrawString(W, fnt, Brushes.Silver, x, y)
                    ' Storing the watermark text in Siyoban5 matters downstream. 一般床作図 keeps
                    ' drawing for an unaccepted PTypeChk only while Siyoban5 is non-empty and its
                    ' PrintkakuninChk values match the ones set below.
                    Siyoban5 = W

                    x = 205 - (towSz.Width / 2)
                    y = PTop + 140 - (towSz.Height / 2)
                    g.DrawString(W, fnt, Brushes.Silver, x, y)

                    x = 205 - (towSz.Width / 2)
                    y = PTop + 190 - (towSz.Height / 2)
                    g.DrawString(W, fnt, Brushes.Silver, x, y)

                    x = 205 - (towSz.Width / 2)
                    y = PTop + 240 - (towSz.Height / 2)
                    g.DrawString(W, fnt, Brushes.Silver, x, y)

                    ' These exact numbers are compared elsewhere; 一般床作図 tests PrintkakuninChk9 =
                    ' 42, PrintkakuninChk0 = 64 and PrintkakuninChk7 = 57. Changing a value here
                    ' without its reader makes that part stop drawing.
                    PrintkakuninChk5 = 12   'R02.7.30
                    PrintkakuninChk3 = 47   '2ページ目体験版表示
                    PrintkakuninChk6 = 63   '3ページ目体験版表示
                    PrintkakuninChk4 = 88   '4ページ目体験版表示

                    PrintkakuninChk9 = 42   '9ページ目体験版表示
                    PrintkakuninChk0 = 64   '10ページ目体験版表示

                    PrintkakuninChk2 = 35   '12ページ目体験版表示
                    PrintkakuninChk7 = 57   '13ページ目体験版表示
                    PrintkakuninChk8 = 19   '12  20px ＝14pt
                    PrintkakuninChk1 = 98   '1~13ページ以外 11100010

                End If
            Else
                ' This branch is reached when the first test already failed, so no re-check runs
                ' and the 1.4-scale watermark and flags are applied directly.
                fs = 72
                fnt.Dispose()
                fnt = New Font("ＭＳ ゴシック", fs, FontStyle.Bold)
                W = "体験版　　　体験版"

                Dim towSz As SizeF = g.MeasureString(W, fnt, 5000, sf)
                x = 205 - (towSz.Width / 2)
                y = PTop + 40 - (towSz.Height / 2)
                g.DrawString(W, fnt, Brushes.Silver, x, y)

                x = 205 - (towSz.Width / 2)
                y = PTop + 90 - (towSz.Height / 2)
                g.DrawString(W, fnt, Brushes.Silver, x, y)

                x = 205 - (towSz.Width / 2)
                y = PTop + 140 - (towSz.Height / 2)
                g.DrawString(W, fnt, Brushes.Silver, x, y)
                Siyoban5 = W

                x = 205 - (towSz.Width / 2)
                y = PTop + 190 - (towSz.Height / 2)
                g.DrawString(W, fnt, Brushes.Silver, x, y)

                x = 205 - (towSz.Width / 2)
                y = PTop + 240 - (towSz.Height / 2)
                g.DrawString(W, fnt, Brushes.Silver, x, y)

                PrintkakuninChk5 = 12   'R02.7.30
                PrintkakuninChk3 = 47   '2ページ目体験版表示
                PrintkakuninChk6 = 63   '3ページ目体験版表示
                PrintkakuninChk4 = 88   '4ページ目体験版表示

                PrintkakuninChk9 = 42   '9ページ目体験版表示
                PrintkakuninChk0 = 64   '10ページ目体験版表示

                PrintkakuninChk2 = 35   '12ページ目体験版表示
                PrintkakuninChk7 = 57   '13ページ目体験版表示
                PrintkakuninChk8 = 19   '12  20px ＝14pt
                PrintkakuninChk1 = 98   '1~13ページ以外 11100010

            End If
        Else
            ' This is the normal-scale counterpart of the 1.4 branch. It uses the same condition
            ' and re-check procedure but ends with PasswordCHK16 and PasChKPrintC.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 _
            Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" _
                Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
IPAC:
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        Word = LineInput(fileNO)
                        USBID = LineInput(fileNO)      'R05.6.22 USBID
                        WorkDate = CDate(LineInput(fileNO))
                        FileClose(fileNO)
                        If Word = "一般耐震診断" Then
                            Dim pr As System.Diagnostics.Process
                            For Each pr In System.Diagnostics.Process.GetProcesses()
                                If pr.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                        PTypeChk = 859746220
                                        GoTo PasChKPrintC
                                    Else
                                        PTypeChk = 1
                                        GoTo PasChKPrintC
                                    End If
                                End If
                            Next
                            PTypeChk = 1
                        ElseIf Word = "精密耐震診断" Then
                            Dim pr As System.Diagnostics.Process
                            For Each pr In System.Diagnostics.Process.GetProcesses()
                                If pr.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                        PTypeChk = 859746225
                                        GoTo PasChKPrintC
                                    Else
                                        PTypeChk = 1
                                        GoTo PasChKPrintC
                                    End If
                                End If
                            Next
                            PTypeChk = 1
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' As in the other copies, an empty setting requests Me.Close() but still
                    ' reaches the decode, and the call below is skipped.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String(PASSWORD1))

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String(PASSWORD3))
                    End If


                    Time_PASSWORD(0) = ""
                    WORDS = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(WORDS) = 4 Then
                        Time_PASSWORD(0) = Mid(WORDS, TegWbb, TegWbb)
                    End If
                    WORDS = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(WORDS) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WORDS, TegWbb, TegWbb)
                    End If
                    WORDS = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(WORDS) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WORDS, TegWbb, TegWbb)
                    End If
                    WORDS = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(WORDS) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WORDS, TegWbb, TegWbb)
                    End If

                    ' This is the third copy of the ProNo assembly. Only the key variable differs;
                    ' the four-character rule and the TegWbb slice are the same.
                    Time_PASSWORD(3) = ""
                    後 = Microsoft.Win32.Registry.CurrentUser
                    後 = 後.OpenSubKey(abkTaPw)
                    If 後 Is Nothing Then
                    Else

                        WORDS = 後.GetValue("ProNo01")
                        If Len(WORDS) = 4 Then
                            Time_PASSWORD(3) = Mid(WORDS, TegWbb, TegWbb)
                        End If

                        WORDS = 後.GetValue("ProNo02")
                        If Len(WORDS) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WORDS, TegWbb, TegWbb)
                        End If

                        WORDS = 後.GetValue("ProNo03")
                        If Len(WORDS) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WORDS, TegWbb, TegWbb)
                        End If

                        WORDS = 後.GetValue("ProNo04")
                        If Len(WORDS) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WORDS, TegWbb, TegWbb)
                        End If
                    End If

                    PTypeChk = 1
                    If PASSWORD1 <> "" Then                           'データ納品_20140124
                        Call PasswordCHK16()
                    End If
                End If
' The re-derived state is tested once more before deciding on the single-word watermark.
PasChKPrintC:
                If PTypeChk = 859746225 Or PTypeChk = 759746315 _
                Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
                Else
                    ' Here the watermark is the single word 体験版, centred at x 105 instead of 205.
                    ' The rows use the same five vertical positions as the wide layout.
                    fs = 72
                    fnt.Dispose()
                    fnt = New Font("ＭＳ ゴシック", fs, FontStyle.Bold)
                    W = "体験版"

                    Dim towSz As SizeF = g.MeasureString(W, fnt, 5000, sf)
                    ' For example, a measured width of 60 mm puts each row's left edge at x 45.
                    x = 105 - (towSz.Width / 2)
                    y = PTop + 40 - (towSz.Height / 2)
                    g.DrawString(W, fnt, Brushes.Silver, x, y)

                    Siyoban5 = W
                    x = 105 - (towSz.Width / 2)
                    y = PTop + 90 - (towSz.Height / 2)
                    g.DrawString(W, fnt, Brushes.Silver, x, y)

                    x = 105 - (towSz.Width / 2)
                    y = PTop + 140 - (towSz.Height / 2)
                    g.DrawString(W, fnt, Brushes.Silver, x, y)

                    x = 105 - (towSz.Width / 2)
                    y = PTop + 190 - (towSz.Height / 2)
                    g.DrawString(W, fnt, Brushes.Silver, x, y)

                    x = 105 - (towSz.Width / 2)
                    y = PTop + 240 - (towSz.Height / 2)
                    g.DrawString(W, fnt, Brushes.Silver, x, y)

                    PrintkakuninChk5 = 12   'R02.7.30
                    PrintkakuninChk3 = 47   '2ページ目体験版表示
                    PrintkakuninChk6 = 63   '3ページ目体験版表示
                    PrintkakuninChk4 = 88   '4ページ目体験版表示

                    PrintkakuninChk9 = 42   '9ページ目体験版表示
                    PrintkakuninChk0 = 64   '10ページ目体験版表示

                    PrintkakuninChk2 = 35   '12ページ目体験版表示
                    PrintkakuninChk7 = 57   '13ページ目体験版表示
                    PrintkakuninChk8 = 19   '12  20px ＝14pt
                    PrintkakuninChk1 = 98   '1~13ページ以外 11100010

                End If
            Else
                ' The first test failed, so the single-word watermark and the same flag values are
                ' applied without a re-check.
                fs = 72
                fnt.Dispose()
                fnt = New Font("ＭＳ ゴシック", fs, FontStyle.Bold)
                W = "体験版"

                Dim towSz As SizeF = g.MeasureString(W, fnt, 5000, sf)
                x = 105 - (towSz.Width / 2)
                y = PTop + 40 - (towSz.Height / 2)
                g.DrawString(W, fnt, Brushes.Silver, x, y)

                x = 105 - (towSz.Width / 2)
                y = PTop + 90 - (towSz.Height / 2)
                g.DrawString(W, fnt, Brushes.Silver, x, y)

                Siyoban5 = W
                x = 105 - (towSz.Width / 2)
                y = PTop + 140 - (towSz.Height / 2)
                g.DrawString(W, fnt, Brushes.Silver, x, y)

                x = 105 - (towSz.Width / 2)
                y = PTop + 190 - (towSz.Height / 2)
                g.DrawString(W, fnt, Brushes.Silver, x, y)

                x = 105 - (towSz.Width / 2)
                y = PTop + 240 - (towSz.Height / 2)
                g.DrawString(W, fnt, Brushes.Silver, x, y)

                PrintkakuninChk5 = 12   'R02.7.30
                PrintkakuninChk3 = 47   '2ページ目体験版表示
                PrintkakuninChk6 = 63   '3ページ目体験版表示
                PrintkakuninChk4 = 88   '4ページ目体験版表示

                PrintkakuninChk9 = 42   '9ページ目体験版表示
                PrintkakuninChk0 = 64   '10ページ目体験版表示

                PrintkakuninChk2 = 35   '12ページ目体験版表示
                PrintkakuninChk7 = 57   '13ページ目体験版表示
                PrintkakuninChk8 = 19   '12  20px ＝14pt
                PrintkakuninChk1 = 98   '1~13ページ以外 11100010

            End If
        End If

        ' Only the current fnt instance remains to dispose; the earlier ones were disposed when
        ' they were replaced.
        fnt.Dispose()
        sf.Dispose()
        b.Dispose()
        p1.Dispose()
        ' Exit Sub is required here. Falling through would run insatuEND again, clear the flags
        ' just set, and loop back to 標準枠.
        Exit Sub

' This block runs at the start of each call through the first GoTo, not at the end.
insatuEND:

        ' Zeroing every PrintkakuninChk field means that, in 一般床作図, an unaccepted PTypeChk leads
        ' to an early exit unless a watermark branch in this call set them again.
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

        ' Control returns to the drawing section, which now starts from the cleared state.
        GoTo 標準枠  '確認用に再表示

    End Sub

End Class
