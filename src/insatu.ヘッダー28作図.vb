Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one page's header onto g, working in millimetres. It prints a small version line and
    ''' the applicant line in the top margin, then decides from PTypeChk and the checks below
    ''' whether five large silver trial-version strings go down the page, and finally draws an
    ''' optional page number. Along the way it writes shared form state: the PrintkakuninChk fields,
    ''' Siyoban5, PTypeChk, USBID, PASSWORD1, PASSWORD3, Time_PASSWORD and PrintMaisu. Anything that
    ''' reads these after a page is drawn depends on this call running first for that page.
    ''' </summary>
    Private Sub ヘッダー28作図(ByVal g As System.Drawing.Graphics)
        Dim Pen1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontsizeP3 As Single = 9
        ' This 9-point font is disposed before it is ever drawn with. Each later change of size or
        ' face disposes the current Font before creating the next, so only one font handle is live
        ' at a time.
        Dim PrintFontL3 As New Font(InsatuFont, FontsizeP3, FontStyle.Regular)
        Dim p As Process
        Dim StrLeft3 As Single, StrTop3 As Single
        Dim strFormat As New StringFormat()
        Dim StrSize3 As SizeF
        Dim strTitle As String
        Dim dtDate As Date
        Dim ProNo As String

        ' Every marker is reset at the start of each page. The fixed values assigned in the
        ' watermark branches therefore survive only when this call actually draws the watermark. A
        ' page without the watermark ends with all markers zero and Siyoban5 empty.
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

        ' After this, every coordinate below is a distance in millimetres on the paper. That
        ' includes PLeft, PTop, the 205 and 105 horizontal centres and the +275 footer line.
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        ' The left margin offsets the printer's hard margin. With PrOffsetX = 3, PLeft = 20 - 3 =
        ' 17, so text lands about 20 mm from the paper edge. Any offset above 5 falls back to a
        ' flat 15.
        If PrOffsetX <= 5 Then PLeft = 20 - PrOffsetX : Else : PLeft = 15
        ' The top margin works the same way. PrOffsetY = 5 gives PTop = 15 - 5 = 10, and any
        ' offset above 5 also gives 10.
        If PrOffsetY <= 5 Then PTop = 15 - PrOffsetY : Else : PTop = 10
        ' When page numbers are centred at the bottom, the whole left edge moves 4 mm left. This
        ' also shifts the version and applicant lines.
        If Check頁印刷中央下.Checked = True Then PLeft = PLeft - 4
        ' Val returns 0 when DATEprint is empty or does not begin with a number. In that case only
        ' the version tag is printed. Otherwise the date text is placed in front of it, followed
        ' by two spaces.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  " & "/耐震Check5 " & VERSION & "/"
        End If

        ' The top line uses 8 points. The face is the proportional Gothic when InsatuFont is the
        ' fixed-pitch Gothic, and the proportional Mincho in every other case.
        FontsizeP3 = 8
        PrintFontL3.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            PrintFontL3 = New Font("ＭＳ Ｐゴシック", FontsizeP3, FontStyle.Regular)
        Else
            PrintFontL3 = New Font("ＭＳ Ｐ明朝", FontsizeP3, FontStyle.Regular)
        End If
        StrLeft3 = PLeft
        StrTop3 = PTop - 10
        g.DrawString(W, PrintFontL3, Brushes.Black, StrLeft3, StrTop3)
        PrintFontL3.Dispose()
        ' The face goes back to InsatuFont while staying at 8 points, so the applicant line uses
        ' the user's chosen face.
        PrintFontL3 = New Font(InsatuFont, FontsizeP3, FontStyle.Regular)

        ' SindanNaiyoChk picks the suffix after the applicant's name (EhimeSyosiki(3)) and
        ' honorific. Only values 0 to 5 assign W. For any other value, W still holds the version
        ' text built above, and that text is drawn again 3 mm lower.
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
        StrLeft3 = PLeft
        ' This line sits 3 mm below the version line, still inside the top margin.
        StrTop3 = PTop - 7
        g.DrawString(W, PrintFontL3, Brushes.Black, StrLeft3, StrTop3)

        ' The check runs only when PTypeChk is not already 1. Every failing path below sets it to
        ' 1, so later pages skip this first block. They still reach the layout-specific recheck
        ' after Label020.
        If PTypeChk <> 1 Then
            ' If either helper executable is present in the startup folder, the decision rests on
            ' the work file and a running helper process. Otherwise it rests on stored settings
            ' and PasswordCHK10.
            If (Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "") Or (Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "") Then
                ' The work file must hold at least three lines: a title, USBID and a date.
                ' LineInput fails at end of file, and assigning the third line to dtDate fails if
                ' the text cannot be converted to a Date.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    strTitle = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    dtDate = LineInput(fileNO)
                    FileClose(fileNO)
                    ' The title line decides which helper process must be running and which
                    ' PTypeChk value is granted. Any other title gives 1.
                    If strTitle = "一般耐震診断" Then
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then
                                ' The file's date must be within a day of Datechk, and the helper
                                ' must be running. DateDiff with "d" counts calendar-day
                                ' boundaries, so the same day gives 0 and passes, while the day
                                ' before or after gives 1 and fails. GoTo leaves the loop at the
                                ' first matching process, whatever the outcome.
                                If Math.Abs(DateDiff("d", Datechk, dtDate)) < 1 Then PTypeChk = 859746220 : GoTo Label020 : Else : PTypeChk = 1 : GoTo Label020
                            End If
                        Next
                        ' This is reached only when no running process has that name.
                        PTypeChk = 1
                    ElseIf strTitle = "精密耐震診断" Then
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, dtDate)) < 1 Then PTypeChk = 859746225 : GoTo Label020 : Else : PTypeChk = 1 : GoTo Label020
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
                ' Close only asks the form to close; this method keeps running. An empty string
                ' decodes to an empty byte array, so PASSWORD1 stays empty and PasswordCHK10 is
                ' skipped. A stored value that is not valid Base64 makes FromBase64String throw.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Close()
                End If
                ' The stored settings are UTF-8 text encoded as Base64. Decoding them yields the
                ' strings that the password routine works with.
                Dim bytes() As Byte = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)
                ' PASSWORD3 is decoded only when it was found. An empty setting stays an empty
                ' string.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 <> "" Then
                    bytes = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytes)
                End If
                ' Time_PASSWORD(0) is rebuilt from four settings in order. Each one adds
                ' Mid(value, TegWbb, TegWbb) only if it is exactly four characters long. Missing
                ' values and values of other lengths add nothing, so the result can be shorter or
                ' empty.
                Time_PASSWORD(0) = ""
                ProNo = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(ProNo) = 4 Then
                    Time_PASSWORD(0) = Mid(ProNo, TegWbb, TegWbb)
                End If
                ProNo = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(ProNo) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ProNo, TegWbb, TegWbb)
                End If
                ProNo = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(ProNo) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ProNo, TegWbb, TegWbb)
                End If
                ProNo = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(ProNo) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ProNo, TegWbb, TegWbb)
                End If
                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is built the same way from four values under the current-user
                ' subkey named by abkTaPw. CStr of a missing value gives an empty string, which
                ' fails the length test. If the subkey is absent, the result stays empty.
                Dim regKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                regKey = regKey.OpenSubKey(abkTaPw)
                If regKey IsNot Nothing Then
                    ProNo = CStr(regKey.GetValue("ProNo01"))
                    If Len(ProNo) = 4 Then
                        Time_PASSWORD(3) = Mid(ProNo, TegWbb, TegWbb)
                    End If
                    ProNo = CStr(regKey.GetValue("ProNo02"))
                    If Len(ProNo) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ProNo, TegWbb, TegWbb)
                    End If
                    ProNo = CStr(regKey.GetValue("ProNo03"))
                    If Len(ProNo) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ProNo, TegWbb, TegWbb)
                    End If
                    ProNo = CStr(regKey.GetValue("ProNo04"))
                    If Len(ProNo) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ProNo, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is set to 1 before the call. Unless PasswordCHK10 assigns another
                ' value, the page is treated as not passing. When PASSWORD1 is empty it stays 1.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK10()
                End If
            End If
        End If
' Every branch above arrives here. HeimenBairitu = 1.4 selects the wide layout: a 205 mm centre
' and the text doubled. Any other value uses a 105 mm centre and single text.
Label020:
        If HeimenBairitu = 1.4 Then
            ' A state passes if it is the 859746225 / 759746315 pair, or the 859746220 / 759746300
            ' pair combined with TaiShindan = 1. Only a passing state is checked again here, this
            ' time through PasswordCHK11. A failing state goes straight to the watermark in the
            ' Else branch.
            If ((PTypeChk = 859746225 Or PTypeChk = 759746315) Or _
             ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1)) Then
                If (Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "") Or (Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "") Then
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        strTitle = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        dtDate = LineInput(fileNO)
                        FileClose(fileNO)
                        If strTitle = "一般耐震診断" Then
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk1" Then
                                    ' This is the same one-day and process test as the first
                                    ' check, but it jumps to Label022 so the refreshed PTypeChk is
                                    ' tested below.
                                    If Math.Abs(DateDiff("d", Datechk, dtDate)) < 1 Then PTypeChk = 859746220 : GoTo Label022 : Else : PTypeChk = 1 : GoTo Label022
                                End If
                            Next
                            PTypeChk = 1
                        ElseIf strTitle = "精密耐震診断" Then
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, dtDate)) < 1 Then PTypeChk = 859746225 : GoTo Label022 : Else : PTypeChk = 1 : GoTo Label022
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
                    ' This is the same settings path as above. It ends in PasswordCHK11, which can
                    ' set PTypeChk away from 1.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    Dim bytes() As Byte = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 <> "" Then
                        bytes = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytes)
                    End If
                    Time_PASSWORD(0) = ""
                    ProNo = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(ProNo) = 4 Then
                        Time_PASSWORD(0) = Mid(ProNo, TegWbb, TegWbb)
                    End If
                    ProNo = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(ProNo) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ProNo, TegWbb, TegWbb)
                    End If
                    ProNo = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(ProNo) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ProNo, TegWbb, TegWbb)
                    End If
                    ProNo = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(ProNo) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ProNo, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""
                    Dim regKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                    regKey = regKey.OpenSubKey(abkTaPw)
                    If regKey IsNot Nothing Then
                        ProNo = CStr(regKey.GetValue("ProNo01"))
                        If Len(ProNo) = 4 Then
                            Time_PASSWORD(3) = Mid(ProNo, TegWbb, TegWbb)
                        End If
                        ProNo = CStr(regKey.GetValue("ProNo02"))
                        If Len(ProNo) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ProNo, TegWbb, TegWbb)
                        End If
                        ProNo = CStr(regKey.GetValue("ProNo03"))
                        If Len(ProNo) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ProNo, TegWbb, TegWbb)
                        End If
                        ProNo = CStr(regKey.GetValue("ProNo04"))
                        If Len(ProNo) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ProNo, TegWbb, TegWbb)
                        End If
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        Call PasswordCHK11()
                    End If
                End If
' The refreshed PTypeChk is tested with the same condition. If it passes, the Then part is empty
' and no watermark is drawn.
Label022:
                If ((PTypeChk = 859746225 Or PTypeChk = 759746315) Or _
                 ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1)) Then
                Else
                    ' A 72-point bold Gothic is used. It is measured once, and that size is reused
                    ' for all five rows.
                    FontsizeP3 = 72
                    PrintFontL3.Dispose()
                    PrintFontL3 = New Font("ＭＳ ゴシック", FontsizeP3, FontStyle.Bold)
                    W = "体験版　　　体験版"
                    StrSize3 = g.MeasureString(W, PrintFontL3, 5000, strFormat)
                    ' Each row is centred on x = 205 by subtracting half the measured width. For a
                    ' 180 mm wide string, the left edge is 205 - 90 = 115. Row centres sit at PTop
                    ' + 40, 90, 140, 190 and 240, 50 mm apart. With PTop = 10, that puts them at
                    ' 50 through 250 mm.
                    StrLeft3 = 205 - (StrSize3.Width / 2)
                    StrTop3 = (PTop + 40) - (StrSize3.Height / 2)
                    g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)

                    StrLeft3 = 205 - (StrSize3.Width / 2)
                    StrTop3 = (PTop + 90) - (StrSize3.Height / 2)
                    g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)

                    ' Siyoban5 receives the watermark text whenever the watermark is drawn. Its
                    ' position among the rows does not change the result.
                    Siyoban5 = W
                    StrLeft3 = 205 - (StrSize3.Width / 2)
                    StrTop3 = (PTop + 140) - (StrSize3.Height / 2)
                    g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)

                    StrLeft3 = 205 - (StrSize3.Width / 2)
                    StrTop3 = (PTop + 190) - (StrSize3.Height / 2)
                    g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)

                    StrLeft3 = 205 - (StrSize3.Width / 2)
                    StrTop3 = (PTop + 240) - (StrSize3.Height / 2)
                    g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)
                    ' These fixed values are assigned only on watermark pages. They overwrite the
                    ' zeros set at the top of the method, and their order does not matter.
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
                ' This is the path where the state failed at Label020. The watermark is drawn
                ' without any recheck, using the same wide layout and marker values.
                FontsizeP3 = 72
                PrintFontL3.Dispose()
                PrintFontL3 = New Font("ＭＳ ゴシック", FontsizeP3, FontStyle.Bold)
                W = "体験版　　　体験版"
                StrSize3 = g.MeasureString(W, PrintFontL3, 5000, strFormat)
                StrLeft3 = 205 - (StrSize3.Width / 2)
                StrTop3 = (PTop + 40) - (StrSize3.Height / 2)
                g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)

                StrLeft3 = 205 - (StrSize3.Width / 2)
                StrTop3 = (PTop + 90) - (StrSize3.Height / 2)
                g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)

                StrLeft3 = 205 - (StrSize3.Width / 2)
                StrTop3 = (PTop + 140) - (StrSize3.Height / 2)
                g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)

                Siyoban5 = W
                StrLeft3 = 205 - (StrSize3.Width / 2)
                StrTop3 = (PTop + 190) - (StrSize3.Height / 2)
                g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)

                StrLeft3 = 205 - (StrSize3.Width / 2)
                StrTop3 = (PTop + 240) - (StrSize3.Height / 2)
                g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)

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
            ' The narrow layout repeats the same decision with its own recheck. That recheck calls
            ' PasswordCHK12 and jumps to Label023.
            If ((PTypeChk = 859746225 Or PTypeChk = 759746315) Or _
             ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1)) Then
                If (Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "") Or (Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "") Then
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        strTitle = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        dtDate = LineInput(fileNO)
                        FileClose(fileNO)
                        If strTitle = "一般耐震診断" Then
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, dtDate)) < 1 Then PTypeChk = 859746220 : GoTo Label023 : Else : PTypeChk = 1 : GoTo Label023
                                End If
                            Next
                            PTypeChk = 1
                        ElseIf strTitle = "精密耐震診断" Then
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, dtDate)) < 1 Then PTypeChk = 859746225 : GoTo Label023 : Else : PTypeChk = 1 : GoTo Label023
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
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    Dim bytes() As Byte = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 <> "" Then
                        bytes = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytes)
                    End If
                    Time_PASSWORD(0) = ""
                    ProNo = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(ProNo) = 4 Then
                        Time_PASSWORD(0) = Mid(ProNo, TegWbb, TegWbb)
                    End If
                    ProNo = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(ProNo) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ProNo, TegWbb, TegWbb)
                    End If
                    ProNo = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(ProNo) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ProNo, TegWbb, TegWbb)
                    End If
                    ProNo = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(ProNo) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ProNo, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""
                    Dim regKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                    regKey = regKey.OpenSubKey(abkTaPw)
                    If regKey IsNot Nothing Then
                        ProNo = CStr(regKey.GetValue("ProNo01"))
                        If Len(ProNo) = 4 Then
                            Time_PASSWORD(3) = Mid(ProNo, TegWbb, TegWbb)
                        End If
                        ProNo = CStr(regKey.GetValue("ProNo02"))
                        If Len(ProNo) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ProNo, TegWbb, TegWbb)
                        End If
                        ProNo = CStr(regKey.GetValue("ProNo03"))
                        If Len(ProNo) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ProNo, TegWbb, TegWbb)
                        End If
                        ProNo = CStr(regKey.GetValue("ProNo04"))
                        If Len(ProNo) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ProNo, TegWbb, TegWbb)
                        End If
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        Call PasswordCHK12()
                    End If
                End If
Label023:
                ' A state that passes after the recheck leaves the page unmarked. A failing one
                ' gets the single-word watermark centred at x = 105.
                If ((PTypeChk = 859746225 Or PTypeChk = 759746315) Or _
                 ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1)) Then
                Else
                    FontsizeP3 = 72
                    PrintFontL3.Dispose()
                    PrintFontL3 = New Font("ＭＳ ゴシック", FontsizeP3, FontStyle.Bold)
                    ' The narrow layout uses the single word with the same five 50 mm-spaced rows.
                    W = "体験版"
                    StrSize3 = g.MeasureString(W, PrintFontL3, 5000, strFormat)
                    StrLeft3 = 105 - (StrSize3.Width / 2)
                    StrTop3 = (PTop + 40) - (StrSize3.Height / 2)
                    g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)

                    Siyoban5 = W
                    StrLeft3 = 105 - (StrSize3.Width / 2)
                    StrTop3 = (PTop + 90) - (StrSize3.Height / 2)
                    g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)

                    StrLeft3 = 105 - (StrSize3.Width / 2)
                    StrTop3 = (PTop + 140) - (StrSize3.Height / 2)
                    g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)

                    StrLeft3 = 105 - (StrSize3.Width / 2)
                    StrTop3 = (PTop + 190) - (StrSize3.Height / 2)
                    g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)

                    StrLeft3 = 105 - (StrSize3.Width / 2)
                    StrTop3 = (PTop + 240) - (StrSize3.Height / 2)
                    g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)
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
                ' This path is for a state that already failed at Label020. The narrow watermark
                ' is drawn with no recheck.
                FontsizeP3 = 72
                PrintFontL3.Dispose()
                PrintFontL3 = New Font("ＭＳ ゴシック", FontsizeP3, FontStyle.Bold)
                W = "体験版"
                StrSize3 = g.MeasureString(W, PrintFontL3, 5000, strFormat)
                StrLeft3 = 105 - (StrSize3.Width / 2)
                StrTop3 = (PTop + 40) - (StrSize3.Height / 2)
                g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)

                StrLeft3 = 105 - (StrSize3.Width / 2)
                StrTop3 = (PTop + 90) - (StrSize3.Height / 2)
                g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)

                Siyoban5 = W
                StrLeft3 = 105 - (StrSize3.Width / 2)
                StrTop3 = (PTop + 140) - (StrSize3.Height / 2)
                g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)

                StrLeft3 = 105 - (StrSize3.Width / 2)
                StrTop3 = (PTop + 190) - (StrSize3.Height / 2)
                g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)

                StrLeft3 = 105 - (StrSize3.Width / 2)
                StrTop3 = (PTop + 240) - (StrSize3.Height / 2)
                g.DrawString(W, PrintFontL3, Brushes.Silver, StrLeft3, StrTop3)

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

        ' The page number uses InsatuFont at 10.5 points.
        FontsizeP3 = 10.5
        PrintFontL3.Dispose()
        PrintFontL3 = New Font(InsatuFont, FontsizeP3, FontStyle.Regular)
        ' PrintMaisu is a running counter shared across pages. It advances once per call here, and
        ' only when page numbering is on.
        If Checkページ印刷.Checked = True Then

            ' For job 31 with the plan view checked, the number jumps forward to PageKiroku(5) + 1
            ' when that is larger than the counter. For example, with PageKiroku(5) = 6 and
            ' PrintMaisu = 4, the page prints "- 7", and the counter becomes 7 and then 8 after
            ' the increment. The > 0 test rules out a stored value of -1 or below.
            If ((INSATUNO = 31 And Check平面図.Checked = True) And PageKiroku(5) + 1 > 0) And _
                    (PageKiroku(5) + 1 > PrintMaisu) Then
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
            ElseIf ((INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True) And (PageKiroku(17) + Kaidate + 1 > 0) And _
                    (PageKiroku(17) + Kaidate + 1 > PrintMaisu)) Then
                ' For job 32 with both the list and the hardware plan checked, the jump target
                ' also adds Kaidate.
                W = "- " & PageKiroku(17) + Kaidate + 1
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf ((INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True) And PageKiroku(17) + 1 > 0) And _
                    (PageKiroku(17) + 1 > PrintMaisu) Then
                ' For job 32 without the list, the jump target is PageKiroku(17) + 1 with no
                ' Kaidate term.
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1
            ElseIf Check表紙.Checked = True Then
                ' With a cover page, the counter is printed as it stands and the start-number box
                ' is ignored.
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                ' Fix(Val(...)) truncates toward zero, and non-numeric text gives 0. Any result of
                ' zero or less prints the bare counter.
                W = "- " & PrintMaisu
            Else
                ' The counter is shifted by the start number minus one. A start of 5 with a
                ' counter of 2 prints "- 6".
                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
            End If
            ' The counter advances after the number is chosen, so the next page gets the next
            ' value.
            PrintMaisu = PrintMaisu + 1
            ' Centred numbers get a closing dash so they read "- n -". The x centre is PLeft + 90,
            ' or PLeft + 180 when HeimenBairitu is not 1.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                StrSize3 = g.MeasureString(W, PrintFontL3, 1000, strFormat)
                If HeimenBairitu = 1 Then
                    StrLeft3 = (PLeft + 90) - (StrSize3.Width / 2)
                Else
                    StrLeft3 = (PLeft + 180) - (StrSize3.Width / 2)
                End If
                ' The measured height is subtracted, so the text's bottom edge sits at PTop + 275.
                StrTop3 = (PTop + 275) - (StrSize3.Height)
                g.DrawString(W, PrintFontL3, Brushes.Black, StrLeft3, StrTop3)
            Else
                ' Corner numbers are right-aligned by subtracting the full width. The right edge
                ' is at PLeft + 175, or at PLeft + 385 on the wide layout.
                StrSize3 = g.MeasureString(W, PrintFontL3, 1000, strFormat)
                If HeimenBairitu = 1 Then
                    StrLeft3 = (PLeft + 175) - (StrSize3.Width)
                Else
                    StrLeft3 = (PLeft + 385) - (StrSize3.Width)
                End If
                StrTop3 = PTop - 10
                g.DrawString(W, PrintFontL3, Brushes.Black, StrLeft3, StrTop3)
            End If

        End If

        ' The last font created above is released here, whichever path was taken.
        PrintFontL3.Dispose()
        Pen1.Dispose()
        myBrush.Dispose()
    End Sub

End Class
