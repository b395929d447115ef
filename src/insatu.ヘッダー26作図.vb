' Draws the page header for print job 26 onto a Graphics in millimetres: a version line, the
' applicant line with a diagnosis-stage suffix, a large silver 体験版 watermark when the state in
' PTypeChk is not one of the accepted codes, and an optional page number. PTypeChk is shared state
' that can be re-derived in two ways. One uses a work file plus a running helper process. The
' other reads registry values and calls PasswordCHK25, 26 or 27. Each call first passes through a
' clearing block that zeroes the PrintkakuninChk fields and Siyoban5, and the watermark code sets
' them again only when it draws. PrintMaisu is a page counter carried across calls.
Imports Microsoft.Win32
Imports System.Text
Imports System.Runtime.InteropServices
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The method sets g.PageUnit to millimetres and leaves it that way, so every coordinate below,
    ''' and any drawing the caller does on g afterwards, is in millimetres.
    ''' </summary>
    Private Sub ヘッダー26作図(ByVal g As Graphics)
        Dim LTEMP As String
        Dim DATECHK2 As Date
        Dim p0 As Process
        Dim PEN As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        PEN.Dispose()
        Dim str_color As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        str_color.Dispose()
        Dim F_sgn As Single
        Dim PFONT As Font
        F_sgn = 9
        ' This first font is never drawn with and is disposed at the first font change. It exists
        ' so that each later PFONT.Dispose() has an object to release.
        PFONT = New System.Drawing.Font(InsatuFont, F_sgn, FontStyle.Regular)
        Dim sf As New System.Drawing.StringFormat
        Dim MojiSize As SizeF '文字列の幅と高さ
        Dim Time_Wk2 As String
        Dim bytConvJis() As Byte '文字列用のバイト型変数'レジストリ登録されている文字列をこの変数に格納)
        Dim regkey As RegistryKey
        Dim bytPass() As Byte
        Dim regkeyT As RegistryKey
        Dim bytConvPT() As Byte
        Dim regkeyT2 As RegistryKey

        ' Control jumps to insatu_Clear and comes back to insatu_Start, so the reset of the check
        ' fields and Siyoban5 happens before any drawing on every call.
        GoTo insatu_Clear

insatu_Start:

        g.PageUnit = GraphicsUnit.Millimeter

        ' The margins absorb the printer's hardware offset. PrOffsetX = 3 gives PLeft = 17 and
        ' PrOffsetY = 4 gives PTop = 11, while any offset above 5 falls back to fixed margins of
        ' 15 and 10.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' With the page number at the bottom centre, the whole header and the number move 4 mm to
        ' the left.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If

        ' Val reads only a leading number, so a DATEprint that does not begin with a nonzero
        ' number leaves out the date prefix.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If

        F_sgn = 8
        PFONT.Dispose()
        ' The version line uses the proportional variant of the gothic face only when InsatuFont
        ' is exactly that name. Any other font gets the proportional mincho face. The line is
        ' drawn 10 mm above PTop.
        If InsatuFont = "ＭＳ ゴシック" Then
            PFONT = New System.Drawing.Font("ＭＳ Ｐゴシック", F_sgn, FontStyle.Regular)
        Else
            PFONT = New System.Drawing.Font("ＭＳ Ｐ明朝", F_sgn, FontStyle.Regular)
        End If
        g.DrawString(W, PFONT, Brushes.Black, PLeft, PTop - 10)

        PFONT.Dispose()
        ' The font goes back to the user's InsatuFont at 8 pt for the applicant line, which sits 7
        ' mm above PTop.
        PFONT = New System.Drawing.Font(InsatuFont, F_sgn, FontStyle.Regular)

        ' SindanNaiyoChk 0 to 5 picks the stage suffix. For any other value W still holds the
        ' version text, and that text is what gets drawn on this line.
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
        g.DrawString(W, PFONT, Brushes.Black, PLeft, PTop - 7)

        ' When PTypeChk is already 1 the license state is not re-derived. Otherwise every branch
        ' below ends with PTypeChk set to 1 or to an accepted code, unless a PasswordCHK25 call
        ' changes it.
        If PTypeChk <> 1 Then
            ' If either helper executable sits in the startup folder, the state comes from the
            ' work file and the running processes. Otherwise it comes from registry settings.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                ' The work file is read as three lines: a diagnosis-type label, a value kept in
                ' USBID, and a date. If the file is missing the result is 1. If the third line is
                ' not a date, CDate throws, and nothing here catches it.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    LTEMP = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DATECHK2 = CDate(LineInput(fileNO))
                    FileClose(fileNO)

                    ' The label decides which helper process must be running. DateDiff with "d"
                    ' counts calendar-day boundaries, so Abs < 1 means the same date as Datechk.
                    ' For example, 23:59 against 00:01 the next day gives 1 and the result is 1.
                    If LTEMP = "一般耐震診断" Then
                        ' The loop stops at the first process with the required name, and the GoTo
                        ' serves as its exit. If no such process is found, control falls through
                        ' to PTypeChk = 1.
                        For Each p0 In Process.GetProcesses
                            If p0.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, DATECHK2)) < 1 Then
                                    PTypeChk = 859746220
                                    GoTo ProcChk1_End
                                End If
                                PTypeChk = 1
                                GoTo ProcChk1_End
                            End If
                        Next
                        PTypeChk = 1
ProcChk1_End:
                    ElseIf LTEMP = "精密耐震診断" Then
                        For Each p0 In Process.GetProcesses
                            If p0.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DATECHK2)) < 1 Then
                                    PTypeChk = 859746225
                                    GoTo ProcChk2_End
                                End If
                                PTypeChk = 1
                                GoTo ProcChk2_End
                            End If
                        Next
                        PTypeChk = 1
ProcChk2_End:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Me.Close() does not return from this method, so the decoding below still runs
                ' even when the stored value is empty.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If

                ' The stored values are Base64 of UTF-8 text. A value that is not valid Base64
                ' makes FromBase64String throw a FormatException. PASSWORD3 is decoded only when
                ' it is non-empty.
                bytConvJis = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = Encoding.UTF8.GetString(bytConvJis)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")

                If PASSWORD3 = "" Then
                Else
                    bytConvJis = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = Encoding.UTF8.GetString(bytConvJis)
                End If

                ' Time_PASSWORD(0) is assembled from the settings Ktsc01 to Ktsc04 in that order.
                ' Only a value exactly four characters long contributes its Mid(value, TegWbb,
                ' TegWbb) slice, and any other value adds nothing.
                Time_PASSWORD(0) = ""
                Time_Wk2 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(Time_Wk2) = 4 Then
                    Time_PASSWORD(0) = Mid(Time_Wk2, TegWbb, TegWbb)
                End If
                Time_Wk2 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(Time_Wk2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_Wk2, TegWbb, TegWbb)
                End If
                Time_Wk2 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(Time_Wk2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_Wk2, TegWbb, TegWbb)
                End If
                Time_Wk2 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(Time_Wk2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_Wk2, TegWbb, TegWbb)
                End If

                ' Time_PASSWORD(3) is built the same way from ProNo01 to ProNo04 under the
                ' current-user subkey abkTaPw. A missing subkey or a missing value leaves its part
                ' empty, because Len of Nothing is 0.
                Time_PASSWORD(3) = ""
                regkey = Registry.CurrentUser
                regkey = regkey.OpenSubKey(abkTaPw)
                If regkey Is Nothing Then
                Else
                    Time_Wk2 = regkey.GetValue("ProNo01")
                    If Len(Time_Wk2) = 4 Then
                        Time_PASSWORD(3) = Mid(Time_Wk2, TegWbb, TegWbb)
                    End If
                    Time_Wk2 = regkey.GetValue("ProNo02")
                    If Len(Time_Wk2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_Wk2, TegWbb, TegWbb)
                    End If
                    Time_Wk2 = regkey.GetValue("ProNo03")
                    If Len(Time_Wk2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_Wk2, TegWbb, TegWbb)
                    End If
                    Time_Wk2 = regkey.GetValue("ProNo04")
                    If Len(Time_Wk2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_Wk2, TegWbb, TegWbb)
                    End If
                End If

                ' PTypeChk starts at 1, and PasswordCHK25 runs only when the decoded PASSWORD1 is
                ' non-empty, after all the fields above have been filled.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK25()
                End If
            End If
        End If

        ' A scale of exactly 1.4 selects the layout whose watermark is centred at 205 mm and shows
        ' the word twice per row. Any other scale uses the 105 mm layout further down.
        If HeimenBairitu = 1.4 Then
            ' In VB, And binds tighter than Or. So 859746225 or 759746315 pass on their own, while
            ' 859746220 or 759746300 pass only together with TaiShindan = 1.
            If (PTypeChk = 859746225) Or (PTypeChk = 759746315) Or ((PTypeChk = 859746220) Or (PTypeChk = 759746300)) And (TaiShindan = 1) Then
                ' An already accepted code is re-derived once more, this time through
                ' PasswordCHK26 on the registry path. A code that was not accepted goes straight
                ' to the watermark in the Else branch.
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        LTEMP = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        DATECHK2 = CDate(LineInput(fileNO))
                        FileClose(fileNO)

                        If LTEMP = "一般耐震診断" Then
                            For Each p0 In Process.GetProcesses
                                If p0.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, DATECHK2)) < 1 Then
                                        PTypeChk = 859746220
                                        GoTo ProcChk3_End
                                    End If
                                    PTypeChk = 1
                                    GoTo ProcChk3_End
                                End If
                            Next
                            PTypeChk = 1
ProcChk3_End:
                        ElseIf LTEMP = "精密耐震診断" Then
                            For Each p0 In Process.GetProcesses
                                If p0.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, DATECHK2)) < 1 Then
                                        PTypeChk = 859746225
                                        GoTo ProcChk4_End
                                    End If
                                    PTypeChk = 1
                                    GoTo ProcChk4_End
                                End If
                            Next
                            PTypeChk = 1
ProcChk4_End:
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

                    bytPass = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = Encoding.UTF8.GetString(bytPass)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")

                    If PASSWORD3 = "" Then
                    Else
                        bytPass = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = Encoding.UTF8.GetString(bytPass)
                    End If

                    Time_PASSWORD(0) = ""
                    Time_Wk2 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(Time_Wk2) = 4 Then
                        Time_PASSWORD(0) = Mid(Time_Wk2, TegWbb, TegWbb)
                    End If
                    Time_Wk2 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(Time_Wk2) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_Wk2, TegWbb, TegWbb)
                    End If
                    Time_Wk2 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(Time_Wk2) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_Wk2, TegWbb, TegWbb)
                    End If
                    Time_Wk2 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(Time_Wk2) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_Wk2, TegWbb, TegWbb)
                    End If

                    Time_PASSWORD(3) = ""
                    regkeyT = Registry.CurrentUser
                    regkeyT = regkeyT.OpenSubKey(abkTaPw)
                    If regkeyT Is Nothing Then
                    Else
                        Time_Wk2 = regkeyT.GetValue("ProNo01")
                        If Len(Time_Wk2) = 4 Then
                            Time_PASSWORD(3) = Mid(Time_Wk2, TegWbb, TegWbb)
                        End If
                        Time_Wk2 = regkeyT.GetValue("ProNo02")
                        If Len(Time_Wk2) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_Wk2, TegWbb, TegWbb)
                        End If
                        Time_Wk2 = regkeyT.GetValue("ProNo03")
                        If Len(Time_Wk2) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_Wk2, TegWbb, TegWbb)
                        End If
                        Time_Wk2 = regkeyT.GetValue("ProNo04")
                        If Len(Time_Wk2) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_Wk2, TegWbb, TegWbb)
                        End If
                    End If

                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK26()
                    End If
                End If

                ' If the re-derived code still passes the same test, the jump to Find_Taiken3
                ' skips the watermark and goes straight to the page number.
                If (PTypeChk = 859746225) Or (PTypeChk = 759746315) Or ((PTypeChk = 859746220) Or (PTypeChk = 759746300)) And (TaiShindan = 1) Then
                    GoTo Find_Taiken3
                End If
                ' The text is 72 pt bold and measured with a 5000 width limit, so it does not
                ' wrap. Each copy is centred on x = 205 and on y = PTop + 40, 90, 140, 190 and
                ' 240. For example, a measured width of 300 gives a left edge at 55.
                F_sgn = 72
                PFONT.Dispose()
                PFONT = New System.Drawing.Font("ＭＳ ゴシック", F_sgn, FontStyle.Bold)
                W = "体験版　　　体験版"
                MojiSize = g.MeasureString(W, PFONT, 5000, sf) '文字列の幅と高さを取得

                g.DrawString(W, PFONT, Brushes.Silver, 205 - (MojiSize.Width / 2), PTop + 40 - (MojiSize.Height / 2))
                g.DrawString(W, PFONT, Brushes.Silver, 205 - (MojiSize.Width / 2), PTop + 90 - (MojiSize.Height / 2))
                ' Siyoban5 holds the watermark text only on pages that draw it. Otherwise it stays
                ' empty from the clearing block.
                Siyoban5 = W
                g.DrawString(W, PFONT, Brushes.Silver, 205 - (MojiSize.Width / 2), PTop + 140 - (MojiSize.Height / 2))
                g.DrawString(W, PFONT, Brushes.Silver, 205 - (MojiSize.Width / 2), PTop + 190 - (MojiSize.Height / 2))
                g.DrawString(W, PFONT, Brushes.Silver, 205 - (MojiSize.Width / 2), PTop + 240 - (MojiSize.Height / 2))
                ' These fixed values are stored whenever the watermark is drawn. When it is
                ' skipped, all ten fields remain 0 from insatu_Clear.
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
            Else
                ' The code was not accepted before the re-check, so the watermark is drawn without
                ' re-deriving PTypeChk.
                F_sgn = 72
                PFONT.Dispose()
                PFONT = New System.Drawing.Font("ＭＳ ゴシック", F_sgn, FontStyle.Bold)
                W = "体験版　　　体験版"
                MojiSize = g.MeasureString(W, PFONT, 5000, sf) '文字列の幅と高さを取得

                g.DrawString(W, PFONT, Brushes.Silver, 205 - (MojiSize.Width / 2), PTop + 40 - (MojiSize.Height / 2))
                g.DrawString(W, PFONT, Brushes.Silver, 205 - (MojiSize.Width / 2), PTop + 90 - (MojiSize.Height / 2))
                g.DrawString(W, PFONT, Brushes.Silver, 205 - (MojiSize.Width / 2), PTop + 140 - (MojiSize.Height / 2))
                Siyoban5 = W
                g.DrawString(W, PFONT, Brushes.Silver, 205 - (MojiSize.Width / 2), PTop + 190 - (MojiSize.Height / 2))
                g.DrawString(W, PFONT, Brushes.Silver, 205 - (MojiSize.Width / 2), PTop + 240 - (MojiSize.Height / 2))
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
        ElseIf (PTypeChk = 859746225) Or (PTypeChk = 759746315) Or ((PTypeChk = 859746220) Or (PTypeChk = 759746300)) And (TaiShindan = 1) Then
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    LTEMP = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DATECHK2 = CDate(LineInput(fileNO))
                    FileClose(fileNO)

                    If LTEMP = "一般耐震診断" Then
                        For Each p0 In Process.GetProcesses
                            If p0.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, DATECHK2)) < 1 Then
                                    PTypeChk = 859746220
                                    GoTo ProcChk5_End
                                End If
                                PTypeChk = 1
                                GoTo ProcChk5_End
                            End If
                        Next
                        PTypeChk = 1
ProcChk5_End:
                    ElseIf LTEMP = "精密耐震診断" Then
                        For Each p0 In Process.GetProcesses
                            If p0.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DATECHK2)) < 1 Then
                                    PTypeChk = 859746225
                                    GoTo ProcChk6_End
                                End If
                                PTypeChk = 1
                                GoTo ProcChk6_End
                            End If
                        Next
                        PTypeChk = 1
ProcChk6_End:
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

                bytConvPT = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = Encoding.UTF8.GetString(bytConvPT)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")

                If PASSWORD3 = "" Then
                Else
                    bytConvPT = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = Encoding.UTF8.GetString(bytConvPT)
                End If

                Time_PASSWORD(0) = ""
                Time_Wk2 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(Time_Wk2) = 4 Then
                    Time_PASSWORD(0) = Mid(Time_Wk2, TegWbb, TegWbb)
                End If
                Time_Wk2 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(Time_Wk2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_Wk2, TegWbb, TegWbb)
                End If
                Time_Wk2 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(Time_Wk2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_Wk2, TegWbb, TegWbb)
                End If
                Time_Wk2 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(Time_Wk2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Time_Wk2, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                regkeyT2 = Registry.CurrentUser
                regkeyT2 = regkeyT2.OpenSubKey(abkTaPw)
                If regkeyT2 Is Nothing Then
                Else
                    Time_Wk2 = regkeyT2.GetValue("ProNo01")
                    If Len(Time_Wk2) = 4 Then
                        Time_PASSWORD(3) = Mid(Time_Wk2, TegWbb, TegWbb)
                    End If
                    Time_Wk2 = regkeyT2.GetValue("ProNo02")
                    If Len(Time_Wk2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_Wk2, TegWbb, TegWbb)
                    End If
                    Time_Wk2 = regkeyT2.GetValue("ProNo03")
                    If Len(Time_Wk2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_Wk2, TegWbb, TegWbb)
                    End If
                    Time_Wk2 = regkeyT2.GetValue("ProNo04")
                    If Len(Time_Wk2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Time_Wk2, TegWbb, TegWbb)
                    End If
                End If

                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK27()
                End If
            End If

            ' Passing the test after the re-check skips the single-word watermark.
            If (PTypeChk = 859746225) Or (PTypeChk = 759746315) Or ((PTypeChk = 859746220) Or (PTypeChk = 759746300)) And (TaiShindan = 1) Then
                GoTo Find_Taiken3
            End If
            F_sgn = 72
            PFONT.Dispose()
            PFONT = New System.Drawing.Font("ＭＳ ゴシック", F_sgn, FontStyle.Bold)
            W = "体験版"
            MojiSize = g.MeasureString(W, PFONT, 5000, sf) '文字列の幅と高さを取得

            g.DrawString(W, PFONT, Brushes.Silver, 105 - (MojiSize.Width / 2), PTop + 40 - (MojiSize.Height / 2))
            Siyoban5 = W
            g.DrawString(W, PFONT, Brushes.Silver, 105 - (MojiSize.Width / 2), PTop + 90 - (MojiSize.Height / 2))
            g.DrawString(W, PFONT, Brushes.Silver, 105 - (MojiSize.Width / 2), PTop + 140 - (MojiSize.Height / 2))
            g.DrawString(W, PFONT, Brushes.Silver, 105 - (MojiSize.Width / 2), PTop + 190 - (MojiSize.Height / 2))
            g.DrawString(W, PFONT, Brushes.Silver, 105 - (MojiSize.Width / 2), PTop + 240 - (MojiSize.Height / 2))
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
        Else
            ' This path has no accepted code, so it draws the same single-word watermark straight
            ' away and sets the same field values.
            F_sgn = 72
            PFONT.Dispose()
            PFONT = New System.Drawing.Font("ＭＳ ゴシック", F_sgn, FontStyle.Bold)
            W = "体験版"
            MojiSize = g.MeasureString(W, PFONT, 5000, sf) '文字列の幅と高さを取得

            g.DrawString(W, PFONT, Brushes.Silver, 105 - (MojiSize.Width / 2), PTop + 40 - (MojiSize.Height / 2))
            g.DrawString(W, PFONT, Brushes.Silver, 105 - (MojiSize.Width / 2), PTop + 90 - (MojiSize.Height / 2))
            Siyoban5 = W
            g.DrawString(W, PFONT, Brushes.Silver, 105 - (MojiSize.Width / 2), PTop + 140 - (MojiSize.Height / 2))
            g.DrawString(W, PFONT, Brushes.Silver, 105 - (MojiSize.Width / 2), PTop + 190 - (MojiSize.Height / 2))
            g.DrawString(W, PFONT, Brushes.Silver, 105 - (MojiSize.Width / 2), PTop + 240 - (MojiSize.Height / 2))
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
' All paths meet here. The page number is drawn only while page printing is checked.
Find_Taiken3:
        F_sgn = 10.5
        PFONT.Dispose()
        PFONT = New System.Drawing.Font(InsatuFont, F_sgn, FontStyle.Regular)
        If Checkページ印刷.Checked = True Then 'ページ印刷中なら
            ' For job 31 with the floor plan, or job 32 with the hardware plan, the number jumps
            ' to the recorded end page when that page is ahead of the counter. For example,
            ' PageKiroku(5) = 7 with PrintMaisu = 5 prints "- 8", sets the counter to 8, and it
            ' then advances to 9.
            If (INSATUNO = 31 And Check平面図.Checked = True) And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(5) + 1 '計算書の終了のページ番号
                PrintMaisu = PageKiroku(5) + 1
            ElseIf (INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True) And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + Kaidate + 1 '部材一覧印刷の終了のページ番号
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf (INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True) And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + 1 '部材一覧印刷の終了のページ番号
                PrintMaisu = PageKiroku(17) + 1


            ElseIf Check表紙.Checked = True Then
                W = "- " & PrintMaisu

            Else
                ' Otherwise a positive start number offsets the counter. Start 10 with PrintMaisu
                ' = 3 prints "- 12". A start of zero or less, or text that is not a number, leaves
                ' the counter unchanged.
                If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                    W = "- " & PrintMaisu
                Else
                    W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                End If
            End If


            ' The counter advances once for every numbered page, whichever branch produced W.
            PrintMaisu = PrintMaisu + 1

            ' At the bottom centre the number gets a closing dash and is centred on PLeft + 90, or
            ' on PLeft + 180 when the scale is not 1, with its bottom edge at PTop + 275.
            If Check頁印刷中央下.Checked = True Then
                W = W + " -"
                '文字列の幅と高さを取得
                MojiSize = g.MeasureString(W, PFONT, 1000, sf)
                If HeimenBairitu = 1 Then
                    g.DrawString(W, PFONT, Brushes.Black, PLeft + 90 - (MojiSize.Width / 2), PTop + 275 - MojiSize.Height)
                Else
                    g.DrawString(W, PFONT, Brushes.Black, PLeft + 180 - (MojiSize.Width / 2), PTop + 275 - MojiSize.Height)
                End If
            Else
                '文字列の幅と高さを取得
                MojiSize = g.MeasureString(W, PFONT, 1000, sf)
                If HeimenBairitu = 1 Then
                    g.DrawString(W, PFONT, Brushes.Black, PLeft + 175 - MojiSize.Width, PTop - 10)
                Else
                    g.DrawString(W, PFONT, Brushes.Black, PLeft + 385 - MojiSize.Width, PTop - 10)
                End If
            End If
        End If
        PFONT.Dispose()
        Exit Sub

' This block is reached only by the jump at the start. It clears the shared check fields and
' Siyoban5 and then returns to drawing.
insatu_Clear:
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
        GoTo insatu_Start
    End Sub
End Class
