' Draws the A4 header on one print page, working in millimetres. It writes a version or date line
' and an applicant line near the top-left corner. It then decides a license state in the shared
' PTypeChk field and, unless that state passes, stamps a large silver trial watermark down the
' page. Last, it can print a page number taken from the shared PrintMaisu counter and advance that
' counter. Control first jumps to PRINTSTART, which clears the ten PrintkakuninChk fields and
' Siyoban5, then returns to PRINTHEAD, so only a watermark branch leaves those fields set after
' the call.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft
Imports VB = Microsoft.VisualBasic
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' g must be the page Graphics. Its PageUnit is switched to millimetres below and stays so, so
    ''' any drawing done on g after this call also uses millimetres.
    ''' </summary>
    Private Sub ヘッダー25作図(ByVal g As Graphics)

        '---------------------------------------------------------------------------
        '   ヘッダー情報の設定(A４縦書き用)
        '---------------------------------------------------------------------------
        Dim StrBuff As String

        ' Holds the date read from the third line of the work file. It is compared in whole days
        ' with Datechk.
        Dim WWW As Date

        Dim Font10 As System.Drawing.Font
        Dim FontPoint As Single
        Dim myBrush1 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim pi As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' This 9 pt font is disposed and replaced at the first PRINTHEAD step, before any text is
        ' drawn with it.
        FontPoint = 9
        Font10 = New Font(InsatuFont, FontPoint, FontStyle.Regular)

        Dim px, py As Single
        Dim sf As New StringFormat
        ' The reset block sits after Exit Sub, so this jump runs it first. That block then jumps
        ' back to PRINTHEAD.
        GoTo PRINTSTART

PRINTHEAD:
        ' One process variable is shared by all six process-scan loops below.
        Dim Pr As Process
        g.PageUnit = GraphicsUnit.Millimeter    'ページ単位をﾐﾘﾒｰﾄﾙに変更
        ' The margin gets smaller as the offset grows, up to 5. For example, an offset of 4 gives
        ' PLeft 16, and an offset of 5 gives 15, which matches the fixed value used above 5. So
        ' the two branches meet at 5.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' Same rule for the top margin. An offset of 5 gives 15 − 5 = 10, equal to the fixed value
        ' used in the else branch.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' When the page number goes at the bottom centre, the whole header shifts 4 mm left, for
        ' example PLeft 15 becomes 11.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If
        ' Val returns 0 for an empty or non-numeric DATEprint, and then the date prefix is left
        ' out.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If
        ' The 8 pt header line uses the proportional version of the chosen family. The gothic
        ' setting maps to P gothic, and every other InsatuFont maps to P mincho.
        FontPoint = 8
        Font10.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            Font10 = New Font("ＭＳ Ｐゴシック", FontPoint, FontStyle.Regular)
        Else
            Font10 = New Font("ＭＳ Ｐ明朝", FontPoint, FontStyle.Regular)
        End If

        px = PLeft
        py = PTop - 10
        g.DrawString(W, Font10, Brushes.Black, px, py)  ' 文字を描画する

        '印刷方向下側に文字を入れる
        Font10.Dispose()
        ' The applicant line goes back to InsatuFont itself, keeping the 8 pt size.
        Font10 = New Font(InsatuFont, FontPoint, FontStyle.Regular)
        ' Values 0 to 5 of SindanNaiyoChk each pick a wording after the applicant name from
        ' EhimeSyosiki(3). Value 0 has no suffix, and the others add a stage label.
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
        px = PLeft
        py = PTop - 7
        g.DrawString(W, Font10, Brushes.Black, px, py)  ' 文字を描画する

        '----------在庫ＣＨＥＣＫ開始-------------------------
        If PTypeChk <> 1 Then
            ' Whether either helper executable exists next to the application decides the path. If
            ' one exists, the check uses the work file and a running process; if neither exists,
            ' it uses the stored settings and registry values.
            If Dir(Application.StartupPath + "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath + "\Ta5HspCk1.exe") <> "" Then
                ' A missing work file counts as a failure and sets state 1.
                If Dir(TempPath + "Ta5work.DAT") <> "" Then
                    ' The file is read as three lines in fixed order: kind text, USBID (kept in
                    ' the shared field), and a date. A short file or a non-date third line makes
                    ' LineInput or CDate throw.
                    fileNO = FreeFile()
                    'USBを調べる
                    FileOpen(fileNO, TempPath + "Ta5work.DAT", OpenMode.Input)
                    StrBuff = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    WWW = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    ' The kind text selects which helper process must be running. The first kind
                    ' needs Ta5HspCk1, and the second needs Ta5HspCk2. Any other text sets state
                    ' 1.
                    If StrBuff = "一般耐震診断" Then
                        For Each Pr In System.Diagnostics.Process.GetProcesses()
                            If Pr.ProcessName = "Ta5HspCk1" Then
                                '有効期限チェック開始()--------------------------------
                                If Math.Abs(DateDiff("d", Datechk, WWW)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                '有効期限チェック終了()------------------------------
                                GoTo End_Check
                            End If
                        Next Pr
                        ' This line is reached only when no matching process was found. A match
                        ' jumps past it to the label.
                        PTypeChk = 1
End_Check:
                    ElseIf StrBuff = "精密耐震診断" Then
                        For Each Pr In System.Diagnostics.Process.GetProcesses()
                            If Pr.ProcessName = "Ta5HspCk2" Then
                                '有効期限チェック開始()--------------------------------
                                If Math.Abs(DateDiff("d", Datechk, WWW)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                '有効期限チェック終了()------------------------------
                                GoTo End_Check2
                            End If
                        Next Pr
                        PTypeChk = 1
End_Check2:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Settings path. The stored value is Base64 text decoded as UTF-8. If it is empty,
                ' Me.Close is called but execution goes on. The empty string decodes to an empty
                ' string, so the password routine below is skipped and the state stays 1.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim myBytes() As Byte = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(myBytes)
                ' The second stored value is optional. When it is empty it stays empty, and it is
                ' decoded only when present.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then
                Else
                    Dim myBytes3() As Byte = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(myBytes3)
                End If
                ' Builds Time_PASSWORD(0) from settings Ktsc01 to Ktsc04 in order. A value adds a
                ' Mid slice, with start and length both TegWbb, only when it is exactly 4
                ' characters long. Other values add nothing.
                Time_PASSWORD(0) = ""
                StrBuff = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(StrBuff) = 4 Then
                    Time_PASSWORD(0) = Mid(StrBuff, TegWbb, TegWbb)
                End If
                StrBuff = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(StrBuff) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(StrBuff, TegWbb, TegWbb)
                End If
                StrBuff = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(StrBuff) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(StrBuff, TegWbb, TegWbb)
                End If
                StrBuff = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(StrBuff) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(StrBuff, TegWbb, TegWbb)
                End If
                ' Builds Time_PASSWORD(3) the same way from ProNo01 to ProNo04 under the
                ' current-user subkey abkTaPw. If the key is missing, the result stays empty. A
                ' missing value comes back as Nothing, Len gives 0, and that value is skipped.
                Time_PASSWORD(3) = ""
                Dim regkey As Microsoft.Win32.RegistryKey
                regkey = Microsoft.Win32.Registry.CurrentUser
                regkey = regkey.OpenSubKey(abkTaPw)
                If regkey Is Nothing Then
                Else
                    StrBuff = regkey.GetValue("ProNo01")
                    If Len(StrBuff) = 4 Then
                        Time_PASSWORD(3) = Mid(StrBuff, TegWbb, TegWbb)
                    End If
                    StrBuff = regkey.GetValue("ProNo02")
                    If Len(StrBuff) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(StrBuff, TegWbb, TegWbb)
                    End If
                    StrBuff = regkey.GetValue("ProNo03")
                    If Len(StrBuff) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(StrBuff, TegWbb, TegWbb)
                    End If
                    StrBuff = regkey.GetValue("ProNo04")
                    If Len(StrBuff) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(StrBuff, TegWbb, TegWbb)
                    End If
                End If
                ' State 1 is the default result, so it stands unless PasswordCHK22 sets something
                ' else.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK22()
                End If
            End If
        End If
        ' A ratio of exactly 1.4 selects the wide layout, with the watermark centred at x = 205
        ' mm. Any other ratio uses the narrow layout centred at x = 105 mm.
        If HeimenBairitu = 1.4 Then  'A４に変更
            ' Two state values always pass this test. The two others pass only when TaiShindan is
            ' 1. A passing state is checked again here, and a failing one goes straight to the
            ' watermark in the outer Else.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                If Dir(Application.StartupPath + "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath + "\Ta5HspCk1.exe") <> "" Then
                    If Dir(TempPath + "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        'USBを調べる
                        FileOpen(fileNO, TempPath + "Ta5work.DAT", OpenMode.Input)
                        StrBuff = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        WWW = CDate(LineInput(fileNO))
                        FileClose(fileNO)
                        If StrBuff = "一般耐震診断" Then
                            For Each Pr In System.Diagnostics.Process.GetProcesses()
                                If Pr.ProcessName = "Ta5HspCk1" Then
                                    '有効期限チェック開始()--------------------------------
                                    If Math.Abs(DateDiff("d", Datechk, WWW)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    '有効期限チェック終了()------------------------------
                                    GoTo End_Check3
                                End If
                            Next Pr
                            PTypeChk = 1
End_Check3:
                        ElseIf StrBuff = "精密耐震診断" Then
                            For Each Pr In System.Diagnostics.Process.GetProcesses()
                                If Pr.ProcessName = "Ta5HspCk2" Then
                                    '有効期限チェック開始()--------------------------------
                                    If Math.Abs(DateDiff("d", Datechk, WWW)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    '有効期限チェック終了()------------------------------
                                    GoTo End_Check4
                                End If
                            Next Pr
                            PTypeChk = 1
End_Check4:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' Same settings-path check as above, ending in PasswordCHK23 instead.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim myBytes() As Byte = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(myBytes)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                    If PASSWORD3 = "" Then
                    Else
                        Dim myBytes3() As Byte = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(myBytes3)

                    End If
                    Time_PASSWORD(0) = ""
                    StrBuff = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(StrBuff) = 4 Then
                        Time_PASSWORD(0) = Mid(StrBuff, TegWbb, TegWbb)
                    End If
                    StrBuff = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(StrBuff) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(StrBuff, TegWbb, TegWbb)
                    End If
                    StrBuff = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(StrBuff) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(StrBuff, TegWbb, TegWbb)
                    End If
                    StrBuff = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(StrBuff) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(StrBuff, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""
                    Dim regkey As Microsoft.Win32.RegistryKey
                    regkey = Microsoft.Win32.Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abkTaPw)
                    If regkey Is Nothing Then
                    Else
                        StrBuff = regkey.GetValue("ProNo01")
                        If Len(StrBuff) = 4 Then
                            Time_PASSWORD(3) = Mid(StrBuff, TegWbb, TegWbb)
                        End If
                        StrBuff = regkey.GetValue("ProNo02")
                        If Len(StrBuff) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(StrBuff, TegWbb, TegWbb)
                        End If
                        StrBuff = regkey.GetValue("ProNo03")
                        If Len(StrBuff) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(StrBuff, TegWbb, TegWbb)
                        End If
                        StrBuff = regkey.GetValue("ProNo04")
                        If Len(StrBuff) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(StrBuff, TegWbb, TegWbb)
                        End If
                    End If
                    ' Resets the state to 1 again, so a stale passing state cannot survive an
                    ' empty stored password.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK23()
                    End If
                End If
                ' The state is re-tested after the recheck. A pass draws nothing, and a failure
                ' draws the wide watermark.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                Else
                    ' The watermark is 72 pt bold gothic, drawn in silver so it shows behind the
                    ' page content.
                    FontPoint = 72
                    Font10.Dispose()
                    Font10 = New Font("ＭＳ ゴシック", FontPoint, FontStyle.Bold)
                    W = "体験版　　　体験版"
                    ' The text is measured in millimetres because of the page unit set above.
                    ' Layout width 5000 keeps the line from wrapping.
                    Dim stringSize As SizeF = g.MeasureString(W, Font10, 5000, sf)

                    ' Centres the text horizontally on x = 205. For example, a measured width of
                    ' 150 mm gives px = 130.
                    px = 205 - stringSize.Width / 2
                    ' Five copies are centred on rows at PTop + 40, 90, 140, 190 and 240, 50 mm
                    ' apart. With PTop 10 the centres fall at 50 through 250 mm.
                    py = (PTop + 40) - (stringSize.Height / 2)
                    g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                    px = 205 - stringSize.Width / 2
                    py = (PTop + 90) - (stringSize.Height / 2)
                    g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                    ' Siyoban5 is non-empty after this call only when a watermark was drawn,
                    ' because PRINTSTART clears it first.
                    Siyoban5 = W
                    px = 205 - stringSize.Width / 2
                    py = (PTop + 140) - (stringSize.Height / 2)
                    g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                    px = 205 - stringSize.Width / 2
                    py = (PTop + 190) - (stringSize.Height / 2)
                    g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                    px = 205 - stringSize.Width / 2
                    py = (PTop + 240) - (stringSize.Height / 2)
                    g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                    '計算書位置調整
                    PrintkakuninChk5 = 12
                    ' These fixed non-zero values are set only in watermark branches. Otherwise
                    ' all ten stay at the zero set at PRINTSTART.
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
                ' Reached when the state failed the first test, so the wide watermark is drawn
                ' with no recheck.
                FontPoint = 72
                Font10.Dispose()
                Font10 = New Font("ＭＳ ゴシック", FontPoint, FontStyle.Bold)
                W = "体験版　　　体験版"
                Dim stringSize As SizeF = g.MeasureString(W, Font10, 5000, sf)

                px = 205 - stringSize.Width / 2
                py = (PTop + 40) - (stringSize.Height / 2)
                g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                px = 205 - stringSize.Width / 2
                py = (PTop + 90) - (stringSize.Height / 2)
                g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                px = 205 - stringSize.Width / 2
                py = (PTop + 140) - (stringSize.Height / 2)
                g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                Siyoban5 = W
                px = 205 - stringSize.Width / 2
                py = (PTop + 190) - (stringSize.Height / 2)
                g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                px = 205 - stringSize.Width / 2
                py = (PTop + 240) - (stringSize.Height / 2)
                g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                '計算書位置調整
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
            ' Narrow layout. The flow matches the wide branch, with PasswordCHK24 and a
            ' single-word watermark.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                If Dir(Application.StartupPath + "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath + "\Ta5HspCk1.exe") <> "" Then
                    If Dir(TempPath + "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        'USBを調べる
                        FileOpen(fileNO, TempPath + "Ta5work.DAT", OpenMode.Input)
                        StrBuff = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        WWW = CDate(LineInput(fileNO))
                        FileClose(fileNO)
                        If StrBuff = "一般耐震診断" Then
                            For Each Pr In System.Diagnostics.Process.GetProcesses()
                                If Pr.ProcessName = "Ta5HspCk1" Then
                                    '有効期限チェック開始()--------------------------------
                                    If Math.Abs(DateDiff("d", Datechk, WWW)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    '有効期限チェック終了()------------------------------
                                    GoTo End_Check5
                                End If
                            Next Pr
                            PTypeChk = 1
End_Check5:
                        ElseIf StrBuff = "精密耐震診断" Then
                            For Each Pr In System.Diagnostics.Process.GetProcesses()
                                If Pr.ProcessName = "Ta5HspCk2" Then
                                    '有効期限チェック開始()--------------------------------
                                    If Math.Abs(DateDiff("d", Datechk, WWW)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    '有効期限チェック終了()------------------------------
                                    GoTo End_Check6
                                End If
                            Next Pr
                            PTypeChk = 1
End_Check6:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' Same settings-path check as the other two branches, ending in PasswordCHK24.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim myBytes() As Byte = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(myBytes)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                    If PASSWORD3 = "" Then
                    Else
                        Dim myBytes3() As Byte = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(myBytes3)
                    End If
                    Time_PASSWORD(0) = ""
                    StrBuff = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(StrBuff) = 4 Then
                        Time_PASSWORD(0) = Mid(StrBuff, TegWbb, TegWbb)
                    End If
                    StrBuff = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(StrBuff) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(StrBuff, TegWbb, TegWbb)
                    End If
                    StrBuff = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(StrBuff) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(StrBuff, TegWbb, TegWbb)
                    End If
                    StrBuff = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(StrBuff) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(StrBuff, TegWbb, TegWbb)
                    End If
                    Time_PASSWORD(3) = ""
                    Dim regkey As Microsoft.Win32.RegistryKey
                    regkey = Microsoft.Win32.Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abkTaPw)
                    If regkey Is Nothing Then
                    Else
                        StrBuff = regkey.GetValue("ProNo01")
                        If Len(StrBuff) = 4 Then
                            Time_PASSWORD(3) = Mid(StrBuff, TegWbb, TegWbb)
                        End If
                        StrBuff = regkey.GetValue("ProNo02")
                        If Len(StrBuff) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(StrBuff, TegWbb, TegWbb)
                        End If
                        StrBuff = regkey.GetValue("ProNo03")
                        If Len(StrBuff) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(StrBuff, TegWbb, TegWbb)
                        End If
                        StrBuff = regkey.GetValue("ProNo04")
                        If Len(StrBuff) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(StrBuff, TegWbb, TegWbb)
                        End If
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK24()
                    End If
                End If
                ' Re-test after the recheck, as in the wide layout.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                Else
                    FontPoint = 72
                    Font10.Dispose()
                    Font10 = New Font("ＭＳ ゴシック", FontPoint, FontStyle.Bold)
                    W = "体験版"
                    Dim stringSize As SizeF = g.MeasureString(W, Font10, 5000, sf)
                    ' Centres the text on x = 105. For example, a width of 60 mm gives px = 75.
                    px = 105 - stringSize.Width / 2
                    py = (PTop + 40) - (stringSize.Height / 2)
                    g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                    Siyoban5 = W
                    px = 105 - stringSize.Width / 2
                    py = (PTop + 90) - (stringSize.Height / 2)
                    g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                    px = 105 - stringSize.Width / 2
                    py = (PTop + 140) - (stringSize.Height / 2)
                    g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                    px = 105 - stringSize.Width / 2
                    py = (PTop + 190) - (stringSize.Height / 2)
                    g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                    px = 105 - stringSize.Width / 2
                    py = (PTop + 240) - (stringSize.Height / 2)
                    g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                    '計算書位置調整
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
                ' Reached when the state failed the first test, so the narrow watermark is drawn
                ' with no recheck.
                FontPoint = 72
                Font10.Dispose()
                Font10 = New Font("ＭＳ ゴシック", FontPoint, FontStyle.Bold)
                W = "体験版"
                Dim stringSize As SizeF = g.MeasureString(W, Font10, 5000, sf)
                px = 105 - stringSize.Width / 2
                py = (PTop + 40) - (stringSize.Height / 2)
                g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                px = 105 - stringSize.Width / 2
                py = (PTop + 90) - (stringSize.Height / 2)
                g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                Siyoban5 = W
                px = 105 - stringSize.Width / 2
                py = (PTop + 140) - (stringSize.Height / 2)
                g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                px = 105 - stringSize.Width / 2
                py = (PTop + 190) - (stringSize.Height / 2)
                g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                px = 105 - stringSize.Width / 2
                py = (PTop + 240) - (stringSize.Height / 2)
                g.DrawString(W, Font10, Brushes.Silver, px, py)  ' 文字を描画する
                '計算書位置調整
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
        ' The page number uses InsatuFont at 10.5 pt.
        FontPoint = 10.5
        Font10.Dispose()
        Font10 = New Font(InsatuFont, FontPoint, FontStyle.Regular)
        ' No page number is drawn, and PrintMaisu is not advanced, unless this box is checked.
        If Checkページ印刷.Checked = True Then
            ' For print job 31 with the plan box checked, the number jumps to PageKiroku(5) + 1,
            ' but only when that is greater than the counter, so numbers never go back. For
            ' example, PageKiroku(5) = 7 and PrintMaisu = 5 prints "- 8". The counter becomes 8,
            ' then 9 after the increment below.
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
                ' With a cover page the raw counter is printed. Otherwise a positive start number
                ' shifts it. For example, a start of 10 with PrintMaisu 1 prints "- 10", and a
                ' start of 0 or less prints the raw counter.
                If Check表紙.Checked = True Then
                    W = "- " & PrintMaisu
                Else
                    If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                        W = "- " & PrintMaisu
                    Else
                        W = "- " & (PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1)
                    End If
                End If
            End If
            ' The counter advances by one on each call that prints a number, whichever branch
            ' chose the text.
            PrintMaisu = PrintMaisu + 1
            ' Bottom-centre style wraps the number as "- n -" and centres it on PLeft + 90, or
            ' PLeft + 180 for a ratio other than 1. Its bottom edge sits at PTop + 275.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                Dim stringSize As SizeF = g.MeasureString(W, Font10, 1000, sf)
                If HeimenBairitu = 1 Then
                    px = PLeft + 90 - (stringSize.Width / 2)
                Else
                    px = PLeft + 180 - (stringSize.Width / 2)
                End If
                py = PTop + 275 - stringSize.Height
                g.DrawString(W, Font10, Brushes.Black, px, py)  ' 文字を描画する
            Else
                ' Top-right style aligns the right edge at PLeft + 175, or PLeft + 385 for a ratio
                ' other than 1. It sits on the same row as the version line.
                Dim stringSize As SizeF = g.MeasureString(W, Font10, 1000, sf)
                If HeimenBairitu = 1 Then
                    px = PLeft + (180 - 5) - stringSize.Width
                Else
                    px = PLeft + 385 - (stringSize.Width)
                End If
                py = PTop - 10
                g.DrawString(W, Font10, Brushes.Black, px, py)  ' 文字を描画する
            End If
        End If
        ' Disposes only the font created last. Each earlier font was disposed when it was
        ' replaced.
        Font10.Dispose()
        myBrush1.Dispose()
        pi.Dispose()
        sf.Dispose()
        Exit Sub

' Runs before PRINTHEAD on every call, so a non-watermarked page never keeps values from the
' previous page.
PRINTSTART:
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
        ' Returns to the drawing steps. Exit Sub there keeps this block from running twice.
        GoTo PRINTHEAD
    End Sub     'Private Sub ヘッダー25作図

End Class
