' Draws the header of one printed page onto a Graphics measured in millimetres: a version and date
' line, an applicant line with a stage label, an optional page number, and, when the mode check
' does not accept the current mode, a large silver "体験版" watermark in five rows down the page. The
' mode check writes the shared PTypeChk. It reads it from a work file plus a running helper
' process when a helper executable sits beside the application, otherwise from registry settings
' followed by one of PasswordCHK13, PasswordCHK14 or PasswordCHK15. Every position is derived from
' PLeft and PTop, so those margins are computed before anything is drawn. The method clears and,
' when the watermark is drawn, refills the ten PrintkakuninChk fields and Siyoban5, and it
' advances the shared page counter PrintMaisu on each call that prints a page number.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports Microsoft.VisualBasic

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '*************************************
    '***　補強計画知識データベース　ヘッダー部09作図
    '**************************************
    Private Sub ヘッダー09作図(ByVal g As System.Drawing.Graphics)
        ' yx, USBID and TKN2 receive the three lines of Ta5work.DAT in order: a mode label, an
        ' identifier and a date; TKN2 is a Date, so the third line is converted implicitly when it
        ' is assigned.
        Dim yx As String
        Dim TKN2 As Date
        ' The pen and brush are created here and disposed together with the font at the end of the
        ' method.
        Dim F1 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim SB1 As SolidBrush

        'ペンの設定の設定
        SB1 = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' The initial 9 pt font in InsatuFont is disposed before anything is drawn, and then
        ' replaced by the 8 pt fonts below.
        Dim PrintFontSize As Single = 9

        Dim PrintFont As Font = New Drawing.Font(InsatuFont, PrintFontSize, _
                System.Drawing.FontStyle.Regular)

        Dim Pp As System.Diagnostics.Process
        Dim X0 As Single, Y0 As Single

        ' A single default StringFormat is reused for every MeasureString call in the method.
        Dim sf As New System.Drawing.StringFormat

        ' Clearing these ten fields and Siyoban5 first means they hold nonzero or non-empty values
        ' after this call only when this call drew the watermark; a page printed in an accepted
        ' mode leaves them at zero and empty.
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
nextpage:

        ''印刷ページの設定
        g.PageUnit = GraphicsUnit.Millimeter

        ' Coordinates are in millimetres. A small printer offset is subtracted from 20 mm, so
        ' PrOffsetX = 3 gives PLeft = 17. Any offset above 5 uses a fixed 15, which matches the
        ' value at PrOffsetX = 5, so the two cases meet at the boundary.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX '主枠内左端からの距離(mm)
        Else
            PLeft = 15
        End If

        ' The top margin follows the same rule from 15 mm: PrOffsetY = 2 gives PTop = 13, and
        ' PrOffsetY = 5 or anything larger gives PTop = 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY '主枠内上端からの距離(mm)
        Else
            PTop = 10 '主枠内上端からの距離(mm)
        End If

        ' With page numbers centred at the bottom, the left margin moves 4 mm further left, for
        ' example from 17 to 13; every later X position is taken from PLeft.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If

        ' Val returns 0 for an empty or non-numeric DATEprint, so in that case the line shows only
        ' the program tag; otherwise the date comes first, followed by two spaces.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5" + " " + VERSION + "/"
        Else
            W = DATEprint & "  " & "/耐震Check5" & " " & VERSION & "/"
        End If

        ' The header line uses 8 pt in the proportional counterpart of the selected font: ＭＳ ゴシック
        ' maps to ＭＳ Ｐゴシック, and any other InsatuFont maps to ＭＳ Ｐ明朝.
        PrintFontSize = 8
        PrintFont.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            PrintFont = New Drawing.Font("ＭＳ Ｐゴシック", PrintFontSize, _
                        System.Drawing.FontStyle.Regular)
        Else
            PrintFont = New Drawing.Font("ＭＳ Ｐ明朝", PrintFontSize, _
                        System.Drawing.FontStyle.Regular)

        End If
        ' The version line sits 10 mm above PTop, inside the top margin; with PTop = 13 it is
        ' drawn at Y = 3 mm.
        X0 = PLeft
        Y0 = PTop - 10

        g.DrawString(W, PrintFont, _
               System.Drawing.Brushes.Black, X0, Y0)

        PrintFont.Dispose()
        ' PrintFontSize is still 8, so the applicant line uses InsatuFont at 8 pt rather than the
        ' proportional face.
        PrintFont = New Drawing.Font(InsatuFont, PrintFontSize, _
                    System.Drawing.FontStyle.Regular)
        ' SindanNaiyoChk values 0 to 5 choose the stage suffix, and 0 gives no suffix. Any other
        ' value leaves W holding the version text, which is then drawn a second time on this row.
        If SindanNaiyoChk = 0 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様"
        ElseIf SindanNaiyoChk = 1 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様" & "　　" & "改修補強前"
        ElseIf SindanNaiyoChk = 2 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様" & "　　" & "改修補強後"
        ElseIf SindanNaiyoChk = 3 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様" & "　　" & "耐震診断時"
        ElseIf SindanNaiyoChk = 4 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様" & "　　" & "改修耐震診断時"
        ElseIf SindanNaiyoChk = 5 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様" & "　　" & "改修工事完了時"
        End If
        ' The applicant line is 3 mm below the version line, at PTop - 7.
        X0 = PLeft
        Y0 = PTop - 7

        g.DrawString(W, PrintFont, _
               System.Drawing.Brushes.Black, X0, Y0)
        PrintFont.Dispose()

        Dim PASSWORD2 As String
        Dim Reg As Microsoft.Win32.RegistryKey
        Dim ByteDim() As Byte

        ' The mode check runs only while PTypeChk is not 1. Every branch below sets PTypeChk,
        ' ending at 1 unless a mode is confirmed, so after a failed check later calls skip this
        ' block and fall to the watermark branches.
        If PTypeChk <> 1 Then
            ' If either helper executable is present in the startup folder, the mode comes from
            ' the work file and a running process; otherwise it comes from the registry.
            If Dir(Application.StartupPath + "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath + "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                ' Without the work file the mode falls back to 1.
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then

                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    yx = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    TKN2 = LineInput(fileNO)
                    FileClose(fileNO)

                    ' For the 一般 label, the first process named Ta5HspCk1 decides the result. Its
                    ' work-file date must differ from Datechk by less than one day as counted by
                    ' DateDiff in days; if no such process is running, PTypeChk stays 1.
                    If yx = "一般耐震診断" Then
                        PTypeChk = 1
                        For Each Pp In System.Diagnostics.Process.GetProcesses
                            'ワークテキストファイルから診断ツールの属性が一般耐震診断かつ、
                            'プロセス名に一般が確認されており、かつ一般の日時がop.txtの日時と同じ、又導入日時より前の場合

                            If Pp.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, TKN2)) < 1 Then
                                    PTypeChk = 859746220 '一般耐震診断

                                Else
                                    PTypeChk = 1
                                End If
                                Exit For
                            End If
                        Next

                    ElseIf yx = "精密耐震診断" Then
                        ' The 精密 label follows the same rule with the process Ta5HspCk2 and the
                        ' code 859746225.
                        PTypeChk = 1
                        For Each Pp In System.Diagnostics.Process.GetProcesses
                            'ワークテキストファイルから診断ツールの属性が精密耐震診断かつ、
                            'プロセス名に精密が確認されており、かつ精密の日時がop.txtの日時と同じ、又導入日時より前の場合

                            If Pp.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, TKN2)) < 1 Then
                                    PTypeChk = 859746225 '精密耐震診断

                                Else
                                    PTypeChk = 1
                                End If
                                Exit For
                            End If
                        Next

                    Else
                        ' Any other label in the first line of the work file gives 1.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else

                ' The stored setting is Base64 text decoded as UTF-8. When it is empty, Close is
                ' requested but execution continues: the empty string decodes to an empty string,
                ' PasswordCHK13 is skipped below, and PTypeChk ends at 1.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                ByteDim = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(ByteDim)

                ' The second setting is optional and is decoded only when present.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    ByteDim = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(ByteDim)
                End If

                ' Time_PASSWORD(0) is built from the settings Ktsc01 to Ktsc04 in order. Each one
                ' contributes Mid(value, TegWbb, TegWbb) only when it is exactly 4 characters
                ' long; values of any other length, including missing ones, add nothing.
                Time_PASSWORD(0) = ""
                PASSWORD2 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(PASSWORD2) = 4 Then
                    Time_PASSWORD(0) = Mid(PASSWORD2, TegWbb, TegWbb)
                End If
                PASSWORD2 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(PASSWORD2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PASSWORD2, TegWbb, TegWbb)
                End If
                PASSWORD2 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(PASSWORD2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PASSWORD2, TegWbb, TegWbb)
                End If
                PASSWORD2 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(PASSWORD2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PASSWORD2, TegWbb, TegWbb)
                End If

                ' Time_PASSWORD(3) is built the same way from ProNo01 to ProNo04 under the
                ' current-user subkey abkTaPw. A missing subkey leaves it empty, and a missing
                ' value returns Nothing, whose Len is 0, so it is skipped.
                Time_PASSWORD(3) = ""
                Reg = Registry.CurrentUser
                Reg = Reg.OpenSubKey(abkTaPw)
                If Reg Is Nothing Then
                Else
                    PASSWORD2 = Reg.GetValue("ProNo01")
                    If Len(PASSWORD2) = 4 Then
                        Time_PASSWORD(3) = Mid(PASSWORD2, TegWbb, TegWbb)
                    End If

                    PASSWORD2 = Reg.GetValue("ProNo02")
                    If Len(PASSWORD2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PASSWORD2, TegWbb, TegWbb)
                    End If

                    PASSWORD2 = Reg.GetValue("ProNo03")
                    If Len(PASSWORD2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PASSWORD2, TegWbb, TegWbb)
                    End If

                    PASSWORD2 = Reg.GetValue("ProNo04")
                    If Len(PASSWORD2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PASSWORD2, TegWbb, TegWbb)
                    End If
                End If

                ' PTypeChk is reset to 1 before PasswordCHK13, so the result stays 1 unless that
                ' routine changes it; an empty decoded setting skips the routine.
                PTypeChk = 1
                If PASSWORD1 = "" Then
                Else
                    PasswordCHK13()
                End If
            End If
        End If

        ' A plan scale of exactly 1.4 selects the wide layout: the watermark is centred at X = 205
        ' mm with the word doubled. Every other scale centres a single word at 105 mm.
        If HeimenBairitu = 1.4 Then
            ' 859746225 and 759746315 are accepted on their own; 859746220 and 759746300 are
            ' accepted only when TaiShindan = 1. An accepted mode is checked again here on every
            ' page, so it must still hold, for example the helper process must still be running.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                If Dir(Application.StartupPath + "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath + "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then

                        ' This is the same work-file and process check as above, repeated for the
                        ' wide layout.
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)

                        yx = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        TKN2 = LineInput(fileNO)

                        FileClose(fileNO)

                        If yx = "一般耐震診断" Then
                            PTypeChk = 1
                            For Each Pp In System.Diagnostics.Process.GetProcesses
                                'ワークテキストファイルから診断ツールの属性が一般耐震診断かつ、
                                'プロセス名に一般が確認されており、かつ一般の日時がop.txtの日時と同じ、又導入日時より前の場合
                                If Pp.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, TKN2)) < 1 Then
                                        PTypeChk = 859746220 '一般耐震診断

                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                End If
                            Next

                        ElseIf yx = "精密耐震診断" Then
                            PTypeChk = 1
                            For Each Pp In System.Diagnostics.Process.GetProcesses
                                'ワークテキストファイルから診断ツールの属性が精密耐震診断かつ、
                                'プロセス名に精密が確認されており、かつ精密の日時がop.txtの日時と同じ、又導入日時より前の場合
                                If Pp.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, TKN2)) < 1 Then
                                        PTypeChk = 859746225 '精密耐震診断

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

                    ' This is the same registry path as above, ending in PasswordCHK14 instead of
                    ' PasswordCHK13.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    ByteDim = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(ByteDim)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        ByteDim = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(ByteDim)
                    End If

                    Time_PASSWORD(0) = ""
                    PASSWORD2 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(PASSWORD2) = 4 Then
                        Time_PASSWORD(0) = Mid(PASSWORD2, TegWbb, TegWbb)
                    End If
                    PASSWORD2 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(PASSWORD2) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PASSWORD2, TegWbb, TegWbb)
                    End If
                    PASSWORD2 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(PASSWORD2) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PASSWORD2, TegWbb, TegWbb)
                    End If
                    PASSWORD2 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(PASSWORD2) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PASSWORD2, TegWbb, TegWbb)
                    End If

                    Time_PASSWORD(3) = ""
                    Reg = Registry.CurrentUser
                    Reg = Reg.OpenSubKey(abkTaPw)
                    If Reg Is Nothing Then
                    Else
                        PASSWORD2 = Reg.GetValue("ProNo01")
                        If Len(PASSWORD2) = 4 Then
                            Time_PASSWORD(3) = Mid(PASSWORD2, TegWbb, TegWbb)
                        End If

                        PASSWORD2 = Reg.GetValue("ProNo02")
                        If Len(PASSWORD2) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PASSWORD2, TegWbb, TegWbb)
                        End If

                        PASSWORD2 = Reg.GetValue("ProNo03")
                        If Len(PASSWORD2) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PASSWORD2, TegWbb, TegWbb)
                        End If

                        PASSWORD2 = Reg.GetValue("ProNo04")
                        If Len(PASSWORD2) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PASSWORD2, TegWbb, TegWbb)
                        End If
                    End If

                    ' The result is reset to 1 before the wide-layout routine runs, so only
                    ' PasswordCHK14 can restore an accepted code.
                    PTypeChk = 1
                    If PASSWORD1 = "" Then
                    Else
                        PasswordCHK14()
                    End If
                End If

                ' The acceptance test is applied again to the rechecked result; only a failure
                ' reaches the watermark.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                Else
                    ' The watermark uses 72 pt bold ＭＳ ゴシック, and the font is disposed after the
                    ' page number block replaces it.
                    PrintFontSize = 72
                    PrintFont = New Drawing.Font("ＭＳ ゴシック", PrintFontSize, _
                                System.Drawing.FontStyle.Bold)
                    W = "体験版" + "　　　" + "体験版"

                    ' The 5000 mm width limit keeps the text on one line, so X0 = 205 - width/2
                    ' centres it horizontally. The rows are centred at PTop + 40, 90, 140, 190 and
                    ' 240; with PTop = 10 the centres fall at 50, 100, 150, 200 and 250 mm.
                    Dim MojiSize As SizeF = g.MeasureString(W, PrintFont, 5000, sf)
                    X0 = 205 - (MojiSize.Width / 2) : Y0 = PTop + 40 - (MojiSize.Height / 2)

                    g.DrawString(W, PrintFont, _
                              System.Drawing.Brushes.Silver, X0, Y0)

                    X0 = 205 - (MojiSize.Width / 2) : Y0 = PTop + 90 - (MojiSize.Height / 2)

                    g.DrawString(W, PrintFont, _
                              System.Drawing.Brushes.Silver, X0, Y0)

                    ' Siyoban5 records the watermark text, so after the call a non-empty Siyoban5
                    ' means the watermark was drawn on this page.
                    Siyoban5 = W
                    X0 = 205 - (MojiSize.Width / 2) : Y0 = PTop + 140 - (MojiSize.Height / 2)

                    g.DrawString(W, PrintFont, _
                              System.Drawing.Brushes.Silver, X0, Y0)

                    X0 = 205 - (MojiSize.Width / 2) : Y0 = PTop + 190 - (MojiSize.Height / 2)

                    g.DrawString(W, PrintFont, _
                              System.Drawing.Brushes.Silver, X0, Y0)

                    X0 = 205 - (MojiSize.Width / 2) : Y0 = PTop + 240 - (MojiSize.Height / 2)

                    g.DrawString(W, PrintFont, _
                              System.Drawing.Brushes.Silver, X0, Y0)


                    ' These fixed values are written to the ten PrintkakuninChk fields whenever
                    ' the watermark is drawn; every watermark branch writes the same set.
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
                ' On the wide layout, a mode that is not accepted gets the watermark directly,
                ' without any recheck.
                PrintFontSize = 72
                PrintFont = New Drawing.Font("ＭＳ ゴシック", PrintFontSize, _
                            System.Drawing.FontStyle.Bold)
                '半面の場合
                W = "体験版" + "　　　" + "体験版"

                ' The five rows are placed exactly as in the wide-layout branch above.
                Dim MojiSize As SizeF = g.MeasureString(W, PrintFont, 5000, sf)
                X0 = 205 - (MojiSize.Width / 2) : Y0 = PTop + 40 - (MojiSize.Height / 2)

                g.DrawString(W, PrintFont, _
                          System.Drawing.Brushes.Silver, X0, Y0)

                X0 = 205 - (MojiSize.Width / 2) : Y0 = PTop + 90 - (MojiSize.Height / 2)

                g.DrawString(W, PrintFont, _
                          System.Drawing.Brushes.Silver, X0, Y0)

                X0 = 205 - (MojiSize.Width / 2) : Y0 = PTop + 140 - (MojiSize.Height / 2)

                g.DrawString(W, PrintFont, _
                          System.Drawing.Brushes.Silver, X0, Y0)

                Siyoban5 = W
                X0 = 205 - (MojiSize.Width / 2) : Y0 = PTop + 190 - (MojiSize.Height / 2)

                g.DrawString(W, PrintFont, _
                          System.Drawing.Brushes.Silver, X0, Y0)

                X0 = 205 - (MojiSize.Width / 2) : Y0 = PTop + 240 - (MojiSize.Height / 2)

                g.DrawString(W, PrintFont, _
                          System.Drawing.Brushes.Silver, X0, Y0)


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

            ' The narrow layout repeats the recheck for an accepted mode, ending in PasswordCHK15
            ' on the registry path.
            If Dir(Application.StartupPath + "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath + "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then

                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)

                    yx = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    TKN2 = LineInput(fileNO)

                    FileClose(fileNO)

                    If yx = "一般耐震診断" Then
                        PTypeChk = 1
                        For Each Pp In System.Diagnostics.Process.GetProcesses
                            'ワークテキストファイルから診断ツールの属性が一般耐震診断かつ、
                            'プロセス名に一般が確認されており、かつ一般の日時がop.txtの日時と同じ、又導入日時より前の場合
                            If Pp.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, TKN2)) < 1 Then
                                    PTypeChk = 859746220 '一般耐震診断

                                Else
                                    PTypeChk = 1
                                End If
                                Exit For
                            End If
                        Next

                    ElseIf yx = "精密耐震診断" Then
                        PTypeChk = 1
                        For Each Pp In System.Diagnostics.Process.GetProcesses
                            'ワークテキストファイルから診断ツールの属性が精密耐震診断かつ、
                            'プロセス名に精密が確認されており、かつ精密の日時がop.txtの日時と同じ、又導入日時より前の場合
                            If Pp.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, TKN2)) < 1 Then
                                    PTypeChk = 859746225 '精密耐震診断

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

                ' On the registry path an empty value again requests Close and leaves PTypeChk at
                ' 1.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                ByteDim = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(ByteDim)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    ByteDim = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(ByteDim)
                End If

                Time_PASSWORD(0) = ""
                PASSWORD2 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(PASSWORD2) = 4 Then
                    Time_PASSWORD(0) = Mid(PASSWORD2, TegWbb, TegWbb)
                End If
                PASSWORD2 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(PASSWORD2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PASSWORD2, TegWbb, TegWbb)
                End If
                PASSWORD2 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(PASSWORD2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PASSWORD2, TegWbb, TegWbb)
                End If
                PASSWORD2 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(PASSWORD2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PASSWORD2, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                Reg = Registry.CurrentUser
                Reg = Reg.OpenSubKey(abkTaPw)
                If Reg Is Nothing Then
                Else
                    PASSWORD2 = Reg.GetValue("ProNo01")
                    If Len(PASSWORD2) = 4 Then
                        Time_PASSWORD(3) = Mid(PASSWORD2, TegWbb, TegWbb)
                    End If

                    PASSWORD2 = Reg.GetValue("ProNo02")
                    If Len(PASSWORD2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PASSWORD2, TegWbb, TegWbb)
                    End If

                    PASSWORD2 = Reg.GetValue("ProNo03")
                    If Len(PASSWORD2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PASSWORD2, TegWbb, TegWbb)
                    End If

                    PASSWORD2 = Reg.GetValue("ProNo04")
                    If Len(PASSWORD2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PASSWORD2, TegWbb, TegWbb)
                    End If
                End If

                ' PasswordCHK15 is the only step on this path that can restore an accepted code.
                PTypeChk = 1
                If PASSWORD1 = "" Then
                Else
                    PasswordCHK15()
                End If
            End If

            ' The rechecked result decides whether the narrow-layout watermark is drawn.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            Else
                PrintFontSize = 72
                PrintFont = New Drawing.Font("ＭＳ ゴシック", PrintFontSize, _
                            System.Drawing.FontStyle.Bold)
                ' On the narrow layout the watermark is a single word centred at X = 105 mm, with
                ' the same five row centres.
                W = "体験版"

                Dim MojiSize As SizeF = g.MeasureString(W, PrintFont, 5000, sf)
                X0 = 105 - (MojiSize.Width / 2) : Y0 = PTop + 40 - (MojiSize.Height / 2)

                g.DrawString(W, PrintFont, _
                          System.Drawing.Brushes.Silver, X0, Y0)

                Siyoban5 = W
                X0 = 105 - (MojiSize.Width / 2) : Y0 = PTop + 90 - (MojiSize.Height / 2)

                g.DrawString(W, PrintFont, _
                          System.Drawing.Brushes.Silver, X0, Y0)

                X0 = 105 - (MojiSize.Width / 2) : Y0 = PTop + 140 - (MojiSize.Height / 2)

                g.DrawString(W, PrintFont, _
                          System.Drawing.Brushes.Silver, X0, Y0)

                X0 = 105 - (MojiSize.Width / 2) : Y0 = PTop + 190 - (MojiSize.Height / 2)

                g.DrawString(W, PrintFont, _
                          System.Drawing.Brushes.Silver, X0, Y0)

                X0 = 105 - (MojiSize.Width / 2) : Y0 = PTop + 240 - (MojiSize.Height / 2)

                g.DrawString(W, PrintFont, _
                          System.Drawing.Brushes.Silver, X0, Y0)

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
            ' A mode that is not accepted on the narrow layout gets the watermark directly,
            ' without any recheck.
            PrintFontSize = 72
            PrintFont = New Drawing.Font("ＭＳ ゴシック", PrintFontSize, _
                        System.Drawing.FontStyle.Bold)

            W = "体験版"

            Dim MojiSize As SizeF = g.MeasureString(W, PrintFont, 5000, sf)
            X0 = 105 - (MojiSize.Width / 2) : Y0 = PTop + 40 - (MojiSize.Height / 2)

            g.DrawString(W, PrintFont, _
                      System.Drawing.Brushes.Silver, X0, Y0)

            X0 = 105 - (MojiSize.Width / 2) : Y0 = PTop + 90 - (MojiSize.Height / 2)

            g.DrawString(W, PrintFont, _
                      System.Drawing.Brushes.Silver, X0, Y0)

            Siyoban5 = W
            X0 = 105 - (MojiSize.Width / 2) : Y0 = PTop + 140 - (MojiSize.Height / 2)

            g.DrawString(W, PrintFont, _
                      System.Drawing.Brushes.Silver, X0, Y0)

            X0 = 105 - (MojiSize.Width / 2) : Y0 = PTop + 190 - (MojiSize.Height / 2)

            g.DrawString(W, PrintFont, _
                      System.Drawing.Brushes.Silver, X0, Y0)

            X0 = 105 - (MojiSize.Width / 2) : Y0 = PTop + 240 - (MojiSize.Height / 2)

            g.DrawString(W, PrintFont, _
                      System.Drawing.Brushes.Silver, X0, Y0)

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

        ' The page number is drawn in InsatuFont at 10.5 pt.
        PrintFontSize = 10.5
        PrintFont.Dispose()
        PrintFont = New Drawing.Font(InsatuFont, PrintFontSize, _
                System.Drawing.FontStyle.Regular)


        ' Page numbering happens only when this box is checked, so PrintMaisu advances only on
        ' those calls.
        If Checkページ印刷.Checked = True Then

            ' For INSATUNO 31 with the plan drawing selected, the number jumps to PageKiroku(5) +
            ' 1 when that exceeds PrintMaisu, and the counter is realigned. For example,
            ' PageKiroku(5) = 7 and PrintMaisu = 4 print "- 8", and the counter becomes 9 after
            ' the increment below. If the value does not exceed PrintMaisu, the later branches
            ' decide.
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
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " & PrintMaisu
            Else
                ' Otherwise the start number shifts the count: a start of 5 with PrintMaisu = 1
                ' prints "- 5", and PrintMaisu = 2 prints "- 6".
                W = "- " & (PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1)
            End If
            ' The counter advances after every numbered page, so successive calls number the pages
            ' consecutively.
            PrintMaisu = PrintMaisu + 1

            ' The centred style closes the dash pair, giving for example "- 5 -". It is centred at
            ' PLeft + 90 for scale 1 and at PLeft + 180 otherwise, with its bottom edge at PTop +
            ' 275.
            If Check頁印刷中央下.Checked = True Then
                W = W + " -"
                Dim MojiSize As SizeF = g.MeasureString(W, PrintFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    X0 = (PLeft + 90) - (MojiSize.Width / 2)
                Else
                    X0 = (PLeft + 180) - (MojiSize.Width / 2)
                End If
                Y0 = (PTop + 275) - MojiSize.Height

                g.DrawString(W, PrintFont, _
                     System.Drawing.Brushes.Black, X0, Y0)
            Else

                ' The top style is right-aligned: its right edge is at PLeft + 175 for scale 1 and
                ' at PLeft + 385 otherwise, on the same row as the version line at PTop - 10.
                Dim MojiSize As SizeF = g.MeasureString(W, PrintFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    X0 = (PLeft + 175) - MojiSize.Width
                Else
                    X0 = (PLeft + 385) - MojiSize.Width
                End If
                Y0 = PTop - 10

                g.DrawString(W, PrintFont, _
                     System.Drawing.Brushes.Black, X0, Y0)

            End If
        End If

        ' The font, pen and brush created in this method are released here, once per call.
        PrintFont.Dispose()
        F1.Dispose()
        SB1.Dispose()

    End Sub

End Class
