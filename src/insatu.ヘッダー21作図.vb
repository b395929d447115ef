' Draws the header of one printed page onto a Graphics in millimetre units: a version or date
' line, the applicant line and an optional page number. It also draws a repeated silver 体験版
' watermark unless the shared PTypeChk value passes the licence condition at REF4. Control moves
' by labels: first to REF99, which zeroes the PrintkakuninChk fields and Siyoban5, then back to
' REF98 for layout. PTypeChk is then set from the helper executables in the startup folder,
' Ta5work.DAT in TempPath, the running processes, or stored settings followed by PasswordCHK10, 11
' or 12. REF2 draws the page number. The method reads and writes class state shared with other
' code, among it PLeft, PTop, W, USBID, the password fields and PrintMaisu, which it advances by
' one whenever page printing is on.
Imports Microsoft.Win32.Registry
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' g must be the page surface; the method changes its PageUnit, and every font it creates is
    ''' disposed again before it returns.
    ''' </summary>
    Private Sub ヘッダー21作図(ByVal g As System.Drawing.Graphics)
        Dim Haikei As System.Drawing.Pen
        Dim Fude As System.Drawing.SolidBrush
        Dim Moji As System.Drawing.Font
        Dim Mojisize As Single
        Dim MojiKaku As New System.Drawing.StringFormat()

        Dim Prc As Process
        Dim DATEfile As Date
        Dim SindanMei As String
        Dim Wkey As String
        Dim arrByteSrc As Byte()
        Dim Regkey5 As Microsoft.Win32.RegistryKey
        Dim MojiSize5 As SizeF
        Dim MojiRect5X As Single
        Dim MojiRect5Y As Single
        Dim MojiSize6 As SizeF
        Dim MojiRect6X As Single
        Dim MojiRect6Y As Single

        Haikei = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0))) '黒
        Fude = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0))) '黒
        Mojisize = 9
        ' This first font exists so that every later Moji.Dispose() has an object to release; each
        ' change of size below disposes the current font before creating the next one.
        Moji = New System.Drawing.Font(InsatuFont, Mojisize, Drawing.FontStyle.Regular)
        ' The reset block sits after Exit Sub, so it runs only through this jump, and it runs
        ' first on every call, before anything is drawn.
        GoTo REF99

REF98:
        ' From here on, every coordinate (PLeft, PTop, the offsets 40 to 240, 275, 385) is in
        ' millimetres; font sizes stay in points.
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter

        ' The margins allow for the printer's offset. PrOffsetX 3 gives PLeft 17, and 5 gives 15.
        ' Any offset above 5 gives a fixed 15, so the value never jumps at the boundary. PTop
        ' works the same way: offset 4 gives 11, and above 5 gives 10.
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
        ' With the page number centred at the bottom, the whole header moves 4 mm left, and the
        ' number is later placed relative to this shifted PLeft.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If

        ' Val gives 0 for an empty DATEprint or one that does not start with a number, and then
        ' only the version text is printed.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If

        Mojisize = 8
        Moji.Dispose()
        ' The 8 pt line uses the proportional variant of the same family; every InsatuFont other
        ' than the gothic one gets the proportional mincho.
        If InsatuFont = "ＭＳ ゴシック" Then
            Moji = New System.Drawing.Font("ＭＳ Ｐゴシック", Mojisize, Drawing.FontStyle.Regular)
        Else
            Moji = New System.Drawing.Font("ＭＳ Ｐ明朝", Mojisize, Drawing.FontStyle.Regular)
        End If

        ' The line sits 10 mm above PTop, in the top margin; the applicant line follows 3 mm
        ' lower, at PTop - 7.
        g.DrawString(W, Moji, Brushes.Black, CSng(PLeft), CSng(PTop - 10))

        Moji.Dispose()
        Moji = New System.Drawing.Font(InsatuFont, Mojisize, Drawing.FontStyle.Regular)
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

        g.DrawString(W, Moji, Brushes.Black, CSng(PLeft), CSng(PTop - 7))


        ' The checks run in order. PTypeChk already 1 skips all of them. If both helper
        ' executables are absent, the stored-settings path at REF1 runs. If Ta5work.DAT is
        ' missing, PTypeChk becomes 1.
        If PTypeChk = 1 Then
            GoTo REF4                             '1は体験
        ElseIf Dir$(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe") = "" And Dir$(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe") = "" Then
            GoTo REF1                             '正規プログラムでも切替スイッチは依頼じゃないと無い
        ElseIf Dir$(TempPath & "Ta5work.DAT") = "" Then
            '上記も正規プログラムならば、TEMPに参照ファイル(Ta5work.DAT)が存在する
            '2015.5 4月以降にすべて更新したのでこの条件の場合使用不可としておく 
            PTypeChk = 1
            GoTo REF4
        End If
        ' Ta5work.DAT is read as three lines in fixed order. The third line is converted
        ' implicitly to Date, so it must be a date the current culture accepts, or the conversion
        ' throws.
        fileNO = FreeFile()
        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
        SindanMei = LineInput(fileNO)         '1行目 一般or精密
        ' USBID is a shared field, so the value read here stays on the class after this method
        ' returns.
        USBID = LineInput(fileNO)             '2行目 USBID
        DATEfile = LineInput(fileNO)          '3行目 日付
        FileClose(fileNO)

        ' The first line of the file decides which helper process must be running: Ta5HspCk1 for
        ' the first name, Ta5HspCk2 for the second. Any other text sets 1.
        If SindanMei = "一般耐震診断" Then
            For Each Prc In System.Diagnostics.Process.GetProcesses()
                If Prc.ProcessName = "Ta5HspCk1" Then
                    ' DateDiff counts whole days between Datechk and DATEfile, and an absolute
                    ' value below 1 means the same calendar day. For example, a file dated the day
                    ' before Datechk gives 1, so PTypeChk becomes 1.
                    If Math.Abs(DateDiff("d", Datechk, DATEfile, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) < 1 Then
                        '2015.4.1以降の正規プログラムならば、作図時 CK Checkをオールランダムにする
                        PTypeChk = 859746220            '正規プログラム
                        ' The jump leaves the loop at the first matching process and skips the
                        ' fallback below; if no process matches, the loop ends and the fallback
                        ' sets 1.
                        GoTo REF5
                    Else
                        PTypeChk = 1
                        GoTo REF5
                    End If
                End If
            Next
            '2015.5 4月以降にすべて更新したのでこの条件の場合使用不可としておく 
            PTypeChk = 1
REF5:
        ElseIf SindanMei = "精密耐震診断" Then
            For Each Prc In System.Diagnostics.Process.GetProcesses()
                If Prc.ProcessName = "Ta5HspCk2" Then
                    If Math.Abs(DateDiff("d", Datechk, DATEfile, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) < 1 Then
                        '2015.4.1以降の正規プログラムならば、作図時 CK Checkをオールランダムにする
                        PTypeChk = 859746225            '正規プログラム
                        GoTo REF6
                    Else
                        PTypeChk = 1
                        GoTo REF6
                    End If
                End If
            Next
            '2015.5 4月以降にすべて更新したのでこの条件の場合使用不可としておく 
            PTypeChk = 1
REF6:
        Else
            PTypeChk = 1
        End If


        ' The helper-file result goes straight to REF4 and bypasses the stored-settings path.
        GoTo REF4
REF1:                                 'プログラム試用用
        ' PASSWORD1 is Base64-decoded and then read as UTF-8. Me.Close() does not leave this
        ' method, so an empty setting simply decodes to an empty string and the code carries on.
        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
        If PASSWORD1 = "" Then Me.Close()
        arrByteSrc = System.Convert.FromBase64String(PASSWORD1) 'Base64デコードして、バイト型配列に格納
        '文字列に変換
        PASSWORD1 = System.Text.Encoding.UTF8.GetString(arrByteSrc) 'arrByteSrcの内容を文字列に変換

        ' PASSWORD3 is decoded only when the setting exists; otherwise it stays empty.
        PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
        If PASSWORD3 = "" Then
        Else
            arrByteSrc = System.Convert.FromBase64String(PASSWORD3) 'Base64デコードして、バイト型配列に格納
            '文字列に変換
            PASSWORD3 = System.Text.Encoding.UTF8.GetString(arrByteSrc) 'arrByteSrcの内容を文字列に変換
        End If

        'パスワードを求める ＆ 4-4-4-4 を解読　耐震
        Time_PASSWORD(0) = ""
        ' Each of the four settings adds to Time_PASSWORD(0) only when it is exactly 4 characters
        ' long. It adds Mid(Wkey, TegWbb, TegWbb), that is TegWbb characters starting at position
        ' TegWbb. A missing or wrong-length setting is skipped, so the result can be shorter.
        Wkey = GetSetting("MineLix", "Settei", "Ktsc01", "")
        If Len(Wkey) = 4 Then Time_PASSWORD(0) = Mid(Wkey, TegWbb, TegWbb)
        Wkey = GetSetting("MineLix", "Settei", "Ktsc02", "")
        If Len(Wkey) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Wkey, TegWbb, TegWbb)
        Wkey = GetSetting("MineLix", "Settei", "Ktsc03", "")
        If Len(Wkey) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Wkey, TegWbb, TegWbb)
        Wkey = GetSetting("MineLix", "Settei", "Ktsc04", "")
        If Len(Wkey) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Wkey, TegWbb, TegWbb) '2015追加

        Time_PASSWORD(3) = ""
        ' Time_PASSWORD(3) is built the same way from the values of the current-user subkey
        ' abkTaPw. If the subkey is absent, the result stays empty; a missing value converts to
        ' Nothing, Len gives 0, and that value is skipped.
        Regkey5 = CurrentUser     ' 基になるキー（ここでは「HKEY_CURRENT_USERキー」）のオブジェクトを取得
        Regkey5 = Regkey5.OpenSubKey(abkTaPw)
        If Regkey5 Is Nothing Then
            '存在しなかった場合は何もしない
        Else
            Wkey = Regkey5.GetValue("ProNo01")
            If Len(Wkey) = 4 Then Time_PASSWORD(3) = Mid(Wkey, TegWbb, TegWbb)
            Wkey = Regkey5.GetValue("ProNo02")
            If Len(Wkey) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Wkey, TegWbb, TegWbb)
            Wkey = Regkey5.GetValue("ProNo03")
            If Len(Wkey) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Wkey, TegWbb, TegWbb)
            Wkey = Regkey5.GetValue("ProNo04")
            If Len(Wkey) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Wkey, TegWbb, TegWbb)
        End If
        ' PTypeChk is set to 1 before PasswordCHK10, so REF4 sees 1 unless that call leaves
        ' another value. When PASSWORD1 is empty, the call is skipped and 1 stands.
        PTypeChk = 1 '動かないようPASSWORDをクリア
        If PASSWORD1 <> "" Then Call PasswordCHK10()

REF4:
        ' HeimenBairitu 1.4 selects the watermark centred at X 205 with the doubled string; every
        ' other value uses X 105 and the single word. The condition passes two PTypeChk values
        ' outright and two others only when TaiShindan is 1.
        If HeimenBairitu = 1.4 Then
            If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                ' A value that passed the first test is checked again by the same steps, this time
                ' ending in PasswordCHK11, and must pass once more before the watermark is
                ' skipped.
                If Dir$(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe") = "" And Dir$(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe") = "" Then     'プログラム試用用
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then Me.Close()
                    arrByteSrc = System.Convert.FromBase64String(PASSWORD1) 'Base64デコードして、バイト型配列に格納
                    '文字列に変換
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(arrByteSrc) 'arrByteSrcの内容を文字列に変換

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        arrByteSrc = System.Convert.FromBase64String(PASSWORD3) 'Base64デコードして、バイト型配列に格納
                        '文字列に変換
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(arrByteSrc) 'arrByteSrcの内容を文字列に変換
                    End If

                    'パスワードを求める ＆ 4-4-4-4 を解読　耐震
                    Time_PASSWORD(0) = ""
                    Wkey = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(Wkey) = 4 Then Time_PASSWORD(0) = Mid(Wkey, TegWbb, TegWbb)
                    Wkey = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(Wkey) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Wkey, TegWbb, TegWbb)
                    Wkey = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(Wkey) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Wkey, TegWbb, TegWbb)
                    Wkey = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(Wkey) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Wkey, TegWbb, TegWbb) '2015追加

                    Time_PASSWORD(3) = ""
                    Regkey5 = CurrentUser     ' 基になるキー（ここでは「HKEY_CURRENT_USERキー」）のオブジェクトを取得
                    Regkey5 = Regkey5.OpenSubKey(abkTaPw)
                    If Regkey5 Is Nothing Then
                        '存在しなかった場合は何もしない
                    Else
                        Wkey = Regkey5.GetValue("ProNo01")
                        If Len(Wkey) = 4 Then Time_PASSWORD(3) = Mid(Wkey, TegWbb, TegWbb)
                        Wkey = Regkey5.GetValue("ProNo02")
                        If Len(Wkey) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Wkey, TegWbb, TegWbb)
                        Wkey = Regkey5.GetValue("ProNo03")
                        If Len(Wkey) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Wkey, TegWbb, TegWbb)
                        Wkey = Regkey5.GetValue("ProNo04")
                        If Len(Wkey) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Wkey, TegWbb, TegWbb)
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then Call PasswordCHK11()
                ElseIf Dir$(TempPath & "Ta5work.DAT") = "" Then
                    '上記も正規プログラムならば、TEMPに参照ファイル(Ta5work.DAT)が存在する
                    '2015.5 4月以降にすべて更新したのでこの条件の場合使用不可としておく 
                    PTypeChk = 1
                Else
                    ' This is the same three-line read of Ta5work.DAT as above, and it refreshes
                    ' USBID again.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    SindanMei = LineInput(fileNO)         '1行目 一般or精密
                    USBID = LineInput(fileNO)             '2行目 USBID
                    DATEfile = LineInput(fileNO)          '3行目 日付
                    FileClose(fileNO)

                    If SindanMei = "一般耐震診断" Then
                        For Each Prc In System.Diagnostics.Process.GetProcesses()
                            If Prc.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, DATEfile, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) < 1 Then
                                    '2015.4.1以降の正規プログラムならば、作図時 CK Checkをオールランダムにする
                                    PTypeChk = 859746220            '正規プログラム
                                    GoTo REF53
                                Else
                                    PTypeChk = 1
                                    GoTo REF53
                                End If
                            End If
                        Next
                        '2015.5 4月以降にすべて更新したのでこの条件の場合使用不可としておく 
                        PTypeChk = 1
REF53:
                    ElseIf SindanMei = "精密耐震診断" Then
                        For Each Prc In System.Diagnostics.Process.GetProcesses()
                            If Prc.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DATEfile, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) < 1 Then
                                    '2015.4.1以降の正規プログラムならば、作図時 CK Checkをオールランダムにする
                                    PTypeChk = 859746225            '正規プログラム
                                    GoTo REF63
                                Else
                                    PTypeChk = 1
                                    GoTo REF63
                                End If
                            End If
                        Next
                        '2015.5 4月以降にすべて更新したのでこの条件の場合使用不可としておく 
                        PTypeChk = 1
REF63:
                    Else
                        PTypeChk = 1
                    End If
                End If

                ' Only a value that still passes after the repeated check reaches REF2 without a
                ' watermark; every other outcome falls through to the drawing below.
                If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                    GoTo REF2                             '正規プログラムならば、作図時 CK Checkをオールランダムにする
                End If

                ' Each copy is measured once with MojiKaku, a width limit of 5000, and then
                ' centred on X 205 and on PTop + 40, 90, 140, 190 and 240, 50 mm apart. For
                ' example, text 20 mm tall starts its first copy at PTop + 30.
                Mojisize = 72
                Moji.Dispose()
                Moji = New System.Drawing.Font("ＭＳ ゴシック", Mojisize, Drawing.FontStyle.Bold) 'ＭＳ ゴシック
                W = "体験版　　　体験版"
                MojiSize5 = g.MeasureString(W, Moji, 5000, MojiKaku)
                MojiRect5X = 205 - MojiSize5.Width / 2
                MojiRect5Y = PTop + 40 - MojiSize5.Height / 2   '真ん中に表示す
                g.DrawString(W, Moji, Brushes.Silver, MojiRect5X, MojiRect5Y) '染めない
                MojiRect5X = 205 - MojiSize5.Width / 2
                MojiRect5Y = PTop + 90 - MojiSize5.Height / 2   '真ん中に表示す
                g.DrawString(W, Moji, Brushes.Silver, MojiRect5X, MojiRect5Y) '染めない
                ' Siyoban5 keeps the watermark text and replaces the empty string set at REF99.
                Siyoban5 = W
                MojiRect5X = 205 - MojiSize5.Width / 2
                MojiRect5Y = PTop + 140 - MojiSize5.Height / 2   '真ん中に表示す
                g.DrawString(W, Moji, Brushes.Silver, MojiRect5X, MojiRect5Y) '染めない
                MojiRect5X = 205 - MojiSize5.Width / 2
                MojiRect5Y = PTop + 190 - MojiSize5.Height / 2   '真ん中に表示す
                g.DrawString(W, Moji, Brushes.Silver, MojiRect5X, MojiRect5Y) '染めない
                MojiRect5X = 205 - MojiSize5.Width / 2
                MojiRect5Y = PTop + 240 - MojiSize5.Height / 2   '真ん中に表示す
                g.DrawString(W, Moji, Brushes.Silver, MojiRect5X, MojiRect5Y) '染めない

                ' These fixed non-zero values replace the zeros from REF99. Any page without a
                ' watermark keeps all ten at 0, so after the call they show whether this page drew
                ' one.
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
                Mojisize = 72
                Moji.Dispose()
                Moji = New System.Drawing.Font("ＭＳ ゴシック", Mojisize, Drawing.FontStyle.Bold) 'ＭＳ ゴシック
                W = "体験版　　　体験版"
                MojiSize6 = g.MeasureString(W, Moji, 5000, MojiKaku)
                MojiRect6X = 205 - MojiSize6.Width / 2
                MojiRect6Y = PTop + 40 - MojiSize6.Height / 2   '真ん中に表示す
                g.DrawString(W, Moji, Brushes.Silver, MojiRect6X, MojiRect6Y) '染めない
                MojiRect6X = 205 - MojiSize6.Width / 2
                MojiRect6Y = PTop + 90 - MojiSize6.Height / 2   '真ん中に表示す
                g.DrawString(W, Moji, Brushes.Silver, MojiRect6X, MojiRect6Y) '染めない
                MojiRect6X = 205 - MojiSize6.Width / 2
                MojiRect6Y = PTop + 140 - MojiSize6.Height / 2   '真ん中に表示す
                g.DrawString(W, Moji, Brushes.Silver, MojiRect6X, MojiRect6Y) '染めない
                Siyoban5 = W
                MojiRect6X = 205 - MojiSize6.Width / 2
                MojiRect6Y = PTop + 190 - MojiSize6.Height / 2   '真ん中に表示す
                g.DrawString(W, Moji, Brushes.Silver, MojiRect6X, MojiRect6Y) '染めない
                MojiRect6X = 205 - MojiSize6.Width / 2
                MojiRect6Y = PTop + 240 - MojiSize6.Height / 2   '真ん中に表示す
                g.DrawString(W, Moji, Brushes.Silver, MojiRect6X, MojiRect6Y) '染めない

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

        ElseIf (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then   ' 通常診断書作成
            ' The branch for HeimenBairitu other than 1.4 repeats the same check, ending in
            ' PasswordCHK12.
            If Dir$(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe") = "" And Dir$(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe") = "" Then     'プログラム試用用
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()
                arrByteSrc = System.Convert.FromBase64String(PASSWORD1) 'Base64デコードして、バイト型配列に格納
                '文字列に変換
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(arrByteSrc) 'arrByteSrcの内容を文字列に変換

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    arrByteSrc = System.Convert.FromBase64String(PASSWORD3) 'Base64デコードして、バイト型配列に格納
                    '文字列に変換
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(arrByteSrc) 'arrByteSrcの内容を文字列に変換
                End If

                'パスワードを求める ＆ 4-4-4-4 を解読　耐震
                Time_PASSWORD(0) = ""
                Wkey = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(Wkey) = 4 Then Time_PASSWORD(0) = Mid(Wkey, TegWbb, TegWbb)
                Wkey = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(Wkey) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Wkey, TegWbb, TegWbb)
                Wkey = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(Wkey) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Wkey, TegWbb, TegWbb)
                Wkey = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(Wkey) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Wkey, TegWbb, TegWbb) '2015追加

                Time_PASSWORD(3) = ""
                Regkey5 = CurrentUser     ' 基になるキー（ここでは「HKEY_CURRENT_USERキー」）のオブジェクトを取得
                Regkey5 = Regkey5.OpenSubKey(abkTaPw)
                If Regkey5 Is Nothing Then
                    '存在しなかった場合は何もしない
                Else
                    Wkey = Regkey5.GetValue("ProNo01")
                    If Len(Wkey) = 4 Then Time_PASSWORD(3) = Mid(Wkey, TegWbb, TegWbb)
                    Wkey = Regkey5.GetValue("ProNo02")
                    If Len(Wkey) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Wkey, TegWbb, TegWbb)
                    Wkey = Regkey5.GetValue("ProNo03")
                    If Len(Wkey) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Wkey, TegWbb, TegWbb)
                    Wkey = Regkey5.GetValue("ProNo04")
                    If Len(Wkey) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Wkey, TegWbb, TegWbb)
                End If
                PTypeChk = 1
                If PASSWORD1 <> "" Then Call PasswordCHK12()
            ElseIf Dir$(TempPath & "Ta5work.DAT") = "" Then
                '上記も正規プログラムならば、TEMPに参照ファイル(Ta5work.DAT)が存在する
                '2015.5 4月以降にすべて更新したのでこの条件の場合使用不可としておく 
                PTypeChk = 1
            Else
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                SindanMei = LineInput(fileNO)         '1行目 一般or精密
                USBID = LineInput(fileNO)             '2行目 USBID
                DATEfile = LineInput(fileNO)          '3行目 日付
                FileClose(fileNO)

                If SindanMei = "一般耐震診断" Then
                    For Each Prc In System.Diagnostics.Process.GetProcesses()
                        If Prc.ProcessName = "Ta5HspCk1" Then
                            If Math.Abs(DateDiff("d", Datechk, DATEfile, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) < 1 Then
                                '2015.4.1以降の正規プログラムならば、作図時 CK Checkをオールランダムにする
                                PTypeChk = 859746220            '正規プログラム
                                GoTo REF54
                            Else
                                PTypeChk = 1
                                GoTo REF54
                            End If
                        End If
                    Next
                    '2015.5 4月以降にすべて更新したのでこの条件の場合使用不可としておく 
                    PTypeChk = 1
REF54:
                ElseIf SindanMei = "精密耐震診断" Then
                    For Each Prc In System.Diagnostics.Process.GetProcesses()
                        If Prc.ProcessName = "Ta5HspCk2" Then
                            If Math.Abs(DateDiff("d", Datechk, DATEfile, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) < 1 Then
                                '2015.4.1以降の正規プログラムならば、作図時 CK Checkをオールランダムにする
                                PTypeChk = 859746225            '正規プログラム
                                GoTo REF64
                            Else
                                PTypeChk = 1
                                GoTo REF64
                            End If
                        End If
                    Next
                    '2015.5 4月以降にすべて更新したのでこの条件の場合使用不可としておく 
                    PTypeChk = 1
REF64:
                Else
                    PTypeChk = 1
                End If
            End If

            If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                GoTo REF2                             '正規プログラムならば、作図時 CK Checkをオールランダムにする
            End If

            ' The single word is centred on X 105, at the same five heights as the 1.4 layout.
            Mojisize = 72
            Moji.Dispose()
            Moji = New System.Drawing.Font("ＭＳ ゴシック", Mojisize, Drawing.FontStyle.Bold) 'ＭＳ ゴシック
            W = "体験版"
            MojiSize5 = g.MeasureString(W, Moji, 5000, MojiKaku)
            MojiRect5X = 105 - MojiSize5.Width / 2
            MojiRect5Y = PTop + 40 - MojiSize5.Height / 2   '真ん中に表示す
            g.DrawString(W, Moji, Brushes.Silver, MojiRect5X, MojiRect5Y) '染めない
            Siyoban5 = W
            MojiRect5X = 105 - MojiSize5.Width / 2
            MojiRect5Y = PTop + 90 - MojiSize5.Height / 2   '真ん中に表示す
            g.DrawString(W, Moji, Brushes.Silver, MojiRect5X, MojiRect5Y) '染めない
            MojiRect5X = 105 - MojiSize5.Width / 2
            MojiRect5Y = PTop + 140 - MojiSize5.Height / 2   '真ん中に表示す
            g.DrawString(W, Moji, Brushes.Silver, MojiRect5X, MojiRect5Y) '染めない
            MojiRect5X = 105 - MojiSize5.Width / 2
            MojiRect5Y = PTop + 190 - MojiSize5.Height / 2   '真ん中に表示す
            g.DrawString(W, Moji, Brushes.Silver, MojiRect5X, MojiRect5Y) '染めない
            MojiRect5X = 105 - MojiSize5.Width / 2
            MojiRect5Y = PTop + 240 - MojiSize5.Height / 2   '真ん中に表示す
            g.DrawString(W, Moji, Brushes.Silver, MojiRect5X, MojiRect5Y) '染めない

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
            Mojisize = 72
            Moji.Dispose()
            Moji = New System.Drawing.Font("ＭＳ ゴシック", Mojisize, Drawing.FontStyle.Bold) 'ＭＳ ゴシック
            W = "体験版"
            MojiSize6 = g.MeasureString(W, Moji, 5000, MojiKaku)
            MojiRect6X = 105 - MojiSize6.Width / 2
            MojiRect6Y = PTop + 40 - MojiSize6.Height / 2   '真ん中に表示す
            g.DrawString(W, Moji, Brushes.Silver, MojiRect6X, MojiRect6Y) '染めない
            MojiRect6X = 105 - MojiSize6.Width / 2
            MojiRect6Y = PTop + 90 - MojiSize6.Height / 2   '真ん中に表示す
            g.DrawString(W, Moji, Brushes.Silver, MojiRect6X, MojiRect6Y) '染めない
            Siyoban5 = W
            MojiRect6X = 105 - MojiSize6.Width / 2
            MojiRect6Y = PTop + 140 - MojiSize6.Height / 2   '真ん中に表示す
            g.DrawString(W, Moji, Brushes.Silver, MojiRect6X, MojiRect6Y) '染めない
            MojiRect6X = 105 - MojiSize6.Width / 2
            MojiRect6Y = PTop + 190 - MojiSize6.Height / 2   '真ん中に表示す
            g.DrawString(W, Moji, Brushes.Silver, MojiRect6X, MojiRect6Y) '染めない
            MojiRect6X = 105 - MojiSize6.Width / 2
            MojiRect6Y = PTop + 240 - MojiSize6.Height / 2   '真ん中に表示す
            g.DrawString(W, Moji, Brushes.Silver, MojiRect6X, MojiRect6Y) '染めない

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

' Licensed and watermarked pages both continue here for the page number.
REF2:
        Mojisize = 10.5
        Moji.Dispose()
        Moji = New System.Drawing.Font(InsatuFont, Mojisize, Drawing.FontStyle.Regular)

        If Checkページ印刷.Checked = True Then
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then ' スキップ用
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True _
                And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then ' スキップ用
                ' Kaidate is added to the jump target only when the hardware list is printed along
                ' with the plan hardware.
                W = "- " & PageKiroku(17) + Kaidate + 1
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True _
                    And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then ' スキップ用
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1
            ElseIf Check表紙.Checked = True Then
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " & PrintMaisu
            Else
                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
            End If
            ' The counter advances once per call, after the label is built, so the next page gets
            ' the next number.
            PrintMaisu = PrintMaisu + 1
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                ' In centred mode the label becomes "- n -" and is centred on PLeft + 90 when
                ' HeimenBairitu is 1, else on PLeft + 180. Its bottom edge is at PTop + 275.
                MojiSize6 = g.MeasureString(W, Moji, 1000, MojiKaku)
                If HeimenBairitu = 1 Then
                    MojiRect6X = PLeft + 90 - MojiSize6.Width / 2
                Else
                    MojiRect6X = PLeft + 180 - MojiSize6.Width / 2
                End If
                MojiRect6Y = PTop + 275 - MojiSize6.Height
                g.DrawString(W, Moji, Brushes.Black, MojiRect6X, MojiRect6Y) '染めない
            Else
                ' Otherwise the label is right-aligned, its right edge at PLeft + 175 or + 385, at
                ' the same height as the version line.
                MojiSize6 = g.MeasureString(W, Moji, 1000, MojiKaku)
                If HeimenBairitu = 1 Then
                    MojiRect6X = PLeft + 175 - MojiSize6.Width
                Else
                    MojiRect6X = PLeft + 385 - MojiSize6.Width
                End If
                MojiRect6Y = PTop - 10
                g.DrawString(W, Moji, Brushes.Black, MojiRect6X, MojiRect6Y) '染めない
            End If
        End If

        ' Only the last font needs disposing here; each earlier one was disposed when it was
        ' replaced.
        Moji.Dispose()
        Exit Sub

REF99:
        ' These markers and Siyoban5 start each page cleared, so only the watermark branches can
        ' leave them non-zero or non-empty.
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
        ' Layout starts only after the reset, at REF98.
        GoTo REF98

    End Sub


End Class
