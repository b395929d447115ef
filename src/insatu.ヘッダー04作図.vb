' Draws the running header, an optional trial stamp and the page number onto one print page, in
' millimetre units, for the insatu form. ヘッダー04作図 first clears the shared PrintkakuninChk0-9 and
' Siyoban5 fields. It then places the version line and the applicant line from margins adjusted by
' PrOffsetX and PrOffsetY. Next it re-derives PTypeChk from a work file in TempPath, the running
' process list or stored registry settings plus PasswordCHK20, PasswordCHK21 or PasswordCHK22, and
' stamps large silver text down the page when the resulting code does not pass. Last it prints the
' page number and advances the shared PrintMaisu counter, so it must be called once per page, in
' page order.
Imports Microsoft.Win32
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub ヘッダー04作図(ByVal g As Graphics)
        Dim penBlack As New Pen(ColorTranslator.FromOle(&H0))
        Dim ブラシBlack As New SolidBrush(ColorTranslator.FromOle(&H0))
        Dim ファイル名 As String
        Dim 診断日時 As Date
        Dim Ta5process As Process
        Dim 用紙フォントサイズ As Single = 9.0!
        Dim フォントMS明朝9 As New Font(Module1.InsatuFont, 用紙フォントサイズ, FontStyle.Regular)
        Dim s2 As String
        Dim sizF As SizeF, x As Single, y As Single
        ' One default StringFormat is reused for every MeasureString call below.
        Dim stF As New StringFormat()

        ' All ten check fields and Siyoban5 are cleared first, so they end up set only when this
        ' call stamps the trial text further down; they therefore describe the page just drawn.
        PrintkakuninChk1 = 0 : PrintkakuninChk2 = 0 : PrintkakuninChk3 = 0 : PrintkakuninChk4 = 0 : PrintkakuninChk5 = 0
        PrintkakuninChk6 = 0 : PrintkakuninChk7 = 0 : PrintkakuninChk8 = 0 : PrintkakuninChk9 = 0 : PrintkakuninChk0 = 0
        Siyoban5 = ""

        '　ページ設定
        g.PageUnit = GraphicsUnit.Millimeter

        ' PrOffsetX is taken as a millimetre offset. Up to 5 it is subtracted from a 20 mm target,
        ' so 3 gives PLeft 17. Above 5 the edge is fixed at 15, so offsets 5 and 8 both give 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If

        ' Same rule for the top edge against 15 mm: an offset of 2 gives PTop 13, and anything
        ' above 5 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' With the page number centred at the bottom, the whole layout moves 4 mm left; the
        ' centred number itself is placed relative to PLeft, so it moves too.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If

        ' Val returns 0 for empty or non-numeric text, so the DATEprint prefix is added only when
        ' that text begins with a nonzero number.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If
        用紙フォントサイズ = 8.0!

        ' The header uses the proportional face of the chosen family: the gothic one when
        ' InsatuFont is exactly that gothic name, the Mincho one for any other setting.
        If InsatuFont = "ＭＳ ゴシック" Then
            フォントMS明朝9 = New Font("ＭＳ Ｐゴシック", 用紙フォントサイズ, FontStyle.Regular)
        Else
            フォントMS明朝9 = New Font("ＭＳ Ｐ明朝", 用紙フォントサイズ, FontStyle.Regular)
        End If
        ' The version line sits 10 mm above PTop, inside the top margin.
        x = PLeft
        y = PTop - 10
        g.DrawString(W, フォントMS明朝9, Brushes.Black, x, y)

        フォントMS明朝9 = New Font(Module1.InsatuFont, 用紙フォントサイズ, FontStyle.Regular)

        ' Values 1 to 5 of SindanNaiyoChk append a stage label after the applicant name from
        ' EhimeSyosiki(3). A value outside 0-5 leaves W still holding the version text, which is
        ' then drawn again at this spot.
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
        ' The applicant line sits 3 mm below the version line.
        y = PTop - 7
        g.DrawString(W, フォントMS明朝9, Brushes.Black, x, y)

        ' A PTypeChk of 1 skips this block. Any other value is re-derived and ends as 1 unless a
        ' path below assigns one of the accepted codes.
        If PTypeChk <> 1 Then
            ' The work-file route is taken when either helper executable sits in the application's
            ' startup folder; otherwise the stored-settings route in the Else branch runs.
            If Not (Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) = "") Or Not (Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) = "") Then

                ' Without the work file there is nothing to confirm, so PTypeChk falls to 1.
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) = "" Then
                    PTypeChk = 1
                Else
                    ' Ta5work.DAT is read as three lines in fixed order: a mode name, USBID, and a
                    ' date. The third line is assigned to a Date, so it must parse as one.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    ファイル名 = LineInput(fileNO)
                    USBID = LineInput(fileNO)

                    診断日時 = LineInput(fileNO)
                    FileClose(fileNO)

                    ' The mode name decides which helper process must be running and which code is
                    ' granted. A process match counts only when the stored date and Datechk fall
                    ' on the same calendar day.
                    If ファイル名 = "一般耐震診断" Then
                        For Each Ta5process In Process.GetProcesses
                            If Ta5process.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts day boundaries crossed, not elapsed
                                ' hours. Datechk at 23:00 against a stored 01:00 the next day
                                ' gives 1 and fails the < 1 test, while 00:10 and 23:50 of one day
                                ' give 0 and pass.
                                If Math.Abs(DateDiff("d", Datechk, 診断日時)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                ' The jump leaves the loop at the first matching process, so the
                                ' fallback assignment of 1 after the loop is skipped.
                                GoTo Ok_Proc1
                            End If
                        Next
                        ' Reached only when no process of that name is running.
                        PTypeChk = 1
Ok_Proc1:
                    ElseIf ファイル名 = "精密耐震診断" Then
                        For Each Ta5process In Process.GetProcesses
                            If Ta5process.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, 診断日時)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo Ok_Proc2
                            End If
                        Next
                        PTypeChk = 1
Ok_Proc2:
                    Else
                        ' Any other mode name in the work file grants nothing.
                        PTypeChk = 1
                    End If
                End If
            Else

                ' GetSetting reads the VB program-settings area under HKEY_CURRENT_USER. The
                ' stored text is Base64, decoded here as UTF-8 into PASSWORD1.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim bytDec As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytDec)

                ' PASSWORD3 is optional: an empty setting is left empty and not decoded.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then
                Else
                    bytDec = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytDec)
                End If

                Time_PASSWORD(0) = ""

                ' Time_PASSWORD(0) is assembled from Ktsc01 to Ktsc04 in that order. Each adds
                ' Mid(s2, TegWbb, TegWbb) only when its value is exactly four characters, so a
                ' missing or wrong-length entry is skipped and the result is shorter rather than
                ' an error.
                s2 = GetSetting("MineLix", "Settei", "Ktsc01")
                If Len(s2) = 4 Then
                    Time_PASSWORD(0) = Mid(s2, TegWbb, TegWbb)
                End If

                s2 = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(s2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(s2, TegWbb, TegWbb)
                End If

                s2 = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(s2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(s2, TegWbb, TegWbb)
                End If

                s2 = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(s2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(s2, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                Dim rgAbk As RegistryKey
                '登録されていた場合の処理

                rgAbk = Registry.CurrentUser
                ' Time_PASSWORD(3) is built the same way from ProNo01-04 under the HKCU subkey
                ' named by abkTaPw. When that subkey is absent the jump leaves it empty.
                rgAbk = rgAbk.OpenSubKey(Module1.abkTaPw)
                If rgAbk Is Nothing Then
                    GoTo Ok_KENBAN4
                End If
                ' A missing value comes back as Nothing, which Len counts as 0, so it is skipped
                ' like a wrong-length one.
                s2 = rgAbk.GetValue("ProNo01")
                If Len(s2) = 4 Then
                    Time_PASSWORD(3) = Mid(s2, TegWbb, TegWbb)
                End If
                s2 = rgAbk.GetValue("ProNo02")
                If Len(s2) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(s2, TegWbb, TegWbb)
                End If
                s2 = rgAbk.GetValue("ProNo03")
                If Len(s2) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(s2, TegWbb, TegWbb)
                End If
                s2 = rgAbk.GetValue("ProNo04")
                If Len(s2) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(s2, TegWbb, TegWbb)
                End If
Ok_KENBAN4:

                ' PTypeChk is set to 1 before PasswordCHK20 runs, so after this branch it differs
                ' from 1 only if that call changes it. With no stored PASSWORD1 it stays 1.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK20()
                End If

            End If
        End If

        ' A HeimenBairitu of exactly 1.4 selects the wide layout, with the word stamped twice and
        ' centred on x 205 mm. Any other value uses a single word centred on 105 mm, half of 210.
        If HeimenBairitu = 1.4 Then
            ' And binds tighter than Or, so the first two codes pass on their own, while the last
            ' two pass only when TaiShindan is 1.
            If (PTypeChk = 859746225) Or (PTypeChk = 759746315) Or _
                    ((PTypeChk = 859746220) Or (PTypeChk = 759746300)) And (TaiShindan = 1) Then
                ' A passing code is verified again through the same work-file or settings route,
                ' here ending in PasswordCHK21, and is then tested a second time; a failing code
                ' goes straight to the stamp.
                If Not (Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) = "") Or Not (Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) = "") Then

                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) = "" Then
                        PTypeChk = 1
                    Else
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        ファイル名 = LineInput(fileNO)
                        USBID = LineInput(fileNO)

                        診断日時 = LineInput(fileNO)
                        FileClose(fileNO)

                        If ファイル名 = "一般耐震診断" Then
                            For Each Ta5process In Process.GetProcesses
                                If Ta5process.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, 診断日時)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo Ok_Proc3
                                End If
                            Next
                            PTypeChk = 1
Ok_Proc3:
                        ElseIf ファイル名 = "精密耐震診断" Then
                            For Each Ta5process In Process.GetProcesses
                                If Ta5process.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, 診断日時)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo Ok_Proc4
                                End If
                            Next
                            PTypeChk = 1
Ok_Proc4:
                        Else
                            PTypeChk = 1
                        End If
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim bytDec2 As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytDec2)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                    If PASSWORD3 = "" Then
                    Else
                        bytDec2 = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytDec2)
                    End If

                    Time_PASSWORD(0) = ""

                    s2 = GetSetting("MineLix", "Settei", "Ktsc01")
                    If Len(s2) = 4 Then
                        Time_PASSWORD(0) = Mid(s2, TegWbb, TegWbb)
                    End If

                    s2 = GetSetting("MineLix", "Settei", "Ktsc02")
                    If Len(s2) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(s2, TegWbb, TegWbb)
                    End If

                    s2 = GetSetting("MineLix", "Settei", "Ktsc03")
                    If Len(s2) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(s2, TegWbb, TegWbb)
                    End If

                    s2 = GetSetting("MineLix", "Settei", "Ktsc04")
                    If Len(s2) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(s2, TegWbb, TegWbb)
                    End If

                    Time_PASSWORD(3) = ""
                    Dim rgAbk As RegistryKey
                    '登録されていた場合の処理

                    rgAbk = Registry.CurrentUser
                    rgAbk = rgAbk.OpenSubKey(Module1.abkTaPw)
                    If rgAbk Is Nothing Then
                        GoTo Ok_KENBAN5
                    End If
                    s2 = rgAbk.GetValue("ProNo01")
                    If Len(s2) = 4 Then
                        Time_PASSWORD(3) = Mid(s2, TegWbb, TegWbb)
                    End If
                    s2 = rgAbk.GetValue("ProNo02")
                    If Len(s2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(s2, TegWbb, TegWbb)
                    End If
                    s2 = rgAbk.GetValue("ProNo03")
                    If Len(s2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(s2, TegWbb, TegWbb)
                    End If
                    s2 = rgAbk.GetValue("ProNo04")
                    If Len(s2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(s2, TegWbb, TegWbb)
                    End If
Ok_KENBAN5:

                    PTypeChk = 1

                    If PASSWORD1 <> "" Then
                        PasswordCHK21()
                    End If

                End If
                ' The empty Then branch means only a code that still passes after re-verification
                ' avoids the stamp.
                If (PTypeChk = 859746225) Or (PTypeChk = 759746315) Or _
                        ((PTypeChk = 859746220) Or (PTypeChk = 759746300)) And (TaiShindan = 1) Then
                Else
                    用紙フォントサイズ = 72.0!
                    フォントMS明朝9 = New Font("ＭＳ ゴシック", 用紙フォントサイズ, FontStyle.Bold)
                    W = "体験版　　　体験版"
                    ' A 5000 mm layout width keeps the 72 pt text on one line, so its measured
                    ' width can be halved for centring.
                    sizF = g.MeasureString(W, フォントMS明朝9, 5000, stF)
                    ' Each copy is centred on (205, PTop + offset). For a 150 mm wide string, x =
                    ' 205 - 75 = 130; with PTop 13 the first centre is y 53, and copies follow
                    ' every 50 mm down to PTop + 240.
                    x = 205 - (sizF.Width / 2)
                    y = (PTop + 40) - (sizF.Height / 2)
                    g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)

                    x = 205 - (sizF.Width / 2)
                    y = (PTop + 90) - (sizF.Height / 2)
                    g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)
                    ' Siyoban5 receives the stamped text, which records that this page was drawn
                    ' with the trial stamp.
                    Siyoban5 = W
                    x = 205 - (sizF.Width / 2)
                    y = (PTop + 140) - (sizF.Height / 2)
                    g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)
                    x = 205 - (sizF.Width / 2)
                    y = (PTop + 190) - (sizF.Height / 2)
                    g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)
                    x = 205 - (sizF.Width / 2)
                    y = (PTop + 240) - (sizF.Height / 2)
                    g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)
                    ' Fixed values go into all ten check fields that were zeroed at the start;
                    ' whatever reads them later sees nonzero values only after a stamped page.
                    PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88 : PrintkakuninChk9 = 42
                    PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57 : PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98
                End If
            Else
                用紙フォントサイズ = 72.0!
                フォントMS明朝9 = New Font("ＭＳ ゴシック", 用紙フォントサイズ, FontStyle.Bold)
                W = "体験版　　　体験版"
                sizF = g.MeasureString(W, フォントMS明朝9, 5000, stF)
                x = 205 - (sizF.Width / 2)
                y = (PTop + 40) - (sizF.Height / 2)
                g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)

                x = 205 - (sizF.Width / 2)
                y = (PTop + 90) - (sizF.Height / 2)
                g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)
                x = 205 - (sizF.Width / 2)
                y = (PTop + 140) - (sizF.Height / 2)
                g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)
                Siyoban5 = W
                x = 205 - (sizF.Width / 2)
                y = (PTop + 190) - (sizF.Height / 2)
                g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)
                x = 205 - (sizF.Width / 2)
                y = (PTop + 240) - (sizF.Height / 2)
                g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)
                PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88 : PrintkakuninChk9 = 42
                PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57 : PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98
            End If
        Else
            If (PTypeChk = 859746225) Or (PTypeChk = 759746315) Or _
                    ((PTypeChk = 859746220) Or (PTypeChk = 759746300)) And (TaiShindan = 1) Then
                ' The standard layout repeats the same re-verification, here ending in
                ' PasswordCHK22.
                If Not (Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) = "") Or Not (Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) = "") Then

                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) = "" Then
                        PTypeChk = 1
                    Else
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        ファイル名 = LineInput(fileNO)
                        USBID = LineInput(fileNO)


                        診断日時 = LineInput(fileNO)
                        FileClose(fileNO)

                        If ファイル名 = "一般耐震診断" Then
                            For Each Ta5process In Process.GetProcesses
                                If Ta5process.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, 診断日時)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo Ok_Proc5
                                End If
                            Next
                            PTypeChk = 1
Ok_Proc5:
                        ElseIf ファイル名 = "精密耐震診断" Then
                            For Each Ta5process In Process.GetProcesses
                                If Ta5process.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, 診断日時)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo Ok_Proc6
                                End If
                            Next
                            PTypeChk = 1
Ok_Proc6:
                        Else
                            PTypeChk = 1
                        End If
                    End If
                Else

                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim bytDec7 As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytDec7)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                    If PASSWORD3 = "" Then
                    Else
                        bytDec7 = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytDec7)
                    End If

                    Time_PASSWORD(0) = ""

                    s2 = GetSetting("MineLix", "Settei", "Ktsc01")
                    If Len(s2) = 4 Then
                        Time_PASSWORD(0) = Mid(s2, TegWbb, TegWbb)
                    End If

                    s2 = GetSetting("MineLix", "Settei", "Ktsc02")
                    If Len(s2) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(s2, TegWbb, TegWbb)
                    End If

                    s2 = GetSetting("MineLix", "Settei", "Ktsc03")
                    If Len(s2) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(s2, TegWbb, TegWbb)
                    End If

                    s2 = GetSetting("MineLix", "Settei", "Ktsc04")
                    If Len(s2) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(s2, TegWbb, TegWbb)
                    End If

                    Time_PASSWORD(3) = ""
                    Dim rgAbk As RegistryKey
                    '登録されていた場合の処理

                    rgAbk = Registry.CurrentUser
                    rgAbk = rgAbk.OpenSubKey(Module1.abkTaPw)
                    If rgAbk Is Nothing Then
                        GoTo Ok_KENBAN5z
                    End If
                    s2 = rgAbk.GetValue("ProNo01")
                    If Len(s2) = 4 Then
                        Time_PASSWORD(3) = Mid(s2, TegWbb, TegWbb)
                    End If
                    s2 = rgAbk.GetValue("ProNo02")
                    If Len(s2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(s2, TegWbb, TegWbb)
                    End If
                    s2 = rgAbk.GetValue("ProNo03")
                    If Len(s2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(s2, TegWbb, TegWbb)
                    End If
                    s2 = rgAbk.GetValue("ProNo04")
                    If Len(s2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(s2, TegWbb, TegWbb)
                    End If
Ok_KENBAN5z:

                    PTypeChk = 1

                    If PASSWORD1 <> "" Then
                        PasswordCHK22()
                    End If

                End If
                If (PTypeChk = 859746225) Or (PTypeChk = 759746315) Or _
                        ((PTypeChk = 859746220) Or (PTypeChk = 759746300)) And (TaiShindan = 1) Then
                Else
                    用紙フォントサイズ = 72.0!
                    フォントMS明朝9 = New Font("ＭＳ ゴシック", 用紙フォントサイズ, FontStyle.Bold)
                    W = "体験版"
                    sizF = g.MeasureString(W, フォントMS明朝9, 5000, stF)
                    ' 210 / 2 centres each copy on 105 mm, so a 60 mm wide word starts at x 75.
                    x = ((210) / 2) - (sizF.Width / 2)
                    y = (PTop + 40) - (sizF.Height / 2)
                    g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)
                    Siyoban5 = W

                    x = ((210) / 2) - (sizF.Width / 2)
                    y = (PTop + 90) - (sizF.Height / 2)
                    g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)
                    x = ((210) / 2) - (sizF.Width / 2)
                    y = (PTop + 140) - (sizF.Height / 2)
                    g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)
                    x = ((210) / 2) - (sizF.Width / 2)
                    y = (PTop + 190) - (sizF.Height / 2)
                    g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)
                    x = ((210) / 2) - (sizF.Width / 2)
                    y = (PTop + 240) - (sizF.Height / 2)
                    g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)
                    PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88 : PrintkakuninChk9 = 42
                    PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57 : PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98
                End If
            Else
                用紙フォントサイズ = 72.0!
                フォントMS明朝9 = New Font("ＭＳ ゴシック", 用紙フォントサイズ, FontStyle.Bold)
                W = "体験版"
                sizF = g.MeasureString(W, フォントMS明朝9, 5000, stF)
                x = ((210) / 2) - (sizF.Width / 2)
                y = (PTop + 40) - (sizF.Height / 2)
                g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)

                x = ((210) / 2) - (sizF.Width / 2)
                y = (PTop + 90) - (sizF.Height / 2)
                g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)
                Siyoban5 = W
                x = ((210) / 2) - (sizF.Width / 2)
                y = (PTop + 140) - (sizF.Height / 2)
                g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)
                x = ((210) / 2) - (sizF.Width / 2)
                y = (PTop + 190) - (sizF.Height / 2)
                g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)
                x = ((210) / 2) - (sizF.Width / 2)
                y = (PTop + 240) - (sizF.Height / 2)
                g.DrawString(W, フォントMS明朝9, Brushes.Silver, x, y)
                PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88 : PrintkakuninChk9 = 42
                PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57 : PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98
            End If
        End If

        用紙フォントサイズ = 10.5!
        フォントMS明朝9 = New Font(Module1.InsatuFont, 用紙フォントサイズ, FontStyle.Regular)

        ' Numbering runs only when page printing is ticked, and the first matching case below sets
        ' the printed number.
        If Checkページ印刷.Checked = True Then
            ' For job 31 with the plan drawing ticked, numbering jumps to PageKiroku(5) + 1 when
            ' that exceeds the counter, and PrintMaisu is raised to match. & ranks below +, so a
            ' PageKiroku(5) of 4 prints "- 5".
            If (INSATUNO = 31) And (Check平面図.Checked = True) And (PageKiroku(5) + 1) > 0 And (PageKiroku(5) + 1) > PrintMaisu Then
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
            ElseIf (INSATUNO = 32) And (Check金物一覧表.Checked = True) And (Check平面図金物.Checked = True) And _
                           (PageKiroku(17) + Kaidate + 1) > 0 And (PageKiroku(17) + Kaidate + 1) > PrintMaisu Then
                ' For job 32 with both fitting options ticked, the jump target also adds Kaidate,
                ' so PageKiroku(17) 6 with Kaidate 2 gives page 9.
                W = "- " & PageKiroku(17) + Kaidate + 1
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf (INSATUNO = 32) And (Check金物一覧表.Checked = False) And (Check平面図金物.Checked = True) And _
                          (PageKiroku(17) + 1) > 0 And (PageKiroku(17) + 1) > PrintMaisu Then
                ' Without the fitting list ticked, only PageKiroku(17) + 1 is used as the jump
                ' target.
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1
            ElseIf Not (Check表紙.Checked = False) Then
                ' With the cover page ticked, the counter is printed unchanged.
                W = "- " & PrintMaisu
            Else
                ' Otherwise the start number in Text印刷開始番号 shifts only the printed value.
                ' PrintMaisu 3 with start 10 prints "- 12", while an empty, non-numeric or
                ' non-positive start prints the counter as is; fractions are truncated toward
                ' zero.
                If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                    W = "- " & PrintMaisu
                Else
                    W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                End If
            End If
            ' The counter advances after every numbered page, so the next call prints the
            ' following number.
            PrintMaisu = PrintMaisu + 1
            ' For the centred footer, the number is wrapped as "- n -" and centred on PLeft + 90,
            ' or on PLeft + 180 for any scale other than 1, with its bottom edge at PTop + 275.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                sizF = g.MeasureString(W, フォントMS明朝9, 1000, stF)
                If HeimenBairitu = 1 Then
                    x = PLeft + 90 - (sizF.Width / 2)
                Else
                    x = PLeft + 180 - (sizF.Width / 2)
                End If
                y = PTop + 275 - sizF.Height
                g.DrawString(W, フォントMS明朝9, Brushes.Black, x, y)
            Else
                ' For top-right placement, the number's right edge aligns at PLeft + 175, or PLeft
                ' + 385 for other scales, on the same line as the version header at PTop - 10.
                sizF = g.MeasureString(W, フォントMS明朝9, 1000, stF)

                If HeimenBairitu = 1 Then
                    x = PLeft + 175 - sizF.Width
                Else
                    x = PLeft + 385 - sizF.Width
                End If
                y = PTop - 10
                g.DrawString(W, フォントMS明朝9, Brushes.Black, x, y)
            End If

        End If

    End Sub

End Class
