' Draws the header of one printed page onto a Graphics in millimetre units. The header has a
' version line, optionally preceded by DATEprint, and the applicant line. It can also carry a page
' number and, when PTypeChk does not end up as an accepted value, a column of silver 体験版
' watermarks. PTypeChk is worked out again here, either from Ta5work.DAT plus a running helper
' process or from stored settings passed to PasswordCHK25/26/27. PrintkakuninChk0-9 and Siyoban5
' are cleared on entry and filled only when a watermark is drawn, so code run after this can see
' whether the page was marked.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads and writes many shared fields: W, PTypeChk, PLeft, PTop, PrintMaisu, USBID, PASSWORD1,
    ''' PASSWORD3, Time_PASSWORD and the PrintkakuninChk set. Callers should expect all of them to
    ''' change, and PrintMaisu advances by one per call whenever page numbering is on.
    ''' </summary>
    Private Sub ヘッダー39作図(ByVal g As System.Drawing.Graphics)

        Dim MyPen0 As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim MyPen2 As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim MyFont As System.Drawing.Font
        Dim Myn As Single = 9
        MyFont = New System.Drawing.Font(InsatuFont, Myn, System.Drawing.FontStyle.Regular)
        Dim Mystr As String
        Dim Myx As Single
        Dim Myy As Single
        Dim Psize As SizeF
        Dim MyFmt As New System.Drawing.StringFormat
        Dim Mydate As Date
        Dim p As Process
        ' The Do loop runs once and always leaves through the Exit Do at its end, so the fonts,
        ' pen and brush below are disposed at a single exit point.
        Do
            ' Zeroing these flags on every call means a page without a watermark never keeps the
            ' nonzero pattern left by an earlier watermarked page.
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
            ' Siyoban5 stays empty unless a watermark branch below stores the watermark text in
            ' it.
            Siyoban5 = ""

            ' ページの作成
            g.PageUnit = GraphicsUnit.Millimeter
            ' A small printer offset of 5 mm or less is subtracted from a fixed margin; anything
            ' larger gets a flat margin. For example, PrOffsetX = 3 gives PLeft = 17, and
            ' PrOffsetX = 8 gives PLeft = 15.
            If PrOffsetX <= 5 Then
                PLeft = 20 - PrOffsetX
            Else
                PLeft = 15
            End If
            ' Same rule vertically. PrOffsetY = 2 gives PTop = 13, and PrOffsetY = 6 gives PTop =
            ' 10.
            If PrOffsetY <= 5 Then
                PTop = 15 - PrOffsetY
            Else
                PTop = 10
            End If
            ' Centred bottom page numbers shift the whole page 4 mm to the left. PLeft is changed
            ' before any drawing, so every item below moves with it.
            If Check頁印刷中央下.Checked = True Then
                PLeft = PLeft - 4
            End If

            '''''''''''''''''''''''''''''''''''''''''''''''

            If Val(DATEprint) = 0 Then
                ' Val returns 0 for an empty or non-numeric DATEprint, so in that case only the
                ' version tag is printed.
                W = "/耐震Check5 " + VERSION + "/"
            Else
                W = DATEprint & "  /耐震Check5 " & VERSION & "/"
            End If
            ' The version line uses 8 pt in the proportional variant of the chosen face: ＭＳ Ｐゴシック
            ' when InsatuFont is ＭＳ ゴシック, otherwise ＭＳ Ｐ明朝.
            Myn = 8
            ' Each Font is disposed before MyFont is reassigned, so only one font object is live
            ' at a time; the last one is released after the loop.
            MyFont.Dispose()
            If InsatuFont = "ＭＳ ゴシック" Then
                MyFont = New System.Drawing.Font("ＭＳ Ｐゴシック", Myn, System.Drawing.FontStyle.Regular)
            Else
                MyFont = New System.Drawing.Font("ＭＳ Ｐ明朝", Myn, System.Drawing.FontStyle.Regular)
            End If
            Myx = PLeft
            Myy = PTop - 10
            ' The version line sits 10 mm above PTop, in the top margin.
            g.DrawString(W, MyFont, System.Drawing.Brushes.Black, Myx, Myy)
            MyFont.Dispose()
            ' The face goes back to InsatuFont but stays at 8 pt for the applicant line.
            MyFont = New System.Drawing.Font(InsatuFont, Myn, System.Drawing.FontStyle.Regular)

            '一行表紙
            If SindanNaiyoChk = 0 Then
                ' SindanNaiyoChk picks the suffix after the applicant name taken from
                ' EhimeSyosiki(3). Value 0 gives no suffix, and values 1 to 5 add the matching
                ' stage label.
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
            Myx = PLeft
            Myy = PTop - 7
            ' This line is drawn 3 mm below the version line. If SindanNaiyoChk is outside 0 to 5,
            ' W is not reassigned and the version text is drawn again here.
            g.DrawString(W, MyFont, System.Drawing.Brushes.Black, Myx, Myy)

            ' The licence state is re-derived only when PTypeChk is not already 1. A value of 1
            ' skips straight to the layout-specific check below.
            If PTypeChk <> 1 Then

                ' If either helper executable sits next to the application, the state comes from
                ' Ta5work.DAT in TempPath. Otherwise it comes from the stored settings in the Else
                ' branch.
                If Dir(Application.StartupPath + "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath + "\Ta5HspCk1.exe") <> "" Then
                    If Dir(TempPath + "Ta5work.DAT") <> "" Then

                        ' The file must hold at least three lines: the diagnosis kind, the USB id
                        ' kept in USBID, and a date. A missing line, or a third line that does not
                        ' convert to Date, raises an error here.
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath + "Ta5work.DAT", OpenMode.Input)
                        Mystr = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Mydate = LineInput(fileNO)
                        FileClose(fileNO)

                        ' The kind only counts if the matching helper process is running; PTypeChk
                        ' starts at 1 so that a missing process leaves it at 1. The process loop
                        ' stops at the first process with that name.
                        If Mystr = "一般耐震診断" Then
                            PTypeChk = 1
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk1" Then
                                    ' DateDiff counts calendar-day boundaries, so only a file date
                                    ' on the same day as Datechk passes. For example, Datechk on
                                    ' the 10th and Mydate on the 10th gives 0 and is accepted,
                                    ' while Mydate on the 11th gives 1 and falls back to 1.
                                    If Math.Abs(DateDiff("d", Datechk, Mydate)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                End If
                            Next
                        ElseIf Mystr = "精密耐震診断" Then
                            PTypeChk = 1
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                'プロセス名が「Ta5HspCk2」なら
                                If p.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, Mydate)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                End If
                            Next
                        Else
                            ' Any other first line in the file, or a missing file below, leaves
                            ' PTypeChk at 1.
                            PTypeChk = 1

                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' This is the path used without helper executables. It reads two
                    ' Base64-encoded settings and decodes them as UTF-8. PASSWORD3 is decoded only
                    ' when it is non-empty.
                    Dim bytSampleByte As Byte()
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    bytSampleByte = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytSampleByte)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                    If PASSWORD3 = "" Then
                    Else
                        bytSampleByte = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytSampleByte)
                    End If

                    ' Time_PASSWORD(0) is assembled from four settings. Each contributes only if
                    ' it is exactly four characters long, and then adds the TegWbb characters that
                    ' start at position TegWbb. For example, if TegWbb were 2, a value ABCD would
                    ' add BC. Values of other lengths add nothing.
                    Time_PASSWORD(0) = ""
                    Mystr = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(Mystr) = 4 Then
                        Time_PASSWORD(0) = Mid(Mystr, TegWbb, TegWbb)
                    End If
                    Mystr = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(Mystr) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Mystr, TegWbb, TegWbb)
                    End If
                    Mystr = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(Mystr) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Mystr, TegWbb, TegWbb)
                    End If
                    Mystr = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(Mystr) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Mystr, TegWbb, TegWbb)
                    End If

                    ' Time_PASSWORD(3) is built the same way from four values under the abkTaPw
                    ' key in HKEY_CURRENT_USER. When that key is absent, Time_PASSWORD(3) stays
                    ' empty.
                    Time_PASSWORD(3) = ""
                    Dim regkey As Microsoft.Win32.RegistryKey

                    regkey = Microsoft.Win32.Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abkTaPw)
                    If regkey Is Nothing Then

                    Else
                        Mystr = regkey.GetValue("ProNo01")
                        If Len(Mystr) = 4 Then
                            Time_PASSWORD(3) = Mid(Mystr, TegWbb, TegWbb)
                        End If

                        Mystr = regkey.GetValue("ProNo02")
                        If Len(Mystr) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Mystr, TegWbb, TegWbb)
                        End If
                        Mystr = regkey.GetValue("ProNo03")
                        If Len(Mystr) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Mystr, TegWbb, TegWbb)
                        End If
                        Mystr = regkey.GetValue("ProNo04")
                        If Len(Mystr) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Mystr, TegWbb, TegWbb)
                        End If

                    End If

                    ' PTypeChk is set to 1 before the check, so it stays at 1 unless PasswordCHK25
                    ' changes it. With an empty PASSWORD1 the check is skipped.
                    PTypeChk = 1

                    If PASSWORD1 <> "" Then PasswordCHK25()

                End If


            End If

            ' HeimenBairitu 1.4 selects the wide layout, with the watermark centred at x = 205 mm.
            ' Every other value uses x = 105 mm and a shorter watermark text.
            If HeimenBairitu = 1.4 Then

                ' Accepted states are 859746225 or 759746315 on their own, and 859746220 or
                ' 759746300 only when TaiShindan is 1. An accepted state is checked again below;
                ' any other state goes straight to the watermark.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

                    ' This repeats the first check with the same file, process and date rules. The
                    ' only difference is that the settings path ends in PasswordCHK26.
                    If Dir(Application.StartupPath + "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath + "\Ta5HspCk1.exe") <> "" Then
                        If Dir(TempPath + "Ta5work.DAT") <> "" Then
                            fileNO = FreeFile()
                            FileOpen(fileNO, TempPath + "Ta5work.DAT", OpenMode.Input)
                            Mystr = LineInput(fileNO)
                            USBID = LineInput(fileNO)
                            Mydate = LineInput(fileNO)
                            FileClose(fileNO)

                            If Mystr = "一般耐震診断" Then
                                PTypeChk = 1
                                For Each p In System.Diagnostics.Process.GetProcesses()
                                    If p.ProcessName = "Ta5HspCk1" Then
                                        If Math.Abs(DateDiff("d", Datechk, Mydate)) < 1 Then
                                            PTypeChk = 859746220
                                        Else
                                            PTypeChk = 1
                                        End If
                                        Exit For
                                    End If
                                Next
                            ElseIf Mystr = "精密耐震診断" Then
                                PTypeChk = 1
                                For Each p In System.Diagnostics.Process.GetProcesses()
                                    'プロセス名が「Ta5HspCk2」なら
                                    If p.ProcessName = "Ta5HspCk2" Then
                                        If Math.Abs(DateDiff("d", Datechk, Mydate)) < 1 Then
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
                        Dim bytSampleByte As Byte()
                        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                        If PASSWORD1 = "" Then
                            Me.Close()
                        End If
                        bytSampleByte = System.Convert.FromBase64String(PASSWORD1)
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytSampleByte)

                        PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                        If PASSWORD3 = "" Then
                        Else
                            bytSampleByte = System.Convert.FromBase64String(PASSWORD3)
                            PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytSampleByte)
                        End If

                        Time_PASSWORD(0) = ""
                        Mystr = GetSetting("MineLix", "Settei", "Ktsc01", "")
                        If Len(Mystr) = 4 Then
                            Time_PASSWORD(0) = Mid(Mystr, TegWbb, TegWbb)
                        End If
                        Mystr = GetSetting("MineLix", "Settei", "Ktsc02", "")
                        If Len(Mystr) = 4 Then
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Mystr, TegWbb, TegWbb)
                        End If
                        Mystr = GetSetting("MineLix", "Settei", "Ktsc03", "")
                        If Len(Mystr) = 4 Then
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Mystr, TegWbb, TegWbb)
                        End If
                        Mystr = GetSetting("MineLix", "Settei", "Ktsc04", "")
                        If Len(Mystr) = 4 Then
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Mystr, TegWbb, TegWbb)
                        End If

                        Time_PASSWORD(3) = ""
                        Dim regkey As Microsoft.Win32.RegistryKey

                        regkey = Microsoft.Win32.Registry.CurrentUser
                        regkey = regkey.OpenSubKey(abkTaPw)
                        If regkey Is Nothing Then

                        Else
                            Mystr = regkey.GetValue("ProNo01")
                            If Len(Mystr) = 4 Then
                                Time_PASSWORD(3) = Mid(Mystr, TegWbb, TegWbb)
                            End If

                            Mystr = regkey.GetValue("ProNo02")
                            If Len(Mystr) = 4 Then
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Mystr, TegWbb, TegWbb)
                            End If
                            Mystr = regkey.GetValue("ProNo03")
                            If Len(Mystr) = 4 Then
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Mystr, TegWbb, TegWbb)
                            End If
                            Mystr = regkey.GetValue("ProNo04")
                            If Len(Mystr) = 4 Then
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Mystr, TegWbb, TegWbb)
                            End If

                        End If

                        PTypeChk = 1

                        ' As in the first check, PTypeChk stays at 1 unless PasswordCHK26 changes
                        ' it.
                        If PASSWORD1 <> "" Then PasswordCHK26()

                    End If

                    ' The empty Then part means an accepted state draws nothing here. Failing the
                    ' second check draws the watermark, even though the state was accepted before
                    ' it.
                    If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                    Else

                        '体験版ですという表示
                        Myn = 72
                        MyFont.Dispose()
                        MyFont = New System.Drawing.Font("ＭＳ ゴシック", Myn, System.Drawing.FontStyle.Bold)
                        ' The text is measured with a 5000 mm width limit so it never wraps. Its
                        ' size is then used to centre each copy.
                        W = "体験版　　　体験版"
                        Psize = g.MeasureString(W, MyFont, 5000, MyFmt)
                        ' Five copies are centred on x = 205 mm at 40, 90, 140, 190 and 240 mm
                        ' below PTop. Each y value is shifted up by half the text height.
                        Myx = 205 - Psize.Width / 2
                        Myy = PTop + 40 - Psize.Height / 2
                        g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)

                        Myx = 205 - Psize.Width / 2
                        Myy = PTop + 90 - Psize.Height / 2
                        g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)
                        Siyoban5 = W

                        Myx = 205 - Psize.Width / 2
                        Myy = PTop + 140 - Psize.Height / 2
                        g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)
                        Myx = 205 - Psize.Width / 2
                        Myy = PTop + 190 - Psize.Height / 2
                        g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)

                        Myx = 205 - Psize.Width / 2
                        Myy = PTop + 240 - Psize.Height / 2
                        g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)
                        ' These fixed nonzero values are written only after a watermark is drawn.
                        ' Together with Siyoban5 they differ from the zeroed state set at entry.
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

                    '体験版ですという表示
                    Myn = 72
                    MyFont.Dispose()
                    MyFont = New System.Drawing.Font("ＭＳ ゴシック", Myn, System.Drawing.FontStyle.Bold)
                    ' This branch is reached when the state was not accepted at the first test, so
                    ' no second check is made. It draws the same five watermarks and sets the same
                    ' flags.
                    W = "体験版　　　体験版"
                    Psize = g.MeasureString(W, MyFont, 5000, MyFmt)
                    Myx = 205 - Psize.Width / 2
                    Myy = PTop + 40 - Psize.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)

                    Myx = 205 - Psize.Width / 2
                    Myy = PTop + 90 - Psize.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)


                    Myx = 205 - Psize.Width / 2
                    Myy = PTop + 140 - Psize.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)
                    Siyoban5 = W
                    Myx = 205 - Psize.Width / 2
                    Myy = PTop + 190 - Psize.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)

                    Myx = 205 - Psize.Width / 2
                    Myy = PTop + 240 - Psize.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)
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

                ' Same accept test as the wide layout. This branch then calls PasswordCHK27 and
                ' draws a single 体験版 per row.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

                    If Dir(Application.StartupPath + "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath + "\Ta5HspCk1.exe") <> "" Then
                        If Dir(TempPath + "Ta5work.DAT") <> "" Then
                            fileNO = FreeFile()
                            FileOpen(fileNO, TempPath + "Ta5work.DAT", OpenMode.Input)
                            Mystr = LineInput(fileNO)
                            USBID = LineInput(fileNO)
                            Mydate = LineInput(fileNO)
                            FileClose(fileNO)

                            If Mystr = "一般耐震診断" Then
                                PTypeChk = 1
                                For Each p In System.Diagnostics.Process.GetProcesses()
                                    If p.ProcessName = "Ta5HspCk1" Then
                                        If Math.Abs(DateDiff("d", Datechk, Mydate)) < 1 Then
                                            PTypeChk = 859746220
                                        Else
                                            PTypeChk = 1
                                        End If
                                        Exit For
                                    End If
                                Next
                            ElseIf Mystr = "精密耐震診断" Then
                                PTypeChk = 1
                                For Each p In System.Diagnostics.Process.GetProcesses()
                                    'プロセス名が「Ta5HspCk2」なら
                                    If p.ProcessName = "Ta5HspCk2" Then
                                        If Math.Abs(DateDiff("d", Datechk, Mydate)) < 1 Then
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
                        Dim bytSampleByte As Byte()
                        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                        If PASSWORD1 = "" Then
                            Me.Close()
                        End If
                        bytSampleByte = System.Convert.FromBase64String(PASSWORD1)
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytSampleByte)

                        PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                        If PASSWORD3 = "" Then
                        Else
                            bytSampleByte = System.Convert.FromBase64String(PASSWORD3)
                            PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytSampleByte)
                        End If

                        Time_PASSWORD(0) = ""
                        Mystr = GetSetting("MineLix", "Settei", "Ktsc01", "")
                        If Len(Mystr) = 4 Then
                            Time_PASSWORD(0) = Mid(Mystr, TegWbb, TegWbb)
                        End If
                        Mystr = GetSetting("MineLix", "Settei", "Ktsc02", "")
                        If Len(Mystr) = 4 Then
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Mystr, TegWbb, TegWbb)
                        End If
                        Mystr = GetSetting("MineLix", "Settei", "Ktsc03", "")
                        If Len(Mystr) = 4 Then
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Mystr, TegWbb, TegWbb)
                        End If
                        Mystr = GetSetting("MineLix", "Settei", "Ktsc04", "")
                        If Len(Mystr) = 4 Then
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Mystr, TegWbb, TegWbb)
                        End If

                        Time_PASSWORD(3) = ""
                        Dim regkey As Microsoft.Win32.RegistryKey

                        regkey = Microsoft.Win32.Registry.CurrentUser
                        regkey = regkey.OpenSubKey(abkTaPw)
                        If regkey Is Nothing Then

                        Else
                            Mystr = regkey.GetValue("ProNo01")
                            If Len(Mystr) = 4 Then
                                Time_PASSWORD(3) = Mid(Mystr, TegWbb, TegWbb)
                            End If

                            Mystr = regkey.GetValue("ProNo02")
                            If Len(Mystr) = 4 Then
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Mystr, TegWbb, TegWbb)
                            End If
                            Mystr = regkey.GetValue("ProNo03")
                            If Len(Mystr) = 4 Then
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Mystr, TegWbb, TegWbb)
                            End If
                            Mystr = regkey.GetValue("ProNo04")
                            If Len(Mystr) = 4 Then
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Mystr, TegWbb, TegWbb)
                            End If

                        End If

                        PTypeChk = 1

                        ' As before, PTypeChk stays at 1 unless PasswordCHK27 changes it.
                        If PASSWORD1 <> "" Then PasswordCHK27()

                    End If

                    If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                    Else

                        '体験版ですという表示
                        Myn = 72
                        MyFont.Dispose()
                        MyFont = New System.Drawing.Font("ＭＳ ゴシック", Myn, System.Drawing.FontStyle.Bold)
                        ' The narrow layout centres the shorter text on x = 105 mm at the same
                        ' five heights as the wide layout.
                        W = "体験版"
                        Psize = g.MeasureString(W, MyFont, 5000, MyFmt)
                        Myx = 105 - Psize.Width / 2
                        Myy = PTop + 40 - Psize.Height / 2
                        g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)
                        Siyoban5 = W
                        Myx = 105 - Psize.Width / 2
                        Myy = PTop + 90 - Psize.Height / 2
                        g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)


                        Myx = 105 - Psize.Width / 2
                        Myy = PTop + 140 - Psize.Height / 2
                        g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)
                        Myx = 105 - Psize.Width / 2
                        Myy = PTop + 190 - Psize.Height / 2
                        g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)

                        Myx = 105 - Psize.Width / 2
                        Myy = PTop + 240 - Psize.Height / 2
                        g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)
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

                    '体験版ですという表示
                    Myn = 72
                    MyFont.Dispose()
                    MyFont = New System.Drawing.Font("ＭＳ ゴシック", Myn, System.Drawing.FontStyle.Bold)
                    ' This branch is reached when the state was rejected at the first test. It
                    ' draws the narrow-layout watermark with no further check.
                    W = "体験版"
                    Psize = g.MeasureString(W, MyFont, 5000, MyFmt)
                    Myx = 105 - Psize.Width / 2
                    Myy = PTop + 40 - Psize.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)

                    Myx = 105 - Psize.Width / 2
                    Myy = PTop + 90 - Psize.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)
                    Siyoban5 = W

                    Myx = 105 - Psize.Width / 2
                    Myy = PTop + 140 - Psize.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)
                    Myx = 105 - Psize.Width / 2
                    Myy = PTop + 190 - Psize.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)

                    Myx = 105 - Psize.Width / 2
                    Myy = PTop + 240 - Psize.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, Myx, Myy)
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

            ' The page number uses 10.5 pt in InsatuFont.
            Myn = 10.5
            MyFont.Dispose()
            MyFont = New System.Drawing.Font(InsatuFont, Myn, System.Drawing.FontStyle.Regular)
            If Checkページ印刷.Checked = True Then
                ' For print job 31 with the plan drawing, or job 32 with its hardware options, the
                ' number can jump forward to the recorded page plus one (plus Kaidate when the
                ' hardware list is also printed). It jumps only when that value is larger than
                ' PrintMaisu. For example, PageKiroku(5) = 7 with PrintMaisu = 4 prints "- 8" and
                ' sets PrintMaisu to 8.
                If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                    W = "- " & (PageKiroku(5) + 1)
                    PrintMaisu = PageKiroku(5) + 1
                ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
                    W = "- " & (PageKiroku(17) + Kaidate + 1)
                    PrintMaisu = PageKiroku(17) + Kaidate + 1
                ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                    W = "- " & (PageKiroku(17) + 1)
                    PrintMaisu = PageKiroku(17) + 1
                Else
                    ' With a cover page, or with a start number of zero or below, the plain
                    ' counter is printed.
                    If Check表紙.Checked = True Then
                        W = "- " & PrintMaisu
                    Else
                        If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                            W = "- " & PrintMaisu
                        Else
                            ' Otherwise the counter is offset by the start number. For example,
                            ' PrintMaisu = 3 with a start number of 5 prints "- 7".
                            W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                        End If
                    End If
                End If
                ' The counter advances after every numbered page, including after a forward jump
                ' above.
                PrintMaisu = PrintMaisu + 1
                ' Centred numbers get a trailing dash, as in "- 8 -". They are centred on PLeft +
                ' 90 mm in the 1:1 layout and PLeft + 180 mm otherwise, with the text bottom 275
                ' mm below PTop.
                If Check頁印刷中央下.Checked = True Then
                    W = W + " " + "-"
                    Psize = g.MeasureString(W, MyFont, 1000, MyFmt)
                    If HeimenBairitu = 1 Then
                        Myx = PLeft + 90 - Psize.Width / 2
                    Else
                        Myx = PLeft + 180 - Psize.Width / 2
                    End If
                    Myy = PTop + 275 - Psize.Height
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, Myx, Myy)
                Else
                    ' Top-right numbers are right-aligned to PLeft + 175 mm in the 1:1 layout or
                    ' PLeft + 385 mm otherwise. They sit on the same line as the version text.
                    Psize = g.MeasureString(W, MyFont, 1000, MyFmt)
                    If HeimenBairitu = 1 Then
                        Myx = PLeft + 175 - Psize.Width
                    Else
                        Myx = PLeft + 385 - Psize.Width
                    End If
                    Myy = PTop - 10
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, Myx, Myy)
                End If
            End If
            Exit Do

        Loop
        ' The last font created inside the loop, the pen and the brush are all released here.
        MyFont.Dispose()
        MyPen0.Dispose()
        MyPen2.Dispose()

    End Sub

End Class
