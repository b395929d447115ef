' Draws the header of one printed page in millimetres: a version and date line, the diagnosis
' applicant line, a silver trial watermark when the shared license state PTypeChk is not an
' accepted value, and an optional page number. PTypeChk is refreshed either from a helper-process
' work file or from stored registry settings, and the watermark decision then reads it. The
' PrintkakuninChk flags and Siyoban5 are cleared on entry and set only when the watermark is
' drawn. Page numbering advances the shared PrintMaisu counter, so the method must be called once
' per page, in print order.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Partial Public Class insatu
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Receives the page's Graphics and switches its PageUnit to millimetres, which stays in effect
    ''' for anything drawn on g after this call.
    ''' </summary>
    Private Sub ヘッダー30作図(ByVal g As Graphics)
        Dim SindanSyu As String
        Dim FileDate As Date
        Dim BlackPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim BR As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontSz As Single : FontSz = 9
        ' FONT1 is replaced several times below, and each replacement disposes the previous font
        ' first, so only one font object is alive at a time.
        Dim FONT1 As New Font(InsatuFont, FontSz, FontStyle.Regular)
        Dim Prc As Process
        Dim posX As Single, posY As Single
        Dim TextFormat As New StringFormat
        Dim StrSize As SizeF
        Dim KeyStr As String

        ' Because every flag and Siyoban5 is zeroed here, a page that passes the license test
        ' leaves them at zero or empty, and only the watermark branches give them values.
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

        g.PageUnit = GraphicsUnit.Millimeter
        ' The margins compensate for the printer's hard offset. With PrOffsetX = 3, PLeft = 17, so
        ' text starts 20 mm from the paper edge. An offset above 5 falls back to a fixed 15 mm
        ' left margin (10 mm top).
        If PrOffsetX <= 5 Then PLeft = 20 - PrOffsetX Else PLeft = 15
        If PrOffsetY <= 5 Then PTop = 15 - PrOffsetY Else PTop = 10
        ' When page numbers go at the bottom centre, the whole header shifts 4 mm left.
        If Check頁印刷中央下.Checked = True Then PLeft -= 4
        ' Val of an empty or non-numeric DATEprint is 0, so only the version tag is printed;
        ' otherwise the date text comes first, followed by two spaces.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If

        '----------------------------------------

        FontSz = 8
        FONT1.Dispose()
        ' The version line uses the proportional variant of the chosen family: the Gothic setting
        ' maps to P Gothic, and any other InsatuFont maps to P Mincho.
        If InsatuFont = "ＭＳ ゴシック" Then
            FONT1 = New Font("ＭＳ Ｐゴシック", FontSz, FontStyle.Regular)
        Else
            FONT1 = New Font("ＭＳ Ｐ明朝", FontSz, FontStyle.Regular)
        End If

        posX = PLeft
        ' The version line sits 10 mm above PTop, in the top margin.
        posY = PTop - 10
        g.DrawString(W, FONT1, Brushes.Black, posX, posY)
        FONT1.Dispose()
        ' The applicant line returns to InsatuFont, still at 8 pt.
        FONT1 = New Font(InsatuFont, FontSz, FontStyle.Regular)
        ' SindanNaiyoChk 0 to 5 picks the suffix after the applicant name from EhimeSyosiki(3).
        ' Any other value leaves W holding the version text, which is then drawn a second time at
        ' PTop - 7.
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
        posX = PLeft
        posY = PTop - 7
        g.DrawString(W, FONT1, Brushes.Black, posX, posY)

        '  パスワードCHECK

        If PTypeChk <> 1 Then
            ' If either helper executable sits in the startup folder, the work-file route is used;
            ' otherwise the stored credentials are read from the registry.
            If Not (Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) = "") Or Not (Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) = "") Then
                ' Without the work file, PTypeChk stays at 1.
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    SindanSyu = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    FileDate = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    ' The diagnosis type decides which helper process must be running: the general
                    ' type needs Ta5HspCk1 and the detailed type needs Ta5HspCk2.
                    If SindanSyu = "一般耐震診断" Then
                        PTypeChk = 1
                        ' The scan stops at the first process with the matching name. DateDiff in
                        ' days counts day boundaries crossed, so Abs < 1 means FileDate falls on
                        ' the same calendar day as Datechk. For example, 10:00 and 23:00 on one
                        ' day give 0, which is accepted, while 23:00 and 00:30 the next day give
                        ' 1, which is rejected.
                        For Each Prc In Process.GetProcesses()
                            If Prc.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then PTypeChk = 859746220
                                Exit For
                            End If
                        Next
                    ElseIf SindanSyu = "精密耐震診断" Then
                        PTypeChk = 1
                        For Each Prc In Process.GetProcesses()
                            If Prc.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then PTypeChk = 859746225
                                Exit For
                            End If
                        Next
                    Else
                        ' Any other type string leaves PTypeChk at 1.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' If the stored value is empty, Close is called and the method keeps running.
                ' Decoding an empty Base64 string yields an empty array, so PASSWORD1 stays empty
                ' and PasswordCHK16 is not called.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Close()
                ' Both stored values are Base64 of UTF-8 text, and a value that is not valid
                ' Base64 throws FormatException.
                Dim PwByte As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(PwByte)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                ' PASSWORD3 is optional and stays empty when nothing is stored.
                If PASSWORD3 = "" Then
                Else
                    PwByte = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(PwByte)
                End If
                ' Time_PASSWORD(0) is assembled from four settings. Each one adds Mid(KeyStr,
                ' TegWbb, TegWbb) only when it is exactly four characters long. For example, with
                ' TegWbb = 2, the value "ABCD" adds "BC".
                Time_PASSWORD(0) = ""
                KeyStr = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(KeyStr) = 4 Then Time_PASSWORD(0) = Mid(KeyStr, TegWbb, TegWbb)
                KeyStr = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(KeyStr) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyStr, TegWbb, TegWbb)
                KeyStr = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(KeyStr) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyStr, TegWbb, TegWbb)
                KeyStr = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(KeyStr) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyStr, TegWbb, TegWbb)
                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) uses the same four-value scheme under the current user's
                ' abkTaPw subkey. CStr of a missing value gives "", which the length test skips,
                ' and a missing subkey leaves the result empty.
                Dim rk As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                rk = rk.OpenSubKey(abkTaPw)
                If rk Is Nothing Then
                Else
                    KeyStr = CStr(rk.GetValue("ProNo01"))
                    If Len(KeyStr) = 4 Then Time_PASSWORD(3) = Mid(KeyStr, TegWbb, TegWbb)
                    KeyStr = CStr(rk.GetValue("ProNo02"))
                    If Len(KeyStr) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyStr, TegWbb, TegWbb)
                    KeyStr = CStr(rk.GetValue("ProNo03"))
                    If Len(KeyStr) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyStr, TegWbb, TegWbb)
                    KeyStr = CStr(rk.GetValue("ProNo04"))
                    If Len(KeyStr) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyStr, TegWbb, TegWbb)
                End If
                ' After the reset to 1, PasswordCHK16 is the only step in this branch that can
                ' change PTypeChk, and it runs only when PASSWORD1 decoded to non-empty text.
                PTypeChk = 1
                If PASSWORD1 <> "" Then PasswordCHK16()
            End If
        End If

        ' Only HeimenBairitu exactly equal to 1.4 selects the wide watermark, centred at x = 205
        ' mm with two words per row; any other value uses the single word centred at 105 mm.
        If HeimenBairitu = 1.4 Then
            ' Accepted states are the value the detailed-type check sets or 759746315, and, only
            ' when TaiShindan = 1, the value the general-type check sets or 759746300.
            If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                ' Even an accepted state is re-checked here, so a stopped helper process or a
                ' work-file date on another day removes it for this page. This block matches the
                ' one above except that it calls PasswordCHK17.
                If Not (Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) = "") Or Not (Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) = "") Then
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        SindanSyu = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        FileDate = CDate(LineInput(fileNO))
                        FileClose(fileNO)
                        If SindanSyu = "一般耐震診断" Then
                            PTypeChk = 1
                            For Each Prc In Process.GetProcesses()
                                If Prc.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then PTypeChk = 859746220
                                    Exit For
                                End If
                            Next
                        ElseIf SindanSyu = "精密耐震診断" Then
                            PTypeChk = 1
                            For Each Prc In Process.GetProcesses()
                                If Prc.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then PTypeChk = 859746225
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
                    If PASSWORD1 = "" Then Close()
                    Dim PwByte As Byte() = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(PwByte)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        PwByte = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(PwByte)
                    End If
                    Time_PASSWORD(0) = ""
                    KeyStr = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(KeyStr) = 4 Then Time_PASSWORD(0) = Mid(KeyStr, TegWbb, TegWbb)
                    KeyStr = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(KeyStr) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyStr, TegWbb, TegWbb)
                    KeyStr = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(KeyStr) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyStr, TegWbb, TegWbb)
                    KeyStr = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(KeyStr) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyStr, TegWbb, TegWbb)
                    Time_PASSWORD(3) = ""
                    Dim rk As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                    rk = rk.OpenSubKey(abkTaPw)
                    If rk Is Nothing Then
                    Else
                        KeyStr = CStr(rk.GetValue("ProNo01"))
                        If Len(KeyStr) = 4 Then Time_PASSWORD(3) = Mid(KeyStr, TegWbb, TegWbb)
                        KeyStr = CStr(rk.GetValue("ProNo02"))
                        If Len(KeyStr) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyStr, TegWbb, TegWbb)
                        KeyStr = CStr(rk.GetValue("ProNo03"))
                        If Len(KeyStr) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyStr, TegWbb, TegWbb)
                        KeyStr = CStr(rk.GetValue("ProNo04"))
                        If Len(KeyStr) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyStr, TegWbb, TegWbb)
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then PasswordCHK17()
                End If
                ' This second test reads the refreshed value, and the empty Then means an accepted
                ' page gets no watermark.
                If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                Else
                    ' The width limit of 5000 keeps the 72 pt text on one line. Each of the five
                    ' rows is centred on its y value; with PTop = 10 the row centres fall at 50,
                    ' 100, 150, 200 and 250 mm.
                    FontSz = 72
                    FONT1.Dispose()
                    FONT1 = New Font("ＭＳ ゴシック", FontSz, FontStyle.Bold)
                    W = "体験版　　　体験版"
                    StrSize = g.MeasureString(W, FONT1, 5000, TextFormat)
                    posX = 205 - StrSize.Width / 2
                    posY = (PTop + 40) - StrSize.Height / 2
                    g.DrawString(W, FONT1, Brushes.Silver, posX, posY)
                    posX = 205 - StrSize.Width / 2
                    posY = (PTop + 90) - StrSize.Height / 2
                    g.DrawString(W, FONT1, Brushes.Silver, posX, posY)
                    ' Since Siyoban5 was cleared on entry, it is non-empty only on watermarked
                    ' pages; assigning it between two draws does not change the output.
                    Siyoban5 = W
                    posX = 205 - StrSize.Width / 2
                    posY = (PTop + 140) - StrSize.Height / 2
                    g.DrawString(W, FONT1, Brushes.Silver, posX, posY)
                    posX = 205 - StrSize.Width / 2
                    posY = (PTop + 190) - StrSize.Height / 2
                    g.DrawString(W, FONT1, Brushes.Silver, posX, posY)
                    posX = 205 - StrSize.Width / 2
                    posY = (PTop + 240) - StrSize.Height / 2
                    g.DrawString(W, FONT1, Brushes.Silver, posX, posY)

                    '  全印刷対象ページがココに来たら印刷

                    PrintkakuninChk5 = 12   '  診断内容
                    ' The same ten flag values are written in each of the four watermark branches,
                    ' so a change to one must be repeated in all four.
                    PrintkakuninChk3 = 47   '  伏図 合板２
                    PrintkakuninChk6 = 63   '  必要壁量＆耐力壁量表
                    PrintkakuninChk4 = 88   '  問題点と対策
                    PrintkakuninChk9 = 42   '  筋交い金物表
                    PrintkakuninChk0 = 64   '  壁量計算結果表
                    PrintkakuninChk2 = 35   '  平面図２
                    PrintkakuninChk7 = 57   '  壁量図
                    PrintkakuninChk8 = 19   '  耐力壁判定図Ｂ
                    PrintkakuninChk1 = 98   '  平面図
                End If
            Else
                ' In the wide layout, a state that is not accepted gets the watermark at once,
                ' with no refresh attempt.
                FontSz = 72
                FONT1.Dispose()
                FONT1 = New Font("ＭＳ ゴシック", FontSz, FontStyle.Bold)
                W = "体験版　　　体験版"
                StrSize = g.MeasureString(W, FONT1, 5000, TextFormat)
                posX = 205 - StrSize.Width / 2
                posY = (PTop + 40) - StrSize.Height / 2
                g.DrawString(W, FONT1, Brushes.Silver, posX, posY)
                posX = 205 - StrSize.Width / 2
                posY = (PTop + 90) - StrSize.Height / 2
                g.DrawString(W, FONT1, Brushes.Silver, posX, posY)
                posX = 205 - StrSize.Width / 2
                posY = (PTop + 140) - StrSize.Height / 2
                g.DrawString(W, FONT1, Brushes.Silver, posX, posY)
                Siyoban5 = W
                posX = 205 - StrSize.Width / 2
                posY = (PTop + 190) - StrSize.Height / 2
                g.DrawString(W, FONT1, Brushes.Silver, posX, posY)
                posX = 205 - StrSize.Width / 2
                posY = (PTop + 240) - StrSize.Height / 2
                g.DrawString(W, FONT1, Brushes.Silver, posX, posY)

                '  全印刷対象ページがココに来たら印刷

                PrintkakuninChk5 = 12   '  診断内容
                PrintkakuninChk3 = 47   '  伏図 合板２
                PrintkakuninChk6 = 63   '  必要壁量＆耐力壁量表
                PrintkakuninChk4 = 88   '  問題点と対策
                PrintkakuninChk9 = 42   '  筋交い金物表
                PrintkakuninChk0 = 64   '  壁量計算結果表
                PrintkakuninChk2 = 35   '  平面図２
                PrintkakuninChk7 = 57   '  壁量図
                PrintkakuninChk8 = 19   '  耐力壁判定図Ｂ
                PrintkakuninChk1 = 98   '  平面図
            End If
        ElseIf (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then   '｢パスワードはあります」
            If Not (Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) = "") Or Not (Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) = "") Then
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    SindanSyu = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    FileDate = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    If SindanSyu = "一般耐震診断" Then
                        PTypeChk = 1
                        For Each Prc In Process.GetProcesses()
                            If Prc.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then PTypeChk = 859746220
                                Exit For
                            End If
                        Next
                    ElseIf SindanSyu = "精密耐震診断" Then
                        PTypeChk = 1
                        For Each Prc In Process.GetProcesses()
                            If Prc.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then PTypeChk = 859746225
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
                If PASSWORD1 = "" Then Close()
                Dim PwByte As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(PwByte)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    PwByte = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(PwByte)
                End If
                Time_PASSWORD(0) = ""
                KeyStr = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(KeyStr) = 4 Then Time_PASSWORD(0) = Mid(KeyStr, TegWbb, TegWbb)
                KeyStr = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(KeyStr) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyStr, TegWbb, TegWbb)
                KeyStr = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(KeyStr) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyStr, TegWbb, TegWbb)
                KeyStr = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(KeyStr) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyStr, TegWbb, TegWbb)
                Time_PASSWORD(3) = ""
                Dim rk As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                rk = rk.OpenSubKey(abkTaPw)
                If rk Is Nothing Then
                Else
                    KeyStr = CStr(rk.GetValue("ProNo01"))
                    If Len(KeyStr) = 4 Then Time_PASSWORD(3) = Mid(KeyStr, TegWbb, TegWbb)
                    KeyStr = CStr(rk.GetValue("ProNo02"))
                    If Len(KeyStr) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyStr, TegWbb, TegWbb)
                    KeyStr = CStr(rk.GetValue("ProNo03"))
                    If Len(KeyStr) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyStr, TegWbb, TegWbb)
                    KeyStr = CStr(rk.GetValue("ProNo04"))
                    If Len(KeyStr) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyStr, TegWbb, TegWbb)
                End If
                PTypeChk = 1
                If PASSWORD1 <> "" Then PasswordCHK18()
            End If
            If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            Else
                FontSz = 72
                FONT1.Dispose()
                FONT1 = New Font("ＭＳ ゴシック", FontSz, FontStyle.Bold)
                ' This is the narrow-page watermark: one word per row, using the same row offsets
                ' as the wide version.
                W = "体験版"
                StrSize = g.MeasureString(W, FONT1, 5000, TextFormat)
                posX = 105 - StrSize.Width / 2
                posY = (PTop + 40) - StrSize.Height / 2
                g.DrawString(W, FONT1, Brushes.Silver, posX, posY)
                Siyoban5 = W
                posX = 105 - StrSize.Width / 2
                posY = (PTop + 90) - StrSize.Height / 2
                g.DrawString(W, FONT1, Brushes.Silver, posX, posY)
                posX = 105 - StrSize.Width / 2
                posY = (PTop + 140) - StrSize.Height / 2
                g.DrawString(W, FONT1, Brushes.Silver, posX, posY)
                posX = 105 - StrSize.Width / 2
                posY = (PTop + 190) - StrSize.Height / 2
                g.DrawString(W, FONT1, Brushes.Silver, posX, posY)
                posX = 105 - StrSize.Width / 2
                posY = (PTop + 240) - StrSize.Height / 2
                g.DrawString(W, FONT1, Brushes.Silver, posX, posY)

                '  全印刷対象ページがココに来たら印刷

                PrintkakuninChk5 = 12   '  診断内容
                PrintkakuninChk3 = 47   '  伏図 合板２
                PrintkakuninChk6 = 63   '  必要壁量＆耐力壁量表
                PrintkakuninChk4 = 88   '  問題点と対策
                PrintkakuninChk9 = 42   '  筋交い金物表
                PrintkakuninChk0 = 64   '  壁量計算結果表
                PrintkakuninChk2 = 35   '  平面図２
                PrintkakuninChk7 = 57   '  壁量図
                PrintkakuninChk8 = 19   '  耐力壁判定図Ｂ
                PrintkakuninChk1 = 98   '  平面図
            End If
        Else
            ' A state that is not accepted in the normal layout is watermarked without any
            ' refresh.
            FontSz = 72
            FONT1.Dispose()
            FONT1 = New Font("ＭＳ ゴシック", FontSz, FontStyle.Bold)
            W = "体験版"
            StrSize = g.MeasureString(W, FONT1, 5000, TextFormat)
            posX = 105 - StrSize.Width / 2
            posY = (PTop + 40) - StrSize.Height / 2
            g.DrawString(W, FONT1, Brushes.Silver, posX, posY)
            posX = 105 - StrSize.Width / 2
            posY = (PTop + 90) - StrSize.Height / 2
            g.DrawString(W, FONT1, Brushes.Silver, posX, posY)
            Siyoban5 = W
            posX = 105 - StrSize.Width / 2
            posY = (PTop + 140) - StrSize.Height / 2
            g.DrawString(W, FONT1, Brushes.Silver, posX, posY)
            posX = 105 - StrSize.Width / 2
            posY = (PTop + 190) - StrSize.Height / 2
            g.DrawString(W, FONT1, Brushes.Silver, posX, posY)
            posX = 105 - StrSize.Width / 2
            posY = (PTop + 240) - StrSize.Height / 2
            g.DrawString(W, FONT1, Brushes.Silver, posX, posY)

            '  全印刷対象ページがココに来たら印刷

            PrintkakuninChk5 = 12   '  診断内容
            PrintkakuninChk3 = 47   '  伏図 合板２
            PrintkakuninChk6 = 63   '  必要壁量＆耐力壁量表
            PrintkakuninChk4 = 88   '  問題点と対策
            PrintkakuninChk9 = 42   '  筋交い金物表
            PrintkakuninChk0 = 64   '  壁量計算結果表
            PrintkakuninChk2 = 35   '  平面図２
            PrintkakuninChk7 = 57   '  壁量図
            PrintkakuninChk8 = 19   '  耐力壁判定図Ｂ
            PrintkakuninChk1 = 98   '  平面図
        End If

        ' The page number is drawn at 10.5 pt in InsatuFont.
        FontSz = 10.5
        FONT1.Dispose()
        FONT1 = New Font(InsatuFont, FontSz, FontStyle.Regular)
        ' Page numbering runs only when this box is checked, and this path returns inside the
        ' block after disposing the drawing objects itself.
        If Checkページ印刷.Checked = True Then
            ' Some pages jump the counter forward to a recorded page index. For INSATUNO 31 with
            ' the plan view checked, PageKiroku(5) = 6 and PrintMaisu = 4 print "- 7" and set
            ' PrintMaisu to 7, which becomes 8 after the increment below. The > 0 test rejects
            ' negative records.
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
                ' Otherwise the number is PrintMaisu, offset by the start number unless the cover
                ' is printed. For example, start 5 with PrintMaisu 2 prints "- 6". Fix(Val(...))
                ' truncates the start value, and any value of 0 or less, including non-numeric
                ' text, means no offset.
                If Check表紙.Checked Then
                    W = "- " & PrintMaisu
                ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                    W = "- " & PrintMaisu
                Else
                    W = "- " & (PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1)
                End If
            End If
            ' The increment comes after formatting, so the next page gets the next number.
            PrintMaisu += 1
            ' At the bottom centre, the trailing " -" makes "- 6 -". The text is centred on PLeft
            ' + 90, or PLeft + 180 for the wide layout, and its bottom edge sits at PTop + 275 mm.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                StrSize = g.MeasureString(W, FONT1, 1000, TextFormat)
                ' This layout test is HeimenBairitu = 1, unlike the 1.4 test for the watermark, so
                ' a value such as 1.2 gets the wide page-number position with the narrow
                ' watermark.
                If HeimenBairitu = 1 Then
                    posX = (PLeft + 90) - StrSize.Width / 2
                Else
                    posX = (PLeft + 90 * 2) - StrSize.Width / 2
                End If
                posY = (PTop + 275) - StrSize.Height
                g.DrawString(W, FONT1, Brushes.Black, posX, posY)
            Else
                ' Otherwise the number is right-aligned at PLeft + 175 (PLeft + 385 for the wide
                ' layout) on the same row as the version line.
                StrSize = g.MeasureString(W, FONT1, 1000, TextFormat)
                If HeimenBairitu = 1 Then
                    posX = (PLeft + 175) - StrSize.Width
                Else
                    posX = (PLeft + 385) - StrSize.Width
                End If
                posY = PTop - 10
                g.DrawString(W, FONT1, Brushes.Black, posX, posY)
            End If
            FONT1.Dispose() : BlackPen.Dispose() : BR.Dispose()
            Exit Sub
        End If
        ' This disposal runs only for pages printed without a number.
        FONT1.Dispose() : BlackPen.Dispose() : BR.Dispose()
    End Sub
End Class
