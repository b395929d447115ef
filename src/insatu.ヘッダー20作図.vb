Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.Text


Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the fixed header of one printed page onto g: a version line, a line naming the
    ''' applicant and stage, a watermark chosen by the PTypeChk checks, and an optional page number,
    ''' and it updates PrintMaisu, PTypeChk, Siyoban5 and the PrintkakuninChk fields as it goes.
    ''' </summary>
    Private Sub ヘッダー20作図(ByVal g As Graphics)
        ' pen and FontColor are only disposed at NextPrint; all text below is drawn with
        ' Brushes.Black or Brushes.Silver instead.
        Dim pen As New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontColor As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontPoint As Single = 9
        ' fPrint is replaced several times below, and each replacement disposes the previous font
        ' first, so only the last one is left for the final Dispose at NextPrint.
        Dim fPrint As New Font(InsatuFont, FontPoint, FontStyle.Regular)

        Dim strFORMAT As New System.Drawing.StringFormat() ' FORMAT設定
        ' Control goes first to the reset block at label 10, which zeroes the PrintkakuninChk
        ' fields and clears Siyoban5 and then jumps back to 20, so on every call these start
        ' cleared before any branch sets them.
        GoTo 10

20:
        ' All coordinates from here on, including PLeft, PTop and the watermark positions, are in
        ' millimetres.
        g.PageUnit = GraphicsUnit.Millimeter

        ' The left margin makes up for the printer's hard offset only up to 5 mm; for example,
        ' PrOffsetX = 3 gives PLeft = 17, and PrOffsetX = 5 gives 15, the same value the Else
        ' branch uses, so the margin does not jump at the boundary.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' The top margin follows the same rule with a base of 15: PrOffsetY = 2 gives PTop = 13,
        ' and any offset above 5 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' When the page number is centred at the bottom, the whole header moves 4 mm to the left,
        ' and the centred number below is measured from this shifted PLeft.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If

        ' Val returns 0 for an empty DATEprint or one without a leading number, and in that case
        ' the version line is printed without a date prefix.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If
        ' The version line uses 8 pt in the proportional member of the family chosen by InsatuFont
        ' and sits 10 mm above PTop, on the same baseline as a top-right page number.
        FontPoint = 8.0!
        fPrint.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            fPrint = New Font("ＭＳ Ｐゴシック", FontPoint, FontStyle.Regular)
        Else
            fPrint = New Font("ＭＳ Ｐ明朝", FontPoint, FontStyle.Regular)
        End If
        g.DrawString(W, fPrint, Brushes.Black, CSng(PLeft), CSng(PTop - 10))

        ' The applicant line returns to InsatuFont itself, still at 8 pt.
        fPrint.Dispose()
        fPrint = New Font(InsatuFont, FontPoint, FontStyle.Regular)

        ' SindanNaiyoChk values 0 to 5 each pick a stage suffix after the applicant name taken
        ' from EhimeSyosiki(3); 0 prints the name alone.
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
        ' The applicant line is drawn 7 mm above PTop, which puts it 3 mm below the version line.
        g.DrawString(W, fPrint, Brushes.Black, CSng(PLeft), CSng(PTop - 7))

        ' PTypeChk is checked again only when it is not already 1; if either helper executable is
        ' in the startup folder the work file decides the result, and otherwise registry settings
        ' are loaded and PasswordCHK28 decides.
        If PTypeChk <> 1 Then
            If Not (Dir(Application.StartupPath & "\Ta5HspCk2.exe") = "") _
                  Or Not (Dir(Application.StartupPath & "\Ta5HspCk1.exe") = "") Then
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    Dim InfoDate As Date
                    Dim InfoProcess As String

                    ' The work file must hold at least three lines in this order: a process label,
                    ' the value stored in USBID, and a date; with Option Strict Off the third line
                    ' is converted to Date, so text that is not a date throws here.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)

                    InfoProcess = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    InfoDate = LineInput(fileNO)
                    FileClose(fileNO)
                    ' The label chooses which helper process to look for; the first running
                    ' process with that name settles PTypeChk, and if none is found the fallback
                    ' after the loop sets 1.
                    If InfoProcess = "一般耐震診断" Then
                        For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so a file date
                                ' on the same day as Datechk gives 0 and passes, while one on the
                                ' day before or after gives 1 and sets PTypeChk to 1.
                                If System.Math.Abs(DateDiff("d", Datechk, InfoDate)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                ' The jump skips the fallback assignment of 1 just after the loop,
                                ' so the value chosen above is kept.
                                GoTo ProcChk1
                            End If
                        Next
                        PTypeChk = 1
ProcChk1:
                    ElseIf InfoProcess = "精密耐震診断" Then
                        For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk2" Then
                                If System.Math.Abs(DateDiff("d", Datechk, InfoDate)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo ProcChk2
                            End If
                        Next
                        PTypeChk = 1
ProcChk2:
                    Else
                        ' Any label other than the two recognised ones sets PTypeChk to 1.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

            Else
                ' The stored setting is Base64 text holding UTF-8; an empty setting closes the
                ' form, and a non-empty one is decoded into PASSWORD1.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Close()
                End If
                Dim b As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(b)
                ' PASSWORD3 is decoded only when its setting is non-empty, so an empty setting
                ' leaves it as the empty string.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then
                Else
                    b = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(b)
                End If

                Dim ymd As String
                ' Time_PASSWORD(0) is built from four settings, and each adds the TegWbb
                ' characters that start at position TegWbb, but only when that setting is exactly
                ' four characters long; settings of any other length are skipped, so the result
                ' can be shorter or empty.
                Time_PASSWORD(0) = ""
                ymd = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(ymd) = 4 Then
                    Time_PASSWORD(0) = Mid$(ymd, TegWbb, TegWbb)
                End If
                ymd = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(ymd) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(ymd, TegWbb, TegWbb)
                End If
                ymd = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(ymd) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(ymd, TegWbb, TegWbb)
                End If
                ymd = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(ymd) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(ymd, TegWbb, TegWbb)
                End If
                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is built the same way from values under the abkTaPw subkey of
                ' HKEY_CURRENT_USER; if the subkey is missing it stays empty, and a missing value
                ' comes back as Nothing, whose length is 0, so it is skipped.
                Dim OPKkey As RegistryKey = Registry.CurrentUser
                OPKkey = OPKkey.OpenSubKey(abkTaPw)
                If OPKkey Is Nothing Then
                Else
                    ymd = OPKkey.GetValue("ProNo01")

                    If Len(ymd) = 4 Then
                        Time_PASSWORD(3) = Mid$(ymd, TegWbb, TegWbb)
                    End If
                    ymd = OPKkey.GetValue("ProNo02")
                    If Len(ymd) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(ymd, TegWbb, TegWbb)
                    End If
                    ymd = OPKkey.GetValue("ProNo03")
                    If Len(ymd) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(ymd, TegWbb, TegWbb)
                    End If
                    ymd = OPKkey.GetValue("ProNo04")
                    If Len(ymd) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(ymd, TegWbb, TegWbb)
                    End If
                End If

                ' PTypeChk is reset to 1 before the check, so it stays 1 when PASSWORD1 is empty
                ' or when PasswordCHK28 leaves it unchanged.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK28()
                End If

            End If
        End If

        ' At a scale of 1.4, the watermark is centred at 205 mm instead of 105 mm, and it is
        ' doubled text; the re-check runs only if PTypeChk already holds one of the accepted
        ' codes.
        If HeimenBairitu = 1.4 Then
            ' The accepted set is 859746225 or 759746315 alone, or 859746220 or 759746300 together
            ' with TaiShindan = 1; the same test is repeated after the re-check to decide whether
            ' the watermark is drawn.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 _
                    Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                If Not (Dir(Application.StartupPath & "\Ta5HspCk2.exe") = "") _
                      Or Not (Dir(Application.StartupPath & "\Ta5HspCk1.exe") = "") Then
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        Dim InfoDate As Date
                        Dim InfoProcess As String

                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)

                        InfoProcess = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        InfoDate = LineInput(fileNO)
                        FileClose(fileNO)
                        If InfoProcess = "一般耐震診断" Then
                            For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk1" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, InfoDate)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo ProcChk3
                                End If
                            Next
                            PTypeChk = 1
ProcChk3:
                        ElseIf InfoProcess = "精密耐震診断" Then
                            For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk2" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, InfoDate)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo ProcChk4
                                End If
                            Next
                            PTypeChk = 1
ProcChk4:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If

                Else
                    ' This registry path matches the one above except that the final check is
                    ' PasswordCHK29.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    Dim b As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(b)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                    If PASSWORD3 = "" Then
                    Else
                        b = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(b)
                    End If
                    Dim ymd As String

                    Time_PASSWORD(0) = ""
                    ymd = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(ymd) = 4 Then
                        Time_PASSWORD(0) = Mid$(ymd, TegWbb, TegWbb)
                    End If
                    ymd = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(ymd) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(ymd, TegWbb, TegWbb)
                    End If
                    ymd = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(ymd) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(ymd, TegWbb, TegWbb)
                    End If
                    ymd = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(ymd) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(ymd, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""

                    Dim OPKkey As RegistryKey = Registry.CurrentUser
                    OPKkey = OPKkey.OpenSubKey(abkTaPw)
                    If OPKkey Is Nothing Then
                    Else
                        ymd = OPKkey.GetValue("ProNo01")
                        If Len(ymd) = 4 Then
                            Time_PASSWORD(3) = Mid$(ymd, TegWbb, TegWbb)
                        End If
                        ymd = OPKkey.GetValue("ProNo02")
                        If Len(ymd) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(ymd, TegWbb, TegWbb)
                        End If
                        ymd = OPKkey.GetValue("ProNo03")
                        If Len(ymd) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(ymd, TegWbb, TegWbb)
                        End If
                        ymd = OPKkey.GetValue("ProNo04")
                        If Len(ymd) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(ymd, TegWbb, TegWbb)
                        End If

                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK29()
                    End If

                End If

                ' The re-evaluated PTypeChk is tested against the same accepted set; an empty Then
                ' branch means that no watermark is drawn.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 _
                        Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                Else
                    ' The 72 pt bold text is measured with a width limit of 5000 so that it stays
                    ' on one line, and each copy is centred both horizontally and vertically on
                    ' its point by subtracting half the measured width and half the measured
                    ' height.
                    FontPoint = CSng(72)
                    fPrint.Dispose()
                    fPrint = New Font("ＭＳ ゴシック", FontPoint, FontStyle.Bold)
                    W = "体験版　　　体験版"
                    Dim strSize As SizeF = g.MeasureString(W, fPrint, 5000, strFORMAT)
                    ' Five copies run down the page at PTop + 40, 90, 140, 190 and 240 mm, 50 mm
                    ' apart.
                    g.DrawString(W, fPrint, Brushes.Silver, CSng(205 - (strSize.Width / 2)), CSng(PTop + 40 - (strSize.Height / 2)))
                    g.DrawString(W, fPrint, Brushes.Silver, CSng(205 - (strSize.Width / 2)), CSng(PTop + 90 - (strSize.Height / 2)))
                    ' Siyoban5 keeps the watermark text; because it is cleared at label 10 on
                    ' every call, a non-empty value after this method means a watermark was drawn
                    ' on this page.
                    Siyoban5 = W

                    g.DrawString(W, fPrint, Brushes.Silver, CSng(205 - (strSize.Width / 2)), CSng(PTop + 140 - (strSize.Height / 2)))
                    g.DrawString(W, fPrint, Brushes.Silver, CSng(205 - (strSize.Width / 2)), CSng(PTop + 190 - (strSize.Height / 2)))
                    g.DrawString(W, fPrint, Brushes.Silver, CSng(205 - (strSize.Width / 2)), CSng(PTop + 240 - (strSize.Height / 2)))

                    ' These fixed values are set only when a watermark is drawn; otherwise they
                    ' remain 0 from the reset block, for example PrintkakuninChk3 = 47 here and 0
                    ' when no watermark is drawn.
                    PrintkakuninChk5 = 12
                    PrintkakuninChk3 = 36 + 11
                    PrintkakuninChk6 = 52 + 11
                    PrintkakuninChk4 = 77 + 11
                    PrintkakuninChk9 = 42
                    PrintkakuninChk0 = 64
                    PrintkakuninChk2 = 35
                    PrintkakuninChk7 = 57
                    PrintkakuninChk8 = 19
                    PrintkakuninChk1 = 98
                End If
            Else
                ' At a scale of 1.4 with a PTypeChk outside the accepted set, the watermark is
                ' drawn straight away, without a re-check.
                FontPoint = CSng(72)
                fPrint.Dispose()
                fPrint = New Font("ＭＳ ゴシック", FontPoint, FontStyle.Bold)
                W = "体験版　　　体験版"
                Dim strSize As SizeF = g.MeasureString(W, fPrint, 5000, strFORMAT)
                g.DrawString(W, fPrint, Brushes.Silver, CSng(205 - (strSize.Width / 2)), CSng(PTop + 40 - (strSize.Height / 2)))
                g.DrawString(W, fPrint, Brushes.Silver, CSng(205 - (strSize.Width / 2)), CSng(PTop + 90 - (strSize.Height / 2)))
                g.DrawString(W, fPrint, Brushes.Silver, CSng(205 - (strSize.Width / 2)), CSng(PTop + 140 - (strSize.Height / 2)))
                Siyoban5 = W

                g.DrawString(W, fPrint, Brushes.Silver, CSng(205 - (strSize.Width / 2)), CSng(PTop + 190 - (strSize.Height / 2)))
                g.DrawString(W, fPrint, Brushes.Silver, CSng(205 - (strSize.Width / 2)), CSng(PTop + 240 - (strSize.Height / 2)))

                PrintkakuninChk5 = 12
                PrintkakuninChk3 = 36 + 11
                PrintkakuninChk6 = 52 + 11
                PrintkakuninChk4 = 77 + 11
                PrintkakuninChk9 = 42
                PrintkakuninChk0 = 64
                PrintkakuninChk2 = 35
                PrintkakuninChk7 = 57
                PrintkakuninChk8 = 19
                PrintkakuninChk1 = 98
            End If

        ElseIf PTypeChk = 859746225 Or PTypeChk = 759746315 _
                    Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            ' This is the path for other scales when PTypeChk is already accepted; it runs the
            ' same re-check as above but finishes with PasswordCHK18 on the registry path.
            If Not (Dir(Application.StartupPath & "\Ta5HspCk2.exe") = "") _
                    Or Not (Dir(Application.StartupPath & "\Ta5HspCk1.exe") = "") Then
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    Dim InfoDate As Date
                    Dim InfoProcess As String

                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)

                    InfoProcess = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    InfoDate = LineInput(fileNO)
                    FileClose(fileNO)
                    If InfoProcess = "一般耐震診断" Then
                        For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then
                                If System.Math.Abs(DateDiff("d", Datechk, InfoDate)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo ProcChk5
                            End If
                        Next
                        PTypeChk = 1
ProcChk5:
                    ElseIf InfoProcess = "精密耐震診断" Then
                        For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk2" Then
                                If System.Math.Abs(DateDiff("d", Datechk, InfoDate)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo ProcChk6
                            End If
                        Next
                        PTypeChk = 1
ProcChk6:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

            Else
                ' This registry path works like the earlier ones, but ends by calling
                ' PasswordCHK18.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Close()
                End If
                Dim b As Byte() = System.Convert.FromBase64String(PASSWORD1)

                PASSWORD1 = System.Text.Encoding.UTF8.GetString(b)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then
                Else
                    b = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(b)
                End If

                Dim ymd As String
                Time_PASSWORD(0) = ""
                ymd = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(ymd) = 4 Then
                    Time_PASSWORD(0) = Mid$(ymd, TegWbb, TegWbb)
                End If
                ymd = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(ymd) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(ymd, TegWbb, TegWbb)
                End If
                ymd = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(ymd) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(ymd, TegWbb, TegWbb)
                End If
                ymd = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(ymd) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(ymd, TegWbb, TegWbb)
                End If
                Time_PASSWORD(3) = ""
                Dim OPKkey As RegistryKey = Registry.CurrentUser
                OPKkey = OPKkey.OpenSubKey(abkTaPw)

                If OPKkey Is Nothing Then
                Else
                    ymd = OPKkey.GetValue("ProNo01")

                    If Len(ymd) = 4 Then
                        Time_PASSWORD(3) = Mid$(ymd, TegWbb, TegWbb)
                    End If
                    ymd = OPKkey.GetValue("ProNo02")
                    If Len(ymd) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(ymd, TegWbb, TegWbb)
                    End If
                    ymd = OPKkey.GetValue("ProNo03")
                    If Len(ymd) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(ymd, TegWbb, TegWbb)
                    End If
                    ymd = OPKkey.GetValue("ProNo04")
                    If Len(ymd) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(ymd, TegWbb, TegWbb)
                    End If

                End If
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK18()
                End If
            End If

            ' If the re-check leaves PTypeChk outside the accepted set, a single-word watermark is
            ' drawn centred at 105 mm, using the same five vertical positions.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 _
                    Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            Else
                FontPoint = CSng(72)
                fPrint.Dispose()
                fPrint = New Font("ＭＳ ゴシック", FontPoint, FontStyle.Bold)
                W = "体験版"
                Dim strSize As SizeF = g.MeasureString(W, fPrint, 5000, strFORMAT)
                g.DrawString(W, fPrint, Brushes.Silver, CSng(105 - (strSize.Width / 2)), CSng(PTop + 40 - (strSize.Height / 2)))
                Siyoban5 = W
                g.DrawString(W, fPrint, Brushes.Silver, CSng(105 - (strSize.Width / 2)), CSng(PTop + 90 - (strSize.Height / 2)))
                g.DrawString(W, fPrint, Brushes.Silver, CSng(105 - (strSize.Width / 2)), CSng(PTop + 140 - (strSize.Height / 2)))
                g.DrawString(W, fPrint, Brushes.Silver, CSng(105 - (strSize.Width / 2)), CSng(PTop + 190 - (strSize.Height / 2)))
                g.DrawString(W, fPrint, Brushes.Silver, CSng(105 - (strSize.Width / 2)), CSng(PTop + 240 - (strSize.Height / 2)))

                PrintkakuninChk5 = 12
                PrintkakuninChk3 = 36 + 11
                PrintkakuninChk6 = 52 + 11
                PrintkakuninChk4 = 77 + 11
                PrintkakuninChk9 = 42
                PrintkakuninChk0 = 64
                PrintkakuninChk2 = 35
                PrintkakuninChk7 = 57
                PrintkakuninChk8 = 19
                PrintkakuninChk1 = 98
            End If
        Else
            ' At other scales, a PTypeChk outside the accepted set draws the watermark straight
            ' away.
            FontPoint = CSng(72)
            fPrint.Dispose()
            fPrint = New Font("ＭＳ ゴシック", FontPoint, FontStyle.Bold)
            W = "体験版"
            Dim strSize As SizeF = g.MeasureString(W, fPrint, 5000, strFORMAT)
            g.DrawString(W, fPrint, Brushes.Silver, CSng(105 - (strSize.Width / 2)), CSng(PTop + 40 - (strSize.Height / 2)))
            g.DrawString(W, fPrint, Brushes.Silver, CSng(105 - (strSize.Width / 2)), CSng(PTop + 90 - (strSize.Height / 2)))
            Siyoban5 = W
            g.DrawString(W, fPrint, Brushes.Silver, CSng(105 - (strSize.Width / 2)), CSng(PTop + 140 - (strSize.Height / 2)))
            g.DrawString(W, fPrint, Brushes.Silver, CSng(105 - (strSize.Width / 2)), CSng(PTop + 190 - (strSize.Height / 2)))
            g.DrawString(W, fPrint, Brushes.Silver, CSng(105 - (strSize.Width / 2)), CSng(PTop + 240 - (strSize.Height / 2)))

            PrintkakuninChk5 = 12
            PrintkakuninChk3 = 36 + 11
            PrintkakuninChk6 = 52 + 11
            PrintkakuninChk4 = 77 + 11
            PrintkakuninChk9 = 42
            PrintkakuninChk0 = 64
            PrintkakuninChk2 = 35
            PrintkakuninChk7 = 57
            PrintkakuninChk8 = 19
            PrintkakuninChk1 = 98
        End If

insatu1:
        ' The page number uses InsatuFont at 10.5 pt.
        FontPoint = 10.5
        fPrint.Dispose()
        fPrint = New Font(InsatuFont, FontPoint, FontStyle.Regular)

        ' Page numbers are drawn only when this box is ticked; PrintMaisu is the running page
        ' counter across calls, and it advances once for each numbered header.
        If Checkページ印刷.Checked = True Then

            ' For print job 31 with the floor plan, numbering jumps ahead to PageKiroku(5) + 1
            ' when that is greater than the current counter; for example, PageKiroku(5) = 7 and
            ' PrintMaisu = 3 print "- 8", and the counter then carries on from 8.
            If INSATUNO = 31 And Check平面図.Checked = True And _
                        (PageKiroku(5) + 1) > 0 And (PageKiroku(5) + 1) > PrintMaisu Then
                W = "- " & (PageKiroku(5) + 1)
                PrintMaisu = PageKiroku(5) + 1

            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And _
                      (PageKiroku(17) + Kaidate + 1) > 0 And (PageKiroku(17) + Kaidate + 1) > PrintMaisu Then
                ' For job 32 with both boxes ticked, Kaidate is added; for example, PageKiroku(17)
                ' = 4 and Kaidate = 2 give "- 7" when PrintMaisu is below 7.
                W = "- " & (PageKiroku(17) + Kaidate + 1)
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And _
                          (PageKiroku(17) + 1) > 0 And (PageKiroku(17) + 1) > PrintMaisu Then
                W = "- " & (PageKiroku(17) + 1)
                PrintMaisu = PageKiroku(17) + 1
            Else
                ' Otherwise the counter is printed as it is when the cover page is included or the
                ' start number is 0 or less; if not, it is shifted by the start number minus one,
                ' so a start of 5 with PrintMaisu = 1 prints "- 5".
                If Check表紙.Checked = True Then
                    W = "- " & PrintMaisu
                ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                    W = "- " & PrintMaisu
                Else
                    W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                End If
            End If
            ' The counter advances after the text is formed, so the number printed is the value
            ' before the increment.
            PrintMaisu += 1

            ' The centred form appears as "- n -", with its bottom edge at PTop + 275 mm, centred
            ' on PLeft + 90 at a scale of 1 and on PLeft + 180 otherwise.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                Dim strSize As SizeF = g.MeasureString(W, fPrint, 1000, strFORMAT)
                If HeimenBairitu = 1 Then
                    g.DrawString(W, fPrint, Brushes.Black, CSng(PLeft + 90 - (strSize.Width / 2)), CSng(PTop + 275 - strSize.Height))
                Else
                    g.DrawString(W, fPrint, Brushes.Black, CSng(PLeft + 180 - (strSize.Width / 2)), CSng(PTop + 275 - strSize.Height))
                End If
            Else
                ' The corner form is right-aligned so that it ends at PLeft + 175 at a scale of 1,
                ' or PLeft + 385 otherwise, on the same line as the version text.
                Dim strSize As SizeF = g.MeasureString(W, fPrint, 1000, strFORMAT)
                If HeimenBairitu = 1 Then
                    g.DrawString(W, fPrint, Brushes.Black, CSng(PLeft + 175 - strSize.Width), CSng(PTop - 10))
                Else
                    g.DrawString(W, fPrint, Brushes.Black, CSng(PLeft + 385 - strSize.Width), CSng(PTop - 10))
                End If
            End If

            ' Both exits, with or without a page number, end at NextPrint, where the drawing
            ' objects are released.
            GoTo NextPrint

        End If
        GoTo NextPrint

10:
        ' This is the reset block reached by the first jump; it runs before any drawing, so every
        ' PrintkakuninChk field and Siyoban5 start empty for this page.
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
        ' The jump returns to label 20, where the header drawing begins.
        GoTo 20

NextPrint:
        ' Each object created in this method is disposed here, including the last font that was
        ' assigned to fPrint.
        pen.Dispose()
        FontColor.Dispose()
        fPrint.Dispose()
    End Sub
End Class
