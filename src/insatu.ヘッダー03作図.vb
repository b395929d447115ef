' Draws the header of one printed page in millimetres: a version/date line, a line naming the
' applicant and the diagnosis stage, an optional large silver "体験版" watermark, and an optional
' page number. Whether the watermark appears depends on PTypeChk. When PTypeChk is not 1, or when
' it fails the licensed-value test, it is re-derived from a work file and the running process
' list, or from stored settings and registry values. The method resets and then sets the shared
' PrintkakuninChk0–9 markers and Siyoban5, so after each call they describe only the page just
' drawn. The shared page counter PrintMaisu advances by one on every call that prints a page
' number, so the method must run once per page, in page order.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Everything is drawn into the supplied Graphics, and the method changes its PageUnit. It also
    ''' writes several shared fields (PLeft, PTop, W, PTypeChk, USBID, the PASSWORD fields,
    ''' Time_PASSWORD, PrintMaisu) that other code can read after it returns.
    ''' </summary>
    Private Sub ヘッダー03作図(ByVal g As Graphics)
        Dim PEN1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Brush1 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))

        Dim pSizeF As Single
        pSizeF = 9
        Dim pFont As New Font(Module1.InsatuFont, pSizeF, FontStyle.Regular)

        Dim Path120 As String
        Dim User_ID0 As Date

        Dim psx, psY As Single
        ' This default StringFormat is reused for every MeasureString call, so watermark and
        ' page-number sizes are measured the same way.
        Dim psF4 As New StringFormat()
        Dim pointF2 As SizeF

        ' All ten markers start at zero on every page, and only the watermark branches below give
        ' them non-zero values. A page without a watermark therefore leaves them all at zero.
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
        ' Cleared so that Siyoban5 holds the watermark text only when this page actually drew it.
        Siyoban5 = ""

        ' Every coordinate below, including sizes returned by MeasureString, is in millimetres
        ' because of this setting.
        g.PageUnit = GraphicsUnit.Millimeter
        ' The printer's hard offset is subtracted from a 20 mm margin, but only up to 5 mm. For
        ' example, PrOffsetX = 3 gives PLeft = 17, while PrOffsetX = 8 falls back to a fixed 15.
        ' At exactly 5 both branches give 15, so the margin never jumps.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' The top margin works the same way on a 15 mm base. PrOffsetY = 2 gives PTop = 13, and
        ' anything above 5 gives a fixed 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' When the page number is centred at the bottom, the whole header moves 4 mm further left.
        If Check頁印刷中央下.Checked Then
            PLeft = PLeft - 4
        End If

        ' Val returns 0 for an empty or non-numeric DATEprint, and then only the version tag is
        ' printed. Otherwise the DATEprint text is placed in front of it.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " + Module1.VERSION + "/"

        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If

        ' The 9 pt font is replaced by an 8 pt font. A gothic print font is matched with its
        ' proportional gothic variant; any other print font gets the proportional mincho face.
        pFont.Dispose()
        pSizeF = 8
        If Module1.InsatuFont = "ＭＳ ゴシック" Then
            pFont = New Font("ＭＳ Ｐゴシック", pSizeF, FontStyle.Regular)
        Else
            pFont = New Font("ＭＳ Ｐ明朝", pSizeF, FontStyle.Regular)

        End If

        psx = PLeft
        ' The version line sits 10 mm above the top margin, which is 3 mm above the applicant line
        ' drawn next at PTop - 7.
        psY = PTop - 10
        g.DrawString(W, pFont, Brushes.Black, psx, psY)
        pFont.Dispose()
        ' The applicant line uses the configured print font at the same 8 pt size.
        pFont = New Font(Module1.InsatuFont, pSizeF, FontStyle.Regular)


        ''診断内容チェックの気づいたので移動します。(３)
        If SindanNaiyoChk = 0 Then
            ' SindanNaiyoChk values 0 to 5 each choose a stage suffix after the applicant's name
            ' from EhimeSyosiki(3). Value 0 has no suffix.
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



        psx = PLeft
        psY = PTop - 7
        g.DrawString(W, pFont, Brushes.Black, psx, psY)
        ' pFont stays disposed until a watermark or the page-number font creates it again.
        pFont.Dispose()

        ' PTypeChk = 1 skips re-deriving the licence state. The page then goes straight to the
        ' watermark test, which 1 never passes.
        If PTypeChk <> 1 Then

            ' If either checker executable sits next to the application, the state comes from the
            ' work file and the process list. If neither exists, it comes from stored settings and
            ' the registry.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or _
                            Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then

                ' A missing work file forces PTypeChk = 1, which means the watermark will be
                ' drawn.
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) = "" Then
                    PTypeChk = 1
                Else
                    ' The work file is read as three lines: the diagnosis kind, USBID (kept in the
                    ' shared field), and a date. The third line is converted implicitly to Date,
                    ' so text that is not a date raises an InvalidCastException.
                    FileNO = FreeFile()
                    FileOpen(FileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Path120 = LineInput(FileNO)
                    USBID = LineInput(FileNO)
                    User_ID0 = LineInput(FileNO)
                    FileClose(FileNO)

                    ' The diagnosis kind decides which checker process must be running. The loop
                    ' stops at the first process with that name, and the GoTo jumps past the
                    ' fallback assignment.
                    If Path120 = "一般耐震診断" Then
                        Dim pp As System.Diagnostics.Process
                        For Each pp In System.Diagnostics.Process.GetProcesses
                            If pp.ProcessName = "Ta5HspCk1" Then
                                ' The licensed value is kept only when DateDiff reports zero days
                                ' between Datechk and the date in the work file. A difference of
                                ' one day or more drops PTypeChk to 1.
                                If Math.Abs(DateDiff("d", Datechk, User_ID0)) < 1 Then
                                    PTypeChk = 859746220 '一般
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo PK1
                            End If
                        Next
                        ' This line is reached only when no process with the required name was
                        ' found.
                        PTypeChk = 1
PK1:
                    ElseIf Path120 = "精密耐震診断" Then
                        Dim pp As System.Diagnostics.Process
                        For Each pp In System.Diagnostics.Process.GetProcesses
                            If pp.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, User_ID0)) < 1 Then
                                    PTypeChk = 859746225 '精密1・２
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo PK2
                            End If
                        Next
                        PTypeChk = 1
PK2:
                    Else
                        ' A diagnosis kind other than the two recognised ones also ends at 1.
                        PTypeChk = 1
                    End If
                End If
            Else
                ' Me.Close does not leave this method, so the decoding steps below still run after
                ' an empty setting.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                ' The stored setting is Base64 text, which is decoded as UTF-8 back into the same
                ' shared field. Text that is not valid Base64 makes FromBase64String throw a
                ' FormatException.
                Dim getBytes() As Byte = System.Convert.FromBase64String(Module1.PASSWORD1)
                Module1.PASSWORD1 = System.Text.Encoding.UTF8.GetString(getBytes)

                ' PASSWORD3 is decoded only when the setting is non-empty; otherwise it stays
                ' empty.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then
                Else
                    getBytes = System.Convert.FromBase64String(Module1.PASSWORD3)
                    Module1.PASSWORD3 = System.Text.Encoding.UTF8.GetString(getBytes)
                End If
                ' Time_PASSWORD(0) is built from four settings. Each setting that is exactly 4
                ' characters long adds Mid(stTemp, TegWbb, TegWbb); any other length adds nothing.
                ' For instance, with TegWbb = 1 the four settings would add their first
                ' characters, giving a 4-character result.
                Time_PASSWORD(0) = ""

                Dim stTemp As String
                stTemp = GetSetting("MineLix", "Settei", "Ktsc01")
                If Len(stTemp) = 4 Then
                    Time_PASSWORD(0) = Mid(stTemp, TegWbb, TegWbb)
                End If
                stTemp = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(stTemp) = 4 Then
                    Time_PASSWORD(0) = (Time_PASSWORD(0)) & Mid(stTemp, TegWbb, TegWbb)
                End If
                stTemp = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(stTemp) = 4 Then
                    Time_PASSWORD(0) = (Time_PASSWORD(0)) & Mid(stTemp, TegWbb, TegWbb)
                End If
                stTemp = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(stTemp) = 4 Then
                    Time_PASSWORD(0) = (Time_PASSWORD(0)) & Mid(stTemp, TegWbb, TegWbb)
                End If

                ' Time_PASSWORD(3) is assembled the same way from the ProNo01–ProNo04 values under
                ' the abkTaPw subkey of the current user. If a value is missing, CStr gives an
                ' empty string, which is skipped.
                Time_PASSWORD(3) = ""
                Dim KEY11 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                KEY11 = KEY11.OpenSubKey(abkTaPw)
                ' If the subkey is absent, Time_PASSWORD(3) stays empty and processing continues.
                If KEY11 Is Nothing Then
                    'レジストリが無い時の処理
                Else

                    stTemp = CStr(KEY11.GetValue("ProNo01"))
                    If Len(stTemp) = 4 Then
                        Time_PASSWORD(3) = Mid(stTemp, TegWbb, TegWbb)
                    End If

                    stTemp = CStr(KEY11.GetValue("ProNo02"))
                    If Len(stTemp) = 4 Then
                        Time_PASSWORD(3) = (Time_PASSWORD(3)) & Mid(stTemp, TegWbb, TegWbb)
                    End If

                    stTemp = CStr(KEY11.GetValue("ProNo03"))
                    If Len(stTemp) = 4 Then
                        Time_PASSWORD(3) = (Time_PASSWORD(3)) & Mid(stTemp, TegWbb, TegWbb)
                    End If

                    stTemp = CStr(KEY11.GetValue("ProNo04"))
                    If Len(stTemp) = 4 Then
                        Time_PASSWORD(3) = (Time_PASSWORD(3)) & Mid(stTemp, TegWbb, TegWbb)
                    End If

                End If

                ' The state is reset to 1 before the check. When PASSWORD1 is empty, nothing can
                ' change it, so the watermark follows.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK17()
                End If
            End If
        End If

        ' A scale of 1.4 selects the wide layout. There the watermark is centred at x = 205 and
        ' reads "体験版" twice per row, while the other layout centres a single word at x = 105.
        If HeimenBairitu = 1.4 Then  'A3の時
            ' And binds tighter than Or. So 859746225 and 759746315 pass on their own, while
            ' 859746220 and 759746300 pass only when TaiShindan = 1.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
                (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then '印刷設定しますか？で「はい」を押すと必ず改修が塗られるので通常通り印刷

                ' The same re-derivation as above is repeated for the wide layout, ending in
                ' PasswordCHK18 instead.
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or _
                                Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) = "" Then
                        PTypeChk = 1
                    Else
                        FileNO = FreeFile()
                        FileOpen(FileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        Path120 = LineInput(FileNO)
                        USBID = LineInput(FileNO)
                        User_ID0 = LineInput(FileNO)
                        FileClose(FileNO)
                        If Path120 = "一般耐震診断" Then
                            Dim pp As System.Diagnostics.Process
                            For Each pp In System.Diagnostics.Process.GetProcesses
                                If pp.ProcessName = "Ta5HspCk1" Then
                                    ' As in the earlier block, only a zero-day difference keeps
                                    ' the licensed value.
                                    If Math.Abs(DateDiff("d", Datechk, User_ID0)) < 1 Then
                                        PTypeChk = 859746220 '一般
                                    Else
                                        PTypeChk = 1 '一般
                                    End If
                                    GoTo PK3
                                End If
                            Next
                            PTypeChk = 1
PK3:
                        ElseIf Path120 = "精密耐震診断" Then
                            Dim pp As System.Diagnostics.Process
                            For Each pp In System.Diagnostics.Process.GetProcesses
                                If pp.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, User_ID0)) < 1 Then
                                        PTypeChk = 859746225 '精密1・２
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo PK4
                                End If
                            Next
                            PTypeChk = 1
PK4:
                        Else
                            PTypeChk = 1
                        End If
                    End If
                Else
                    ' This is the same settings and registry path as before, including the Close
                    ' call that does not stop the method.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim getBytes() As Byte = System.Convert.FromBase64String(Module1.PASSWORD1)
                    Module1.PASSWORD1 = System.Text.Encoding.UTF8.GetString(getBytes)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                    If PASSWORD3 = "" Then
                    Else
                        getBytes = System.Convert.FromBase64String(Module1.PASSWORD3)
                        Module1.PASSWORD3 = System.Text.Encoding.UTF8.GetString(getBytes)
                    End If

                    Time_PASSWORD(0) = ""
                    Dim stTemp As String
                    stTemp = GetSetting("MineLix", "Settei", "Ktsc01")
                    If Len(stTemp) = 4 Then
                        Time_PASSWORD(0) = Mid(stTemp, TegWbb, TegWbb)
                    End If
                    stTemp = GetSetting("MineLix", "Settei", "Ktsc02")
                    If Len(stTemp) = 4 Then
                        Time_PASSWORD(0) = (Time_PASSWORD(0)) & Mid(stTemp, TegWbb, TegWbb)
                    End If
                    stTemp = GetSetting("MineLix", "Settei", "Ktsc03")
                    If Len(stTemp) = 4 Then
                        Time_PASSWORD(0) = (Time_PASSWORD(0)) & Mid(stTemp, TegWbb, TegWbb)
                    End If
                    stTemp = GetSetting("MineLix", "Settei", "Ktsc04")
                    If Len(stTemp) = 4 Then
                        Time_PASSWORD(0) = (Time_PASSWORD(0)) & Mid(stTemp, TegWbb, TegWbb)
                    End If

                    Time_PASSWORD(3) = ""
                    Dim KEY10 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser

                    KEY10 = KEY10.OpenSubKey(abkTaPw)
                    If KEY10 Is Nothing Then
                        'レジストリが無い時の処理
                    Else
                        stTemp = CStr(KEY10.GetValue("ProNo01"))
                        If Len(stTemp) = 4 Then
                            Time_PASSWORD(3) = Mid(stTemp, TegWbb, TegWbb)
                        End If

                        stTemp = CStr(KEY10.GetValue("ProNo02"))
                        If Len(stTemp) = 4 Then
                            Time_PASSWORD(3) = (Time_PASSWORD(3)) & Mid(stTemp, TegWbb, TegWbb)
                        End If

                        stTemp = CStr(KEY10.GetValue("ProNo03"))
                        If Len(stTemp) = 4 Then
                            Time_PASSWORD(3) = (Time_PASSWORD(3)) & Mid(stTemp, TegWbb, TegWbb)
                        End If

                        stTemp = CStr(KEY10.GetValue("ProNo04"))
                        If Len(stTemp) = 4 Then
                            Time_PASSWORD(3) = (Time_PASSWORD(3)) & Mid(stTemp, TegWbb, TegWbb)
                        End If
                    End If
                    ' The state is reset to 1 again so that only PasswordCHK18 can turn it into a
                    ' passing value.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK18()
                    End If
                End If

                ' The state is tested again after re-derivation. Passing leaves the page clean,
                ' and any other value draws the watermark below.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
            (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
                Else
                    '透写のスケール位置の関係で連続印刷が紙から外れるので指定された数字変更 SF
                    pSizeF = 72
                    ' A 72 pt bold gothic font is used. pFont is created here and disposed after
                    ' the page number is drawn.
                    pFont = New Font("ＭＳ ゴシック", pSizeF, FontStyle.Bold)

                    W = "体験版　　　体験版"
                    Dim sizeF1 As SizeF

                    ' A 5000 mm layout width keeps the text on one line, so the measured width is
                    ' the full row.
                    sizeF1 = g.MeasureString(W, pFont, 5000, psF4)
                    ' Each row is centred on x = 205 and on a y value 50 mm apart, starting 40 mm
                    ' below PTop. For example, a measured width of 200 gives psx = 105.
                    psx = 205 - sizeF1.Width / 2
                    psY = PTop + 40 - sizeF1.Height / 2
                    g.DrawString(W, pFont, Brushes.Silver, psx, psY)

                    psx = 205 - sizeF1.Width / 2
                    psY = PTop + 90 - sizeF1.Height / 2
                    g.DrawString(W, pFont, Brushes.Silver, psx, psY)

                    ' Siyoban5 records the watermark text. Its position among the draw calls does
                    ' not matter, because it is set before the method ends.
                    Siyoban5 = W
                    psx = 205 - sizeF1.Width / 2
                    psY = PTop + 140 - sizeF1.Height / 2
                    g.DrawString(W, pFont, Brushes.Silver, psx, psY)

                    psx = 205 - sizeF1.Width / 2
                    psY = PTop + 190 - sizeF1.Height / 2
                    g.DrawString(W, pFont, Brushes.Silver, psx, psY)

                    psx = 205 - sizeF1.Width / 2
                    psY = PTop + 240 - sizeF1.Height / 2
                    g.DrawString(W, pFont, Brushes.Silver, psx, psY)

                    '確認用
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
                '透写のスケール位置の関係で連続印刷が紙から外れるので指定された数字変更 SF
                pSizeF = 72
                pFont = New Font("ＭＳ ゴシック", pSizeF, FontStyle.Bold)

                W = "体験版　　　体験版"
                Dim sizeF1 As SizeF

                sizeF1 = g.MeasureString(W, pFont, 5000, psF4)
                psx = 205 - sizeF1.Width / 2
                psY = PTop + 40 - sizeF1.Height / 2
                g.DrawString(W, pFont, Brushes.Silver, psx, psY)

                psx = 205 - sizeF1.Width / 2
                psY = PTop + 90 - sizeF1.Height / 2
                g.DrawString(W, pFont, Brushes.Silver, psx, psY)

                psx = 205 - sizeF1.Width / 2
                psY = PTop + 140 - sizeF1.Height / 2
                g.DrawString(W, pFont, Brushes.Silver, psx, psY)

                Siyoban5 = W
                psx = 205 - sizeF1.Width / 2
                psY = PTop + 190 - sizeF1.Height / 2
                g.DrawString(W, pFont, Brushes.Silver, psx, psY)

                psx = 205 - sizeF1.Width / 2
                psY = PTop + 240 - sizeF1.Height / 2
                g.DrawString(W, pFont, Brushes.Silver, psx, psY)

                '確認用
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

        ElseIf PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
    (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then '印刷設定しますか？で「はい」を押すと必ず改修が塗られるので通常通り印刷

            If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or _
                            Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) = "" Then

                    PTypeChk = 1
                Else
                    FileNO = FreeFile()
                    FileOpen(FileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Path120 = LineInput(FileNO)
                    USBID = LineInput(FileNO)
                    User_ID0 = LineInput(FileNO)
                    FileClose(FileNO)

                    If Path120 = "一般耐震診断" Then
                        Dim pp As System.Diagnostics.Process
                        For Each pp In System.Diagnostics.Process.GetProcesses
                            If pp.ProcessName = "Ta5HspCk1" Then
                                ' A zero-day difference keeps the licensed value; otherwise the
                                ' state becomes 1. Both outcomes jump past the fallback.
                                If Math.Abs(DateDiff("d", Datechk, User_ID0)) < 1 Then
                                    PTypeChk = 859746220 '一般
                                    GoTo PK5
                                Else
                                    PTypeChk = 1 '一般
                                    GoTo PK5
                                End If
                            End If
                        Next
                        PTypeChk = 1
PK5:
                    ElseIf Path120 = "精密耐震診断" Then
                        Dim pp As System.Diagnostics.Process
                        For Each pp In System.Diagnostics.Process.GetProcesses
                            If pp.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, User_ID0)) < 1 Then
                                    PTypeChk = 859746225 '精密1・２
                                    GoTo PK6
                                Else
                                    PTypeChk = 1
                                    GoTo PK6
                                End If
                            End If
                        Next
                        PTypeChk = 1
PK6:
                    Else
                        PTypeChk = 1
                    End If

                End If

            Else
                ' This is the settings and registry path for the narrow layout. Its decoding and
                ' assembly rules match those for PasswordCHK17.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim getBytes() As Byte = System.Convert.FromBase64String(Module1.PASSWORD1)
                Module1.PASSWORD1 = System.Text.Encoding.UTF8.GetString(getBytes)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then
                Else
                    getBytes = System.Convert.FromBase64String(Module1.PASSWORD3)
                    Module1.PASSWORD3 = System.Text.Encoding.UTF8.GetString(getBytes)
                End If
                Time_PASSWORD(0) = ""
                Dim stTemp As String
                stTemp = GetSetting("MineLix", "Settei", "Ktsc01")
                If Len(stTemp) = 4 Then
                    Time_PASSWORD(0) = Mid(stTemp, TegWbb, TegWbb)
                End If
                stTemp = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(stTemp) = 4 Then
                    Time_PASSWORD(0) = (Time_PASSWORD(0)) & Mid(stTemp, TegWbb, TegWbb)
                End If
                stTemp = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(stTemp) = 4 Then
                    Time_PASSWORD(0) = (Time_PASSWORD(0)) & Mid(stTemp, TegWbb, TegWbb)
                End If
                stTemp = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(stTemp) = 4 Then
                    Time_PASSWORD(0) = (Time_PASSWORD(0)) & Mid(stTemp, TegWbb, TegWbb)
                End If


                Time_PASSWORD(3) = ""
                Dim KEY11 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                KEY11 = KEY11.OpenSubKey(abkTaPw)
                If KEY11 Is Nothing Then
                    'レジストリが無い時の処理
                Else

                    '2008/11/22Pasoファイルコピー不要（レジストリアクセスに変更）

                    stTemp = CStr(KEY11.GetValue("ProNo01"))
                    If Len(stTemp) = 4 Then
                        Time_PASSWORD(3) = Mid(stTemp, TegWbb, TegWbb)
                    End If

                    stTemp = CStr(KEY11.GetValue("ProNo02"))
                    If Len(stTemp) = 4 Then
                        Time_PASSWORD(3) = (Time_PASSWORD(3)) & Mid(stTemp, TegWbb, TegWbb)
                    End If

                    stTemp = CStr(KEY11.GetValue("ProNo03"))
                    If Len(stTemp) = 4 Then
                        Time_PASSWORD(3) = (Time_PASSWORD(3)) & Mid(stTemp, TegWbb, TegWbb)
                    End If

                    stTemp = CStr(KEY11.GetValue("ProNo04"))
                    If Len(stTemp) = 4 Then
                        Time_PASSWORD(3) = (Time_PASSWORD(3)) & Mid(stTemp, TegWbb, TegWbb)
                    End If

                End If

                ' The state is reset to 1 again, so only PasswordCHK19 can produce a passing
                ' value.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK19()
                End If
            End If


            ' An empty Then branch means a passing state draws nothing. The Else draws the
            ' single-word watermark.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
        (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then

            Else
                '透写のスケール位置の関係で連続印刷が紙から外れるので指定された数字変更 SF
                pSizeF = 72
                pFont = New Font("ＭＳ ゴシック", pSizeF, FontStyle.Bold)

                W = "体験版"
                Dim sizeF1 As SizeF

                sizeF1 = g.MeasureString(W, pFont, 5000, psF4)
                ' The narrow layout centres each row on x = 105. For example, a measured width of
                ' 60 gives psx = 75.
                psx = 105 - sizeF1.Width / 2
                psY = PTop + 40 - sizeF1.Height / 2
                g.DrawString(W, pFont, Brushes.Silver, psx, psY)
                Siyoban5 = W

                psx = 105 - sizeF1.Width / 2
                psY = PTop + 90 - sizeF1.Height / 2
                g.DrawString(W, pFont, Brushes.Silver, psx, psY)

                psx = 105 - sizeF1.Width / 2
                psY = PTop + 140 - sizeF1.Height / 2
                g.DrawString(W, pFont, Brushes.Silver, psx, psY)

                psx = 105 - sizeF1.Width / 2
                psY = PTop + 190 - sizeF1.Height / 2
                g.DrawString(W, pFont, Brushes.Silver, psx, psY)

                psx = 105 - sizeF1.Width / 2
                psY = PTop + 240 - sizeF1.Height / 2
                g.DrawString(W, pFont, Brushes.Silver, psx, psY)

                '確認用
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
            '透写のスケール位置の関係で連続印刷が紙から外れるので指定された数字変更 SF
            pSizeF = 72
            ' This is the narrow-layout state that failed on entry, so the watermark is drawn with
            ' no re-derivation.
            pFont = New Font("ＭＳ ゴシック", pSizeF, FontStyle.Bold)

            W = "体験版"
            Dim sizeF1 As SizeF

            sizeF1 = g.MeasureString(W, pFont, 5000, psF4)
            ' The same five rows, 50 mm apart, are drawn as in the other watermark branches.
            psx = 105 - sizeF1.Width / 2
            psY = PTop + 40 - sizeF1.Height / 2
            g.DrawString(W, pFont, Brushes.Silver, psx, psY)

            psx = 105 - sizeF1.Width / 2
            psY = PTop + 90 - sizeF1.Height / 2
            g.DrawString(W, pFont, Brushes.Silver, psx, psY)
            Siyoban5 = W

            psx = 105 - sizeF1.Width / 2
            psY = PTop + 140 - sizeF1.Height / 2
            g.DrawString(W, pFont, Brushes.Silver, psx, psY)

            psx = 105 - sizeF1.Width / 2
            psY = PTop + 190 - sizeF1.Height / 2
            g.DrawString(W, pFont, Brushes.Silver, psx, psY)

            psx = 105 - sizeF1.Width / 2
            psY = PTop + 240 - sizeF1.Height / 2
            g.DrawString(W, pFont, Brushes.Silver, psx, psY)

            '確認用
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

        ' The page number uses a 10.5 pt regular font. Any 72 pt watermark font is disposed first.
        pSizeF = 10.5
        pFont.Dispose()
        pFont = New Font(Module1.InsatuFont, pSizeF, FontStyle.Regular)
        '透写のスケール位置の関係で連続印刷が紙から外れるので指定された数字変更 SF
        If Checkページ印刷.Checked = True Then


            ' For INSATUNO 31 with the plan option checked, the number jumps to PageKiroku(5) + 1
            ' when that is larger than the counter, and the counter is synced to it.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                W = "- " + CStr(PageKiroku(5) + 1)
                PrintMaisu = PageKiroku(5) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
                W = "- " + CStr(PageKiroku(17) + Kaidate + 1)
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                W = "- " + CStr(PageKiroku(17) + 1)
                PrintMaisu = PageKiroku(17) + 1
            Else
                ' With a cover page, the counter is printed as is. Without one, a start number
                ' above zero shifts it: PrintMaisu = 3 with a start of 10 prints "- 12". Fix
                ' truncates a start of "2.7" to 2, which gives "- 4".
                If Check表紙.Checked = True Then
                    W = "- " + CStr(PrintMaisu)
                Else
                    If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                        W = "- " + CStr(PrintMaisu)
                    Else
                        W = "- " + CStr(PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1)
                    End If
                End If
            End If
            ' The counter advances after formatting. A page that jumped to PageKiroku(5) + 1 = 6
            ' leaves PrintMaisu at 7 for the next page.
            PrintMaisu = PrintMaisu + 1


            ' When centred, the number is closed as "- n -" and centred on PLeft + 90, or PLeft +
            ' 180 for any scale other than 1. Its bottom edge lands at PTop + 275.
            If Check頁印刷中央下.Checked = True Then
                W = W + " " + "-"
                pointF2 = g.MeasureString(W, pFont, 1000, psF4)
                If HeimenBairitu = 1 Then
                    psx = PLeft + 90 - pointF2.Width / 2
                Else
                    psx = PLeft + 180 - pointF2.Width / 2
                End If
                psY = PTop + 275 - pointF2.Height
                g.DrawString(W, pFont, Brushes.Black, psx, psY)
            Else
                ' Otherwise the number is right-aligned to PLeft + 175, or PLeft + 385 for the
                ' wider layouts, on the same row as the version line.
                pointF2 = g.MeasureString(W, pFont, 1000, psF4)
                If HeimenBairitu = 1 Then
                    psx = PLeft + 175 - pointF2.Width
                Else
                    psx = PLeft + 385 - pointF2.Width
                End If
                psY = PTop - 10
                g.DrawString(W, pFont, Brushes.Black, psx, psY)
            End If
        End If
        ' The last font created is released here. This also covers the watermark font, because
        ' pFont was reassigned at 629.
        pFont.Dispose()
        psF4.Dispose()
        Brush1.Dispose()
        PEN1.Dispose()

    End Sub

End Class
