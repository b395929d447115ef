' Draws the fixed header and footer of one printed page onto the Graphics it is given: a version
' line, an applicant line, a silver "体験版" watermark whenever the licence state does not pass, and
' an optional page number. Control first jumps to label 8, which clears the ten PrintkakuninChk
' fields and Siyoban5, and then returns to label 1. Only the watermark branches set those fields
' to nonzero values again, so after a call they show whether the watermark was printed. The
' licence state lives in the shared field PTypeChk, which a helper work file, running helper
' processes and registry values can all change. PrintMaisu is the running page counter, and each
' call that prints a number moves it forward by one.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub ヘッダー17作図(ByVal g As System.Drawing.Graphics)

        Dim p As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim D As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))

        Dim FONTKEI As Single = 9.0!, MS_Font As System.Drawing.Font = New System.Drawing.Font(InsatuFont, FONTKEI, Drawing.FontStyle.Regular)

        Dim prc2 As Process
        Dim Datehant2 As Date

        Dim SSS As Single, YYY As Single '横、縦
        Dim fmt As New StringFormat()
        Dim Infld As SizeF

        ' Jumping first to label 8 makes every call start with the PrintkakuninChk fields at zero
        ' and Siyoban5 empty, whatever an earlier page left behind.
        GoTo 8

1:
        ' Every coordinate and size below is in millimetres. This includes PLeft, PTop and the
        ' results of MeasureString.
        g.PageUnit = GraphicsUnit.Millimeter ' ミリ単位で描画
        ' A printer offset of 5 mm or less is taken out of a base margin, and a larger offset
        ' falls back to a fixed margin. For example, PrOffsetX = 3 gives PLeft = 17, and PrOffsetX
        ' = 6 gives 15. PrOffsetY = 3 gives PTop = 12, and PrOffsetY = 6 gives 10.
        If PrOffsetX <= 5 Then PLeft = 20 - PrOffsetX Else PLeft = 15
        If PrOffsetY <= 5 Then PTop = 15 - PrOffsetY Else PTop = 10

        ' With the page number centred at the bottom, the whole layout moves 4 mm left, because
        ' every x position below is measured from PLeft.
        If Check頁印刷中央下.Checked Then
            PLeft -= 4
        End If

        ' Val reads only leading numeric characters. An empty DATEprint, or one that does not
        ' start with a digit, therefore gives 0, and the line shows only the version text.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If


        FONTKEI = 8
        ' The 8 pt version line uses the proportional form of the family in use: the fixed-pitch
        ' Gothic maps to proportional Gothic, and any other InsatuFont maps to proportional
        ' Mincho.
        If InsatuFont = "ＭＳ ゴシック" Then
            MS_Font = New System.Drawing.Font("ＭＳ Ｐゴシック", FONTKEI, Drawing.FontStyle.Regular)
        Else
            MS_Font = New System.Drawing.Font("ＭＳ Ｐ明朝", FONTKEI, Drawing.FontStyle.Regular)
        End If

        SSS = PLeft
        ' The version line sits 10 mm above PTop, inside the top margin and on the same row as a
        ' top-right page number.
        YYY = PTop - 10
        g.DrawString(W, MS_Font, Brushes.Black, SSS, YYY)

        ' The applicant line goes back to the user's own InsatuFont, still at 8 pt.
        MS_Font = New System.Drawing.Font(InsatuFont, FONTKEI, Drawing.FontStyle.Regular)

        ' SindanNaiyoChk 0 prints only the applicant name from EhimeSyosiki(3). Values 1 to 5 each
        ' add a different stage label after the name.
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

        SSS = PLeft
        ' The applicant line is 7 mm above PTop, 3 mm below the version line.
        YYY = PTop - 7
        g.DrawString(W, MS_Font, Brushes.Black, SSS, YYY)

        '=== 20130912 ===
2:
        ' This licence refresh runs only when PTypeChk is not already 1. If either helper
        ' executable is in the startup folder, the state comes from the work file and the running
        ' processes; if neither is there, it comes from the registry.
        If PTypeChk <> 1 Then
            If Not Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) = "" Or Not Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) = "" Then
                ' A missing work file drops the state straight to 1, and no process check is made.
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) = "" Then
                    PTypeChk = 1
                Else
                    ' The work file is read in a fixed order: line one is the mode text, line two
                    ' goes into USBID, and line three is parsed as the date compared below.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Dim WORK As String

                    WORK = LineInput(fileNO)
                    USBID = LineInput(fileNO) '20121220
                    Datehant2 = LineInput(fileNO)
                    FileClose(fileNO)
                    ' In the first mode, PTypeChk takes its nonzero value only when a process
                    ' named Ta5HspCk1 is running and the stored date is on the same day as
                    ' Datechk. DateDiff in days must come out as 0, because an absolute value
                    ' below 1 allows nothing else.
                    If WORK = "一般耐震診断" Then
                        For Each prc2 In Process.GetProcesses()
                            If prc2.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, Datehant2)) < 1 Then
                                    PTypeChk = 859746220  'Ta5に戻す
                                    ' Label 3 sits at the end of this branch, so the jump leaves
                                    ' the loop at the first matching process and skips the
                                    ' fallback assignment of 1 below it.
                                    GoTo 3
                                Else
                                    PTypeChk = 1
                                    GoTo 3
                                End If
                            End If
                        Next
                        ' This line is reached only when no process had the wanted name.
                        PTypeChk = 1
3:
                    ElseIf WORK = "精密耐震診断" Then
                        ' The second mode does the same with Ta5HspCk2, leaves through label 4,
                        ' and sets its own PTypeChk value.
                        For Each prc2 In Process.GetProcesses()
                            If prc2.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Datehant2)) < 1 Then
                                    PTypeChk = 859746225  'Ta5に戻す
                                    GoTo 4
                                Else
                                    PTypeChk = 1
                                    GoTo 4
                                End If
                            End If
                        Next
                        PTypeChk = 1
4:
                    Else
                        ' Mode text that is neither of the two known strings always means state 1.
                        PTypeChk = 1
                    End If
                End If

            Else
                ' Registry route: PASSWORD1 and PASSWORD3 are stored as Base64 of UTF-8 text and
                ' are decoded back into the same fields.
                Dim b As Byte()
                Dim WORK As String

                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    ' Me.Close does not leave this method, so the steps below still run. An empty
                    ' string decodes to an empty byte array, which leaves PASSWORD1 empty, and the
                    ' check at the end of this branch is then skipped.
                    Me.Close()
                End If
                b = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(b)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                ' PASSWORD3 is optional. It is decoded only when the setting is present, and
                ' otherwise it stays empty.
                If PASSWORD3 = "" Then
                Else
                    b = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(b)
                End If

                ' Time_PASSWORD(0) is built from four settings in order. Each adds Mid(WORK,
                ' TegWbb, TegWbb) only when that setting is exactly four characters long; any
                ' other value, including a missing one, adds nothing. Because TegWbb is both the
                ' start and the length, TegWbb = 1 on "ABCD" gives "A" and TegWbb = 2 gives "BC".
                Time_PASSWORD(0) = ""
                WORK = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(WORK) = 4 Then
                    Time_PASSWORD(0) = Mid(WORK, TegWbb, TegWbb)
                End If
                WORK = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(WORK) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WORK, TegWbb, TegWbb)
                End If
                WORK = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(WORK) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WORK, TegWbb, TegWbb)
                End If
                WORK = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(WORK) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WORK, TegWbb, TegWbb)
                End If


                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is built in the same way from four values under the
                ' current-user subkey named by abkTaPw. If that subkey is missing,
                ' Time_PASSWORD(3) stays empty.
                Dim regkey As RegistryKey = Registry.CurrentUser

                regkey = regkey.OpenSubKey(abkTaPw)
                If regkey Is Nothing Then
                Else
                    ' GetValue returns Nothing for a value that is not there. Len(Nothing) is 0,
                    ' so such a value is skipped like one of the wrong length.
                    WORK = regkey.GetValue("ProNo01")
                    If Len(WORK) = 4 Then
                        Time_PASSWORD(3) = Mid(WORK, TegWbb, TegWbb)
                    End If
                    WORK = regkey.GetValue("ProNo02")
                    If Len(WORK) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WORK, TegWbb, TegWbb)
                    End If
                    WORK = regkey.GetValue("ProNo03")
                    If Len(WORK) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WORK, TegWbb, TegWbb)
                    End If
                    WORK = regkey.GetValue("ProNo04")
                    If Len(WORK) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WORK, TegWbb, TegWbb)
                    End If
                End If
                ' The state is set to 1 before the check. Any other value after this point can
                ' only come from PasswordCHK19, and that call is skipped entirely when PASSWORD1
                ' is empty.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK19()
                End If
            End If
        End If

        ' HeimenBairitu = 1.4 selects the wide layout, where the watermark is centred at x = 205
        ' mm and repeats a doubled phrase. In the condition, And binds tighter than Or, so
        ' TaiShindan = 1 is required only for the two values in parentheses; either of the first
        ' two values passes on its own.
        If HeimenBairitu = 1.4 Then
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
                ' This repeats the refresh done at label 2 for a state that already passes. Here
                ' the registry route ends in PasswordCHK20.
                If Not Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) = "" Or Not Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) = "" Then
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) = "" Then
                        PTypeChk = 1
                    Else
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        Dim WORK As String

                        WORK = LineInput(fileNO)
                        USBID = LineInput(fileNO) '20121220
                        Datehant2 = LineInput(fileNO)
                        FileClose(fileNO)
                        If WORK = "一般耐震診断" Then
                            For Each prc2 In Process.GetProcesses()
                                If prc2.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, Datehant2)) < 1 Then
                                        PTypeChk = 859746220  'Ta5に戻す
                                        GoTo 5
                                    Else
                                        PTypeChk = 1
                                        GoTo 5
                                    End If
                                End If
                            Next
                            PTypeChk = 1
5:
                        ElseIf WORK = "精密耐震診断" Then
                            For Each prc2 In Process.GetProcesses()
                                If prc2.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, Datehant2)) < 1 Then
                                        PTypeChk = 859746225  'Ta5に戻す
                                        GoTo 6
                                    Else
                                        PTypeChk = 1
                                        GoTo 6
                                    End If
                                End If
                            Next
                            PTypeChk = 1
6:
                        Else
                            PTypeChk = 1
                        End If
                    End If

                Else
                    Dim b As Byte()
                    Dim WORK As String

                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    b = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(b)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                    If PASSWORD3 = "" Then
                    Else
                        b = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(b)
                    End If

                    Time_PASSWORD(0) = ""
                    WORK = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(WORK) = 4 Then
                        Time_PASSWORD(0) = Mid(WORK, TegWbb, TegWbb)
                    End If
                    WORK = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(WORK) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WORK, TegWbb, TegWbb)
                    End If
                    WORK = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(WORK) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WORK, TegWbb, TegWbb)
                    End If
                    WORK = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(WORK) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WORK, TegWbb, TegWbb)
                    End If


                    Time_PASSWORD(3) = ""
                    Dim regkey As RegistryKey = Registry.CurrentUser

                    regkey = regkey.OpenSubKey(abkTaPw)
                    If regkey Is Nothing Then
                    Else
                        WORK = regkey.GetValue("ProNo01")
                        If Len(WORK) = 4 Then
                            Time_PASSWORD(3) = Mid(WORK, TegWbb, TegWbb)
                        End If
                        WORK = regkey.GetValue("ProNo02")
                        If Len(WORK) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WORK, TegWbb, TegWbb)
                        End If
                        WORK = regkey.GetValue("ProNo03")
                        If Len(WORK) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WORK, TegWbb, TegWbb)
                        End If
                        WORK = regkey.GetValue("ProNo04")
                        If Len(WORK) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WORK, TegWbb, TegWbb)
                        End If
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK20()
                    End If
                End If

                ' A state that still passes after the re-check skips the watermark and goes
                ' straight to the page number.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
                    GoTo 7
                End If

                ' The watermark is 72 pt bold and is measured with a 5000 mm width limit, so it
                ' stays on one line. Each copy is centred on x = 205 mm. For example, a measured
                ' width of 180 gives SSS = 205 - 90 = 115.
                FONTKEI = 72
                MS_Font = New System.Drawing.Font("ＭＳ ゴシック", FONTKEI, Drawing.FontStyle.Bold)
                W = "体験版　　　体験版"
                Infld = g.MeasureString(W, MS_Font, 5000, fmt)

                SSS = 205 - (Infld.Width) / 2
                ' There are five copies, centred vertically at PTop + 40, 90, 140, 190 and 240 mm,
                ' 50 mm apart.
                YYY = PTop + 40 - Infld.Height / 2
                g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)
                SSS = 205 - (Infld.Width) / 2
                YYY = PTop + 90 - Infld.Height / 2
                g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)
                ' Siyoban5 keeps the watermark text. Label 8 empties it on every call, so a
                ' non-empty value afterwards means this page was watermarked.
                Siyoban5 = W
                SSS = 205 - (Infld.Width) / 2
                YYY = PTop + 140 - Infld.Height / 2
                g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)
                SSS = 205 - (Infld.Width) / 2
                YYY = PTop + 190 - Infld.Height / 2
                g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)
                SSS = 205 - (Infld.Width) / 2
                YYY = PTop + 240 - Infld.Height / 2
                g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)

                ' These fixed nonzero values are assigned only in the watermark branches. On a
                ' page without a watermark they keep the zeros set at label 8.
                PrintkakuninChk5 = 12
                PrintkakuninChk3 = 47 '評点(仮)
                PrintkakuninChk6 = 63 '要素
                PrintkakuninChk4 = 88
                PrintkakuninChk9 = 42
                PrintkakuninChk0 = 64 '評点
                PrintkakuninChk2 = 35
                PrintkakuninChk7 = 57 '要素
                PrintkakuninChk8 = 19
                PrintkakuninChk1 = 98 '建物指標

            Else
                ' In the wide layout, a state outside the passing set gets the same watermark
                ' without any re-check.
                FONTKEI = 72
                MS_Font = New System.Drawing.Font("ＭＳ ゴシック", FONTKEI, Drawing.FontStyle.Bold)
                W = "体験版　　　体験版"
                Infld = g.MeasureString(W, MS_Font, 5000, fmt)

                SSS = 205 - (Infld.Width) / 2
                YYY = PTop + 40 - Infld.Height / 2
                g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)
                SSS = 205 - (Infld.Width) / 2
                YYY = PTop + 90 - Infld.Height / 2
                g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)
                SSS = 205 - (Infld.Width) / 2
                YYY = PTop + 140 - Infld.Height / 2
                g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)
                Siyoban5 = W
                SSS = 205 - (Infld.Width) / 2
                YYY = PTop + 190 - Infld.Height / 2
                g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)
                SSS = 205 - (Infld.Width) / 2
                YYY = PTop + 240 - Infld.Height / 2
                g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)

                PrintkakuninChk5 = 12
                PrintkakuninChk3 = 47 '評点(仮)
                PrintkakuninChk6 = 63 '要素
                PrintkakuninChk4 = 88
                PrintkakuninChk9 = 42
                PrintkakuninChk0 = 64 '評点
                PrintkakuninChk2 = 35
                PrintkakuninChk7 = 57 '要素
                PrintkakuninChk8 = 19
                PrintkakuninChk1 = 98 '建物指標

            End If
        ElseIf PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
            If Not Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) = "" Or Not Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) = "" Then
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) = "" Then
                    PTypeChk = 1
                Else
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Dim WORK As String

                    WORK = LineInput(fileNO)
                    USBID = LineInput(fileNO) '20121220
                    Datehant2 = LineInput(fileNO)
                    FileClose(fileNO)
                    If WORK = "一般耐震診断" Then
                        For Each prc2 In Process.GetProcesses()
                            If prc2.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, Datehant2)) < 1 Then
                                    PTypeChk = 859746220  'Ta5に戻す
                                    GoTo 10
                                Else
                                    PTypeChk = 1
                                    GoTo 10
                                End If
                            End If
                        Next
                        PTypeChk = 1
10:
                    ElseIf WORK = "精密耐震診断" Then
                        For Each prc2 In Process.GetProcesses()
                            If prc2.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Datehant2)) < 1 Then
                                    PTypeChk = 859746225  'Ta5に戻す
                                    GoTo 11
                                Else
                                    PTypeChk = 1
                                    GoTo 11
                                End If
                            End If
                        Next
                        PTypeChk = 1
11:
                    Else
                        PTypeChk = 1
                    End If
                End If

            Else
                Dim b As Byte()
                Dim WORK As String

                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                b = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(b)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then
                Else
                    b = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(b)
                End If

                Time_PASSWORD(0) = ""
                WORK = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(WORK) = 4 Then
                    Time_PASSWORD(0) = Mid(WORK, TegWbb, TegWbb)
                End If
                WORK = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(WORK) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WORK, TegWbb, TegWbb)
                End If
                WORK = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(WORK) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WORK, TegWbb, TegWbb)
                End If
                WORK = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(WORK) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(WORK, TegWbb, TegWbb)
                End If


                Time_PASSWORD(3) = ""
                Dim regkey As RegistryKey = Registry.CurrentUser

                regkey = regkey.OpenSubKey(abkTaPw)
                If regkey Is Nothing Then
                Else
                    WORK = regkey.GetValue("ProNo01")
                    If Len(WORK) = 4 Then
                        Time_PASSWORD(3) = Mid(WORK, TegWbb, TegWbb)
                    End If
                    WORK = regkey.GetValue("ProNo02")
                    If Len(WORK) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WORK, TegWbb, TegWbb)
                    End If
                    WORK = regkey.GetValue("ProNo03")
                    If Len(WORK) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WORK, TegWbb, TegWbb)
                    End If
                    WORK = regkey.GetValue("ProNo04")
                    If Len(WORK) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(WORK, TegWbb, TegWbb)
                    End If
                End If
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK21()
                End If
            End If

            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
                GoTo 7
            End If

            FONTKEI = 72
            MS_Font = New System.Drawing.Font("ＭＳ ゴシック", FONTKEI, Drawing.FontStyle.Bold)
            ' The narrow watermark is a single word centred on x = 105 mm, at the same five
            ' heights as the wide one.
            W = "体験版"
            Infld = g.MeasureString(W, MS_Font, 5000, fmt)

            SSS = 105 - (Infld.Width) / 2
            YYY = PTop + 40 - Infld.Height / 2
            g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)

            Siyoban5 = W

            SSS = 105 - (Infld.Width) / 2
            YYY = PTop + 90 - Infld.Height / 2
            g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)
            SSS = 105 - (Infld.Width) / 2
            YYY = PTop + 140 - Infld.Height / 2
            g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)
            SSS = 105 - (Infld.Width) / 2
            YYY = PTop + 190 - Infld.Height / 2
            g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)
            SSS = 105 - (Infld.Width) / 2
            YYY = PTop + 240 - Infld.Height / 2
            g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)

            PrintkakuninChk5 = 12
            PrintkakuninChk3 = 47 '評点(仮)
            PrintkakuninChk6 = 63 '要素
            PrintkakuninChk4 = 88
            PrintkakuninChk9 = 42
            PrintkakuninChk0 = 64 '評点
            PrintkakuninChk2 = 35
            PrintkakuninChk7 = 57 '要素
            PrintkakuninChk8 = 19
            PrintkakuninChk1 = 98 '建物指標

        Else
            ' In the narrow layout, a state outside the passing set is watermarked directly.
            FONTKEI = 72
            MS_Font = New System.Drawing.Font("ＭＳ ゴシック", FONTKEI, Drawing.FontStyle.Bold)
            W = "体験版"
            Infld = g.MeasureString(W, MS_Font, 5000, fmt)

            SSS = 105 - (Infld.Width) / 2
            YYY = PTop + 40 - Infld.Height / 2
            g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)
            SSS = 105 - (Infld.Width) / 2
            YYY = PTop + 90 - Infld.Height / 2
            g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)

            Siyoban5 = W

            SSS = 105 - (Infld.Width) / 2
            YYY = PTop + 140 - Infld.Height / 2
            g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)
            SSS = 105 - (Infld.Width) / 2
            YYY = PTop + 190 - Infld.Height / 2
            g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)
            SSS = 105 - (Infld.Width) / 2
            YYY = PTop + 240 - Infld.Height / 2
            g.DrawString(W, MS_Font, System.Drawing.Brushes.Silver, SSS, YYY)

            PrintkakuninChk5 = 12
            PrintkakuninChk3 = 47 '評点(仮)
            PrintkakuninChk6 = 63 '要素
            PrintkakuninChk4 = 88
            PrintkakuninChk9 = 42
            PrintkakuninChk0 = 64 '評点
            PrintkakuninChk2 = 35
            PrintkakuninChk7 = 57 '要素
            PrintkakuninChk8 = 19
            PrintkakuninChk1 = 98 '建物指標

        End If

7:
        ' Label 7 is where both watermarked and unwatermarked pages meet. From here on the code
        ' handles the page number, drawn in InsatuFont at 10.5 pt.
        FONTKEI = 10.5
        MS_Font = New System.Drawing.Font(InsatuFont, FONTKEI, Drawing.FontStyle.Regular)

        ' With page printing off, the method ends here, and PrintMaisu does not advance.
        If Checkページ印刷.Checked = True Then

        Else
            GoTo 9
        End If

        ' When a recorded page index is ahead of the counter, the printed number jumps to it. For
        ' example, PageKiroku(5) = 6 with PrintMaisu = 4 prints "- 7" and sets PrintMaisu to 7,
        ' and the increment below then makes it 8.
        If INSATUNO = 31 And Check平面図.Checked = True And _
            PageKiroku(5) + 1 > 0 And _
        PageKiroku(5) + 1 > PrintMaisu Then
            W = "- " & PageKiroku(5) + 1
            PrintMaisu = PageKiroku(5) + 1
        ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And _
            PageKiroku(17) + Kaidate + 1 > 0 And _
        PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
            W = "- " & PageKiroku(17) + Kaidate + 1
            PrintMaisu = PageKiroku(17) + Kaidate + 1
        ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And _
            PageKiroku(17) + 1 > 0 And _
            PageKiroku(17) + 1 > PrintMaisu Then
            W = "- " & PageKiroku(17) + 1
            PrintMaisu = PageKiroku(17) + 1
        Else
            ' A checked cover page, or a start number that is blank or not positive, prints the
            ' counter unchanged. Otherwise the start number shifts it: start 5 with PrintMaisu 3
            ' prints "- 7". Fix truncates, so "2.9" counts as 2.
            If Check表紙.Checked = True Then
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " & PrintMaisu
            Else
                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
            End If
        End If
        ' The counter moves on after use, so the next page gets the next number.
        PrintMaisu += 1

        ' Centred form: " -" is appended, giving for example "- 7 -". It is centred at PLeft + 90,
        ' or PLeft + 180 when HeimenBairitu is any value other than 1. The text's bottom edge sits
        ' at PTop + 275.
        If Check頁印刷中央下.Checked = True Then
            W = W & " -"
            Infld = g.MeasureString(W, MS_Font, 1000, fmt)
            If HeimenBairitu = 1 Then
                SSS = PLeft + 90 - (Infld.Width / 2)
            Else
                SSS = PLeft + 180 - (Infld.Width / 2)
            End If
            YYY = PTop + 275 - (Infld.Height)
            g.DrawString(W, MS_Font, Brushes.Black, SSS, YYY)
        Else

            ' Top-right form: the number is right-aligned to PLeft + 175, or PLeft + 385 when
            ' HeimenBairitu is not 1, on the version line's row at PTop - 10.
            Infld = g.MeasureString(W, MS_Font, 1000, fmt)
            If HeimenBairitu = 1 Then
                SSS = PLeft + 175 - Infld.Width
            Else
                SSS = PLeft + 385 - Infld.Width
            End If
            YYY = PTop - 10
            g.DrawString(W, MS_Font, Brushes.Black, SSS, YYY) '-1-表示

        End If

        ' Exit Sub keeps the reset block below from running after the drawing is done.
        Exit Sub
8:
        ' This block runs only through the jump at the start of the method. It zeroes all ten
        ' PrintkakuninChk fields and empties Siyoban5.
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
        ' After the reset, drawing starts at label 1.
        GoTo 1

9:
    End Sub
End Class
