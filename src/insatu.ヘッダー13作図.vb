Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one page's header in millimetres. It sets the margins from the printer offsets, prints
    ''' the version and date line, then the applicant line, and checks PTypeChk. If the check does
    ''' not pass, it draws a silver 体験版 (trial version) watermark. Last it prints the page number.
    ''' PTypeChk and PrintMaisu are shared fields that carry over to the next call. PrintMaisu goes
    ''' up by one on each call that prints a page number. The watermark path also sets Siyoban5 and
    ''' the ten PrintkakuninChk fields.
    ''' </summary>
    Private Sub ヘッダー13作図(ByVal g As Graphics)
        Dim PEN1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim BSK As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim dataCHK As String
        Dim momo As DateTime
        Dim fontP As Single = 9
        Dim font As New Font(InsatuFont, fontP, FontStyle.Regular) '指定されたフォントstyleオブジェクトを作成
        Dim P1 As Process
        Dim Ppx, Ppy As Single
        Dim P As SizeF
        Dim sf As New StringFormat
        Dim Z1$, Z2$, Z3$, Z4$
        ' Each call starts by clearing Siyoban5 and the ten PrintkakuninChk fields. They become
        ' non-zero or non-empty again only if this call draws the watermark.
        PrintkakuninChk1 = 0 : PrintkakuninChk2 = 0 : PrintkakuninChk3 = 0 : PrintkakuninChk4 = 0 : PrintkakuninChk5 = 0 : PrintkakuninChk6 = 0 : PrintkakuninChk7 = 0 : PrintkakuninChk8 = 0 : PrintkakuninChk9 = 0 : PrintkakuninChk0 = 0 : Siyoban5 = ""

        g.PageUnit = GraphicsUnit.Millimeter 'mm指定
        ' The clamp keeps the margin continuous. An offset of 3 gives PLeft = 17, an offset of 5
        ' gives 15, and an offset of 8 also gives 15. PTop below works the same way, bottoming out
        ' at 10.
        If PrOffsetX <= 5 Then : PLeft = 20 - PrOffsetX
        Else : PLeft = 15
        End If
        If PrOffsetY <= 5 Then : PTop = 15 - PrOffsetY
        Else : PTop = 10
        End If
        ' Centred page numbers on the narrow layout shift the whole header 4 mm left. For example,
        ' a zero offset gives PLeft = 16 instead of 20.
        If Check頁印刷中央下.Checked And HeimenBairitu = 1 Then : PLeft = PLeft - 4
        End If
        ' Val returns 0 for empty or non-numeric text, so in that case only the version is
        ' printed. A DATEprint that starts with a non-zero number is printed in front of it.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & Module1.VERSION & "/"
        Else : W = DATEprint & "  /耐震Check5 " & Module1.VERSION & "/"
        End If
        fontP = 8
        font.Dispose()
        ' The version line always uses a proportional 8-point font. The gothic printing font maps
        ' to its proportional form, and every other font maps to the proportional mincho.
        If InsatuFont = "ＭＳ ゴシック" Then : font = New Font("ＭＳ Ｐゴシック", fontP, FontStyle.Regular)
        Else : font = New Font("ＭＳ Ｐ明朝", fontP, FontStyle.Regular)
        End If
        ' The version line sits 10 mm above PTop. With PTop = 12 it lands at 2 mm, and the
        ' applicant line at 5 mm.
        Ppx = PLeft : Ppy = PTop - 10 : g.DrawString(W, font, Brushes.Black, Ppx, Ppy)
        font.Dispose()
        font = New Font(InsatuFont, fontP, FontStyle.Regular) '指定されたフォントstyleオブジェクトを作成

        ' SindanNaiyoChk 0 to 5 picks the stage suffix. Any other value leaves W as the version
        ' text, so that text is printed a second time, 3 mm lower.
        If SindanNaiyoChk = 0 Then : W = "診断申込者：" & EhimeSyosiki(3) & "様"
        ElseIf SindanNaiyoChk = 1 Then : W = "診断申込者：" & EhimeSyosiki(3) & "様　　改修補強前"
        ElseIf SindanNaiyoChk = 2 Then : W = "診断申込者：" & EhimeSyosiki(3) & "様　　改修補強後"
        ElseIf SindanNaiyoChk = 3 Then : W = "診断申込者：" & EhimeSyosiki(3) & "様　　耐震診断時"
        ElseIf SindanNaiyoChk = 4 Then : W = "診断申込者：" & EhimeSyosiki(3) & "様　　改修耐震診断時"
        ElseIf SindanNaiyoChk = 5 Then : W = "診断申込者：" & EhimeSyosiki(3) & "様　　改修工事完了時"
        End If

        Ppx = PLeft : Ppy = PTop - 7 : g.DrawString(W, font, Brushes.Black, Ppx, Ppy)
        ' The disposed 9-point font is not used again. Every later branch makes a new font before
        ' drawing.
        font.Dispose()

        ' Because PTypeChk persists, a call that leaves it at 1 makes later calls skip this first
        ' check. Any other value, zero included, runs it again.
        If PTypeChk <> 1 Then
            ' The check takes one of two paths. If either helper executable is in the startup
            ' folder, the work file and a running process decide. Otherwise the stored settings
            ' and PasswordCHK24 decide.
            If Not Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe") = "" Or Not Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe") = "" Then
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    ' The work file needs three lines: a diagnosis type, the USBID value and a
                    ' date. With fewer lines, or with a third line CDate cannot convert, the read
                    ' throws before FileClose.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    dataCHK = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    momo = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    If dataCHK = "一般耐震診断" Then
                        ' Only the helper whose name matches the diagnosis type is looked for. The
                        ' first process with that name settles PTypeChk, and the GoTo skips the
                        ' fallback assignment.
                        For Each P1 In Process.GetProcesses()
                            If P1.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries. Datechk at
                                ' noon with momo at 08:00 the next day gives 1, so PTypeChk
                                ' becomes 1. Any time on the same day gives 0 and passes.
                                If Math.Abs(DateDiff("d", Datechk, momo)) < 1 Then : PTypeChk = 859746220
                                Else : PTypeChk = 1
                                End If
                                GoTo PrcEnd1
                            End If
                        Next
                        ' Reached only when the loop found no matching process.
                        PTypeChk = 1
PrcEnd1:
                    ElseIf dataCHK = "精密耐震診断" Then
                        For Each P1 In Process.GetProcesses()
                            If P1.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, momo)) < 1 Then : PTypeChk = 859746225
                                Else : PTypeChk = 1
                                End If
                                GoTo PrcEnd2
                            End If
                        Next
                        PTypeChk = 1
PrcEnd2:
                    Else : PTypeChk = 1
                    End If
                Else : PTypeChk = 1
                End If
            Else
                ' フォルダ内にTa5HspCk2.exeとTa5HspCk1.exeがないとき
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then : Me.Close()
                End If
                ' The stored value is Base64 text of UTF-8 bytes. It is turned back into a string
                ' before PasswordCHK24 runs.
                Dim bytes5 As Byte() = System.Convert.FromBase64String(PASSWORD1) : PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes5)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                ' PASSWORD3 is decoded only when a value was stored. Otherwise it stays an empty
                ' string.
                If PASSWORD3 = "" Then
                Else
                    Dim bytes3 As Byte() = System.Convert.FromBase64String(PASSWORD3) : PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytes3)
                End If
                ' Time_PASSWORD(0) is rebuilt from scratch. Each of the four settings adds a piece
                ' only if it is exactly 4 characters long: TegWbb characters starting at position
                ' TegWbb. For example, with TegWbb = 1, "abcd" adds "a". A setting of any other
                ' length adds nothing.
                Time_PASSWORD(0) = "" : Z1$ = GetSetting("MineLix", "Settei", "Ktsc01", "") : If Len(Z1$) = 4 Then : Time_PASSWORD(0) = Mid(Z1$, TegWbb, TegWbb) : End If : Z2$ = GetSetting("MineLix", "Settei", "Ktsc02", "") : If Len(Z2$) = 4 Then : Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Z2$, TegWbb, TegWbb) : End If : Z3$ = GetSetting("MineLix", "Settei", "Ktsc03", "") : If Len(Z3$) = 4 Then : Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Z3$, TegWbb, TegWbb) : End If : Z4$ = GetSetting("MineLix", "Settei", "Ktsc04", "") : If Len(Z4$) = 4 Then : Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Z4$, TegWbb, TegWbb) : End If
                ' Time_PASSWORD(3) is built the same way from four values under the abkTaPw
                ' subkey. If the subkey cannot be opened, it stays empty.
                Time_PASSWORD(3) = "" : Dim regkey As Microsoft.Win32.RegistryKey : regkey = Microsoft.Win32.Registry.CurrentUser : regkey = regkey.OpenSubKey(abkTaPw) : If regkey Is Nothing Then
                Else : Dim TegNo001 As String = Nothing : TegNo001 = regkey.GetValue("ProNo01") : If Len(TegNo001) = 4 Then : Time_PASSWORD(3) = Mid(TegNo001, TegWbb, TegWbb) : End If : TegNo001 = regkey.GetValue("ProNo02") : If Len(TegNo001) = 4 Then : Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TegNo001, TegWbb, TegWbb) : End If : TegNo001 = regkey.GetValue("ProNo03") : If Len(TegNo001) = 4 Then : Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TegNo001, TegWbb, TegWbb) : End If : TegNo001 = regkey.GetValue("ProNo04") : If Len(TegNo001) = 4 Then : Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TegNo001, TegWbb, TegWbb) : End If
                End If
                ' The result is 1 unless the PasswordCHK24 call changes PTypeChk. With an empty
                ' stored password, that call is skipped.
                PTypeChk = 1
                If PASSWORD1 <> "" Then : PasswordCHK24()
                End If
            End If
        End If
        ' HeimenBairitu = 1.4 selects the wide layout: a doubled watermark word centred at 205 mm.
        ' Every other value gives a single word centred at 105 mm.
        If HeimenBairitu = 1.4 Then
            ' And binds tighter than Or, so this reads A Or B Or ((C Or D) And TaiShindan = 1).
            ' For example, PTypeChk = 859746220 with TaiShindan = 0 fails and falls to the
            ' watermark below without another check.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
                ' Passing values are checked again here, this time ending in PasswordCHK25. The
                ' watermark decision is taken from the result of this second check.
                If Not Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe") = "" Or Not Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe") = "" Then
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        dataCHK = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        momo = CDate(LineInput(fileNO))
                        FileClose(fileNO)
                        If dataCHK = "一般耐震診断" Then
                            For Each P1 In Process.GetProcesses()
                                If P1.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, momo)) < 1 Then : PTypeChk = 859746220
                                    Else : PTypeChk = 1
                                    End If
                                    GoTo PrcEnd3
                                End If
                            Next
                            PTypeChk = 1
PrcEnd3:
                        ElseIf dataCHK = "精密耐震診断" Then
                            For Each P1 In Process.GetProcesses()
                                If P1.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, momo)) < 1 Then : PTypeChk = 859746225
                                    Else : PTypeChk = 1
                                    End If
                                    GoTo PrcEnd4
                                End If
                            Next
                            PTypeChk = 1
PrcEnd4:
                        Else : PTypeChk = 1
                        End If
                    Else : PTypeChk = 1
                    End If
                Else
                    ' フォルダ内にTa5HspCk2.exeとTa5HspCk1.exeがないとき
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    ' As in the first check, an empty stored password closes the form, but the
                    ' method carries on with the steps below.
                    If PASSWORD1 = "" Then : Me.Close()
                    End If
                    Dim bytes5 As Byte() = System.Convert.FromBase64String(PASSWORD1) : PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes5)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        Dim bytes3 As Byte() = System.Convert.FromBase64String(PASSWORD3) : PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytes3)
                    End If
                    Time_PASSWORD(0) = "" : Z1$ = GetSetting("MineLix", "Settei", "Ktsc01", "") : If Len(Z1$) = 4 Then : Time_PASSWORD(0) = Mid(Z1$, TegWbb, TegWbb) : End If : Z2$ = GetSetting("MineLix", "Settei", "Ktsc02", "") : If Len(Z2$) = 4 Then : Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Z2$, TegWbb, TegWbb) : End If : Z3$ = GetSetting("MineLix", "Settei", "Ktsc03", "") : If Len(Z3$) = 4 Then : Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Z3$, TegWbb, TegWbb) : End If : Z4$ = GetSetting("MineLix", "Settei", "Ktsc04", "") : If Len(Z4$) = 4 Then : Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Z4$, TegWbb, TegWbb) : End If
                    Time_PASSWORD(3) = "" : Dim regkey As Microsoft.Win32.RegistryKey : regkey = Microsoft.Win32.Registry.CurrentUser : regkey = regkey.OpenSubKey(abkTaPw) : If regkey Is Nothing Then
                    Else : Dim TegNo001 As String = Nothing : TegNo001 = regkey.GetValue("ProNo01") : If Len(TegNo001) = 4 Then : Time_PASSWORD(3) = Mid(TegNo001, TegWbb, TegWbb) : End If : TegNo001 = regkey.GetValue("ProNo02") : If Len(TegNo001) = 4 Then : Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TegNo001, TegWbb, TegWbb) : End If : TegNo001 = regkey.GetValue("ProNo03") : If Len(TegNo001) = 4 Then : Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TegNo001, TegWbb, TegWbb) : End If : TegNo001 = regkey.GetValue("ProNo04") : If Len(TegNo001) = 4 Then : Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TegNo001, TegWbb, TegWbb) : End If
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then : PasswordCHK25()
                    End If
                End If
                ' The same acceptance test as above, now applied to the refreshed PTypeChk. The
                ' empty Then branch means nothing is drawn when it passes.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
                Else
                    ' Measuring with a 5000-wide limit keeps the 72-point text from wrapping. Ppx
                    ' = 205 - width / 2, so a 200 mm width gives 105. The five copies are centred
                    ' 50 mm apart. With PTop = 12, the centres are at 52, 102, 152, 202 and 252
                    ' mm.
                    fontP = 72 : font = New Font("ＭＳ ゴシック", fontP, FontStyle.Bold) : W = "体験版　　　体験版" : P = g.MeasureString(W, font, 5000, sf) : Ppx = 205 - P.Width / 2 : Ppy = PTop + 40 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy) : Ppx = 205 - P.Width / 2 : Ppy = PTop + 90 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy) : Siyoban5 = W : Ppx = 205 - P.Width / 2 : Ppy = PTop + 140 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy) : Ppx = 205 - P.Width / 2 : Ppy = PTop + 190 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy) : Ppx = 205 - P.Width / 2 : Ppy = PTop + 240 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy)
                    ' These fixed values are written only on the watermark path. Every call that
                    ' skips the watermark leaves them at the zero set at the start.
                    PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88 : PrintkakuninChk9 = 42 : PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57 : PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98
                End If
            Else
                ' The wide-layout watermark is drawn directly when PTypeChk failed the acceptance
                ' test on entry.
                fontP = 72 : font = New Font("ＭＳ ゴシック", fontP, FontStyle.Bold) : W = "体験版　　　体験版" : P = g.MeasureString(W, font, 5000, sf) : Ppx = 205 - P.Width / 2 : Ppy = PTop + 40 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy) : Ppx = 205 - P.Width / 2 : Ppy = PTop + 90 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy) : Ppx = 205 - P.Width / 2 : Ppy = PTop + 140 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy) : Siyoban5 = W : Ppx = 205 - P.Width / 2 : Ppy = PTop + 190 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy) : Ppx = 205 - P.Width / 2 : Ppy = PTop + 240 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy)
                PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88 : PrintkakuninChk9 = 42 : PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57 : PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98
            End If
        ElseIf PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
            If Not Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe") = "" Or Not Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe") = "" Then
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    dataCHK = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    momo = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    If dataCHK = "一般耐震診断" Then
                        For Each P1 In Process.GetProcesses()
                            If P1.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, momo)) < 1 Then : PTypeChk = 859746220
                                Else : PTypeChk = 1
                                End If
                                GoTo PrcEnd5
                            End If
                        Next
                        PTypeChk = 1
PrcEnd5:
                    ElseIf dataCHK = "精密耐震診断" Then
                        For Each P1 In Process.GetProcesses()
                            If P1.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, momo)) < 1 Then : PTypeChk = 859746225
                                Else : PTypeChk = 1
                                End If
                                GoTo PrcEnd6
                            End If
                        Next
                        PTypeChk = 1
PrcEnd6:
                    Else : PTypeChk = 1
                    End If
                Else : PTypeChk = 1
                End If
            Else
                ' フォルダ内にTa5HspCk2.exeとTa5HspCk1.exeがないとき
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then : Me.Close()
                End If
                Dim bytes5 As Byte() = System.Convert.FromBase64String(PASSWORD1) : PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes5)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    Dim bytes3 As Byte() = System.Convert.FromBase64String(PASSWORD3) : PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytes3)
                End If
                Time_PASSWORD(0) = "" : Z1$ = GetSetting("MineLix", "Settei", "Ktsc01", "") : If Len(Z1$) = 4 Then : Time_PASSWORD(0) = Mid(Z1$, TegWbb, TegWbb) : End If : Z2$ = GetSetting("MineLix", "Settei", "Ktsc02", "") : If Len(Z2$) = 4 Then : Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Z2$, TegWbb, TegWbb) : End If : Z3$ = GetSetting("MineLix", "Settei", "Ktsc03", "") : If Len(Z3$) = 4 Then : Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Z3$, TegWbb, TegWbb) : End If : Z4$ = GetSetting("MineLix", "Settei", "Ktsc04", "") : If Len(Z4$) = 4 Then : Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Z4$, TegWbb, TegWbb) : End If
                Time_PASSWORD(3) = "" : Dim regkey As Microsoft.Win32.RegistryKey : regkey = Microsoft.Win32.Registry.CurrentUser : regkey = regkey.OpenSubKey(abkTaPw) : If regkey Is Nothing Then
                Else : Dim TegNo001 As String = Nothing : TegNo001 = regkey.GetValue("ProNo01") : If Len(TegNo001) = 4 Then : Time_PASSWORD(3) = Mid(TegNo001, TegWbb, TegWbb) : End If : TegNo001 = regkey.GetValue("ProNo02") : If Len(TegNo001) = 4 Then : Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TegNo001, TegWbb, TegWbb) : End If : TegNo001 = regkey.GetValue("ProNo03") : If Len(TegNo001) = 4 Then : Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TegNo001, TegWbb, TegWbb) : End If : TegNo001 = regkey.GetValue("ProNo04") : If Len(TegNo001) = 4 Then : Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TegNo001, TegWbb, TegWbb) : End If
                End If
                PTypeChk = 1
                If PASSWORD1 <> "" Then : PasswordCHK26()
                End If
            End If
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
            Else
                ' A single word is centred at 105 mm. A 60 mm width gives Ppx = 75. Siyoban5 is
                ' set after the first copy is drawn.
                fontP = 72 : font = New Font("ＭＳ ゴシック", fontP, FontStyle.Bold) : W = "体験版" : P = g.MeasureString(W, font, 5000, sf) : Ppx = 105 - P.Width / 2 : Ppy = PTop + 40 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy) : Siyoban5 = W
                Ppx = 105 - P.Width / 2 : Ppy = PTop + 90 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy) : Ppx = 105 - P.Width / 2 : Ppy = PTop + 140 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy) : Ppx = 105 - P.Width / 2 : Ppy = PTop + 190 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy) : Ppx = 105 - P.Width / 2 : Ppy = PTop + 240 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy)
                PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88 : PrintkakuninChk9 = 42 : PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57 : PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98
            End If
        Else
            ' The non-wide watermark is drawn directly when PTypeChk failed the entry test.
            fontP = 72 : font = New Font("ＭＳ ゴシック", fontP, FontStyle.Bold) : W = "体験版" : P = g.MeasureString(W, font, 5000, sf) : Ppx = 105 - P.Width / 2 : Ppy = PTop + 40 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy)
            Ppx = 105 - P.Width / 2 : Ppy = PTop + 90 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy) : Siyoban5 = W : Ppx = 105 - P.Width / 2 : Ppy = PTop + 140 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy) : Ppx = 105 - P.Width / 2 : Ppy = PTop + 190 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy) : Ppx = 105 - P.Width / 2 : Ppy = PTop + 240 - P.Height / 2 : g.DrawString(W, font, Brushes.Silver, Ppx, Ppy)
            PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88 : PrintkakuninChk9 = 42 : PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57 : PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98
        End If

        font.Dispose()
        ' Page numbers are printed at 10.5 points in the printing font.
        fontP = 10.5 : font = New Font(InsatuFont, fontP, FontStyle.Regular) '指定されたフォントstyleオブジェクトを作成
        If Checkページ印刷.Checked = True Then
            ' The number jumps forward to the recorded page count only when that count is higher
            ' than PrintMaisu, so numbering never goes back. For example, PageKiroku(5) = 7 with
            ' PrintMaisu = 2 prints "- 8", and PrintMaisu ends the call at 9.
            If INSATUNO = 31 And Check平面図.Checked = True And (PageKiroku(5) + 1) > 0 And (PageKiroku(5) + 1) > PrintMaisu Then
                W = "- " & PageKiroku(5) + 1 : PrintMaisu = PageKiroku(5) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And (PageKiroku(17) + Kaidate + 1) > 0 And (PageKiroku(17) + Kaidate + 1) > PrintMaisu Then
                ' Kaidate is added only when the hardware list is printed too. For example,
                ' PageKiroku(17) = 5 with Kaidate = 2 prints "- 8".
                W = "- " & PageKiroku(17) + Kaidate + 1 : PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And (PageKiroku(17) + 1) > 0 And (PageKiroku(17) + 1) > PrintMaisu Then
                W = "- " & PageKiroku(17) + 1 : PrintMaisu = PageKiroku(17) + 1
            ElseIf Check表紙.Checked = True Then
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " & PrintMaisu
            Else : W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
            End If

            ' The counter moves on once per call, whichever branch set W.
            PrintMaisu = PrintMaisu + 1

            If Check頁印刷中央下.Checked = True Then
                ' Only the centred form gets the closing " -", which gives "- 8 -".
                W = W & " -" : P = g.MeasureString(W, font, 1000, sf)
                ' The centred number's bottom edge sits at PTop + 275. It is centred on PLeft +
                ' 90, or on PLeft + 180 for the wide layout. With PLeft = 16, the centre is at 106
                ' mm.
                If HeimenBairitu = 1 Then : Ppx = PLeft + 90 - P.Width / 2
                Else : Ppx = PLeft + 180 - P.Width / 2
                End If
                Ppy = PTop + 275 - P.Height : g.DrawString(W, font, Brushes.Black, Ppx, Ppy)
            Else : P = g.MeasureString(W, font, 1000, sf)
                ' The corner form is right-aligned to PLeft + 175, or to PLeft + 385 when wide. A
                ' 10 mm width gives Ppx = PLeft + 165.
                If HeimenBairitu = 1 Then : Ppx = PLeft + 175 - P.Width
                Else : Ppx = PLeft + 385 - P.Width
                End If
                ' The number shares its height with the version line, so it prints at the right
                ' end of that line.
                Ppy = PTop - 10 : g.DrawString(W, font, Brushes.Black, Ppx, Ppy)
            End If
        End If
        ' This font is the one made at 10.5 points, so it is always disposed, whether or not a
        ' page number was printed.
        font.Dispose()
    End Sub
End Class
