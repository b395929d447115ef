Imports System.Drawing.Printing
Imports Microsoft.Win32
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one page header in millimetres: the version line, the applicant line, a licence check
    ''' that may stamp a silver trial watermark, and an optional page number. PTypeChk, PrintMaisu,
    ''' PLeft, PTop and W are read and written here and outlive the call. A licence result or page
    ''' count set on one page therefore carries into the next call.
    ''' </summary>
    Private Sub ヘッダー29作図(ByVal g As System.Drawing.Graphics)
        '******  ヘッダー作図  ******
        Dim pn As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim drawBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim DfontSize As Single = 9
        Dim DrawFont As New Font(InsatuFont, DfontSize, FontStyle.Regular)
        Dim p As Process
        Dim fmt As New StringFormat()
        ' All ten flags and Siyoban5 are cleared at the start of every page. Only the watermark
        ' branches give them values again, so nonzero flags always describe the current page.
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
        ' Every coordinate and offset below, including PrOffsetX and PrOffsetY, is read as
        ' millimetres.
        g.PageUnit = GraphicsUnit.Millimeter
        ' The printer's hard margin is subtracted so the text keeps a fixed distance from the
        ' paper edge. For example, PrOffsetX = 2 gives PLeft = 18, which still lands 20 mm in. An
        ' offset above 5 uses a flat 15 instead.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' The same rule applies vertically: PrOffsetY = 4 gives PTop = 11. An offset above 5 gives
        ' 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' When the page number is centred at the bottom, the whole header moves 4 mm to the left.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If


        'ヘッダー印刷開始
        If Val(DATEprint) = 0 Then
            ' This branch is taken when Val finds no leading nonzero number in DATEprint, for
            ' example when it is empty. Only the version tag is printed then.
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If
        ' The version line is 8 pt in a proportional face chosen from the print font. Any print
        ' font other than MS Gothic gets P Mincho.
        DfontSize = 8
        DrawFont.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            DrawFont = New Font("ＭＳ Ｐゴシック", DfontSize, FontStyle.Regular)
        Else
            DrawFont = New Font("ＭＳ Ｐ明朝", DfontSize, FontStyle.Regular)
        End If
        ' The version line sits 10 mm above PTop, inside the top margin.
        g.DrawString(W, DrawFont, Brushes.Black, PLeft, PTop - 10)

        ' The applicant line goes back to the user's print font but keeps the 8 pt size.
        DrawFont.Dispose()
        DrawFont = New Font(InsatuFont, DfontSize, FontStyle.Regular)
        ' A SindanNaiyoChk outside 0 to 5 matches no branch. W then still holds the version text,
        ' and that text is drawn again on the next row.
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


        ' The applicant line is drawn 3 mm below the version line.
        g.DrawString(W, DrawFont, Brushes.Black, PLeft, PTop - 7)
        DrawFont.Dispose()


        Dim Daybangou As String
        Dim Syubetu As String
        Dim Kijunbi As Date

        Dim sizex As SizeF
        ' The licence check runs only when PTypeChk is not 1. Every failure path below sets 1, so
        ' after one failed page, later calls skip this block and go straight to the watermark
        ' decision.
        If PTypeChk <> 1 Then
            ' The presence of either helper executable in the start-up folder chooses the route.
            ' With a helper present, the work file and running processes decide; without one, the
            ' stored password and registry digits decide.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then

                ' A missing work file means the helper route cannot pass, so the trial value 1 is
                ' set at the end of this branch.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Syubetu = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' The work file must have at least three lines, and the third must parse with
                    ' CDate. A short file or a bad date raises an exception here, which ends the
                    ' header drawing.
                    Kijunbi = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    ' Each diagnosis type is accepted only when the helper process with its own
                    ' name is running.
                    If Syubetu = "一般耐震診断" Then
                        ' The scan stops at the first process with the matching name. The date
                        ' test on that process alone sets the result.
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ta5HspCk1" Then
                                ' The file date must be less than one DateDiff day from Datechk. A
                                ' gap of a day or more sets 1 even though the helper is running.
                                If Math.Abs(DateDiff("d", Datechk, Kijunbi)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                ' The jump skips the fallback assignment below, so the value just
                                ' set is kept.
                                GoTo JJ19999
                            End If
                        Next
                        ' This is reached only when no running process had the helper's name.
                        PTypeChk = 1
JJ19999:
                    ElseIf Syubetu = "精密耐震診断" Then
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Kijunbi)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo JJ19998
                            End If
                        Next
                        PTypeChk = 1
JJ19998:
                    Else
                        ' Any other first line in the work file counts as not licensed.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' The password route starts from Base64 text in the settings store. It is decoded
                ' as UTF-8 before use.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim PB As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(PB)

                ' The second stored value is optional. When it is empty it stays empty and is not
                ' decoded.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    PB = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(PB)
                End If

                ' Time_PASSWORD(0) is rebuilt from scratch from four numbered settings, in order.
                Time_PASSWORD(0) = ""

                Daybangou = GetSetting("MineLix", "Settei", "Ktsc01", "")
                ' A setting contributes only when it is exactly four characters long. Mid then
                ' takes TegWbb characters starting at position TegWbb, so TegWbb = 3 with "WXYZ"
                ' gives "YZ", because Mid stops at the end of the text.
                If Len(Daybangou) = 4 Then Time_PASSWORD(0) = Mid(Daybangou, TegWbb, TegWbb)
                Daybangou = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(Daybangou) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Daybangou, TegWbb, TegWbb)
                Daybangou = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(Daybangou) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Daybangou, TegWbb, TegWbb)
                Daybangou = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(Daybangou) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Daybangou, TegWbb, TegWbb)
                ' Time_PASSWORD(3) is built the same way from the ProNo values under the current
                ' user's abkTaPw subkey.
                Time_PASSWORD(3) = ""
                Dim key As RegistryKey = Registry.CurrentUser
                'CurrentUserから開く
                key = key.OpenSubKey(abkTaPw)
                ' When the subkey is absent, Time_PASSWORD(3) stays empty.
                If key Is Nothing Then
                Else
                    ' A missing value comes back as Nothing. Len reports 0 for it, so it is
                    ' skipped like a value of the wrong length.
                    Daybangou = key.GetValue("ProNo01")
                    If Len(Daybangou) = 4 Then Time_PASSWORD(3) = Mid(Daybangou, TegWbb, TegWbb)
                    Daybangou = key.GetValue("ProNo02")
                    If Len(Daybangou) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Daybangou, TegWbb, TegWbb)
                    Daybangou = key.GetValue("ProNo03")
                    If Len(Daybangou) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Daybangou, TegWbb, TegWbb)
                    Daybangou = key.GetValue("ProNo04")
                    If Len(Daybangou) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Daybangou, TegWbb, TegWbb)
                End If

                ' PTypeChk is forced to 1 before the check routine runs. An empty decoded password
                ' skips the routine and leaves the page in the trial state.
                PTypeChk = 1
                If PASSWORD1 <> "" Then PasswordCHK13()

            End If
        End If
        ' Scale 1.4 is treated as the wide page. Its watermark is centred at x = 205 mm and shows
        ' the word twice per row; other scales centre a single word at 105 mm.
        If HeimenBairitu = 1.4 Then
            ' A page that is already accepted is checked again in full on this page. A state that
            ' is not accepted goes straight to the watermark at the Else below.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                ' This repeats the helper-or-password check above, with the same file, process and
                ' registry rules.
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        Syubetu = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Kijunbi = CDate(LineInput(fileNO))
                        FileClose(fileNO)
                        If Syubetu = "一般耐震診断" Then
                            For Each p In Process.GetProcesses
                                If p.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, Kijunbi)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo JJ19991
                                End If
                            Next
                            PTypeChk = 1
JJ19991:
                        ElseIf Syubetu = "精密耐震診断" Then
                            For Each p In Process.GetProcesses
                                If p.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, Kijunbi)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo JJ19992
                                End If
                            Next
                            PTypeChk = 1
JJ19992:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim PB As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(PB)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        PB = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(PB)
                    End If
                    Time_PASSWORD(0) = ""

                    Daybangou = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(Daybangou) = 4 Then Time_PASSWORD(0) = Mid(Daybangou, TegWbb, TegWbb)
                    Daybangou = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(Daybangou) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Daybangou, TegWbb, TegWbb)
                    Daybangou = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(Daybangou) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Daybangou, TegWbb, TegWbb)
                    Daybangou = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(Daybangou) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Daybangou, TegWbb, TegWbb)
                    Time_PASSWORD(3) = ""
                    Dim key2 As RegistryKey = Registry.CurrentUser
                    'CurrentUserから開く
                    key2 = key2.OpenSubKey(abkTaPw)
                    If key2 Is Nothing Then
                    Else
                        Daybangou = key2.GetValue("ProNo01")
                        If Len(Daybangou) = 4 Then Time_PASSWORD(3) = Mid(Daybangou, TegWbb, TegWbb)
                        Daybangou = key2.GetValue("ProNo02")
                        If Len(Daybangou) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Daybangou, TegWbb, TegWbb)
                        Daybangou = key2.GetValue("ProNo03")
                        If Len(Daybangou) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Daybangou, TegWbb, TegWbb)
                        Daybangou = key2.GetValue("ProNo04")
                        If Len(Daybangou) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Daybangou, TegWbb, TegWbb)
                    End If
                    PTypeChk = 1
                    ' This branch calls PasswordCHK14, where the first check called PasswordCHK13.
                    If PASSWORD1 <> "" Then PasswordCHK14()
                End If
                ' The accepted-value test is repeated because the re-check may have just set
                ' PTypeChk to 1.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                Else
                    ' The watermark is five rows of 72 pt bold silver text, 50 mm apart, at
                    ' PTop+40 through PTop+240.
                    DfontSize = 72
                    DrawFont = New Font("ＭＳ ゴシック", DfontSize, FontStyle.Bold)
                    W = "体験版　　　体験版"
                    ' The 5000 layout width is far wider than the page, so the text never wraps
                    ' and the measured size covers one line.
                    sizex = g.MeasureString(W, DrawFont, 5000, fmt)
                    ' Each row is centred on its measured size. For example, a width of 120 mm
                    ' puts the left edge at 205 - 60 = 145 mm.
                    g.DrawString(W, DrawFont, Brushes.Silver, 205 - (sizex.Width / 2), PTop + 40 - (sizex.Height / 2))
                    g.DrawString(W, DrawFont, Brushes.Silver, 205 - (sizex.Width / 2), PTop + 90 - (sizex.Height / 2))
                    ' Siyoban5 holds the watermark text only on pages that got a watermark. The
                    ' reset at the top clears it on every other page.
                    Siyoban5 = W
                    g.DrawString(W, DrawFont, Brushes.Silver, 205 - (sizex.Width / 2), PTop + 140 - (sizex.Height / 2))
                    g.DrawString(W, DrawFont, Brushes.Silver, 205 - (sizex.Width / 2), PTop + 190 - (sizex.Height / 2))
                    g.DrawString(W, DrawFont, Brushes.Silver, 205 - (sizex.Width / 2), PTop + 240 - (sizex.Height / 2))
                    ' These fixed values are written only on pages that carry the watermark. They
                    ' stay zero on accepted pages.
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
                ' Here PTypeChk was not accepted on entry, so the wide watermark is drawn without
                ' re-reading the file or the registry.
                DfontSize = 72
                DrawFont = New Font("ＭＳ ゴシック", DfontSize, FontStyle.Bold)
                W = "体験版　　　体験版"
                sizex = g.MeasureString(W, DrawFont, 5000, fmt)
                g.DrawString(W, DrawFont, Brushes.Silver, 205 - (sizex.Width / 2), PTop + 40 - (sizex.Height / 2))
                g.DrawString(W, DrawFont, Brushes.Silver, 205 - (sizex.Width / 2), PTop + 90 - (sizex.Height / 2))
                g.DrawString(W, DrawFont, Brushes.Silver, 205 - (sizex.Width / 2), PTop + 140 - (sizex.Height / 2))
                Siyoban5 = W
                g.DrawString(W, DrawFont, Brushes.Silver, 205 - (sizex.Width / 2), PTop + 190 - (sizex.Height / 2))
                g.DrawString(W, DrawFont, Brushes.Silver, 205 - (sizex.Width / 2), PTop + 240 - (sizex.Height / 2))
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
        ElseIf PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Syubetu = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Kijunbi = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    If Syubetu = "一般耐震診断" Then
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, Kijunbi)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo JJ19995
                            End If
                        Next
                        PTypeChk = 1
JJ19995:
                    ElseIf Syubetu = "精密耐震診断" Then
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Kijunbi)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo JJ19996
                            End If
                        Next
                        PTypeChk = 1
JJ19996:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim PB As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(PB)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    PB = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(PB)
                End If

                Time_PASSWORD(0) = ""

                Daybangou = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(Daybangou) = 4 Then Time_PASSWORD(0) = Mid(Daybangou, TegWbb, TegWbb)
                Daybangou = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(Daybangou) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Daybangou, TegWbb, TegWbb)
                Daybangou = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(Daybangou) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Daybangou, TegWbb, TegWbb)
                Daybangou = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(Daybangou) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Daybangou, TegWbb, TegWbb)
                Time_PASSWORD(3) = ""
                Dim key3 As RegistryKey = Registry.CurrentUser
                'CurrentUserから開く
                key3 = key3.OpenSubKey(abkTaPw)
                If key3 Is Nothing Then
                Else
                    Daybangou = key3.GetValue("ProNo01")
                    If Len(Daybangou) = 4 Then Time_PASSWORD(3) = Mid(Daybangou, TegWbb, TegWbb)
                    Daybangou = key3.GetValue("ProNo02")
                    If Len(Daybangou) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Daybangou, TegWbb, TegWbb)
                    Daybangou = key3.GetValue("ProNo03")
                    If Len(Daybangou) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Daybangou, TegWbb, TegWbb)
                    Daybangou = key3.GetValue("ProNo04")
                    If Len(Daybangou) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Daybangou, TegWbb, TegWbb)
                End If
                PTypeChk = 1
                ' This branch calls PasswordCHK15.
                If PASSWORD1 <> "" Then PasswordCHK15()
            End If
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            Else
                DfontSize = 72
                DrawFont = New Font("ＭＳ ゴシック", DfontSize, FontStyle.Bold)
                ' The narrow page uses a single word per row, centred at x = 105 mm.
                W = "体験版"
                sizex = g.MeasureString(W, DrawFont, 5000, fmt)
                g.DrawString(W, DrawFont, Brushes.Silver, 105 - (sizex.Width / 2), PTop + 40 - (sizex.Height / 2))
                Siyoban5 = W
                g.DrawString(W, DrawFont, Brushes.Silver, 105 - (sizex.Width / 2), PTop + 90 - (sizex.Height / 2))
                g.DrawString(W, DrawFont, Brushes.Silver, 105 - (sizex.Width / 2), PTop + 140 - (sizex.Height / 2))
                g.DrawString(W, DrawFont, Brushes.Silver, 105 - (sizex.Width / 2), PTop + 190 - (sizex.Height / 2))
                g.DrawString(W, DrawFont, Brushes.Silver, 105 - (sizex.Width / 2), PTop + 240 - (sizex.Height / 2))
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
            ' This is reached when the state is not accepted at the normal scale, and the
            ' single-word watermark is drawn directly.
            DfontSize = 72
            DrawFont = New Font("ＭＳ ゴシック", DfontSize, FontStyle.Bold)
            W = "体験版"
            sizex = g.MeasureString(W, DrawFont, 5000, fmt)
            g.DrawString(W, DrawFont, Brushes.Silver, 105 - (sizex.Width / 2), PTop + 40 - (sizex.Height / 2))
            g.DrawString(W, DrawFont, Brushes.Silver, 105 - (sizex.Width / 2), PTop + 90 - (sizex.Height / 2))
            Siyoban5 = W
            g.DrawString(W, DrawFont, Brushes.Silver, 105 - (sizex.Width / 2), PTop + 140 - (sizex.Height / 2))
            g.DrawString(W, DrawFont, Brushes.Silver, 105 - (sizex.Width / 2), PTop + 190 - (sizex.Height / 2))
            g.DrawString(W, DrawFont, Brushes.Silver, 105 - (sizex.Width / 2), PTop + 240 - (sizex.Height / 2))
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

        ' The page number uses the user's print font at 10.5 pt.
        DfontSize = 10.5
        DrawFont.Dispose()
        DrawFont = New Font(InsatuFont, DfontSize, FontStyle.Regular)

        'ページナンバー印刷
        If Checkページ印刷.Checked Then
            ' For print job 31, the number jumps to the recorded page count plus one, but only
            ' when that is ahead of the running counter. For example, PageKiroku(5) = 4 with
            ' PrintMaisu = 2 prints "- 5" and sets PrintMaisu to 5.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
                W = "- " & (PageKiroku(17) + Kaidate + 1)
                PrintMaisu = (PageKiroku(17) + Kaidate + 1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1
            ElseIf Check表紙.Checked = True Then
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) > 0 Then
                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
            Else
                W = "- " & PrintMaisu

            End If
            ' The counter advances after every numbered page, jumps included. After "- 5" the next
            ' page counts as 6.
            PrintMaisu = PrintMaisu + 1
            If Check頁印刷中央下.Checked = True Then
                ' The centred form wraps the number as "- n -" before it is measured, so the
                ' closing dash is included in the centring.
                W = W & " -"
                sizex = g.MeasureString(W, DrawFont, 1000, fmt)
                If HeimenBairitu = 1 Then
                    ' The centred number has its bottom edge at PTop+275 and its centre at
                    ' PLeft+90 on scale 1.
                    g.DrawString(W, DrawFont, Brushes.Black, PLeft + 90 - (sizex.Width / 2), PTop + 275 - sizex.Height)
                Else
                    ' At any other scale the centre moves to PLeft+180, at the same bottom line.
                    g.DrawString(W, DrawFont, Brushes.Black, PLeft + 180 - (sizex.Width / 2), PTop + 275 - sizex.Height)
                End If
            Else
                sizex = g.MeasureString(W, DrawFont, 1000, fmt)
                If HeimenBairitu = 1 Then
                    ' The right-aligned number ends at PLeft+175 on scale 1 and shares the row of
                    ' the version line.
                    g.DrawString(W, DrawFont, Brushes.Black, PLeft + 175 - sizex.Width, PTop - 10)
                Else
                    ' At other scales the right edge is PLeft+385.
                    g.DrawString(W, DrawFont, Brushes.Black, PLeft + 385 - sizex.Width, PTop - 10)
                End If
            End If
        End If

        ' The font, pen, brush and format are released on every path, whether or not a page number
        ' was printed.
        DrawFont.Dispose()
        pn.Dispose()
        drawBrush.Dispose()
        fmt.Dispose()
    End Sub

End Class
