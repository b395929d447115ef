' Draws the fixed parts of one printed page in millimetre units: a version and date line, the
' applicant line, an optional grey trial watermark, and an optional page number. Before choosing
' the watermark it may check the license state again, either from a work file plus a running
' helper process or from stored settings and registry values, and it leaves the result in
' PTypeChk. On each call it first clears the PrintkakuninChk markers and Siyoban5, and it only
' sets them again when the watermark is drawn. The PLeft and PTop margins it computes, and the
' PrintMaisu page counter it advances, are kept on the class and reused for the next page.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub ヘッダー10作図(ByVal g As System.Drawing.Graphics)
        Dim fontDraw As System.Drawing.Font
        Dim strDraw As String
        Dim sngX As Single
        Dim sngY As Single
        Dim fSize As Single
        Dim myPen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim strdata As String
        Dim fileDate As Date
        Dim abc As String
        Dim p As System.Diagnostics.Process  '実行中プロセス情報を取得するために宣言
        fSize = 9
        fontDraw = New System.Drawing.Font(InsatuFont, fSize, FontStyle.Regular)
        Dim sizeF1 As Drawing.SizeF
        Dim format2 As New System.Drawing.StringFormat()

        ' Clear the markers on every call so that, once this method returns, nonzero values and a
        ' non-empty Siyoban5 come only from a watermark drawn on this page. Every watermark path
        ' later writes the same ten fixed values.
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

        ' From here on every coordinate and size given to g is in millimetres. Font sizes stay in
        ' points.
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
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
        ' Centred bottom page numbers at scale 1 move the whole page 4 mm left. For example, PLeft
        ' 17 becomes 13.
        If Check頁印刷中央下.Checked And HeimenBairitu = 1 Then PLeft = PLeft - 4

        ' Val returns 0 when DATEprint is empty or does not start with a number, so in that case
        ' only the version text is printed.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If
        fSize = 8
        ' Every font change disposes the previous Font first, so the method holds only one font
        ' object at a time.
        fontDraw.Dispose()
        ' The header line uses the proportional form of the chosen family. Any InsatuFont other
        ' than the Gothic one falls back to the proportional Mincho font.
        If InsatuFont = "ＭＳ ゴシック" Then
            fontDraw = New System.Drawing.Font("ＭＳ Ｐゴシック", fSize, FontStyle.Regular)
        Else
            fontDraw = New System.Drawing.Font("ＭＳ Ｐ明朝", fSize, FontStyle.Regular)
        End If
        sngX = PLeft
        ' The header line sits 10 mm above the top margin. With PTop 10 it is drawn at y = 0.
        sngY = PTop - 10
        g.DrawString(W, fontDraw, Brushes.Black, sngX, sngY)
        fontDraw.Dispose()
        fontDraw = New System.Drawing.Font(InsatuFont, fSize, FontStyle.Regular)

        ' Only values 0 to 5 build the applicant line. For any other value, W still holds the
        ' version text from above, and that text is drawn again at PTop - 7.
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

        sngX = PLeft
        sngY = PTop - 7
        g.DrawString(W, fontDraw, Brushes.Black, sngX, sngY)
        ' A PTypeChk of 1 skips this first check entirely. Any other value is checked again before
        ' this page is drawn.
        If PTypeChk <> 1 Then
            ' If either helper executable sits in the startup folder, the work-file check is used.
            ' Otherwise the stored-settings check below is used.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    ' The work file is read as three lines in order: a kind string, USBID, and a
                    ' date. Converting the third line to Date throws if the text is not a valid
                    ' date.
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    strdata = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    fileDate = LineInput(fileNO)
                    FileClose(fileNO)
                    ' The kind string must match exactly. PTypeChk is set to 1 first, so it stays
                    ' 1 unless a process with the matching helper name is running. The first such
                    ' process found decides the result.
                    If strdata = "一般耐震診断" Then
                        PTypeChk = 1
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so only a file
                                ' dated on the same day as Datechk passes. A file from the day
                                ' before gives 1 and leaves PTypeChk at 1.
                                If Math.Abs(DateDiff("d", Datechk, fileDate)) < 1 Then
                                    PTypeChk = 859746220
                                    Exit For
                                Else
                                    PTypeChk = 1
                                    Exit For
                                End If
                            End If
                        Next
                    ElseIf strdata = "精密耐震診断" Then
                        PTypeChk = 1
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, fileDate)) < 1 Then
                                    PTypeChk = 859746225
                                    Exit For
                                Else
                                    PTypeChk = 1
                                    Exit For
                                End If
                            End If
                        Next
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else

                ' Me.Close does not return from this Sub, so the decoding below still runs after
                ' it.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()
                Dim p_byte1() As Byte
                ' The stored value is Base64 text holding UTF-8 bytes. Text that is not valid
                ' Base64 makes FromBase64String throw.
                p_byte1 = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(p_byte1)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                ' PASSWORD3 is optional. A missing setting leaves it as an empty string and
                ' nothing is decoded.
                If PASSWORD3 = "" Then

                Else
                    p_byte1 = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(p_byte1)
                End If

                Time_PASSWORD(0) = ""
                abc = GetSetting("MineLix", "Settei", "Ktsc01", "")
                ' Each of the four settings entries counts only when it is exactly 4 characters
                ' long. From each one, Mid takes TegWbb characters starting at position TegWbb; if
                ' TegWbb were 2, "wxyz" would give "xy". Entries of other lengths are skipped, so
                ' the joined result can be shorter.
                If Len(abc) = 4 Then
                    Time_PASSWORD(0) = Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                End If
                abc = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(abc) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                End If
                abc = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(abc) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                End If
                abc = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(abc) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                Dim subKey As Microsoft.Win32.RegistryKey
                ' The same piece-taking rule is applied to four values under the HKCU subkey
                ' abkTaPw. A missing subkey leaves Time_PASSWORD(3) empty. A missing value comes
                ' back as Nothing, and Len(Nothing) is 0, so it is skipped.
                subKey = Microsoft.Win32.Registry.CurrentUser
                subKey = subKey.OpenSubKey(abkTaPw)

                If subKey Is Nothing Then
                    'キーが存在しないので抜ける
                Else
                    abc = subKey.GetValue("ProNo01")
                    If Len(abc) = 4 Then
                        Time_PASSWORD(3) = Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                    End If
                    abc = subKey.GetValue("ProNo02")
                    If Len(abc) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                    End If
                    abc = subKey.GetValue("ProNo03")
                    If Len(abc) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                    End If
                    abc = subKey.GetValue("ProNo04")
                    If Len(abc) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                    End If
                End If

                ' PTypeChk is set to 1 just before the call. Any other value after this point can
                ' only have been written by PasswordCHK16, which runs only when the decoded
                ' PASSWORD1 is not empty.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK16()
                End If
            End If
        End If

        '１．４対策２
        If HeimenBairitu = 1.4 Then
            ' Two PTypeChk values are accepted in any case. The other two are accepted only when
            ' TaiShindan is 1. If the value is accepted here, it is checked again below using the
            ' same steps as the first check, this time ending in PasswordCHK17.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        strdata = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        fileDate = LineInput(fileNO)
                        FileClose(fileNO)
                        If strdata = "一般耐震診断" Then
                            PTypeChk = 1
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, fileDate)) < 1 Then
                                        PTypeChk = 859746220
                                        Exit For
                                    Else
                                        PTypeChk = 1
                                        Exit For
                                    End If
                                End If
                            Next
                        ElseIf strdata = "精密耐震診断" Then
                            PTypeChk = 1
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, fileDate)) < 1 Then
                                        PTypeChk = 859746225
                                        Exit For
                                    Else
                                        PTypeChk = 1
                                        Exit For
                                    End If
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
                    Dim p_byte1() As Byte
                    p_byte1 = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(p_byte1)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        p_byte1 = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(p_byte1)
                    End If

                    Time_PASSWORD(0) = ""
                    abc = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(abc) = 4 Then
                        Time_PASSWORD(0) = Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                    End If
                    abc = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(abc) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                    End If
                    abc = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(abc) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                    End If
                    abc = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(abc) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                    End If

                    Time_PASSWORD(3) = ""
                    Dim subKey As Microsoft.Win32.RegistryKey
                    subKey = Microsoft.Win32.Registry.CurrentUser
                    subKey = subKey.OpenSubKey(abkTaPw)

                    If subKey Is Nothing Then
                        'キーが存在しないので抜ける
                    Else
                        abc = subKey.GetValue("ProNo01")
                        If Len(abc) = 4 Then
                            Time_PASSWORD(3) = Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                        End If
                        abc = subKey.GetValue("ProNo02")
                        If Len(abc) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                        End If
                        abc = subKey.GetValue("ProNo03")
                        If Len(abc) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                        End If
                        abc = subKey.GetValue("ProNo04")
                        If Len(abc) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                        End If
                    End If

                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK17()
                    End If
                End If

                ' The acceptance test is repeated on the value that was just re-checked. The empty
                ' Then branch means an accepted value draws nothing, and the markers stay 0.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                Else
                    ' The watermark uses 72 pt bold Gothic in silver. The 5000 mm width given to
                    ' MeasureString is large enough that the text never wraps, so sizeF1 is its
                    ' full one-line size.
                    fSize = 72
                    fontDraw.Dispose()
                    fontDraw = New System.Drawing.Font("ＭＳ ゴシック", fSize, FontStyle.Bold)

                    W = "体験版　　　体験版"
                    sizeF1 = g.MeasureString(W, fontDraw, 5000, format2)


                    ' Each row is centred on x = 205 mm and on its own y value. With PTop 10, the
                    ' five rows are centred at y = 50, 100, 150, 200 and 250 mm.
                    sngX = (200 + 5) - sizeF1.Width / 2
                    sngY = PTop + 40 - sizeF1.Height / 2
                    g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)

                    sngX = (200 + 5) - sizeF1.Width / 2
                    sngY = PTop + 90 - sizeF1.Height / 2
                    g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)

                    ' Siyoban5 records the watermark text. Its position among the draw calls has
                    ' no effect on what is printed.
                    Siyoban5 = W                               '体験版

                    sngX = (200 + 5) - sizeF1.Width / 2
                    sngY = PTop + 140 - sizeF1.Height / 2
                    g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)
                    sngX = (200 + 5) - sizeF1.Width / 2
                    sngY = PTop + 190 - sizeF1.Height / 2
                    g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)
                    sngX = (200 + 5) - sizeF1.Width / 2
                    sngY = PTop + 240 - sizeF1.Height / 2
                    g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)
                    ' These ten fixed values are written on every watermark path, so they only
                    ' show that a watermark was drawn.
                    PrintkakuninChk5 = 12                               '体験版
                    PrintkakuninChk3 = 47                               '体験版
                    PrintkakuninChk6 = 63                               '体験版
                    PrintkakuninChk4 = 88                               '体験版
                    PrintkakuninChk9 = 42                               '体験版
                    PrintkakuninChk0 = 64                               '体験版
                    PrintkakuninChk2 = 35                               '体験版
                    PrintkakuninChk7 = 57                               '体験版
                    PrintkakuninChk8 = 19                               '体験版
                    PrintkakuninChk1 = 98                               '体験版
                End If
            Else
                ' A PTypeChk that was not accepted at the start gets the wide watermark with no
                ' further check.
                fSize = 72
                fontDraw.Dispose()
                fontDraw = New System.Drawing.Font("ＭＳ ゴシック", fSize, FontStyle.Bold)

                W = "体験版　　　体験版"
                sizeF1 = g.MeasureString(W, fontDraw, 5000, format2)


                sngX = (200 + 5) - sizeF1.Width / 2
                sngY = PTop + 40 - sizeF1.Height / 2
                g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)
                sngX = (200 + 5) - sizeF1.Width / 2
                sngY = PTop + 90 - sizeF1.Height / 2
                g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)
                sngX = (200 + 5) - sizeF1.Width / 2
                sngY = PTop + 140 - sizeF1.Height / 2
                g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)

                Siyoban5 = W                               '体験版

                sngX = (200 + 5) - sizeF1.Width / 2
                sngY = PTop + 190 - sizeF1.Height / 2
                g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)
                sngX = (200 + 5) - sizeF1.Width / 2
                sngY = PTop + 240 - sizeF1.Height / 2
                g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)
                PrintkakuninChk5 = 12                               '体験版
                PrintkakuninChk3 = 47                               '体験版
                PrintkakuninChk6 = 63                               '体験版
                PrintkakuninChk4 = 88                               '体験版
                PrintkakuninChk9 = 42                               '体験版
                PrintkakuninChk0 = 64                               '体験版
                PrintkakuninChk2 = 35                               '体験版
                PrintkakuninChk7 = 57                               '体験版
                PrintkakuninChk8 = 19                               '体験版
                PrintkakuninChk1 = 98                               '体験版
            End If
        ElseIf PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    strdata = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    fileDate = LineInput(fileNO)
                    FileClose(fileNO)
                    If strdata = "一般耐震診断" Then
                        PTypeChk = 1
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, fileDate)) < 1 Then
                                    PTypeChk = 859746220
                                    Exit For
                                Else
                                    PTypeChk = 1
                                    Exit For
                                End If
                            End If
                        Next
                    ElseIf strdata = "精密耐震診断" Then
                        PTypeChk = 1
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, fileDate)) < 1 Then
                                    PTypeChk = 859746225
                                    Exit For
                                Else
                                    PTypeChk = 1
                                    Exit For
                                End If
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
                Dim p_byte1() As Byte
                p_byte1 = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(p_byte1)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then

                Else
                    p_byte1 = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(p_byte1)
                End If

                Time_PASSWORD(0) = ""
                abc = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(abc) = 4 Then
                    Time_PASSWORD(0) = Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                End If
                abc = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(abc) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                End If
                abc = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(abc) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                End If
                abc = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(abc) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                Dim subKey As Microsoft.Win32.RegistryKey
                subKey = Microsoft.Win32.Registry.CurrentUser
                subKey = subKey.OpenSubKey(abkTaPw)

                If subKey Is Nothing Then
                    'キーが存在しないので抜ける
                Else
                    abc = subKey.GetValue("ProNo01")
                    If Len(abc) = 4 Then
                        Time_PASSWORD(3) = Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                    End If
                    abc = subKey.GetValue("ProNo02")
                    If Len(abc) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                    End If
                    abc = subKey.GetValue("ProNo03")
                    If Len(abc) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                    End If
                    abc = subKey.GetValue("ProNo04")
                    If Len(abc) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Microsoft.VisualBasic.Mid(abc, TegWbb, TegWbb)
                    End If
                End If

                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK18()
                End If
            End If
            ' Only a value that still passes after the re-check suppresses the watermark.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            Else
                fSize = 72
                fontDraw.Dispose()
                fontDraw = New System.Drawing.Font("ＭＳ ゴシック", fSize, FontStyle.Bold)

                ' At this scale the watermark is a single word, centred on x = 105 mm, using the
                ' same five y rows as the wide version.
                W = "体験版"
                sizeF1 = g.MeasureString(W, fontDraw, 5000, format2)


                sngX = (100 + 5) - sizeF1.Width / 2
                sngY = PTop + 40 - sizeF1.Height / 2
                g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)

                Siyoban5 = W                               '体験版

                sngX = (100 + 5) - sizeF1.Width / 2
                sngY = PTop + 90 - sizeF1.Height / 2
                g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)
                sngX = (100 + 5) - sizeF1.Width / 2
                sngY = PTop + 140 - sizeF1.Height / 2
                g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)
                sngX = (100 + 5) - sizeF1.Width / 2
                sngY = PTop + 190 - sizeF1.Height / 2
                g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)
                sngX = (100 + 5) - sizeF1.Width / 2
                sngY = PTop + 240 - sizeF1.Height / 2
                g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)
                PrintkakuninChk5 = 12                               '体験版
                PrintkakuninChk3 = 47                               '体験版
                PrintkakuninChk6 = 63                               '体験版
                PrintkakuninChk4 = 88                               '体験版
                PrintkakuninChk9 = 42                               '体験版
                PrintkakuninChk0 = 64                               '体験版
                PrintkakuninChk2 = 35                               '体験版
                PrintkakuninChk7 = 57                               '体験版
                PrintkakuninChk8 = 19                               '体験版
                PrintkakuninChk1 = 98                               '体験版
            End If
        Else
            ' Any PTypeChk that is not accepted gets the narrow watermark straight away, with no
            ' check.
            fSize = 72
            fontDraw.Dispose()
            fontDraw = New System.Drawing.Font("ＭＳ ゴシック", fSize, FontStyle.Bold)

            W = "体験版"
            sizeF1 = g.MeasureString(W, fontDraw, 5000, format2)


            sngX = (100 + 5) - sizeF1.Width / 2
            sngY = PTop + 40 - sizeF1.Height / 2
            g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)
            sngX = (100 + 5) - sizeF1.Width / 2
            sngY = PTop + 90 - sizeF1.Height / 2
            g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)

            Siyoban5 = W                               '体験版

            sngX = (100 + 5) - sizeF1.Width / 2
            sngY = PTop + 140 - sizeF1.Height / 2
            g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)
            sngX = (100 + 5) - sizeF1.Width / 2
            sngY = PTop + 190 - sizeF1.Height / 2
            g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)
            sngX = (100 + 5) - sizeF1.Width / 2
            sngY = PTop + 240 - sizeF1.Height / 2
            g.DrawString(W, fontDraw, Brushes.Silver, sngX, sngY)
            PrintkakuninChk5 = 12                               '体験版
            PrintkakuninChk3 = 47                               '体験版
            PrintkakuninChk6 = 63                               '体験版
            PrintkakuninChk4 = 88                               '体験版
            PrintkakuninChk9 = 42                               '体験版
            PrintkakuninChk0 = 64                               '体験版
            PrintkakuninChk2 = 35                               '体験版
            PrintkakuninChk7 = 57                               '体験版
            PrintkakuninChk8 = 19                               '体験版
            PrintkakuninChk1 = 98                               '体験版
        End If

        ' The page number uses InsatuFont at 10.5 pt. PrintMaisu only changes when page printing
        ' is turned on.
        fSize = 10.5
        fontDraw.Dispose()
        fontDraw = New System.Drawing.Font(InsatuFont, fSize, FontStyle.Regular)
        If Checkページ印刷.Checked = True Then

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
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " & PrintMaisu
            Else
                ' The start number moves the running count forward. For example, PrintMaisu 3 with
                ' start number 10 prints "- 12".
                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
            End If
            ' The counter goes up after the number is built, so the next call prints the following
            ' page.
            PrintMaisu = PrintMaisu + 1

            ' For a centred number, the text becomes "- n -" and is centred on PLeft + 90 (or
            ' PLeft + 180 at other scales), with its bottom edge at PTop + 275. For example, PLeft
            ' 13 and a width of 8 give x = 99.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                sizeF1 = g.MeasureString(W, fontDraw, 1000, format2)
                If HeimenBairitu = 1 Then
                    sngX = PLeft + 90 - sizeF1.Width / 2
                Else
                    sngX = PLeft + 180 - sizeF1.Width / 2
                End If
                sngY = PTop + 275 - sizeF1.Height
                g.DrawString(W, fontDraw, Brushes.Black, sngX, sngY)
            Else
                ' Otherwise the number is right-aligned so that it ends at PLeft + 175 (or PLeft +
                ' 385), on the same row as the header line. For example, PLeft 17 and a width of 6
                ' give x = 186.
                sizeF1 = g.MeasureString(W, fontDraw, 1000, format2)
                If HeimenBairitu = 1 Then
                    sngX = PLeft + 175 - sizeF1.Width
                Else
                    sngX = PLeft + 385 - sizeF1.Width
                End If
                sngY = PTop - 10
                g.DrawString(W, fontDraw, Brushes.Black, sngX, sngY)
            End If
        End If
        ' Every object created with New in this method is disposed here. The stock Brushes are
        ' shared and are not disposed.
        fontDraw.Dispose()
        myPen.Dispose()
        myBrush.Dispose()
    End Sub

End Class
