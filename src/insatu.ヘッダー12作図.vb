' Draws the fixed page header that the printing form puts on every printed sheet, on a Graphics
' surface measured in millimetres. Margins come from the printer offsets, and the top lines show
' the date, the program title with VERSION, and the applicant's name. License state in PTypeChk is
' checked again for the page, using a work file and a matching helper process or the stored
' registry values, and a silver watermark is drawn whenever that state does not qualify. Last
' comes the optional page number, which advances the shared PrintMaisu counter, so pages must be
' drawn in print order.
Imports Microsoft.Win32
Imports System.IO.Compression
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Diagnostics


Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The PrintkakuninChk fields and Siyoban5 are reset here, so after this call they hold only
    ''' the watermark result for the current page. PLeft and PTop are set here, and the other
    ''' drawing routines of the form position their output from them.
    ''' </summary>
    Private Sub ヘッダー12作図(ByVal g As Graphics)

        Dim penBlack As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim BRUSHESblack As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontSize As Single = 9
        Dim FontPoint As New Font(InsatuFont, FontSize, FontStyle.Regular)
        Dim x As Single
        Dim y As Single
        ' Used only as the format argument for MeasureString, so the measured watermark and
        ' page-number sizes follow its default layout rules.
        Dim sf As New StringFormat()

        ' Every page starts at zero; the watermark branches below set these fields to fixed
        ' nonzero values, so nonzero values show that this page got a watermark.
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

        ' All coordinates below are millimetres, so every literal offset (205, 105, 275, 385 and
        ' so on) is a distance on the paper.
        g.PageUnit = GraphicsUnit.Millimeter

        '左
        If PrOffsetX <= 5 Then
            ' A small hard margin is absorbed into a 20 mm left margin, for example PrOffsetX 3
            ' gives PLeft 17; an offset above 5 falls back to a flat 15 mm.
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        '上
        If PrOffsetY <= 5 Then
            ' Same rule for the top, based on 15 mm: PrOffsetY 4 gives PTop 11, and an offset
            ' above 5 gives 10.
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' With centred page numbers on the normal-scale layout, the whole page shifts 4 mm left,
        ' for example from 17 to 13.
        If Check頁印刷中央下.Checked = True And HeimenBairitu = 1 Then
            PLeft = PLeft - 4
        End If

        ' Val of a blank or non-numeric DATEprint is 0, so the date prefix appears only when
        ' DATEprint begins with a number.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If

        ' The title line uses 8 pt in the proportional variant matching the chosen print font
        ' family, and the font is then rebuilt in InsatuFont for the applicant line.
        FontSize = 8
        FontPoint.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            FontPoint = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)
        Else
            FontPoint = New Font("ＭＳ Ｐ明朝", FontSize, FontStyle.Regular)
        End If
        x = PLeft
        y = PTop - 10
        g.DrawString(W, FontPoint, Brushes.Black, x, y)

        FontPoint.Dispose()
        FontPoint = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' Only values 0 to 5 replace W; any other SindanNaiyoChk leaves W holding the title
        ' string, which is then drawn a second time 3 mm lower.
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
        x = PLeft
        y = PTop - 7
        g.DrawString(W, FontPoint, Brushes.Black, x, y)

        ' PTypeChk equal to 1 skips this first check entirely; any other value triggers a fresh
        ' lookup, so the state carried from the previous page decides whether this block runs.
        If PTypeChk = 1 Then
        Else
            ' If either helper executable sits next to the program, the work file route is used;
            ' otherwise the registry and password route below is taken.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    ' The work file must hold three lines in order: a diagnosis kind, the value
                    ' stored in the shared USBID, and a date that is compared with Datechk.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Dim shindan As String = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim dtIij As Date = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each diagnosis kind pairs with its own helper process; an unknown kind or a
                    ' missing work file drops PTypeChk to 1.
                    If shindan = "一般耐震診断" Then
                        Dim p As Process
                        ' The loop sets 1 for every non-matching process and leaves early on a
                        ' match, so the final value depends only on whether a match exists and
                        ' whether its date is within a day of Datechk.
                        For Each p In Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff in days must round to 0 either way, so a work-file date
                                ' on the same day as Datechk passes and one a day off fails.
                                If Math.Abs(DateDiff("d", Datechk, dtIij)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                Exit For
                            Else
                                PTypeChk = 1
                            End If
                        Next
                    ElseIf shindan = "精密耐震診断" Then
                        Dim p As Process
                        For Each p In Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, dtIij)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                Exit For
                            Else
                                PTypeChk = 1
                            End If
                        Next
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Registry route: the stored value is Base64 text decoded as UTF-8 into PASSWORD1,
                ' and PASSWORD3 is decoded the same way only when its setting is present.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()
                Dim bn = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = Encoding.UTF8.GetString(bn)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    bn = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = Encoding.UTF8.GetString(bn)
                End If

                ' Time_PASSWORD(0) is rebuilt from up to four settings; each counts only when
                ' exactly four characters long and adds TegWbb characters starting at position
                ' TegWbb, so missing or wrongly sized parts are skipped.
                Time_PASSWORD(0) = ""
                Dim RegStr As String = ""
                RegStr = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(RegStr) = 4 Then
                    Time_PASSWORD(0) = Mid$(RegStr, TegWbb, TegWbb)
                End If
                RegStr = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(RegStr) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(RegStr, TegWbb, TegWbb)
                End If
                RegStr = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(RegStr) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(RegStr, TegWbb, TegWbb)
                End If
                RegStr = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(RegStr) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(RegStr, TegWbb, TegWbb)
                End If

                ' The same four-part assembly for Time_PASSWORD(3), read directly from the
                ' current-user key abkTaPw; a missing key leaves it empty, and a missing value has
                ' length 0 and is skipped.
                Time_PASSWORD(3) = ""
                Dim regkey As RegistryKey
                regkey = Registry.CurrentUser
                regkey = regkey.OpenSubKey(abkTaPw)
                If regkey Is Nothing Then
                Else
                    RegStr = regkey.GetValue("ProNo01")
                    If Len(RegStr) = 4 Then
                        Time_PASSWORD(3) = Mid$(RegStr, TegWbb, TegWbb)
                    End If
                    RegStr = regkey.GetValue("ProNo02")
                    If Len(RegStr) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(RegStr, TegWbb, TegWbb)
                    End If
                    RegStr = regkey.GetValue("ProNo03")
                    If Len(RegStr) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(RegStr, TegWbb, TegWbb)
                    End If
                    RegStr = regkey.GetValue("ProNo04")
                    If Len(RegStr) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(RegStr, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is forced to 1 before PasswordCHK21 runs, so 1 stands unless that call
                ' changes it; an empty decoded PASSWORD1 skips the call and keeps 1.
                PTypeChk = 1
                If PASSWORD1 = "" Then

                Else
                    Call PasswordCHK21()
                End If
            End If
        End If
        ' HeimenBairitu 1.4 selects the wide layout, whose watermark is centred at 205 mm with
        ' doubled text; every other scale uses a single word centred at 105 mm.
        If HeimenBairitu = 1.4 Then
            ' Only states that already qualify are checked again; states that do not qualify go
            ' straight to the watermark in the Else branch.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
                ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

                ' Same work-file or registry check as above, repeated so the page re-validates
                ' even when the first block already ran.
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        Dim shindan As String = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Dim dtIij As Date = LineInput(fileNO)
                        FileClose(fileNO)

                        If shindan = "一般耐震診断" Then
                            Dim p As Process
                            For Each p In Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, dtIij)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                Else
                                    PTypeChk = 1
                                End If
                            Next

                        ElseIf shindan = "精密耐震診断" Then
                            Dim p As Process
                            For Each p In Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, dtIij)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                Else
                                    PTypeChk = 1
                                End If
                            Next
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' Here the empty-setting test is a full If block, but the decoding that
                    ' follows runs the same way as in the first block.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim bn = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = Encoding.UTF8.GetString(bn)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        bn = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = Encoding.UTF8.GetString(bn)
                    End If

                    Time_PASSWORD(0) = ""
                    Dim RegStr As String = ""
                    RegStr = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(RegStr) = 4 Then
                        Time_PASSWORD(0) = Mid$(RegStr, TegWbb, TegWbb)
                    End If
                    RegStr = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(RegStr) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(RegStr, TegWbb, TegWbb)
                    End If
                    RegStr = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(RegStr) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(RegStr, TegWbb, TegWbb)
                    End If
                    RegStr = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(RegStr) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(RegStr, TegWbb, TegWbb)
                    End If

                    Time_PASSWORD(3) = ""
                    Dim regkey As RegistryKey
                    regkey = Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abkTaPw)
                    If regkey Is Nothing Then
                    Else
                        RegStr = regkey.GetValue("ProNo01")
                        If Len(RegStr) = 4 Then
                            Time_PASSWORD(3) = Mid$(RegStr, TegWbb, TegWbb)
                        End If
                        RegStr = regkey.GetValue("ProNo02")
                        If Len(RegStr) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(RegStr, TegWbb, TegWbb)
                        End If
                        RegStr = regkey.GetValue("ProNo03")
                        If Len(RegStr) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(RegStr, TegWbb, TegWbb)
                        End If
                        RegStr = regkey.GetValue("ProNo04")
                        If Len(RegStr) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(RegStr, TegWbb, TegWbb)
                        End If
                    End If
                    ' Reset before PasswordCHK22, so only that call can move the state away from
                    ' 1.
                    PTypeChk = 1
                    If PASSWORD1 = "" Then

                    Else
                        Call PasswordCHK22()
                    End If
                End If
                ' The qualifying test is repeated after the recheck, and the watermark is drawn
                ' only when the fresh state fails it.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
                    ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                Else

                    ' Watermark in 72 pt bold, measured once so every copy shares the same width
                    ' and height for centring.
                    FontSize = 72
                    FontPoint.Dispose()
                    FontPoint = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
                    W = "体験版　　　体験版"
                    Dim s As SizeF = g.MeasureString(W, FontPoint, 5000, sf)
                    ' Centring on x = 205 mm: a string 180 mm wide starts at 115 mm.
                    x = 205 - s.Width / 2
                    ' Five rows centred at PTop plus 40, 90, 140, 190 and 240 mm, 50 mm apart;
                    ' with PTop 11 the first row is centred at 51 mm.
                    y = PTop + 40 - (s.Height / 2)
                    g.DrawString(W, FontPoint, Brushes.Silver, x, y)

                    x = 205 - s.Width / 2
                    y = PTop + 90 - (s.Height / 2)
                    g.DrawString(W, FontPoint, Brushes.Silver, x, y)
                    ' Siyoban5 keeps the watermark text, so it is non-empty only on pages that
                    ' received a watermark; it was cleared at the top.
                    Siyoban5 = W

                    x = 205 - s.Width / 2
                    y = PTop + 140 - (s.Height / 2)
                    g.DrawString(W, FontPoint, Brushes.Silver, x, y)

                    x = 205 - s.Width / 2
                    y = PTop + 190 - (s.Height / 2)
                    g.DrawString(W, FontPoint, Brushes.Silver, x, y)

                    x = 205 - s.Width / 2
                    y = PTop + 240 - (s.Height / 2)
                    g.DrawString(W, FontPoint, Brushes.Silver, x, y)

                    ' These fixed values mark that the watermark was drawn; the same set is
                    ' assigned in every watermark branch.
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

                ' Wide layout reached with a state that did not qualify at all, so the watermark
                ' is drawn without any recheck.
                FontSize = 72
                FontPoint.Dispose()
                FontPoint = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
                W = "体験版　　　体験版"
                Dim s As SizeF = g.MeasureString(W, FontPoint, 5000, sf)
                x = 205 - s.Width / 2
                y = PTop + 40 - (s.Height / 2)
                g.DrawString(W, FontPoint, Brushes.Silver, x, y)

                x = 205 - s.Width / 2
                y = PTop + 90 - (s.Height / 2)
                g.DrawString(W, FontPoint, Brushes.Silver, x, y)

                x = 205 - s.Width / 2
                y = PTop + 140 - (s.Height / 2)
                g.DrawString(W, FontPoint, Brushes.Silver, x, y)
                Siyoban5 = W

                x = 205 - s.Width / 2
                y = PTop + 190 - (s.Height / 2)
                g.DrawString(W, FontPoint, Brushes.Silver, x, y)

                x = 205 - s.Width / 2
                y = PTop + 240 - (s.Height / 2)
                g.DrawString(W, FontPoint, Brushes.Silver, x, y)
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
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

            ' Normal-scale layout with a qualifying state: the check is repeated exactly as in the
            ' wide branch, but ends in PasswordCHK23.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Dim shindan As String = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim dtIij As Date = LineInput(fileNO)
                    FileClose(fileNO)

                    If shindan = "一般耐震診断" Then
                        Dim p As Process
                        For Each p In Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, dtIij)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                Exit For
                            Else
                                PTypeChk = 1
                            End If
                        Next
                    ElseIf shindan = "精密耐震診断" Then
                        Dim p As Process
                        For Each p In Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, dtIij)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                Exit For
                            Else
                                PTypeChk = 1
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
                Dim bn = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = Encoding.UTF8.GetString(bn)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    bn = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = Encoding.UTF8.GetString(bn)
                End If

                Time_PASSWORD(0) = ""
                Dim RegStr As String = ""
                RegStr = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(RegStr) = 4 Then
                    Time_PASSWORD(0) = Mid$(RegStr, TegWbb, TegWbb)
                End If
                RegStr = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(RegStr) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(RegStr, TegWbb, TegWbb)
                End If
                RegStr = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(RegStr) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(RegStr, TegWbb, TegWbb)
                End If
                RegStr = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(RegStr) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(RegStr, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                Dim regkey As RegistryKey
                regkey = Registry.CurrentUser
                regkey = regkey.OpenSubKey(abkTaPw)
                If regkey Is Nothing Then
                Else
                    RegStr = regkey.GetValue("ProNo01")
                    If Len(RegStr) = 4 Then
                        Time_PASSWORD(3) = Mid$(RegStr, TegWbb, TegWbb)
                    End If
                    RegStr = regkey.GetValue("ProNo02")
                    If Len(RegStr) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(RegStr, TegWbb, TegWbb)
                    End If
                    RegStr = regkey.GetValue("ProNo03")
                    If Len(RegStr) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(RegStr, TegWbb, TegWbb)
                    End If
                    RegStr = regkey.GetValue("ProNo04")
                    If Len(RegStr) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(RegStr, TegWbb, TegWbb)
                    End If
                End If
                PTypeChk = 1
                If PASSWORD1 = "" Then

                Else
                    Call PasswordCHK23()
                End If
            End If
            ' If the refreshed state fails, the single-word watermark is drawn centred at 105 mm,
            ' for example text 60 mm wide starts at 75 mm.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
                ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            Else
                FontSize = 72
                FontPoint.Dispose()
                FontPoint = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
                W = "体験版"
                Dim s As SizeF = g.MeasureString(W, FontPoint, 5000, sf)
                x = 105 - s.Width / 2
                y = PTop + 40 - (s.Height / 2)
                g.DrawString(W, FontPoint, Brushes.Silver, x, y)
                Siyoban5 = W

                x = 105 - s.Width / 2
                y = PTop + 90 - (s.Height / 2)
                g.DrawString(W, FontPoint, Brushes.Silver, x, y)

                x = 105 - s.Width / 2
                y = PTop + 140 - (s.Height / 2)
                g.DrawString(W, FontPoint, Brushes.Silver, x, y)

                x = 105 - s.Width / 2
                y = PTop + 190 - (s.Height / 2)
                g.DrawString(W, FontPoint, Brushes.Silver, x, y)

                x = 105 - s.Width / 2
                y = PTop + 240 - (s.Height / 2)
                g.DrawString(W, FontPoint, Brushes.Silver, x, y)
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
            ' Normal-scale layout with a state that never qualified: watermark drawn
            ' unconditionally, with the same five rows as above.
            FontSize = 72
            FontPoint.Dispose()
            FontPoint = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
            W = "体験版"
            Dim s As SizeF = g.MeasureString(W, FontPoint, 5000, sf)
            x = 105 - s.Width / 2
            y = PTop + 40 - (s.Height / 2)
            g.DrawString(W, FontPoint, Brushes.Silver, x, y)

            x = 105 - s.Width / 2
            y = PTop + 90 - (s.Height / 2)
            g.DrawString(W, FontPoint, Brushes.Silver, x, y)
            Siyoban5 = W

            x = 105 - s.Width / 2
            y = PTop + 140 - (s.Height / 2)
            g.DrawString(W, FontPoint, Brushes.Silver, x, y)

            x = 105 - s.Width / 2
            y = PTop + 190 - (s.Height / 2)
            g.DrawString(W, FontPoint, Brushes.Silver, x, y)

            x = 105 - s.Width / 2
            y = PTop + 240 - (s.Height / 2)
            g.DrawString(W, FontPoint, Brushes.Silver, x, y)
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

        ' Page numbers use 10.5 pt in InsatuFont and are drawn only when page printing is enabled.
        FontSize = 10.5
        FontPoint.Dispose()
        FontPoint = New Font(InsatuFont, FontSize, FontStyle.Regular)
        If Checkページ印刷.Checked = True Then
            ' For the plan print (INSATUNO 31), a recorded page PageKiroku(5)+1 ahead of
            ' PrintMaisu moves the counter forward; for example PageKiroku(5) 3 with PrintMaisu 2
            ' prints "- 4" and leaves the counter at 5 after the increment.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
                ' Hardware plan print (INSATUNO 32) adds Kaidate to the recorded page when the
                ' hardware list is also printed; without the list, only one is added.
                W = "- " & PageKiroku(17) + Kaidate + 1
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1
            ElseIf Check表紙.Checked = True Then
                ' With a cover page the counter is printed as is, and the start-number box is
                ' ignored.
                W = "- " & PrintMaisu
            Else

                ' A start number of zero, a negative number or text that is not a number is
                ' ignored; otherwise it offsets the counter, so start 5 with PrintMaisu 1 prints
                ' "- 5".
                If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                    W = "- " & PrintMaisu
                Else
                    W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                End If
            End If
            ' Runs in every page-number branch, so each page drawn with numbering consumes exactly
            ' one count of PrintMaisu.
            PrintMaisu += 1
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                ' Centred style gets a closing dash, for example "- 4 -", and is centred at
                ' PLeft+90 mm on normal scale or PLeft+180 mm on the wide layout.
                Dim s As SizeF = g.MeasureString(W, FontPoint, 1000, sf)
                If HeimenBairitu = 1 Then
                    x = PLeft + 90 - s.Width / 2
                Else
                    x = PLeft + 180 - s.Width / 2
                End If
                ' Bottom edge of the text sits at PTop + 275 mm.
                y = PTop + 275 - s.Height
                g.DrawString(W, FontPoint, Brushes.Black, x, y)
            Else
                ' Corner style is right-aligned at PLeft+175 mm, or PLeft+385 mm on the wide
                ' layout, on the same line as the title header.
                Dim s As SizeF = g.MeasureString(W, FontPoint, 1000, sf)
                If HeimenBairitu = 1 Then
                    x = PLeft + 175 - s.Width
                Else
                    x = PLeft + 385 - s.Width
                End If
                y = PTop - 10
                g.DrawString(W, FontPoint, Brushes.Black, x, y)
            End If
        End If
        ' Only the last Font is still alive here; each earlier one was disposed before it was
        ' replaced.
        FontPoint.Dispose()
        sf.Dispose()
        penBlack.Dispose()
        BRUSHESblack.Dispose()
    End Sub

End Class
