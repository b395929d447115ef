Imports VB = Microsoft.VisualBasic
Imports System.Text
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------------------
    '   印刷　ヘッダー３２作図
    '-----------------------------------------------------------------------------------
    Private Sub ヘッダー32作図(ByVal g As Graphics)
        ' The pen and brush are released at the end of the method, but the text below is drawn
        ' with the shared Brushes.Black and Brushes.Silver.
        Dim Pen As New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim SolidBrush As New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))

        Dim At1 As String
        Dim 種類 As Date
        Dim FontHeight As Single
        Dim newFont As Font

        ' Every later font change disposes the current Font before creating the next one, so only
        ' one Font object is live at a time and the final one is disposed at the end.
        FontHeight = 9
        newFont = New Font(InsatuFont, FontHeight, FontStyle.Regular)

        Dim pro As Process
        Dim x1 As Single
        Dim y1 As Single
        Dim Charsize As SizeF
        Dim sf As StringFormat
        sf = New StringFormat

        ' The ten check fields and Siyoban5 are cleared on every call, so afterwards they hold
        ' non-zero or non-empty values only if the trial watermark was drawn during this call.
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

PR00:
        ' All coordinates below are in millimetres. The left margin is 20 minus the printer's X
        ' offset, but the offset counts for at most 5: an offset of 3 gives 17, and an offset of 8
        ' gives 15.
        g.PageUnit = GraphicsUnit.Millimeter
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 20 - 5
        End If
        ' The top margin follows the same rule from 15. An offset of 4 gives 11, and any offset
        ' above 5 gives 10, which equals 15 − 5.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' When the page number is centred at the bottom, the whole header moves 4 mm left, because
        ' every x below is measured from PLeft.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If

        ' Val returns 0 for an empty string or one with no leading number, so in that case the
        ' date prefix is left off and only the version text is printed.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If

        ' The version line uses an 8 pt proportional face. A gothic print font maps to the
        ' proportional gothic face, and any other print font maps to the proportional mincho face.
        FontHeight = 8
        newFont.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            newFont = New Font("ＭＳ Ｐゴシック", FontHeight, FontStyle.Regular)
        Else
            newFont = New Font("ＭＳ Ｐ明朝", FontHeight, FontStyle.Regular)
        End If

        x1 = PLeft
        y1 = PTop - 10
        ' The version line sits 10 mm above the top margin. The applicant line below is placed 3
        ' mm lower, at PTop − 7.
        g.DrawString(W, newFont, Brushes.Black, x1, y1)

        newFont.Dispose()
        ' The applicant line goes back to the user's print font, still at 8 pt.
        newFont = New Font(InsatuFont, FontHeight, FontStyle.Regular)

        ' SindanNaiyoChk values 0 to 5 choose the stage suffix after the applicant name taken from
        ' EhimeSyosiki(3). For any other value W is not reassigned and still holds the version
        ' text built above.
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

        x1 = PLeft
        y1 = PTop - 7
        g.DrawString(W, newFont, Brushes.Black, x1, y1)

        '-----------------------------------------------------------------------------------
        '       使用者確認
        '-----------------------------------------------------------------------------------
        If PTypeChk <> 1 Then   '印刷の使用者確認
            ' The user check runs only while PTypeChk is not 1. If either helper executable is in
            ' the startup folder, the status comes from the temp work file and a running process;
            ' otherwise it comes from stored registry settings.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or _
                Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                ' Without the work file the status falls to 1. With it, exactly three lines are
                ' read in order: a kind label, the USBID, and a date. A third line that cannot
                ' convert to Date raises an exception on the assignment.
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input, OpenAccess.Default, OpenShare.Default)
                    At1 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    種類 = LineInput(fileNO)
                    FileClose(fileNO)

                    ' PTypeChk is set to 1 before the process scan, so it stays 1 if no process
                    ' with the matching name is running.
                    If At1 = "一般耐震診断" Then
                        PTypeChk = 1
                        ' Only the first process with the matching name decides the result,
                        ' because both outcomes exit the loop.
                        For Each pro In Process.GetProcesses()
                            If pro.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts day boundaries crossed. The check
                                ' passes only when the file date and Datechk fall on the same
                                ' calendar day: a difference of 0 passes, while the previous or
                                ' next day gives 1 and fails.
                                If Math.Abs(DateDiff("d", Datechk, 種類)) < 1 Then
                                    PTypeChk = 859746220
                                    Exit For
                                Else
                                    PTypeChk = 1
                                    Exit For
                                End If
                            End If
                        Next
                    ElseIf At1 = "精密耐震診断" Then
                        ' This branch mirrors the one above, pairing the other kind label with the
                        ' other helper process name and result value. Any label not recognised in
                        ' this chain gives 1.
                        PTypeChk = 1
                        For Each pro In Process.GetProcesses()
                            If pro.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, 種類)) < 1 Then
                                    PTypeChk = 859746225
                                    Exit For
                                Else
                                    PTypeChk = 1
                                    Exit For
                                End If
                            End If
                        Next
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else                                        '正式版
                Dim Sp_Slct As String
                Dim 文字１() As Byte
                Dim Regkey As Microsoft.Win32.RegistryKey

                ' The stored PIN is Base64 text decoded as UTF-8. Me.Close does not leave this
                ' method. An empty setting decodes to an empty string, so PASSWORD1 stays empty
                ' and the check call below is skipped.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")       ' ＰＩＮコード読み出し
                If PASSWORD1 = "" Then                                      ' PINが登録されていなかったら
                    Me.Close()
                End If
                文字１ = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(文字１)

                ' The second stored value is decoded only when present. An empty setting stays an
                ' empty string.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    文字１ = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(文字１)
                End If

                ' Time_PASSWORD(0) is built from four numbered settings in a fixed section. Each
                ' setting adds its Mid(…, TegWbb, TegWbb) slice only if the stored text is exactly
                ' 4 characters long, so missing or malformed entries are skipped and the result
                ' gets shorter.
                Time_PASSWORD(0) = ""       '合言葉
                Sp_Slct = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(Sp_Slct) = 4 Then
                    Time_PASSWORD(0) = Mid(Sp_Slct, TegWbb, TegWbb)
                End If
                Sp_Slct = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(Sp_Slct) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Sp_Slct, TegWbb, TegWbb)
                End If
                Sp_Slct = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(Sp_Slct) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Sp_Slct, TegWbb, TegWbb)
                End If
                Sp_Slct = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(Sp_Slct) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Sp_Slct, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is built from the current-user registry subkey named by
                ' abkTaPw. If the subkey does not exist, the value stays empty.
                Regkey = Registry.CurrentUser
                Regkey = Regkey.OpenSubKey(abkTaPw)
                If Regkey Is Nothing Then           '記録されていなかったら0から

                Else
                    ' GetValue returns Nothing for a missing value, and Len(Nothing) is 0, so a
                    ' missing ProNo entry is skipped by the same four-character rule.
                    Sp_Slct = Regkey.GetValue("ProNo01")
                    If Len(Sp_Slct) = 4 Then
                        Time_PASSWORD(3) = Mid(Sp_Slct, TegWbb, TegWbb)
                    End If
                    Sp_Slct = Regkey.GetValue("ProNo02")
                    If Len(Sp_Slct) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Sp_Slct, TegWbb, TegWbb)
                    End If
                    Sp_Slct = Regkey.GetValue("ProNo03")
                    If Len(Sp_Slct) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Sp_Slct, TegWbb, TegWbb)
                    End If
                    Sp_Slct = Regkey.GetValue("ProNo04")
                    If Len(Sp_Slct) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Sp_Slct, TegWbb, TegWbb)
                    End If
                End If

                ' Before PasswordCHK22 runs, PTypeChk is set to 1. With an empty PIN the call is
                ' skipped and PTypeChk stays 1.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK22()
                End If
            End If
        End If
        '------------------------
        ' 配置図印刷かどうか
        '------------------------
        If HeimenBairitu = 1.4 Then                             '配置図の場合
            ' For the layout plan (HeimenBairitu 1.4), a status that is already accepted is
            ' checked again here. The first pair of values is accepted on its own, and the second
            ' pair only when TaiShindan is 1. An unaccepted status goes straight to the watermark
            ' branch further down.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
                ((PTypeChk = 859746220 Or PTypeChk = 759746300) And _
                TaiShindan = 1) Then                '電算版または精密版または簡易版フォルダ内実行プログラム
                ' The check is rebuilt the same way as the user check above, so a status accepted
                ' earlier is derived again at print time from the current work file, running
                ' processes or registry settings.
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or _
                    Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input, OpenAccess.Default, OpenShare.Default)
                        At1 = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        種類 = LineInput(fileNO)
                        FileClose(fileNO)

                        If At1 = "一般耐震診断" Then
                            PTypeChk = 1
                            For Each pro In Process.GetProcesses()
                                If pro.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, 種類)) < 1 Then
                                        PTypeChk = 859746220
                                        Exit For
                                    Else
                                        PTypeChk = 1
                                        Exit For
                                    End If
                                End If
                            Next
                        ElseIf At1 = "精密耐震診断" Then
                            PTypeChk = 1
                            For Each pro In Process.GetProcesses()
                                If pro.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, 種類)) < 1 Then
                                        PTypeChk = 859746225
                                        Exit For
                                    Else
                                        PTypeChk = 1
                                        Exit For
                                    End If
                                End If
                            Next
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else                                        '正式版
                    Dim Sp_Slct As String
                    Dim 文字１() As Byte
                    Dim Regkey As Microsoft.Win32.RegistryKey

                    ' This registry path is the same as in the user check, except that it finishes
                    ' with PasswordCHK23.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")           ' ＰＩＮコード読み出し
                    If PASSWORD1 = "" Then                                          ' PINが登録されていなかったら
                        Me.Close()
                    End If
                    文字１ = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(文字１)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        文字１ = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(文字１)
                    End If

                    Time_PASSWORD(0) = ""                                           '合言葉
                    Sp_Slct = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(Sp_Slct) = 4 Then
                        Time_PASSWORD(0) = Mid(Sp_Slct, TegWbb, TegWbb)
                    End If
                    Sp_Slct = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(Sp_Slct) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Sp_Slct, TegWbb, TegWbb)
                    End If
                    Sp_Slct = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(Sp_Slct) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Sp_Slct, TegWbb, TegWbb)
                    End If
                    Sp_Slct = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(Sp_Slct) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Sp_Slct, TegWbb, TegWbb)
                    End If

                    Time_PASSWORD(3) = ""
                    Regkey = Registry.CurrentUser
                    Regkey = Regkey.OpenSubKey(abkTaPw)
                    If Regkey Is Nothing Then                                       '記録されていなかったら0から

                    Else
                        Sp_Slct = Regkey.GetValue("ProNo01")
                        If Len(Sp_Slct) = 4 Then
                            Time_PASSWORD(3) = Mid(Sp_Slct, TegWbb, TegWbb)
                        End If
                        Sp_Slct = Regkey.GetValue("ProNo02")
                        If Len(Sp_Slct) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Sp_Slct, TegWbb, TegWbb)
                        End If
                        Sp_Slct = Regkey.GetValue("ProNo03")
                        If Len(Sp_Slct) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Sp_Slct, TegWbb, TegWbb)
                        End If
                        Sp_Slct = Regkey.GetValue("ProNo04")
                        If Len(Sp_Slct) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Sp_Slct, TegWbb, TegWbb)
                        End If
                    End If

                    ' PTypeChk is set to 1 first, so an empty PIN leaves the status rejected for
                    ' the test that follows.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK23()
                    End If
                End If

                ' If the re-derived status is accepted, nothing is drawn. Otherwise the trial
                ' watermark is drawn over the page.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
                    ((PTypeChk = 859746220 Or PTypeChk = 759746300) And _
                    TaiShindan = 1) Then                '電算版または精密版または簡易版フォルダ内実行プログラム
                Else
                    ' The watermark text is measured once at 72 pt bold, with a 5000 mm width
                    ' limit so it does not wrap. Five copies are placed 50 mm apart from PTop + 40
                    ' downward, each centred on x = 205 mm. For example, a measured width of 150
                    ' mm gives x1 = 205 − 75 = 130.
                    FontHeight = 72
                    newFont.Dispose()
                    newFont = New Font("ＭＳ ゴシック", FontHeight, FontStyle.Bold)
                    W = "体験版　　　体験版"
                    Charsize = g.MeasureString(W, newFont, 5000, sf)
                    x1 = 205 - Charsize.Width / 2
                    y1 = PTop + 40 - Charsize.Height / 2
                    g.DrawString(W, newFont, Brushes.Silver, x1, y1)

                    x1 = 205 - Charsize.Width / 2
                    y1 = PTop + 90 - Charsize.Height / 2
                    g.DrawString(W, newFont, Brushes.Silver, x1, y1)
                    ' Siyoban5 keeps the watermark text, so it is non-empty after the call only
                    ' when a watermark was printed.
                    Siyoban5 = W

                    x1 = 205 - Charsize.Width / 2
                    y1 = PTop + 140 - Charsize.Height / 2
                    g.DrawString(W, newFont, Brushes.Silver, x1, y1)

                    x1 = 205 - Charsize.Width / 2
                    y1 = PTop + 190 - Charsize.Height / 2
                    g.DrawString(W, newFont, Brushes.Silver, x1, y1)

                    x1 = 205 - Charsize.Width / 2
                    y1 = PTop + 240 - Charsize.Height / 2
                    g.DrawString(W, newFont, Brushes.Silver, x1, y1)

                    ' These check fields get fixed values only on the watermark path. Together
                    ' with the reset at the top, a caller can tell from them whether this page
                    ' carried the watermark.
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
                ' If the status was not accepted before the re-check, the same wide watermark is
                ' drawn without checking again.
                FontHeight = 72
                newFont.Dispose()
                newFont = New Font("ＭＳ ゴシック", FontHeight, FontStyle.Bold)
                W = "体験版　　　体験版"
                Charsize = g.MeasureString(W, newFont, 5000, sf)
                x1 = 205 - Charsize.Width / 2
                y1 = PTop + 40 - Charsize.Height / 2
                g.DrawString(W, newFont, Brushes.Silver, x1, y1)

                x1 = 205 - Charsize.Width / 2
                y1 = PTop + 90 - Charsize.Height / 2
                g.DrawString(W, newFont, Brushes.Silver, x1, y1)

                x1 = 205 - Charsize.Width / 2
                y1 = PTop + 140 - Charsize.Height / 2
                g.DrawString(W, newFont, Brushes.Silver, x1, y1)
                Siyoban5 = W

                x1 = 205 - Charsize.Width / 2
                y1 = PTop + 190 - Charsize.Height / 2
                g.DrawString(W, newFont, Brushes.Silver, x1, y1)

                x1 = 205 - Charsize.Width / 2
                y1 = PTop + 240 - Charsize.Height / 2
                g.DrawString(W, newFont, Brushes.Silver, x1, y1)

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
        Else                                                                '配置図以外の場合
            ' For pages other than the layout plan, the flow is the same as for the layout plan,
            ' but the re-check finishes with PasswordCHK24 and the watermark is a single word.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
                ((PTypeChk = 859746220 Or PTypeChk = 759746300) And _
                TaiShindan = 1) Then                '電算版または精密版または簡易フォルダ内実行プログラム
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or _
                    Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input, OpenAccess.Default, OpenShare.Default)
                        At1 = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        種類 = LineInput(fileNO)
                        FileClose(fileNO)

                        If At1 = "一般耐震診断" Then
                            PTypeChk = 1
                            For Each pro In Process.GetProcesses()
                                If pro.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, 種類)) < 1 Then
                                        PTypeChk = 859746220
                                        Exit For
                                    Else
                                        PTypeChk = 1
                                        Exit For
                                    End If
                                End If
                            Next
                        ElseIf At1 = "精密耐震診断" Then
                            PTypeChk = 1
                            For Each pro In Process.GetProcesses()
                                If pro.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, 種類)) < 1 Then
                                        PTypeChk = 859746225
                                        Exit For
                                    Else
                                        PTypeChk = 1
                                        Exit For
                                    End If
                                End If
                            Next
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else                                        '正式版
                    Dim Sp_Slct As String
                    Dim 文字１() As Byte
                    Dim Regkey As Microsoft.Win32.RegistryKey

                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")       ' ＰＩＮコード読み出し
                    If PASSWORD1 = "" Then                                      ' PINが登録されていなかったら
                        Me.Close()
                    End If
                    文字１ = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(文字１)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        文字１ = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(文字１)
                    End If

                    Time_PASSWORD(0) = ""       '合言葉
                    Sp_Slct = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(Sp_Slct) = 4 Then
                        Time_PASSWORD(0) = Mid(Sp_Slct, TegWbb, TegWbb)
                    End If
                    Sp_Slct = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(Sp_Slct) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Sp_Slct, TegWbb, TegWbb)
                    End If
                    Sp_Slct = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(Sp_Slct) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Sp_Slct, TegWbb, TegWbb)
                    End If
                    Sp_Slct = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(Sp_Slct) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Sp_Slct, TegWbb, TegWbb)
                    End If

                    Time_PASSWORD(3) = ""
                    Regkey = Registry.CurrentUser
                    Regkey = Regkey.OpenSubKey(abkTaPw)
                    If Regkey Is Nothing Then           '記録されていなかったら0から

                    Else
                        Sp_Slct = Regkey.GetValue("ProNo01")
                        If Len(Sp_Slct) = 4 Then
                            Time_PASSWORD(3) = Mid(Sp_Slct, TegWbb, TegWbb)
                        End If
                        Sp_Slct = Regkey.GetValue("ProNo02")
                        If Len(Sp_Slct) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Sp_Slct, TegWbb, TegWbb)
                        End If
                        Sp_Slct = Regkey.GetValue("ProNo03")
                        If Len(Sp_Slct) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Sp_Slct, TegWbb, TegWbb)
                        End If
                        Sp_Slct = Regkey.GetValue("ProNo04")
                        If Len(Sp_Slct) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Sp_Slct, TegWbb, TegWbb)
                        End If
                    End If

                    ' PTypeChk is reset to 1 here, so only PasswordCHK24 can raise it when a PIN
                    ' is present.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK24()
                    End If
                End If

                ' Accepted statuses draw nothing. All others fall through to the narrower
                ' watermark.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
                    ((PTypeChk = 859746220 Or PTypeChk = 759746300) And _
                    TaiShindan = 1) Then                '電算版または精密版または簡易版フォルダ内実行プログラム
                Else
                    ' The narrow watermark is centred on x = 105 mm, half the layout-plan centre,
                    ' using the same five rows 50 mm apart starting at PTop + 40.
                    FontHeight = 72
                    newFont.Dispose()
                    newFont = New Font("ＭＳ ゴシック", FontHeight, FontStyle.Bold)
                    W = "体験版"
                    Charsize = g.MeasureString(W, newFont, 5000, sf)
                    x1 = 105 - Charsize.Width / 2
                    y1 = PTop + 40 - Charsize.Height / 2
                    g.DrawString(W, newFont, Brushes.Silver, x1, y1)
                    Siyoban5 = W

                    x1 = 105 - Charsize.Width / 2
                    y1 = PTop + 90 - Charsize.Height / 2
                    g.DrawString(W, newFont, Brushes.Silver, x1, y1)

                    x1 = 105 - Charsize.Width / 2
                    y1 = PTop + 140 - Charsize.Height / 2
                    g.DrawString(W, newFont, Brushes.Silver, x1, y1)

                    x1 = 105 - Charsize.Width / 2
                    y1 = PTop + 190 - Charsize.Height / 2
                    g.DrawString(W, newFont, Brushes.Silver, x1, y1)

                    x1 = 105 - Charsize.Width / 2
                    y1 = PTop + 240 - Charsize.Height / 2
                    g.DrawString(W, newFont, Brushes.Silver, x1, y1)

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
                ' This watermark is drawn without a re-check, for a status that was already
                ' unaccepted on entry.
                FontHeight = 72
                newFont.Dispose()
                newFont = New Font("ＭＳ ゴシック", FontHeight, FontStyle.Bold)
                W = "体験版"
                Charsize = g.MeasureString(W, newFont, 5000, sf)
                x1 = 105 - Charsize.Width / 2
                y1 = PTop + 40 - Charsize.Height / 2
                g.DrawString(W, newFont, Brushes.Silver, x1, y1)

                x1 = 105 - Charsize.Width / 2
                y1 = PTop + 90 - Charsize.Height / 2
                g.DrawString(W, newFont, Brushes.Silver, x1, y1)
                Siyoban5 = W

                x1 = 105 - Charsize.Width / 2
                y1 = PTop + 140 - Charsize.Height / 2
                g.DrawString(W, newFont, Brushes.Silver, x1, y1)

                x1 = 105 - Charsize.Width / 2
                y1 = PTop + 190 - Charsize.Height / 2
                g.DrawString(W, newFont, Brushes.Silver, x1, y1)

                x1 = 105 - Charsize.Width / 2
                y1 = PTop + 240 - Charsize.Height / 2
                g.DrawString(W, newFont, Brushes.Silver, x1, y1)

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

        '--------------------------------------------------
        '       フッダー 頁
        '--------------------------------------------------
        FontHeight = 10.5
        ' The page number uses the print font at 10.5 pt and is printed only when page printing is
        ' switched on.
        newFont.Dispose()
        newFont = New Font(InsatuFont, FontHeight, FontStyle.Regular)
        If Checkページ印刷.Checked = True Then
            ' A page count can jump forward to a recorded value only when that value is positive
            ' and greater than the current count. For example, PageKiroku(5) = 6 with PrintMaisu =
            ' 3 prints "- 7" and sets PrintMaisu to 7. If the recorded value is not greater, the
            ' later branches are tried.
            If (INSATUNO = 31 And Check平面図.Checked = True And (PageKiroku(5) + 1) > 0 And (PageKiroku(5) + 1) > PrintMaisu) Then
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
            ElseIf (INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And (PageKiroku(17) + Kaidate + 1) > 0 And (PageKiroku(17) + Kaidate + 1) > PrintMaisu) Then
                W = "- " & PageKiroku(17) + Kaidate + 1
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf (INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And (PageKiroku(17) + 1) > 0 And (PageKiroku(17) + 1) > PrintMaisu) Then
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1
            ElseIf Check表紙.Checked = True Then
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " & PrintMaisu
            Else
                ' Otherwise the count is shifted by the start number. For example, PrintMaisu 2
                ' with start number 5 prints "- 6".
                W = "- " & (PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1)
            End If
            ' The count advances after every printed number, including after a jump, so the page
            ' after "- 7" is numbered 8.
            PrintMaisu = PrintMaisu + 1

            ' A centred number gets a closing dash and sits with its bottom edge at PTop + 275. It
            ' is centred 90 mm from PLeft when HeimenBairitu is exactly 1, and 180 mm from PLeft
            ' for any other value.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                Charsize = g.MeasureString(W, newFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    x1 = PLeft + 90 - Charsize.Width / 2
                Else
                    x1 = PLeft + 180 - Charsize.Width / 2
                End If
                y1 = PTop + 275 - Charsize.Height
                g.DrawString(W, newFont, Brushes.Black, x1, y1)
            Else
                ' The top-right number is right-aligned at PLeft + 175, or at PLeft + 385 when
                ' HeimenBairitu is not 1. It shares the height of the version line, 10 mm above
                ' the top margin.
                Charsize = g.MeasureString(W, newFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    x1 = PLeft + 175 - Charsize.Width
                Else
                    x1 = PLeft + 385 - Charsize.Width
                End If
                y1 = PTop - 10
                g.DrawString(W, newFont, Brushes.Black, x1, y1)
            End If
        End If

        ' The last font and the unused pen and brush are disposed here, and every earlier font was
        ' disposed at the point where it was replaced.
        newFont.Dispose()
        Pen.Dispose()
        SolidBrush.Dispose()
    End Sub
End Class
