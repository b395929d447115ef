' Draws the header part of each printed page in millimetre units: a version and date line, the
' applicant line, a repeated silver "体験版" watermark when the licence-state checks do not pass, and
' an optional page number. Before the watermark is decided, PTypeChk is set in one of two ways:
' from a three-line work file in TempPath combined with a scan of running processes, or from user
' settings and registry values followed by a call to PasswordCHK10. Each call first resets the ten
' PrintkakuninChk fields and Siyoban5, and only the watermark path sets them again, so after a
' print job they reflect the last page drawn. PrintMaisu is shared across calls and advances by
' one on every page that prints a number.
Option Strict Off
Option Explicit On
Partial Public Class insatu
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' g must be the page's Graphics; the method changes its PageUnit and draws straight onto it,
    ''' so call it before page content that relies on the default unit is drawn, or reset the unit
    ''' afterwards.
    ''' </summary>
    Private Sub ヘッダー作図(ByVal g As System.Drawing.Graphics)

        '文字サイズ初期化
        Dim Size As Single = 9.0F ' 大きさ
        Dim myFont As Font = New Font(Module1.InsatuFont, Size, FontStyle.Regular)
        ' 黒ペン作成
        Dim myPen As System.Drawing.Pen
        myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))

        Dim myBrush As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))

        Dim sf As New StringFormat()
        Dim MSize As SizeF

        ' Cleared on every call, so a page drawn without the watermark never inherits the marker
        ' values set for an earlier watermarked page.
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

        ' From here every coordinate and font-independent offset below is in millimetres, e.g.
        ' PLeft + 175 means 175 mm right of the left margin.
        g.PageUnit = GraphicsUnit.Millimeter


        ' The left margin is 20 mm minus the printer's hard offset, with the offset capped at 5:
        ' PrOffsetX 3 gives PLeft 17, and PrOffsetX 8 gives 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 20 - 5
        End If

        ' The top margin subtracts a fixed 5 mm plus the capped offset: PrOffsetY 2 gives PTop 13,
        ' and PrOffsetY 7 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 20 - (5 + PrOffsetY)
        Else
            PTop = 20 - (5 + 5)
        End If
        ' When the page number goes bottom-centre, the whole header shifts 4 mm to the left.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If
        ' Val returns 0 for an empty or non-numeric DATEprint, so in that case only the version
        ' text is printed.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  " & "/耐震Check5 " & VERSION & "/"
        End If
        myFont.Dispose()
        Size = 8.0F ' 大きさ
        ' The version line uses the proportional member of the chosen font family at 8 pt: the
        ' gothic one when InsatuFont is "ＭＳ ゴシック", otherwise the proportional Mincho.
        If Module1.InsatuFont = "ＭＳ ゴシック" Then
            myFont = New Font("ＭＳ Ｐゴシック", Size, FontStyle.Regular)
        Else
            myFont = New Font("ＭＳ Ｐ明朝", Size, FontStyle.Regular)
        End If

        g.DrawString(W, myFont, Brushes.Black, CSng(PLeft), CSng(PTop - 10))

        myFont.Dispose()
        myFont = New Font(Module1.InsatuFont, Size, FontStyle.Regular)

        ' SindanNaiyoChk 0 to 5 picks the suffix after the applicant's name. Any other value
        ' leaves W holding the version line, which is then drawn again at the applicant position.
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
        myFont.Dispose()
        ' This block runs only while PTypeChk is not 1. Every path inside it that fails a check
        ' sets PTypeChk to 1, so later pages skip the whole block.
        If PTypeChk <> 1 Then
            ' The work-file path is taken only when at least one of the two helper executables is
            ' in the application's startup folder; otherwise the settings and registry path below
            ' is used.
            If Not (Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) = "") Or Not (Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) = "") Then
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then

                    ' The work file is read as three lines in a fixed order: a label, USBID and a
                    ' timestamp. A file with fewer lines makes LineInput fail.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Dim answer As String
                    Dim time As System.DateTime
                    answer = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' With Option Strict Off, the third line is converted implicitly to DateTime,
                    ' so text that is not a valid date throws here.
                    time = LineInput(fileNO)
                    ' ファイルを閉じる
                    FileClose(fileNO)

                    ' The label picks which helper process to look for. In the loop, each
                    ' non-matching process sets PTypeChk to 1 and the scan goes on. The first
                    ' matching process ends the loop with the special value if Datechk and the
                    ' file time fall on the same calendar day, and with 1 otherwise. DateDiff("d")
                    ' counts day boundaries, so 23:00 and 01:00 the next day give 1 and fail the
                    ' check.
                    If answer = "一般耐震診断" Then
                        For Each work As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                            If work.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, time)) < 1 Then
                                    PTypeChk = 859746220
                                    Exit For
                                Else
                                    PTypeChk = 1
                                    Exit For
                                End If
                            Else
                            End If
                            PTypeChk = 1
                        Next
                    ElseIf answer = "精密耐震診断" Then
                        ' The same scan as above, for the other label and the other helper name,
                        ' with its own result value.
                        For Each work As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                            If work.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, time)) < 1 Then
                                    PTypeChk = 859746225
                                    Exit For
                                Else
                                    PTypeChk = 1
                                    Exit For
                                End If
                            Else
                            End If
                            PTypeChk = 1
                        Next
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Me.Close does not return from this method, so when the stored setting is empty
                ' the decoding below still runs; decoding an empty string gives an empty byte
                ' array and an empty PASSWORD1.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If

                Dim pbarray() As Byte
                ' The stored setting is Base64 text, decoded to bytes and then read as UTF-8.
                pbarray = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(pbarray)

                ' The second setting is optional: when it is empty, PASSWORD3 stays empty and
                ' nothing is decoded.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then
                    '体験版作動の為、非表示とする
                Else
                    pbarray = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(pbarray)
                End If

                ' Time_PASSWORD(0) is built from four settings in order. Each one adds Mid(teg,
                ' TegWbb, TegWbb) only if its stored value is exactly 4 characters long; any other
                ' length, including a missing value, adds nothing.
                Module1.Time_PASSWORD(0) = ""

                Dim teg As String

                teg = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(teg) = 4 Then
                    Time_PASSWORD(0) = Mid(teg, TegWbb, TegWbb)
                End If
                teg = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(teg) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(teg, TegWbb, TegWbb)
                End If
                teg = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(teg) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(teg, TegWbb, TegWbb)
                End If
                teg = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(teg) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(teg, TegWbb, TegWbb)
                End If
                ' The same assembly for Time_PASSWORD(3), from four values under the abkTaPw
                ' subkey of HKEY_CURRENT_USER. If the subkey is missing it stays empty. A missing
                ' value returns Nothing, whose Len is 0, so it is skipped.
                Module1.Time_PASSWORD(3) = ""
                Dim myKey As Microsoft.Win32.RegistryKey
                myKey = Microsoft.Win32.Registry.CurrentUser
                myKey = myKey.OpenSubKey(abkTaPw)
                If myKey Is Nothing Then
                Else
                    teg = myKey.GetValue("ProNo01")
                    If Len(teg) = 4 Then
                        Time_PASSWORD(3) = Mid(teg, TegWbb, TegWbb)
                    End If
                    teg = myKey.GetValue("ProNo02")
                    If Len(teg) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(teg, TegWbb, TegWbb)
                    End If
                    teg = myKey.GetValue("ProNo03")
                    If Len(teg) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(teg, TegWbb, TegWbb)
                    End If
                    teg = myKey.GetValue("ProNo04")
                    If Len(teg) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(teg, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is set to 1 here. PasswordCHK10 is called only when PASSWORD1 decoded
                ' to a non-empty string.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If
            End If
        End If

        ' A HeimenBairitu of exactly 1.4 selects the wide layout, which uses a doubled watermark
        ' text centred at x = 205 mm. Every other value uses the single word centred at x = 105
        ' mm.
        If HeimenBairitu = 1.4 Then

            ' Two PTypeChk values pass on their own. Two others pass only when TaiShindan is 1.
            ' Anything else goes straight to the watermark in the Else branch.
            If ((((PTypeChk = 859746225 Or PTypeChk = 759746315))) Or (((PTypeChk = 859746220 Or (PTypeChk = 759746300)) And (TaiShindan = 1)))) Then
                ' A passing value is checked again by the same work-file and process test as
                ' above, because a helper process or the file date can change between pages.
                If Not (Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) = "") Or Not (Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) = "") Then
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then

                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        Dim answer As String
                        Dim time As System.DateTime
                        answer = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        time = LineInput(fileNO)
                        ' ファイルを閉じる
                        FileClose(fileNO)

                        If answer = "一般耐震診断" Then
                            For Each work As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If work.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, time)) < 1 Then
                                        PTypeChk = 859746220
                                        Exit For
                                    Else
                                        PTypeChk = 1
                                        Exit For
                                    End If
                                Else
                                End If
                                PTypeChk = 1
                            Next

                        ElseIf answer = "精密耐震診断" Then
                            For Each work As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If work.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, time)) < 1 Then
                                        PTypeChk = 859746225
                                        Exit For
                                    Else
                                        PTypeChk = 1
                                        Exit For
                                    End If
                                Else
                                End If
                                PTypeChk = 1
                            Next
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If

                    Dim pbarray() As Byte
                    pbarray = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(pbarray)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                    If PASSWORD3 = "" Then
                        '体験版作動の為、非表示とする
                    Else
                        pbarray = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(pbarray)
                    End If

                    Module1.Time_PASSWORD(0) = ""

                    Dim teg As String

                    teg = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(teg) = 4 Then
                        Time_PASSWORD(0) = Mid(teg, TegWbb, TegWbb)
                    End If
                    teg = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(teg) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(teg, TegWbb, TegWbb)
                    End If
                    teg = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(teg) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(teg, TegWbb, TegWbb)
                    End If
                    teg = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(teg) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(teg, TegWbb, TegWbb)
                    End If
                    Module1.Time_PASSWORD(3) = ""
                    Dim myKey As Microsoft.Win32.RegistryKey
                    myKey = Microsoft.Win32.Registry.CurrentUser
                    myKey = myKey.OpenSubKey(abkTaPw)
                    If myKey Is Nothing Then
                    Else
                        teg = myKey.GetValue("ProNo01")
                        If Len(teg) = 4 Then
                            Time_PASSWORD(3) = Mid(teg, TegWbb, TegWbb)
                        End If
                        teg = myKey.GetValue("ProNo02")
                        If Len(teg) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(teg, TegWbb, TegWbb)
                        End If
                        teg = myKey.GetValue("ProNo03")
                        If Len(teg) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(teg, TegWbb, TegWbb)
                        End If
                        teg = myKey.GetValue("ProNo04")
                        If Len(teg) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(teg, TegWbb, TegWbb)
                        End If
                    End If
                    PTypeChk = 1

                    If PASSWORD1 <> "" Then
                        PasswordCHK10()
                    End If
                End If
                ' The watermark is skipped only if the value left by the recheck still meets the
                ' same condition as before the recheck.
                If ((PTypeChk = 859746225 Or PTypeChk = 759746315)) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                Else
                    ' The watermark is 72 pt bold gothic, measured once and drawn five times. Each
                    ' copy is centred horizontally on x and vertically on PTop + 40, 90, 140, 190
                    ' and 240 mm. With PTop 13, the centres are at 53, 103, 153, 203 and 253 mm.
                    Size = 72 ' 大きさ
                    myFont = New Font("ＭＳ ゴシック", Size, FontStyle.Bold)
                    W = "体験版　　　体験版"
                    MSize = g.MeasureString(W, myFont, 5000, sf)
                    Dim X As Single = 205 - MSize.Width / 2   'X座標
                    Dim Y As Single
                    Y = PTop + 40 - (MSize.Height / 2)  'Y座標
                    g.DrawString(W, myFont, Brushes.Silver, X, Y)
                    X = 205 - MSize.Width / 2   'X座標
                    Y = PTop + 90 - (MSize.Height / 2)  'Y座標
                    g.DrawString(W, myFont, Brushes.Silver, X, Y)
                    ' Siyoban5 keeps the watermark text for this page; it stays empty on pages
                    ' without the watermark.
                    Siyoban5 = W

                    X = 205 - MSize.Width / 2   'X座標
                    Y = PTop + 140 - (MSize.Height / 2)  'Y座標
                    g.DrawString(W, myFont, Brushes.Silver, X, Y)

                    X = 205 - MSize.Width / 2   'X座標
                    Y = PTop + 190 - (MSize.Height / 2)  'Y座標
                    g.DrawString(W, myFont, Brushes.Silver, X, Y)

                    X = 205 - MSize.Width / 2   'X座標
                    Y = PTop + 240 - (MSize.Height / 2)  'Y座標
                    g.DrawString(W, myFont, Brushes.Silver, X, Y)

                    ' These fixed marker values are set only on pages that carry the watermark,
                    ' and they stay at 0 otherwise.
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
                ' This is the wide-layout watermark for PTypeChk values that fail the first
                ' condition; no recheck is made. The drawing matches the branch above.
                Size = 72 ' 大きさ
                myFont = New Font("ＭＳ ゴシック", Size, FontStyle.Bold)
                W = "体験版　　　体験版"
                MSize = g.MeasureString(W, myFont, 5000, sf)
                Dim X As Single = 205 - MSize.Width / 2   'X座標
                Dim Y As Single
                Y = PTop + 40 - (MSize.Height / 2)  'Y座標
                g.DrawString(W, myFont, Brushes.Silver, X, Y)
                X = 205 - MSize.Width / 2   'X座標
                Y = PTop + 90 - (MSize.Height / 2)  'Y座標
                g.DrawString(W, myFont, Brushes.Silver, X, Y)
                X = 205 - MSize.Width / 2   'X座標
                Y = PTop + 140 - (MSize.Height / 2)  'Y座標
                g.DrawString(W, myFont, Brushes.Silver, X, Y)
                Siyoban5 = W

                X = 205 - MSize.Width / 2   'X座標
                Y = PTop + 190 - (MSize.Height / 2)  'Y座標
                g.DrawString(W, myFont, Brushes.Silver, X, Y)

                X = 205 - MSize.Width / 2   'X座標
                Y = PTop + 240 - (MSize.Height / 2)  'Y座標
                g.DrawString(W, myFont, Brushes.Silver, X, Y)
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

            ' This is the narrow-layout copy of the wide logic above: the same condition, recheck
            ' and second condition, with only the watermark text and its x centre changed.
            If ((((PTypeChk = 859746225 Or PTypeChk = 759746315))) Or (((PTypeChk = 859746220 Or (PTypeChk = 759746300)) And (TaiShindan = 1)))) Then
                If Not (Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) = "") Or Not (Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) = "") Then
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then

                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        Dim answer As String
                        Dim time As System.DateTime
                        answer = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        time = LineInput(fileNO)
                        ' ファイルを閉じる
                        FileClose(fileNO)

                        If answer = "一般耐震診断" Then
                            For Each work As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If work.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, time)) < 1 Then
                                        PTypeChk = 859746220
                                        Exit For
                                    Else
                                        PTypeChk = 1
                                        Exit For
                                    End If
                                Else
                                End If
                                PTypeChk = 1
                            Next

                        ElseIf answer = "精密耐震診断" Then
                            For Each work As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If work.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, time)) < 1 Then
                                        PTypeChk = 859746225
                                        Exit For
                                    Else
                                        PTypeChk = 1
                                        Exit For
                                    End If
                                Else
                                End If
                                PTypeChk = 1
                            Next
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If

                    Dim pbarray() As Byte
                    pbarray = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(pbarray)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                    If PASSWORD3 = "" Then
                        '体験版作動の為、非表示とする
                    Else
                        pbarray = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(pbarray)
                    End If

                    Module1.Time_PASSWORD(0) = ""

                    Dim teg As String

                    teg = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(teg) = 4 Then
                        Time_PASSWORD(0) = Mid(teg, TegWbb, TegWbb)
                    End If
                    teg = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(teg) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(teg, TegWbb, TegWbb)
                    End If
                    teg = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(teg) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(teg, TegWbb, TegWbb)
                    End If
                    teg = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(teg) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(teg, TegWbb, TegWbb)
                    End If
                    Module1.Time_PASSWORD(3) = ""
                    Dim myKey As Microsoft.Win32.RegistryKey
                    myKey = Microsoft.Win32.Registry.CurrentUser
                    myKey = myKey.OpenSubKey(abkTaPw)
                    If myKey Is Nothing Then
                    Else
                        teg = myKey.GetValue("ProNo01")
                        If Len(teg) = 4 Then
                            Time_PASSWORD(3) = Mid(teg, TegWbb, TegWbb)
                        End If
                        teg = myKey.GetValue("ProNo02")
                        If Len(teg) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(teg, TegWbb, TegWbb)
                        End If
                        teg = myKey.GetValue("ProNo03")
                        If Len(teg) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(teg, TegWbb, TegWbb)
                        End If
                        teg = myKey.GetValue("ProNo04")
                        If Len(teg) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(teg, TegWbb, TegWbb)
                        End If
                    End If
                    PTypeChk = 1

                    If PASSWORD1 <> "" Then
                        PasswordCHK10()
                    End If
                End If

                If ((PTypeChk = 859746225 Or PTypeChk = 759746315)) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                Else
                    Size = 72 ' 大きさ
                    myFont = New Font("ＭＳ ゴシック", Size, FontStyle.Bold)
                    W = "体験版"
                    MSize = g.MeasureString(W, myFont, 5000, sf)
                    ' The single word is centred on x = 105 mm, so a 72 pt word about 60 mm wide
                    ' starts near x = 75.
                    Dim X As Single = 105 - MSize.Width / 2   'X座標
                    Dim Y As Single
                    Y = PTop + 40 - (MSize.Height / 2)  'Y座標
                    g.DrawString(W, myFont, Brushes.Silver, X, Y)
                    Siyoban5 = W

                    X = 105 - MSize.Width / 2   'X座標
                    Y = PTop + 90 - (MSize.Height / 2)  'Y座標
                    g.DrawString(W, myFont, Brushes.Silver, X, Y)

                    X = 105 - MSize.Width / 2   'X座標
                    Y = PTop + 140 - (MSize.Height / 2)  'Y座標
                    g.DrawString(W, myFont, Brushes.Silver, X, Y)

                    X = 105 - MSize.Width / 2   'X座標
                    Y = PTop + 190 - (MSize.Height / 2)  'Y座標
                    g.DrawString(W, myFont, Brushes.Silver, X, Y)

                    X = 105 - MSize.Width / 2   'X座標
                    Y = PTop + 240 - (MSize.Height / 2)  'Y座標
                    g.DrawString(W, myFont, Brushes.Silver, X, Y)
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
                ' This is the narrow-layout watermark for values that fail the first condition,
                ' drawn without the recheck.
                Size = 72 ' 大きさ
                myFont = New Font("ＭＳ ゴシック", Size, FontStyle.Bold)
                W = "体験版"
                MSize = g.MeasureString(W, myFont, 5000, sf)
                Dim X As Single = 105 - MSize.Width / 2   'X座標
                Dim Y As Single
                Y = PTop + 40 - (MSize.Height / 2)  'Y座標
                g.DrawString(W, myFont, Brushes.Silver, X, Y)
                X = 105 - MSize.Width / 2   'X座標
                Y = PTop + 90 - (MSize.Height / 2)  'Y座標
                g.DrawString(W, myFont, Brushes.Silver, X, Y)
                Siyoban5 = W

                X = 105 - MSize.Width / 2   'X座標
                Y = PTop + 140 - (MSize.Height / 2)  'Y座標
                g.DrawString(W, myFont, Brushes.Silver, X, Y)

                X = 105 - MSize.Width / 2   'X座標
                Y = PTop + 190 - (MSize.Height / 2)  'Y座標
                g.DrawString(W, myFont, Brushes.Silver, X, Y)

                X = 105 - MSize.Width / 2   'X座標
                Y = PTop + 240 - (MSize.Height / 2)  'Y座標
                g.DrawString(W, myFont, Brushes.Silver, X, Y)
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

        myFont.Dispose()
        ' Page numbers are drawn in the user's chosen font at 10.5 pt.
        Size = 10.5F ' 大きさ
        myFont = New Font(Module1.InsatuFont, Size, FontStyle.Regular)

        ' The first three cases move the numbering forward to a recorded start page for print type
        ' 31 or 32, and only when that start is above the current PrintMaisu. Otherwise the number
        ' is PrintMaisu, shifted by the start-number box unless the cover page is printed.
        ' PrintMaisu 3 with a start number of 10 gives "- 12".
        If Checkページ印刷.Checked Then
            If (INSATUNO = 31 And Check平面図.Checked And (PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu)) Then
                ' "&" binds more loosely than "+", so the sum is worked out first: PageKiroku(5) =
                ' 4 gives "- 5", not "- 41".
                W = "- " & PageKiroku(5) + 1 '開始番号
                PrintMaisu = PageKiroku(5) + 1
            Else
                ' With the hardware list also checked, the jump also adds Kaidate pages on top of
                ' the recorded page.
                If (INSATUNO = 32 And Check金物一覧表.Checked And Check平面図金物.Checked And (PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu)) Then
                    W = "- " & PageKiroku(17) + Kaidate + 1 '開始番号
                    PrintMaisu = PageKiroku(17) + Kaidate + 1
                Else
                    If (INSATUNO = 32 And (Not Check金物一覧表.Checked) And Check平面図金物.Checked And (PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu)) Then
                        W = "- " & PageKiroku(17) + 1 '開始番号
                        PrintMaisu = PageKiroku(17) + 1
                    Else

                        If Check表紙.Checked = True Then
                            W = "- " & PrintMaisu
                        Else
                            ' Fix(Val(...)) turns an empty or non-numeric box into 0, and any
                            ' value of 0 or less means no offset.
                            If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                                W = "- " & PrintMaisu
                            Else
                                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                            End If
                        End If
                    End If
                End If
            End If
            ' The counter is advanced after the number is chosen, so the next page gets the next
            ' value, even after a jump above.
            PrintMaisu = PrintMaisu + 1

            ' Bottom-centre form: a trailing " -" is added, the text is centred on PLeft + 90 (or
            ' + 180 when HeimenBairitu is not 1), and its bottom edge sits at PTop + 275.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                MSize = g.MeasureString(W, myFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    g.DrawString(W, myFont, Brushes.Black, CSng(PLeft + 90 - MSize.Width / 2), CSng(PTop + 275 - MSize.Height))
                Else
                    g.DrawString(W, myFont, Brushes.Black, CSng(PLeft + 180 - MSize.Width / 2), CSng(PTop + 275 - MSize.Height))
                End If
            Else
                ' Top-right form: the text is right-aligned to PLeft + 175 (or + 385 when
                ' HeimenBairitu is not 1), at the same height as the version line.
                MSize = g.MeasureString(W, myFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    g.DrawString(W, myFont, Brushes.Black, CSng(PLeft + 175 - MSize.Width), CSng(PTop - 10))
                Else
                    g.DrawString(W, myFont, Brushes.Black, CSng(PLeft + 385 - MSize.Width), CSng(PTop - 10))
                End If
            End If
        End If

        ' The pen and the solid brush are released here; all the text above was drawn with the
        ' shared stock brushes.
        myFont.Dispose()
        myPen.Dispose()
        myBrush.Dispose()
    End Sub
End Class
