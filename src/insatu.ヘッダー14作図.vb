' Draws the header of one printed page onto a Graphics in millimetres: a version and date line and
' the applicant line at the top left, an optional large silver trial-edition watermark, and the
' page number. Its first statement jumps to the tail, which zeroes the PrintkakuninChk fields and
' Siyoban5, and then jumps back, so those fields are non-zero only when the watermark is drawn on
' this call. PTypeChk holds the edition state. When it is not 1, the state is re-derived from a
' work file plus a running helper process, or from registry values and a call to PasswordCHK10, 11
' or 12. The result decides whether the watermark appears. PrintMaisu carries the running page
' count between calls and advances once per page when page numbering is on.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub ヘッダー14作図(ByVal g As Graphics)
10:
        Dim penHead1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
20:     Dim PBrushHead1 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
30:     Dim ftSize As Single
40:     ftSize = 9
50:     Dim ft1 As New Font(InsatuFont, ftSize, FontStyle.Regular)
        ' TA1, USBID and PR1temp receive the three lines of the work file: a diagnosis type name,
        ' an ID string and a date that is compared with Datechk.
        Dim TA1 As String
        Dim RegW As String
        Dim PR1temp As DateTime
        ' Default StringFormat, used only with MeasureString so the watermark and page number can
        ' be centred or right-aligned from their measured size.
        Dim stringFormat As New System.Drawing.StringFormat
60:     Dim ps As Process

70:     GoTo L_JUMP2
' Reached from the reset block at the end. PLeft starts from 20 mm and PTop from 15 mm, minus the
' printer offset capped at 5 mm. For example, PrOffsetX = 3 gives PLeft 17 and PrOffsetX = 8 gives
' 15. With a centred bottom page number at scale 1, the origin moves a further 4 mm left.
L_JUMP1:

80:     'ページ設定
90:     g.PageUnit = GraphicsUnit.Millimeter
120:    If PrOffsetX <= 5 Then
130:        PLeft = 20 - PrOffsetX
140:    Else
150:        PLeft = 20 - 5
160:    End If
170:    If PrOffsetY <= 5 Then
180:        PTop = 15 - PrOffsetY
190:    Else
200:        PTop = 15 - 5
210:    End If
220:    If Check頁印刷中央下.Checked = True And HeimenBairitu = 1 Then
230:        PLeft = PLeft - 4
240:    End If


        ' Val returns 0 for a DATEprint that is empty or does not start with a number, so the date
        ' prefix is dropped and only the version label prints.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If
        ' When InsatuFont is the fixed-pitch gothic face, the version line uses its proportional
        ' variant; any other InsatuFont gets a proportional Mincho face. Both are 8 pt.
        ftSize = 8
        ft1.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            ft1 = New Font("ＭＳ Ｐゴシック", ftSize, FontStyle.Regular)
        Else
            ft1 = New Font("ＭＳ Ｐ明朝", ftSize, FontStyle.Regular)
        End If
        Dim TX, TY As Single
        ' The version line sits 10 mm above PTop and shares that row with the top-right page
        ' number.
        TX = PLeft : TY = PTop - 10
        g.DrawString(W, ft1, Brushes.Black, TX, TY)
        ft1.Dispose()
        ft1 = New Font(InsatuFont, ftSize, FontStyle.Regular)
        ' SindanNaiyoChk 0 prints only the applicant name from EhimeSyosiki(3), and 1 to 5 append
        ' a stage label. For any other value, W still holds the version text, which is then drawn
        ' again on this row.
        If SindanNaiyoChk = 0 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様"
        ElseIf SindanNaiyoChk = 1 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様" & "　　改修補強前"
        ElseIf SindanNaiyoChk = 2 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様" & "　　改修補強後"
        ElseIf SindanNaiyoChk = 3 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様" & "　　耐震診断時"
        ElseIf SindanNaiyoChk = 4 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様" & "　　改修耐震診断時"
        ElseIf SindanNaiyoChk = 5 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様" & "　　改修工事完了時"
        End If
        ' The applicant row is 3 mm below the version row.
        TX = PLeft : TY = PTop - 7
        g.DrawString(W, ft1, Brushes.Black, TX, TY)
        ft1.Dispose()
        ' Every failed check below assigns 1, so only other values are re-verified here before the
        ' watermark decision.
        If PTypeChk <> 1 Then
            ' If either helper executable sits beside the application, the state comes from the
            ' work file in TempPath and a running helper process. Otherwise it comes from the
            ' registry.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    ' The work file must hold at least three lines, and the third must convert to
                    ' DateTime, or the assignment to PR1temp throws.
                    TA1 = LineInput(fileNO) : USBID = LineInput(fileNO) : PR1temp = LineInput(fileNO) : FileClose(fileNO)
                    ' Each diagnosis type needs its own helper process to be running, and the
                    ' work-file date must be less than one day from Datechk as DateDiff counts
                    ' days. A found process leaves the loop through the GoTo. Falling out of the
                    ' loop means no process matched, and the state is set to 1.
                    If TA1 = "一般耐震診断" Then
                        For Each ps In System.Diagnostics.Process.GetProcesses()
                            If ps.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, PR1temp)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo L_CHK1
                            End If
                        Next
                        ' Reached only when no process with the helper name is running.
                        PTypeChk = 1
L_CHK1:
                    ElseIf TA1 = "精密耐震診断" Then
                        For Each ps In System.Diagnostics.Process.GetProcesses()
                            If ps.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, PR1temp)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo L_CHK2
                            End If
                        Next
                        PTypeChk = 1
L_CHK2:
                    Else
                        ' Any other type name in the work file leaves the state at 1.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' The first registry value is Base64 text, decoded as UTF-8. If it is empty, Close
                ' is requested on the form, yet the rest of this routine still runs.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Close()
                Dim base64c1() As Byte = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(base64c1)
                ' The second value is optional and is decoded only when present.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    base64c1 = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(base64c1)
                End If
                ' Time_PASSWORD(0) is built from four settings, appending Mid(RegW, TegWbb,
                ' TegWbb) from each. A setting that is missing or not exactly four characters long
                ' adds nothing, so the result can hold fewer than four pieces.
                Time_PASSWORD(0) = "" : RegW = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(RegW) = 4 Then Time_PASSWORD(0) = Mid(RegW, TegWbb, TegWbb)
                RegW = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(RegW) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(RegW, TegWbb, TegWbb)
                RegW = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(RegW) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(RegW, TegWbb, TegWbb)
                RegW = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(RegW) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(RegW, TegWbb, TegWbb)
                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is assembled the same way from four values under the abkTaPw
                ' key of HKEY_CURRENT_USER, and stays empty when that key does not exist. A
                ' missing value comes back as Nothing, whose Len is 0, so it is skipped.
                Dim regkey2 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                regkey2 = regkey2.OpenSubKey(abkTaPw)
                If regkey2 Is Nothing Then
                Else
                    RegW = regkey2.GetValue("ProNo01")
                    If Len(RegW) = 4 Then Time_PASSWORD(3) = Mid(RegW, TegWbb, TegWbb)
                    RegW = regkey2.GetValue("ProNo02")
                    If Len(RegW) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(RegW, TegWbb, TegWbb)
                    RegW = regkey2.GetValue("ProNo03")
                    If Len(RegW) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(RegW, TegWbb, TegWbb)
                    RegW = regkey2.GetValue("ProNo04")
                    If Len(RegW) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(RegW, TegWbb, TegWbb)
                End If
                ' PTypeChk is set to 1 before PasswordCHK10 runs, so it stays 1 when the decoded
                ' password is empty and otherwise changes only if that routine changes it.
                PTypeChk = 1
                If PASSWORD1 <> "" Then Call PasswordCHK10()
            End If
        End If

        ' HeimenBairitu 1.4 selects the wide layout: the watermark holds the word twice and is
        ' centred at X = 205 mm. Any other scale uses a single word centred at X = 105 mm.
        If HeimenBairitu = 1.4 Then
            ' The accepted states are either value set for the detailed type, or either value set
            ' for the general type together with TaiShindan = 1. An accepted state is re-checked
            ' as above, using PasswordCHK11. Any other state gets the watermark with no re-check.
            If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        TA1 = LineInput(fileNO) : USBID = LineInput(fileNO) : PR1temp = LineInput(fileNO) : FileClose(fileNO)
                        If TA1 = "一般耐震診断" Then
                            For Each ps In System.Diagnostics.Process.GetProcesses()
                                If ps.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, PR1temp)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo L_CHK3
                                End If
                            Next
                            PTypeChk = 1
L_CHK3:
                        ElseIf TA1 = "精密耐震診断" Then
                            For Each ps In System.Diagnostics.Process.GetProcesses()
                                If ps.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, PR1temp)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo L_CHK4
                                End If
                            Next
                            PTypeChk = 1
L_CHK4:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then Close()
                    Dim base64c1() As Byte = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(base64c1)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        base64c1 = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(base64c1)
                    End If
                    Time_PASSWORD(0) = "" : RegW = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(RegW) = 4 Then Time_PASSWORD(0) = Mid(RegW, TegWbb, TegWbb)
                    RegW = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(RegW) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(RegW, TegWbb, TegWbb)
                    RegW = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(RegW) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(RegW, TegWbb, TegWbb)
                    RegW = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(RegW) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(RegW, TegWbb, TegWbb)
                    Time_PASSWORD(3) = ""
                    Dim regkey2 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                    regkey2 = regkey2.OpenSubKey(abkTaPw)
                    If regkey2 Is Nothing Then
                    Else
                        RegW = regkey2.GetValue("ProNo01")
                        If Len(RegW) = 4 Then Time_PASSWORD(3) = Mid(RegW, TegWbb, TegWbb)
                        RegW = regkey2.GetValue("ProNo02")
                        If Len(RegW) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(RegW, TegWbb, TegWbb)
                        RegW = regkey2.GetValue("ProNo03")
                        If Len(RegW) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(RegW, TegWbb, TegWbb)
                        RegW = regkey2.GetValue("ProNo04")
                        If Len(RegW) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(RegW, TegWbb, TegWbb)
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then Call PasswordCHK11()
                End If
                ' The condition is tested again because the re-check may have reset PTypeChk to 1.
                If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                Else
                    ' The watermark is 72 pt bold silver text in five rows 50 mm apart, from PTop
                    ' + 40 to PTop + 240, each centred from the measured size. For example, a
                    ' measured width of 230 mm gives TX = 205 - 115 = 90 mm.
                    ftSize = 72
                    ft1 = New Font("ＭＳ ゴシック", ftSize, FontStyle.Bold)
                    W = "体験版" & "　　　" & "体験版"
                    Dim ms As SizeF = g.MeasureString(W, ft1, 5000, stringFormat)
                    TX = 205 - ms.Width / 2
                    TY = PTop + 40 - ms.Height / 2
                    g.DrawString(W, ft1, Brushes.Silver, TX, TY)
                    TX = 205 - ms.Width / 2 : TY = PTop + 90 - ms.Height / 2
                    g.DrawString(W, ft1, Brushes.Silver, TX, TY)
                    ' Siyoban5 receives the watermark text only when the watermark is drawn; at
                    ' entry it was cleared to an empty string.
                    Siyoban5 = W
                    TX = 205 - ms.Width / 2 : TY = PTop + 140 - ms.Height / 2
                    g.DrawString(W, ft1, Brushes.Silver, TX, TY)
                    TX = 205 - ms.Width / 2 : TY = PTop + 190 - ms.Height / 2
                    g.DrawString(W, ft1, Brushes.Silver, TX, TY)
                    TX = 205 - ms.Width / 2 : TY = PTop + 240 - ms.Height / 2
                    g.DrawString(W, ft1, Brushes.Silver, TX, TY)
                    ' These fixed PrintkakuninChk values are written only on a watermarked page,
                    ' since every one was zeroed at entry.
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
                ' No accepted state: the watermark and its markers are drawn directly, exactly as
                ' in the branch above.
                ftSize = 72
                ft1 = New Font("ＭＳ ゴシック", ftSize, FontStyle.Bold)
                W = "体験版" & "　　　" & "体験版"
                Dim ms As SizeF = g.MeasureString(W, ft1, 5000, stringFormat)
                TX = 205 - ms.Width / 2
                TY = PTop + 40 - ms.Height / 2
                g.DrawString(W, ft1, Brushes.Silver, TX, TY)
                TX = 205 - ms.Width / 2 : TY = PTop + 90 - ms.Height / 2
                g.DrawString(W, ft1, Brushes.Silver, TX, TY)
                TX = 205 - ms.Width / 2 : TY = PTop + 140 - ms.Height / 2
                g.DrawString(W, ft1, Brushes.Silver, TX, TY)
                Siyoban5 = W
                TX = 205 - ms.Width / 2 : TY = PTop + 190 - ms.Height / 2
                g.DrawString(W, ft1, Brushes.Silver, TX, TY)
                TX = 205 - ms.Width / 2 : TY = PTop + 240 - ms.Height / 2
                g.DrawString(W, ft1, Brushes.Silver, TX, TY)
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
            ' Narrow layout: the same re-check as the wide branch, using PasswordCHK12.
            If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        TA1 = LineInput(fileNO) : USBID = LineInput(fileNO) : PR1temp = LineInput(fileNO) : FileClose(fileNO)
                        If TA1 = "一般耐震診断" Then
                            For Each ps In System.Diagnostics.Process.GetProcesses()
                                If ps.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, PR1temp)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo L_CHK5
                                End If
                            Next
                            PTypeChk = 1
L_CHK5:
                        ElseIf TA1 = "精密耐震診断" Then
                            For Each ps In System.Diagnostics.Process.GetProcesses()
                                If ps.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, PR1temp)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo L_CHK6
                                End If
                            Next
                            PTypeChk = 1
L_CHK6:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then Close()
                    Dim base64c1() As Byte = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(base64c1)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        base64c1 = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(base64c1)
                    End If
                    Time_PASSWORD(0) = "" : RegW = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(RegW) = 4 Then Time_PASSWORD(0) = Mid(RegW, TegWbb, TegWbb)
                    RegW = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(RegW) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(RegW, TegWbb, TegWbb)
                    RegW = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(RegW) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(RegW, TegWbb, TegWbb)
                    RegW = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(RegW) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(RegW, TegWbb, TegWbb)
                    Time_PASSWORD(3) = ""
                    Dim regkey2 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                    regkey2 = regkey2.OpenSubKey(abkTaPw)
                    If regkey2 Is Nothing Then
                    Else
                        RegW = regkey2.GetValue("ProNo01")
                        If Len(RegW) = 4 Then Time_PASSWORD(3) = Mid(RegW, TegWbb, TegWbb)
                        RegW = regkey2.GetValue("ProNo02")
                        If Len(RegW) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(RegW, TegWbb, TegWbb)
                        RegW = regkey2.GetValue("ProNo03")
                        If Len(RegW) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(RegW, TegWbb, TegWbb)
                        RegW = regkey2.GetValue("ProNo04")
                        If Len(RegW) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(RegW, TegWbb, TegWbb)
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then Call PasswordCHK12()
                End If
                If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                Else
                    ' A single word, centred at X = 105 mm in the same five rows.
                    ftSize = 72
                    ft1 = New Font("ＭＳ ゴシック", ftSize, FontStyle.Bold)
                    W = "体験版"
                    Dim ms As SizeF = g.MeasureString(W, ft1, 5000, stringFormat)
                    TX = 105 - ms.Width / 2
                    TY = PTop + 40 - ms.Height / 2
                    g.DrawString(W, ft1, Brushes.Silver, TX, TY)
                    Siyoban5 = W
                    TX = 105 - ms.Width / 2 : TY = PTop + 90 - ms.Height / 2
                    g.DrawString(W, ft1, Brushes.Silver, TX, TY)
                    TX = 105 - ms.Width / 2 : TY = PTop + 140 - ms.Height / 2
                    g.DrawString(W, ft1, Brushes.Silver, TX, TY)
                    TX = 105 - ms.Width / 2 : TY = PTop + 190 - ms.Height / 2
                    g.DrawString(W, ft1, Brushes.Silver, TX, TY)
                    TX = 105 - ms.Width / 2 : TY = PTop + 240 - ms.Height / 2
                    g.DrawString(W, ft1, Brushes.Silver, TX, TY)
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
                ' No accepted state in the narrow layout: the single-word watermark and its
                ' markers are drawn directly.
                ftSize = 72
                ft1 = New Font("ＭＳ ゴシック", ftSize, FontStyle.Bold)
                W = "体験版"
                Dim ms As SizeF = g.MeasureString(W, ft1, 5000, stringFormat)
                TX = 105 - ms.Width / 2
                TY = PTop + 40 - ms.Height / 2
                g.DrawString(W, ft1, Brushes.Silver, TX, TY)
                TX = 105 - ms.Width / 2 : TY = PTop + 90 - ms.Height / 2
                g.DrawString(W, ft1, Brushes.Silver, TX, TY)
                Siyoban5 = W
                TX = 105 - ms.Width / 2 : TY = PTop + 140 - ms.Height / 2
                g.DrawString(W, ft1, Brushes.Silver, TX, TY)
                TX = 105 - ms.Width / 2 : TY = PTop + 190 - ms.Height / 2
                g.DrawString(W, ft1, Brushes.Silver, TX, TY)
                TX = 105 - ms.Width / 2 : TY = PTop + 240 - ms.Height / 2
                g.DrawString(W, ft1, Brushes.Silver, TX, TY)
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
        ' Page numbers use InsatuFont at 10.5 pt.
        ftSize = 10.5
        ft1.Dispose()
        ft1 = New Font(InsatuFont, ftSize, FontStyle.Regular)
2640:   If Checkページ印刷.Checked = True Then
            '*** ＩＮＳＡＴＵ３０ 平面図（１枚印刷）の印刷ページ数 +1
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                ' Single-sheet plan and hardware-list pages (INSATUNO 31 and 32) take their number
                ' from PageKiroku when that number is ahead of the running count, and PrintMaisu
                ' jumps to it. For example, PageKiroku(5) = 4 and PrintMaisu = 3 give "- 5", and
                ' PrintMaisu ends this call at 6.
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
                '*** ＩＮＳＡＴＵ３１ 金物一覧表（１枚印刷）の印刷ページ数 +1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
                ' When the hardware list is also printed, Kaidate pages are added on top of
                ' PageKiroku(17).
                W = "- " & PageKiroku(17) + Kaidate + 1
                PrintMaisu = PageKiroku(17) + Kaidate + 1
                '*** ＩＮＳＡＴＵ３２ 平面図（１枚印刷）の開口部フレーム一覧表の印刷ページ数 +1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1
            Else
                ' Otherwise the running count is used. It is offset by the start number only when
                ' there is no cover and the start field holds a positive whole part. For example,
                ' PrintMaisu = 3 and a start field of 10 give "- 12", while a blank or zero field
                ' gives "- 3".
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
            ' The count advances after W is built, so the next page gets the next number.
            PrintMaisu = PrintMaisu + 1
3240:       If Check頁印刷中央下.Checked = True Then

                ' The centred bottom form reads "- n -", while the top-right form keeps "- n".
                W = W & " -"

                ' The bottom number is centred at PLeft + 90 mm at scale 1 and at PLeft + 180 mm
                ' otherwise, with its bottom edge at PTop + 275 mm.
                Dim ms As SizeF = g.MeasureString(W, ft1, 1000, stringFormat)
                If HeimenBairitu = 1 Then
                    TX = PLeft + 90 - ms.Width / 2 : TY = PTop + 275 - ms.Height
                Else
                    TX = PLeft + 180 - ms.Width / 2 : TY = PTop + 275 - ms.Height
                End If
                g.DrawString(W, ft1, Brushes.Black, TX, TY)
            Else
3310:           Dim ms As SizeF = g.MeasureString(W, ft1, 1000, stringFormat)
                ' The top-right number is right-aligned to PLeft + 175 mm at scale 1 and PLeft +
                ' 385 mm otherwise, on the version row.
                If HeimenBairitu = 1 Then
                    TX = PLeft + 175 - ms.Width : TY = PTop - 10
                Else
                    TX = PLeft + 385 - ms.Width : TY = PTop - 10
                End If
                g.DrawString(W, ft1, Brushes.Black, TX, TY)
            End If
        End If
        ft1.Dispose() : penHead1.Dispose() : PBrushHead1.Dispose()
        ' Leaving here keeps the reset block below from running a second time.
        Exit Sub
' The first statement of the routine jumps here, so the watermark markers are cleared before any
' drawing, and then control returns to the top.
L_JUMP2:
3320:   PrintkakuninChk1 = 0 : PrintkakuninChk2 = 0 : PrintkakuninChk3 = 0 : PrintkakuninChk4 = 0 : PrintkakuninChk5 = 0 : PrintkakuninChk6 = 0 : PrintkakuninChk7 = 0 : PrintkakuninChk8 = 0 : PrintkakuninChk9 = 0 : PrintkakuninChk0 = 0 : Siyoban5 = ""
        GoTo L_JUMP1  'ジャンプ
    End Sub
End Class
