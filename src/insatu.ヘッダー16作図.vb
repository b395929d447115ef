' Draws the header for one printed page onto the given Graphics and decides whether that page gets
' a trial watermark. It writes a version line and an applicant line in the top margin. It then
' re-checks the licence state held in the shared PTypeChk field, either from a work file plus a
' running process or from registry values passed on to PasswordCHK16, 17 or 18. When no accepted
' state results, it stamps silver "体験版" text down the page. It ends with an optional page number
' taken from the shared PrintMaisu counter, which every call advances, so the number shown depends
' on how many pages were drawn before.
Imports Microsoft.Win32
Imports System.Text

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every coordinate is in millimetres once PageUnit is set, with PLeft and PTop as the top-left
    ''' origin. g belongs to the caller and is never disposed here.
    ''' </summary>
    Private Sub ヘッダー16作図(ByVal g As Graphics)
        Dim Pen1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myFont As Font
        Dim Fsyz As Single
        Fsyz = 9
        myFont = New Font(InsatuFont, Fsyz, FontStyle.Regular)
        Dim sf As New StringFormat()

        ' Clears the markers before any check, so a page drawn without a watermark leaves them all
        ' zero and Siyoban5 empty. They get their fixed nonzero values only in the watermark
        ' branches below.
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

Extent100:

        ' From here all numbers are page distances in millimetres, including the 205 and 105
        ' centres and the 275 bottom offset.
        g.PageUnit = GraphicsUnit.Millimeter

        ' Margin example: PrOffsetX 3 gives PLeft 17, and PrOffsetX 6 gives 15. PTop follows the
        ' same rule with base 15 and fallback 10, so PrOffsetY 2 gives 13.
        If PrOffsetX <= 5 Then PLeft = 20 - PrOffsetX Else PLeft = 15

        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' The centred page-number style shifts the whole header 4 mm left, so PLeft 17 becomes 13.
        If Check頁印刷中央下.Checked Then
            PLeft = PLeft - 4
        End If

        ' A DATEprint that Val reads as zero (empty, or text with no leading number) drops the
        ' date and prints only the program name and VERSION between slashes.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If
        ' The version line uses an 8 pt proportional face chosen to match the print font. It is
        ' the proportional Gothic when InsatuFont is the fixed-pitch Gothic, and the proportional
        ' Mincho otherwise. This font is disposed right after drawing.
        Fsyz = 8
        myFont.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            myFont = New Font("ＭＳ Ｐゴシック", Fsyz, FontStyle.Regular)
        Else
            myFont = New Font("ＭＳ Ｐ明朝", Fsyz, FontStyle.Regular)
        End If

        ' Drawn 10 mm above PTop, inside the top margin, and 3 mm above the applicant line.
        g.DrawString(W, myFont, Brushes.Black, CSng(PLeft), CSng(PTop - 10))
        myFont.Dispose()

        ' The applicant line goes back to InsatuFont, still at 8 pt, and this font object is
        ' reused until the page number.
        myFont = New Font(InsatuFont, Fsyz, FontStyle.Regular)
        ' SindanNaiyoChk picks the stage suffix after the applicant name: 0 none, 1 before
        ' retrofit, 2 after retrofit, 3 at diagnosis, 4 at retrofit diagnosis, 5 at completion.
        ' Any other value leaves W holding the version line, which is then drawn again 3 mm lower.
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
        g.DrawString(W, myFont, Brushes.Black, CSng(PLeft), CSng(PTop - 7))

        Dim key As RegistryKey
        Dim sKey As String
        Dim orgKey As RegistryKey
        Dim dtt As DateTime

        Dim aa As Process
        Dim chekki As String

        ' Re-verifies only when PTypeChk is not already 1. A call that starts at 1 skips straight
        ' to the watermark decision.
        If PTypeChk <> 1 Then
            ' If either checker executable sits in the startup folder, the licence comes from the
            ' work file and a live process. If neither is present, it comes from the registry
            ' values read below.
            If Not Dir(Application.StartupPath & "\Ta5HspCk2.exe") = "" Or Not Dir(Application.StartupPath & "\Ta5HspCk1.exe") = "" Then
                ' The work file must hold three lines, read in order: a diagnosis kind, the USBID
                ' kept in the shared field, and a date. A third line that does not convert to
                ' DateTime makes the assignment throw. A missing file forces PTypeChk to 1.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    chekki = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    dtt = LineInput(fileNO)
                    FileClose(fileNO)

                    ' The kind text picks which process name to look for. The first process with
                    ' that name decides, and Exit For stops the scan. If no such process runs, or
                    ' the kind matches neither text, PTypeChk stays 1.
                    If chekki = "一般耐震診断" Then
                        PTypeChk = 1
                        For Each aa In Process.GetProcesses()
                            If aa.ProcessName = "Ta5HspCk1" Then
                                ' The absolute day count must be below 1, so only a DateDiff of 0
                                ' from Datechk passes. A result of 1 or -1 sets PTypeChk back to
                                ' 1.
                                If Math.Abs(DateDiff("d", Datechk, dtt)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                Exit For
                            End If
                        Next

                    ElseIf chekki = "精密耐震診断" Then
                        PTypeChk = 1
                        For Each aa In Process.GetProcesses()
                            If aa.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, dtt)) < 1 Then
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

                ' On this path, PASSWORD1 and PASSWORD3 are stored as Base64 under the
                ' RG1REED/RG2REED section and are decoded to UTF-8 text. A stored value that is
                ' not valid Base64 makes FromBase64String throw. PASSWORD3 is decoded only when it
                ' is present.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")

                If PASSWORD1 = "" Then
                    ' Me.Close does not return from this method, so the steps below still run in
                    ' this call.
                    Me.Close()

                End If
                Dim bytes As Byte() = System.Convert.FromBase64String(PASSWORD1)

                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")

                If PASSWORD3 = "" Then

                Else
                    Dim bytes1 As Byte() = System.Convert.FromBase64String(PASSWORD3)

                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytes1)

                End If

                ' Time_PASSWORD(0) is built from four fixed application settings. Each one adds
                ' its Mid(bufx2, TegWbb, TegWbb) slice only when the stored text is exactly four
                ' characters, so a missing setting (read back as the empty default) adds nothing.
                Time_PASSWORD(0) = ""
                Dim bufx2 As String
                bufx2 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(bufx2) = 4 Then
                    Time_PASSWORD(0) = Mid(bufx2, TegWbb, TegWbb)
                End If
                bufx2 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(bufx2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(bufx2, TegWbb, TegWbb)
                End If
                bufx2 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(bufx2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(bufx2, TegWbb, TegWbb)
                End If
                bufx2 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(bufx2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(bufx2, TegWbb, TegWbb)
                End If

                ' Time_PASSWORD(3) is built the same way from ProNo01 to ProNo04 under the
                ' current-user subkey abkTaPw. A missing subkey leaves it empty. A missing value
                ' comes back as Nothing, whose Len is 0, so it is skipped.
                Time_PASSWORD(3) = ""
                orgKey = Registry.CurrentUser
                sKey = abkTaPw
                key = orgKey.OpenSubKey(sKey)
                If key Is Nothing Then
                Else

                    bufx2 = key.GetValue("ProNo01")
                    If Len(bufx2) = 4 Then
                        Time_PASSWORD(3) = Mid(bufx2, TegWbb, TegWbb)
                    End If
                    bufx2 = key.GetValue("ProNo02")
                    If Len(bufx2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(bufx2, TegWbb, TegWbb)
                    End If
                    bufx2 = key.GetValue("ProNo03")
                    If Len(bufx2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(bufx2, TegWbb, TegWbb)
                    End If
                    bufx2 = key.GetValue("ProNo04")
                    If Len(bufx2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(bufx2, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is forced to 1 first, so only PasswordCHK16 can raise it, and only when
                ' the decoded PASSWORD1 is not empty.
                PTypeChk = 1
                If Not PASSWORD1 = "" Then
                    PasswordCHK16()
                End If
            End If
        End If

        ' HeimenBairitu 1.4 selects the wide layout, whose watermark is doubled text centred at x
        ' 205. Every other value uses the single word centred at x 105.
        If HeimenBairitu = 1.4 Then

            ' The accepted state is PTypeChk equal to 859746225 or 759746315, or equal to
            ' 859746220 or 759746300 while TaiShindan is 1. Anything else, including 1, goes
            ' straight to the watermark. The only values this method assigns itself are 1,
            ' 859746220 and 859746225.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

                ' An accepted state is checked again with the same steps as above, ending in
                ' PasswordCHK17 on the registry path. The watermark decision therefore rests on a
                ' fresh result rather than the value carried into this call.
                If Not Dir(Application.StartupPath & "\Ta5HspCk2.exe") = "" Or Not Dir(Application.StartupPath & "\Ta5HspCk1.exe") = "" Then
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        chekki = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        dtt = LineInput(fileNO)
                        FileClose(fileNO)

                        If chekki = "一般耐震診断" Then
                            PTypeChk = 1
                            For Each aa In Process.GetProcesses()
                                If aa.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, dtt)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                End If
                            Next

                        ElseIf chekki = "精密耐震診断" Then
                            PTypeChk = 1
                            For Each aa In Process.GetProcesses()
                                If aa.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, dtt)) < 1 Then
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

                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")

                    If PASSWORD1 = "" Then
                        Me.Close()

                    End If
                    Dim bytes As Byte() = System.Convert.FromBase64String(PASSWORD1)

                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")

                    If PASSWORD3 = "" Then

                    Else
                        Dim bytes1 As Byte() = System.Convert.FromBase64String(PASSWORD3)

                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytes1)

                    End If
                    Time_PASSWORD(0) = ""
                    Dim bufx2 As String
                    bufx2 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(bufx2) = 4 Then
                        Time_PASSWORD(0) = Mid(bufx2, TegWbb, TegWbb)
                    End If
                    bufx2 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(bufx2) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(bufx2, TegWbb, TegWbb)
                    End If
                    bufx2 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(bufx2) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(bufx2, TegWbb, TegWbb)
                    End If
                    bufx2 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(bufx2) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(bufx2, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""
                    orgKey = Registry.CurrentUser
                    sKey = abkTaPw
                    key = orgKey.OpenSubKey(sKey)
                    If key Is Nothing Then
                    Else

                        bufx2 = key.GetValue("ProNo01")
                        If Len(bufx2) = 4 Then
                            Time_PASSWORD(3) = Mid(bufx2, TegWbb, TegWbb)
                        End If
                        bufx2 = key.GetValue("ProNo02")
                        If Len(bufx2) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(bufx2, TegWbb, TegWbb)
                        End If
                        bufx2 = key.GetValue("ProNo03")
                        If Len(bufx2) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(bufx2, TegWbb, TegWbb)
                        End If
                        bufx2 = key.GetValue("ProNo04")
                        If Len(bufx2) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(bufx2, TegWbb, TegWbb)
                        End If
                    End If
                    PTypeChk = 1
                    If Not PASSWORD1 = "" Then
                        PasswordCHK17()
                    End If
                End If

                ' The Then branch is empty, so a state that is still accepted draws nothing; only
                ' the Else stamps the watermark.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                Else
                    Dim myFont12 As Font
                    Dim Fsyz12 As Single

                    ' The 72 pt bold text is measured once. Each copy is centred on x 205 and on
                    ' PTop + 40, 90, 140, 190 and 240, giving five rows 50 mm apart. With PTop 10,
                    ' the first row is centred at 50 mm.
                    Fsyz12 = 72
                    myFont12 = New Font("ＭＳ ゴシック", Fsyz12, FontStyle.Bold)
                    W = "体験版　　　体験版"
                    ' The 5000 width limit keeps the measured text on one line, so the centring
                    ' uses its full width.
                    Dim DrawObiX As SizeF = g.MeasureString(W, myFont12, 5000, sf)
                    Dim Fsx As Single = 205 - (DrawObiX.Width / 2)
                    Dim Fsy As Single = PTop + 40 - (DrawObiX.Height / 2)
                    g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
                    Fsx = 205 - (DrawObiX.Width / 2)
                    Fsy = PTop + 90 - (DrawObiX.Height / 2)
                    g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
                    Siyoban5 = W
                    Fsx = 205 - (DrawObiX.Width / 2)
                    Fsy = PTop + 140 - (DrawObiX.Height / 2)
                    g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
                    Fsx = 205 - (DrawObiX.Width / 2)
                    Fsy = PTop + 190 - (DrawObiX.Height / 2)
                    g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
                    Fsx = 205 - (DrawObiX.Width / 2)
                    Fsy = PTop + 240 - (DrawObiX.Height / 2)
                    g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
                    ' These fixed values mark the page as watermarked, and Siyoban5 keeps the
                    ' watermark text. The font is disposed here because it exists only in this
                    ' branch.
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
                    myFont12.Dispose()
                End If
            Else
                ' A wide page whose state was never accepted gets the same five-row watermark
                ' without any re-check.
                Dim myFont12 As Font
                Dim Fsyz12 As Single

                Fsyz12 = 72
                myFont12 = New Font("ＭＳ ゴシック", Fsyz12, FontStyle.Bold)
                W = "体験版　　　体験版"
                Dim DrawObiX As SizeF = g.MeasureString(W, myFont12, 5000, sf)
                Dim Fsx As Single = 205 - (DrawObiX.Width / 2)
                Dim Fsy As Single = PTop + 40 - (DrawObiX.Height / 2)
                g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
                Fsx = 205 - (DrawObiX.Width / 2)
                Fsy = PTop + 90 - (DrawObiX.Height / 2)
                g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
                Fsx = 205 - (DrawObiX.Width / 2)
                Fsy = PTop + 140 - (DrawObiX.Height / 2)
                g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
                Siyoban5 = W
                Fsx = 205 - (DrawObiX.Width / 2)
                Fsy = PTop + 190 - (DrawObiX.Height / 2)
                g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
                Fsx = 205 - (DrawObiX.Width / 2)
                Fsy = PTop + 240 - (DrawObiX.Height / 2)
                g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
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
                myFont12.Dispose()

            End If

        ElseIf PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

            If Not Dir(Application.StartupPath & "\Ta5HspCk2.exe") = "" Or Not Dir(Application.StartupPath & "\Ta5HspCk1.exe") = "" Then
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    chekki = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    dtt = LineInput(fileNO)
                    FileClose(fileNO)

                    If chekki = "一般耐震診断" Then
                        PTypeChk = 1
                        For Each aa In Process.GetProcesses()
                            If aa.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, dtt)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                Exit For
                            End If
                        Next

                    ElseIf chekki = "精密耐震診断" Then
                        PTypeChk = 1
                        For Each aa In Process.GetProcesses()
                            If aa.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, dtt)) < 1 Then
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
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")

                If PASSWORD1 = "" Then
                    Me.Close()

                End If
                Dim bytes As Byte() = System.Convert.FromBase64String(PASSWORD1)

                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")

                If PASSWORD3 = "" Then

                Else
                    Dim bytes1 As Byte() = System.Convert.FromBase64String(PASSWORD3)

                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytes1)

                End If
                Time_PASSWORD(0) = ""
                Dim bufx2 As String
                bufx2 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(bufx2) = 4 Then
                    Time_PASSWORD(0) = Mid(bufx2, TegWbb, TegWbb)
                End If
                bufx2 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(bufx2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(bufx2, TegWbb, TegWbb)
                End If
                bufx2 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(bufx2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(bufx2, TegWbb, TegWbb)
                End If
                bufx2 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(bufx2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(bufx2, TegWbb, TegWbb)
                End If
                Time_PASSWORD(3) = ""
                orgKey = Registry.CurrentUser
                sKey = abkTaPw
                key = orgKey.OpenSubKey(sKey)
                If key Is Nothing Then
                Else

                    bufx2 = key.GetValue("ProNo01")
                    If Len(bufx2) = 4 Then
                        Time_PASSWORD(3) = Mid(bufx2, TegWbb, TegWbb)
                    End If
                    bufx2 = key.GetValue("ProNo02")
                    If Len(bufx2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(bufx2, TegWbb, TegWbb)
                    End If
                    bufx2 = key.GetValue("ProNo03")
                    If Len(bufx2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(bufx2, TegWbb, TegWbb)
                    End If
                    bufx2 = key.GetValue("ProNo04")
                    If Len(bufx2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(bufx2, TegWbb, TegWbb)
                    End If
                End If
                PTypeChk = 1
                If Not PASSWORD1 = "" Then
                    PasswordCHK18()
                End If
            End If

            ' A state that is still accepted draws nothing. Otherwise the single word is centred
            ' on x 105 in the same five rows, and the marker fields get the same values as in the
            ' wide branch.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            Else
                Dim myFont12 As Font
                Dim Fsyz12 As Single

                Fsyz12 = 72
                myFont12 = New Font("ＭＳ ゴシック", Fsyz12, FontStyle.Bold)
                W = "体験版"
                Dim DrawObiX As SizeF = g.MeasureString(W, myFont12, 5000, sf)
                Dim Fsx As Single = 105 - (DrawObiX.Width / 2)
                Dim Fsy As Single = PTop + 40 - (DrawObiX.Height / 2)
                g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
                Siyoban5 = W
                Fsx = 105 - (DrawObiX.Width / 2)
                Fsy = PTop + 90 - (DrawObiX.Height / 2)
                g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
                Fsx = 105 - (DrawObiX.Width / 2)
                Fsy = PTop + 140 - (DrawObiX.Height / 2)
                g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
                Fsx = 105 - (DrawObiX.Width / 2)
                Fsy = PTop + 190 - (DrawObiX.Height / 2)
                g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
                Fsx = 105 - (DrawObiX.Width / 2)
                Fsy = PTop + 240 - (DrawObiX.Height / 2)
                g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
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
                myFont12.Dispose()
            End If

        Else

            ' A narrow page whose state was not accepted gets the watermark directly, with no
            ' re-check.
            Dim myFont12 As Font
            Dim Fsyz12 As Single

            Fsyz12 = 72
            myFont12 = New Font("ＭＳ ゴシック", Fsyz12, FontStyle.Bold)
            W = "体験版"
            Dim DrawObiX As SizeF = g.MeasureString(W, myFont12, 5000, sf)
            Dim Fsx As Single = 105 - (DrawObiX.Width / 2)
            Dim Fsy As Single = PTop + 40 - (DrawObiX.Height / 2)
            g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
            Fsx = 105 - (DrawObiX.Width / 2)
            Fsy = PTop + 90 - (DrawObiX.Height / 2)
            g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
            Siyoban5 = W
            Fsx = 105 - (DrawObiX.Width / 2)
            Fsy = PTop + 140 - (DrawObiX.Height / 2)
            g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
            Fsx = 105 - (DrawObiX.Width / 2)
            Fsy = PTop + 190 - (DrawObiX.Height / 2)
            g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
            Fsx = 105 - (DrawObiX.Width / 2)
            Fsy = PTop + 240 - (DrawObiX.Height / 2)
            g.DrawString(W, myFont12, Brushes.Silver, Fsx, Fsy)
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
            myFont12.Dispose()

        End If
        ' The page number uses InsatuFont at 10.5 pt, replacing the 8 pt font used for the
        ' applicant line.
        Fsyz = 10.5
        myFont.Dispose()
        myFont = New Font(InsatuFont, Fsyz, FontStyle.Regular)

        ' PrintMaisu is the running page counter: the number shown is chosen first, then the
        ' counter moves on by one. For job 31 with the plan box, or job 32 with the hardware
        ' boxes, the counter jumps to a page recorded in PageKiroku when that is larger. For
        ' example, PageKiroku(5) 7 with PrintMaisu 4 shows "- 8" and leaves the counter at 9.
        If Checkページ印刷.Checked Then
            ' A PageKiroku entry of -1 or lower never triggers the jump, because the plus-one
            ' result must be above zero. In job 32, Kaidate is added only when the hardware list
            ' box is also checked.
            If INSATUNO = 31 And Check平面図.Checked And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked And Check平面図金物.Checked And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + Kaidate + 1
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1
            ElseIf Check表紙.Checked = True Then
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then                   '2013/01/21
                W = "- " & PrintMaisu
            Else
                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
            End If

            ' Advanced whichever branch chose W, so the next call shows the following number.
            PrintMaisu = PrintMaisu + 1
            ' The centred-bottom style adds a closing dash and centres the text on PLeft + 90 when
            ' HeimenBairitu is 1, or PLeft + 180 otherwise, with its bottom edge at PTop + 275.
            If Check頁印刷中央下.Checked Then
                W &= " -"
                Dim DrawObiX As SizeF = g.MeasureString(W, myFont, 1000, sf)
                Dim Fsx As Single
                If HeimenBairitu = 1 Then
                    Fsx = (PLeft + 90) - (DrawObiX.Width / 2)
                Else
                    Fsx = (PLeft + 180) - (DrawObiX.Width / 2)
                End If
                Dim Fsy As Single = PTop + 275 - DrawObiX.Height
                g.DrawString(W, myFont, Brushes.Black, Fsx, Fsy)
            Else
                ' Otherwise the number is right-aligned so it ends at PLeft + 175 when
                ' HeimenBairitu is 1, or PLeft + 385 otherwise, on the same line as the version
                ' text at PTop - 10.
                Dim DrawObiX As SizeF = g.MeasureString(W, myFont, 1000, sf)
                Dim Fsx As Single
                If HeimenBairitu = 1 Then
                    Fsx = (PLeft + 175) - (DrawObiX.Width)
                Else
                    Fsx = (PLeft + 385) - (DrawObiX.Width)
                End If
                Dim Fsy As Single = PTop - 10
                g.DrawString(W, myFont, Brushes.Black, Fsx, Fsy)
            End If
        End If
        ' Every path reaches here with one live myFont, so this single Dispose releases it along
        ' with the pen, brush and format made at the top.
        myFont.Dispose()
        Pen1.Dispose()
        myBrush.Dispose()
        sf.Dispose()
        Exit Sub
    End Sub
End Class
