Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing
Imports System.Text
Imports System.Diagnostics

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the header of one printed page in millimetres: a version and date line and the
    ''' applicant line at the top left, an optional page number, and, unless the session is
    ''' recognised as licensed, a grid of large silver "体験版" watermarks. Before deciding on the
    ''' watermark it recomputes PTypeChk, either from a work file plus a running companion process,
    ''' or from registry values followed by one of PasswordCHK18, 19 or 20. PrintkakuninChk0 to 9
    ''' and Siyoban5 are cleared on entry and set only when the watermark is drawn, so code run
    ''' after this call can tell whether the page was marked. When page numbering is on, PrintMaisu
    ''' is a running page counter that each call reads and advances.
    ''' </summary>
    Private Sub ヘッダー11作図(g As System.Drawing.Graphics)

        'D-PEN(0~0,0,0)が黒、D-BRUSH(0~0,0,0)が黒色の図形の塗りつぶし。
        Dim m_pen As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim m_brush As SolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim osize As Single = 9
        Dim oFont As Font = New Font(InsatuFont, osize, FontStyle.Regular)
        Dim STR1 As String
        Dim FileDate As Date
        Dim y As String
        Dim bbb As System.Diagnostics.Process
        Dim PRTXX As Single, PRTYY As Single
        Dim sf As StringFormat = New StringFormat

        ' Cleared on every call, so these markers are nonzero only after a call that actually drew
        ' the watermark.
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

        '印刷時MM
        g.PageUnit = GraphicsUnit.Millimeter
        ' When the printer's hard X offset is at most 5 mm, the margin absorbs it so that PLeft
        ' plus the offset stays 20; for example an offset of 4 gives PLeft = 16. Larger offsets
        ' fall back to a fixed 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' The same rule for the top margin, with a sum of 15; an offset of 3 gives PTop = 12, and
        ' anything above 5 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' The centred bottom page number on the scale-1 layout moves the whole header 4 mm to the
        ' left.
        If Check頁印刷中央下.Checked = True And HeimenBairitu = 1 Then
            PLeft = PLeft - 4
        End If
        ' Val reads only a leading number, so an empty or non-numeric DATEprint gives 0 and only
        ' the version tag is printed.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " + VERSION + "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If
        ' The version line uses 8 pt of the proportional counterpart of the chosen font: gothic
        ' maps to proportional gothic, and any other choice maps to proportional mincho.
        osize = 8
        oFont.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            oFont = New Font("ＭＳ Ｐゴシック", osize, FontStyle.Regular)
        Else
            oFont = New Font("ＭＳ Ｐ明朝", osize, FontStyle.Regular)
        End If
        ' Drawn 10 mm above PTop, in the top margin; the applicant line follows 3 mm lower, at
        ' PTop - 7.
        PRTXX = PLeft
        PRTYY = PTop - 10
        g.DrawString(W, oFont, Brushes.Black, PRTXX, PRTYY)

        oFont.Dispose()
        oFont = New Font(InsatuFont, osize, FontStyle.Regular)
        ' A value of 0 prints only the applicant name; 1 to 5 append the diagnosis stage label
        ' after a wide space.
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

        PRTXX = PLeft
        PRTYY = PTop - 7
        g.DrawString(W, oFont, Brushes.Black, PRTXX, PRTYY)

        '当日の起動の精密Check1、2のタスク終了を確認。
        If PTypeChk <> 1 Then
            ' If either companion executable is in the startup folder, the state comes from the
            ' work file in TempPath; otherwise it comes from the registry.
            If Dir(Application.StartupPath + "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath + "\Ta5HspCk1.exe") <> "" Then
                If Dir(TempPath + "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    'Input Fileオープン
                    FileOpen(fileNO, TempPath + "Ta5work.DAT", OpenMode.Input)
                    ' The work file is read as three lines in order: a mode text, the user ID and
                    ' a date. With Option Strict Off the third line is converted to Date, so an
                    ' unparsable line throws here.
                    STR1 = LineInput(fileNO)
                    USBID = LineInput(fileNO) 'データ 使用者IDの読み込み
                    FileDate = LineInput(fileNO)
                    FileClose(fileNO)
                    ' In the first mode only a running Ta5HspCk1 process counts; in the second
                    ' only Ta5HspCk2. DateDiff("d") counts calendar-day boundaries, so a file
                    ' dated on the same day as Datechk gives 0 and qualifies, while one dated the
                    ' previous day gives 1 and does not. Exit For stops at the first matching
                    ' process. If no process matches, PTypeChk stays 1.
                    If STR1 = "一般耐震診断" Then
                        PTypeChk = 1
                        For Each bbb In System.Diagnostics.Process.GetProcesses()
                            If bbb.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                Exit For
                            End If
                        Next
                    ElseIf STR1 = "精密耐震診断" Then
                        PTypeChk = 1
                        For Each bbb In System.Diagnostics.Process.GetProcesses()
                            If bbb.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                Exit For
                            End If
                        Next
                    Else
                        ' Any other first line in the work file counts as unrecognised.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' The stored value is Base64 text decoded to UTF-8. Me.Close on an empty value
                ' only asks the form to close; this method keeps running to the end.
                PASSWORD1 = GetSetting(
                RG1REED,
                RG2REED,
                RG3REED,
                ""
            )
                If PASSWORD1 = "" Then Me.Close()
                Dim bytDeA1() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytDeA1)

                PASSWORD3 = GetSetting(
                RG1REED,
                RG2REED,
                RG4REED,
                ""
            )

                ' The second stored value is optional and is decoded only when present.
                If PASSWORD3 = "" Then
                Else
                    bytDeA1 = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytDeA1)
                End If
                ' Four settings each add Mid(y, TegWbb, TegWbb) only when they are exactly 4
                ' characters long. For example, if TegWbb were 2, "abcd" would add "bc". Values of
                ' any other length are skipped, so the result can be shorter.
                Time_PASSWORD(0) = ""
                y = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(y) = 4 Then Time_PASSWORD(0) = Mid(y, TegWbb, TegWbb)
                y = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(y) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(y, TegWbb, TegWbb)
                y = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(y) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(y, TegWbb, TegWbb)
                y = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(y) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(y, TegWbb, TegWbb)

                ' The same assembly uses four values under abkTaPw in the current-user hive. A
                ' missing key leaves the result empty. A missing value gives Nothing, whose Len is
                ' 0, so it is skipped.
                Time_PASSWORD(3) = ""
                Dim rKey2 As Microsoft.Win32.RegistryKey
                rKey2 = Microsoft.Win32.Registry.CurrentUser
                rKey2 = rKey2.OpenSubKey(abkTaPw)
                If rKey2 Is Nothing Then
                Else
                    y = rKey2.GetValue("ProNo01")
                    If Len(y) = 4 Then Time_PASSWORD(3) = Mid(y, TegWbb, TegWbb)
                    y = rKey2.GetValue("ProNo02")
                    If Len(y) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(y, TegWbb, TegWbb)
                    y = rKey2.GetValue("ProNo03")
                    If Len(y) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(y, TegWbb, TegWbb)
                    y = rKey2.GetValue("ProNo04")
                    If Len(y) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(y, TegWbb, TegWbb)
                End If

                ' After this reset, PTypeChk can differ from 1 only through PasswordCHK18, which
                ' is called only when the first decoded value is not empty.
                PTypeChk = 1

                If PASSWORD1 <> "" Then Call PasswordCHK18()

            End If
        End If
        '体験版期間のCheck
        '認証済みの場合は解除する

        If HeimenBairitu = 1.4 Then
            ' And binds tighter than Or, so TaiShindan = 1 is required only for 859746220 and
            ' 759746300; 859746225 and 759746315 pass without it. An accepted state is checked
            ' again here on every page, while an unaccepted one goes straight to the watermark.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
                '当日の起動の精密Check2のタスク終了を確認。
                If Dir(Application.StartupPath + "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath + "\Ta5HspCk1.exe") <> "" Then
                    If Dir(TempPath + "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        'Input Fileオープン
                        FileOpen(fileNO, TempPath + "Ta5work.DAT", OpenMode.Input)
                        STR1 = LineInput(fileNO)
                        USBID = LineInput(fileNO) 'データ 使用者IDの読み込み
                        FileDate = LineInput(fileNO)
                        FileClose(fileNO)
                        If STR1 = "一般耐震診断" Then
                            PTypeChk = 1
                            For Each bbb In System.Diagnostics.Process.GetProcesses()
                                If bbb.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                End If
                            Next
                        ElseIf STR1 = "精密耐震診断" Then
                            PTypeChk = 1
                            For Each bbb In System.Diagnostics.Process.GetProcesses()
                                If bbb.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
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
                    PASSWORD1 = GetSetting(
                        RG1REED,
                        RG2REED,
                        RG3REED,
                        ""
                    )
                    If PASSWORD1 = "" Then Me.Close()
                    Dim bytDeA1() As Byte = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytDeA1)

                    PASSWORD3 = GetSetting(
                        RG1REED,
                        RG2REED,
                        RG4REED,
                        ""
                    )

                    If PASSWORD3 = "" Then
                    Else
                        bytDeA1 = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytDeA1)
                    End If
                    Time_PASSWORD(0) = ""
                    y = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(y) = 4 Then Time_PASSWORD(0) = Mid(y, TegWbb, TegWbb)
                    y = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(y) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(y, TegWbb, TegWbb)
                    y = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(y) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(y, TegWbb, TegWbb)
                    y = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(y) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(y, TegWbb, TegWbb)

                    Time_PASSWORD(3) = ""
                    Dim rKey2 As Microsoft.Win32.RegistryKey
                    rKey2 = Microsoft.Win32.Registry.CurrentUser
                    rKey2 = rKey2.OpenSubKey(abkTaPw)
                    If rKey2 Is Nothing Then
                    Else
                        y = rKey2.GetValue("ProNo01")
                        If Len(y) = 4 Then Time_PASSWORD(3) = Mid(y, TegWbb, TegWbb)
                        y = rKey2.GetValue("ProNo02")
                        If Len(y) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(y, TegWbb, TegWbb)
                        y = rKey2.GetValue("ProNo03")
                        If Len(y) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(y, TegWbb, TegWbb)
                        y = rKey2.GetValue("ProNo04")
                        If Len(y) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(y, TegWbb, TegWbb)
                    End If

                    PTypeChk = 1

                    If PASSWORD1 <> "" Then Call PasswordCHK19()

                End If
            End If

            ' The same test decides the watermark. The Then branch is empty, so nothing is drawn
            ' when the state is accepted.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then

            Else
                ' The 72 pt bold text is measured once with a 5000 layout width, then drawn five
                ' times centred on x = 205 at PTop + 40, 90, 140, 190 and 240, which are 50 mm
                ' apart. For example, with a 180 by 25 mm measure and PTop = 12, the first copy
                ' starts at x = 115, y = 39.5.
                osize = 72
                oFont.Dispose()
                oFont = New Font("ＭＳ ゴシック", osize, FontStyle.Bold)
                W = "体験版　　　体験版"
                Dim rr As SizeF = g.MeasureString(W, oFont, 5000, sf)

                PRTXX = 205 - (rr.Width / 2)
                PRTYY = PTop + 40 - (rr.Height / 2)
                g.DrawString(W, oFont, Brushes.Silver, PRTXX, PRTYY)

                PRTXX = 205 - (rr.Width / 2)
                PRTYY = PTop + 90 - (rr.Height / 2)
                g.DrawString(W, oFont, Brushes.Silver, PRTXX, PRTYY)

                PRTXX = 205 - (rr.Width / 2)
                PRTYY = PTop + 140 - (rr.Height / 2)
                g.DrawString(W, oFont, Brushes.Silver, PRTXX, PRTYY)

                ' Siyoban5 holds the watermark text only on pages that receive the watermark.
                Siyoban5 = W

                PRTXX = 205 - (rr.Width / 2)
                PRTYY = PTop + 190 - (rr.Height / 2)
                g.DrawString(W, oFont, Brushes.Silver, PRTXX, PRTYY)

                PRTXX = 205 - (rr.Width / 2)
                PRTYY = PTop + 240 - (rr.Height / 2)
                g.DrawString(W, oFont, Brushes.Silver, PRTXX, PRTYY)
                ' Fixed values go into all ten markers only on watermarked pages; the codes listed
                ' after this block pair three of them with Chk5, Chk3 and Chk6.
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
            ' The narrow layout repeats the same recheck, but its registry path ends in
            ' PasswordCHK20.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
                '当日の起動の精密Check2のタスク終了を確認。
                If Dir(Application.StartupPath + "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath + "\Ta5HspCk1.exe") <> "" Then
                    If Dir(TempPath + "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        'Input Fileオープン
                        FileOpen(fileNO, TempPath + "Ta5work.DAT", OpenMode.Input)
                        STR1 = LineInput(fileNO)
                        USBID = LineInput(fileNO) 'データ 使用者IDの読み込み
                        FileDate = LineInput(fileNO)
                        FileClose(fileNO)
                        If STR1 = "一般耐震診断" Then
                            PTypeChk = 1
                            For Each bbb In System.Diagnostics.Process.GetProcesses()
                                If bbb.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                End If
                            Next
                        ElseIf STR1 = "精密耐震診断" Then
                            PTypeChk = 1
                            For Each bbb In System.Diagnostics.Process.GetProcesses()
                                If bbb.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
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
                    PASSWORD1 = GetSetting(
                        RG1REED,
                        RG2REED,
                        RG3REED,
                        ""
                    )
                    If PASSWORD1 = "" Then Me.Close()
                    Dim bytDeA1() As Byte = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytDeA1)

                    PASSWORD3 = GetSetting(
                            RG1REED,
                            RG2REED,
                            RG4REED,
                            ""
                        )

                    If PASSWORD3 = "" Then
                    Else
                        bytDeA1 = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytDeA1)
                    End If
                    Time_PASSWORD(0) = ""
                    y = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(y) = 4 Then Time_PASSWORD(0) = Mid(y, TegWbb, TegWbb)
                    y = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(y) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(y, TegWbb, TegWbb)
                    y = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(y) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(y, TegWbb, TegWbb)
                    y = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(y) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(y, TegWbb, TegWbb)

                    Time_PASSWORD(3) = ""
                    Dim rKey2 As Microsoft.Win32.RegistryKey
                    rKey2 = Microsoft.Win32.Registry.CurrentUser
                    rKey2 = rKey2.OpenSubKey(abkTaPw)
                    If rKey2 Is Nothing Then
                    Else
                        y = rKey2.GetValue("ProNo01")
                        If Len(y) = 4 Then Time_PASSWORD(3) = Mid(y, TegWbb, TegWbb)
                        y = rKey2.GetValue("ProNo02")
                        If Len(y) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(y, TegWbb, TegWbb)
                        y = rKey2.GetValue("ProNo03")
                        If Len(y) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(y, TegWbb, TegWbb)
                        y = rKey2.GetValue("ProNo04")
                        If Len(y) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(y, TegWbb, TegWbb)
                    End If

                    PTypeChk = 1

                    If PASSWORD1 <> "" Then Call PasswordCHK20()

                End If
            End If

            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then

            Else
                osize = 72
                oFont.Dispose()
                oFont = New Font("ＭＳ ゴシック", osize, FontStyle.Bold)
                ' A single word is used here, centred on x = 105 with the same five vertical
                ' positions and the same marker values.
                W = "体験版"
                Dim rr As SizeF = g.MeasureString(W, oFont, 5000, sf)

                PRTXX = 105 - (rr.Width / 2)
                PRTYY = PTop + 40 - (rr.Height / 2)
                g.DrawString(W, oFont, Brushes.Silver, PRTXX, PRTYY)

                Siyoban5 = W

                PRTXX = 105 - (rr.Width / 2)
                PRTYY = PTop + 90 - (rr.Height / 2)
                g.DrawString(W, oFont, Brushes.Silver, PRTXX, PRTYY)

                PRTXX = 105 - (rr.Width / 2)
                PRTYY = PTop + 140 - (rr.Height / 2)
                g.DrawString(W, oFont, Brushes.Silver, PRTXX, PRTYY)


                PRTXX = 105 - (rr.Width / 2)
                PRTYY = PTop + 190 - (rr.Height / 2)
                g.DrawString(W, oFont, Brushes.Silver, PRTXX, PRTYY)

                PRTXX = 105 - (rr.Width / 2)
                PRTYY = PTop + 240 - (rr.Height / 2)
                g.DrawString(W, oFont, Brushes.Silver, PRTXX, PRTYY)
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
        '頁
        '体験印刷確認
        '印刷確認コード
        '8885-1-1-12  Chk5
        '8885-2-2-47  Chk3
        '8885-3-3-63  Chk6
        '****************************************************************************
        osize = 10.5
        ' The page number uses 10.5 pt of the selected printing font.
        oFont.Dispose()
        oFont = New Font(InsatuFont, osize, FontStyle.Regular)

        If Checkページ印刷.Checked = True Then
            ' For print jobs 31 and 32, the counter jumps to a recorded page plus one when that
            ' value is larger. For example, PageKiroku(5) = 6 with PrintMaisu = 4 prints "- 7" and
            ' the counter ends at 8 after the increment below. For job 32 with the hardware list
            ' also checked, Kaidate is added.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + Kaidate + 1
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1
            Else
                ' With the cover page checked, the counter is printed as it stands. Otherwise a
                ' positive start number offsets it; for example, PrintMaisu = 3 with a start of 10
                ' prints "- 12". Fix(Val) truncates fractions and turns non-numeric text into 0,
                ' which is ignored.
                If Check表紙.Checked = True Then
                    W = "- " & PrintMaisu
                Else
                    If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                        W = "- " & PrintMaisu
                    Else
                        W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                    End If
                End If
            End If
            ' Advanced after printing, so the next call prints the following number.
            PrintMaisu = PrintMaisu + 1

            ' In centred-bottom mode a closing dash is added, and the text is centred at PLeft +
            ' 90 (or + 180 on the wide layout) with its bottom edge at PTop + 275.
            If Check頁印刷中央下.Checked = True Then
                W = W + " -"
                Dim rr As SizeF = g.MeasureString(W, oFont, 1000, sf)
                If HeimenBairitu = 1 Then

                    PRTXX = PLeft + 90 - (rr.Width / 2)
                Else
                    PRTXX = PLeft + 180 - (rr.Width / 2)
                End If
                PRTYY = PTop + 275 - (rr.Height)
                g.DrawString(W, oFont, Brushes.Black, PRTXX, PRTYY)
            Else


                ' Otherwise the number is right-aligned, ending at PLeft + 175 (or + 385 on the
                ' wide layout), on the same row as the version line.
                Dim rr As SizeF = g.MeasureString(W, oFont, 1000, sf)
                If HeimenBairitu = 1 Then

                    PRTXX = PLeft + 175 - (rr.Width)
                Else
                    PRTXX = PLeft + 385 - (rr.Width)
                End If
                PRTYY = PTop - 10
                g.DrawString(W, oFont, Brushes.Black, PRTXX, PRTYY)

            End If
        End If

        ' The font, string format, brush and pen were all created in this method, so they are
        ' released before it returns.
        oFont.Dispose()
        sf.Dispose()
        m_brush.Dispose()
        m_pen.Dispose()

    End Sub

End Class
