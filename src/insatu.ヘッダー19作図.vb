' Draws the running header of one printed page onto the supplied Graphics in millimetre units: a
' version and date line, an applicant line, a page number, and a repeated silver trial watermark
' when the licence state does not allow full output. The licence state is kept in PTypeChk. It is
' refreshed either from a work file together with a running checker process, or from registry
' values handed to PasswordCHK25, PasswordCHK26 or PasswordCHK27. Each call first jumps to a reset
' block that zeroes the PrintkakuninChk flags and clears Siyoban5, so afterwards those values show
' whether this page got the watermark. PrintMaisu advances once per call when page numbers are
' printed, so calls must come once per page, in page order, for the numbers to run on.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' g is the page surface. Its PageUnit is switched to millimetres below, so every X and Y in
    ''' this method is a distance in mm from the page origin.
    ''' </summary>
    Private Sub ヘッダー19作図(ByVal g As Graphics)
        Dim wPNAME As String
        Dim wTDATE As Date
        Dim myFont As Font
        Dim moji As Single
        Dim wMY As String

        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim pr As Process

        '見出し
        moji = 9
        ' This 9 pt font is replaced before any text is drawn; every string below uses a font
        ' created later.
        myFont = New Font(InsatuFont, moji, FontStyle.Regular)

        '選択したプリンタによりオフセット数値を設定する。
        Dim X As Single
        Dim Y As Single
        Dim sf As New StringFormat()
        ' Jumps forward to the reset block at goto_sindan, which clears the watermark flags and
        ' Siyoban5 and then jumps back to goto_start, so the reset always happens before any
        ' drawing.
        GoTo goto_sindan
goto_start:
        g.PageUnit = GraphicsUnit.Millimeter
        ' The left margin shrinks by the printer's hard offset up to 5 mm and is fixed beyond
        ' that. Example: PrOffsetX 3 gives PLeft 17, 5 gives 15, and 8 also gives 15, so the value
        ' stops changing past 5.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' Same rule for the top margin: PrOffsetY 2 gives PTop 13, and any value from 5 upward
        ' gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' Centre-bottom page numbering pulls the whole header 4 mm left, e.g. PLeft 17 becomes 13.
        ' The page-number positions at the end also use this shifted PLeft.
        If Check頁印刷中央下.Checked Then
            PLeft = PLeft - 4
        End If

        ' When Val(DATEprint) is 0, for example for text that does not start with a number, only
        ' the version text is shown; otherwise the date text comes first. W is not a local, so
        ' whatever it holds carries from one drawing step to the next.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If

        moji = 8

        ' The version line uses the proportional counterpart of the chosen print font; any font
        ' other than the Gothic one falls to the Mincho branch.
        If InsatuFont = "ＭＳ ゴシック" Then       'ＭＳ ゴシック
            myFont = New Font("ＭＳ Ｐゴシック", moji, FontStyle.Regular)  'ＭＳ Ｐゴシック
        Else                                ''または、「ＭＳ 明朝」
            myFont = New Font("ＭＳ Ｐ明朝", moji, FontStyle.Regular)  '｢ｍｓ Ｐ明朝｣
        End If
        X = PLeft
        ' Drawn 10 mm above the top margin, at the same Y that the right-aligned page number uses
        ' later.
        Y = PTop - 10
        g.DrawString(W, myFont, Brushes.Black, X, Y)

        ' The applicant line goes back to the fixed-pitch print font, still at 8 pt.
        myFont = New Font(InsatuFont, moji, FontStyle.Regular)
        ' SindanNaiyoChk 0 to 5 picks the stage suffix placed after the applicant name from
        ' EhimeSyosiki(3). For any other value no branch runs and W still holds the version text.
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
        X = PLeft
        ' 3 mm below the version line.
        Y = PTop - 7
        g.DrawString(W, myFont, Brushes.Black, X, Y)

        '暦とパスワードのチェック部分 
        If (PTypeChk <> &H1) Then
            ' If either checker executable sits in the application folder, the licence comes from
            ' the work file and the running checker process; otherwise it is rebuilt from the
            ' values stored in the registry.
            If Not (Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe") = "") Or Not (Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe") = "") Then
                If Dir(TempPath & "Ta5work.DAT") <> "" Then          'ファイルの存在を調べる
                    fileNO = FreeFile()
                    ' The work file must hold three lines in this order: product name, USBID,
                    ' date. wTDATE takes the third line through an implicit string-to-Date
                    ' conversion, so a line that is not a date raises an error here, as does a
                    ' file with fewer lines.
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    wPNAME = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    wTDATE = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each known product name is paired with its own checker process and its own
                    ' licensed code; any other name gives trial mode.
                    If wPNAME = "一般耐震診断" Then
                        ' Scans all processes for the matching checker. The licensed code is set
                        ' only if the checker is running and the absolute day difference between
                        ' Datechk and the work-file date is 0; a difference of one day or more
                        ' gives &H1.
                        For Each pr In Process.GetProcesses
                            If pr.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, wTDATE)) < 1 Then
                                    PTypeChk = &H333EAFAC
                                Else
                                    PTypeChk = &H1               '時間が合わない場合は、体験版表示。
                                End If
                                Exit For
                            End If
                        Next
                        'プロセスが見つからない場合
                        If pr Is Nothing OrElse pr.ProcessName <> "Ta5HspCk1" Then
                            PTypeChk = &H1
                        End If
                    ElseIf wPNAME = "精密耐震診断" Then
                        For Each pr In Process.GetProcesses
                            If pr.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, wTDATE)) < 1 Then
                                    PTypeChk = &H333EAFB1
                                Else
                                    PTypeChk = &H1               '時間が合わない場合は、体験版表示。
                                End If
                                Exit For
                            End If
                        Next
                        'プロセスが見つからない場合
                        If pr Is Nothing OrElse pr.ProcessName <> "Ta5HspCk2" Then
                            PTypeChk = &H1
                        End If
                    Else
                        ' The work file names neither known product.
                        PTypeChk = &H1
                    End If
                Else
                    PTypeChk = &H1                               '体験版表示。
                End If

            Else
                'PASSWORD3入力
                '入力されたパスワードをレジストリから読込み
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' Me.Close does not leave this method; the decoding and checks below still run
                ' after it.
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                '文字列を Unicode コード値のバイト配列に変換
                Dim pw1 As Byte() = System.Convert.FromBase64String(PASSWORD1)
                '結果の格納用
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(pw1)
                '入力されたパスワードをレジストリから読込み
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")        'PASSWORD3 = 開発者用パスワード
                ' PASSWORD3 is turned from Base64 into UTF-8 text only when a value is stored; an
                ' empty setting stays empty.
                If PASSWORD3 = "" Then
                Else
                    '文字列を Unicode コード値のバイト配列に変換
                    Dim pw3 As Byte() = System.Convert.FromBase64String(PASSWORD3)
                    '結果の格納用
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(pw3)
                End If

                '雛型設定「数字入力」番号<___>
                Time_PASSWORD(0) = ""   '0番に取り込む
                '雛型設定「数字入力」番号<1>
                wMY = GetSetting("MineLix", "Settei", "Ktsc01")
                ' Each of the four settings adds a piece only when it is exactly four characters
                ' long. Mid takes TegWbb characters starting at position TegWbb, and the pieces
                ' join in order 01 to 04 into Time_PASSWORD(0). A setting of any other length is
                ' skipped, so the result can be shorter.
                If Len(wMY) = 4 Then
                    Time_PASSWORD(0) = Mid(wMY, TegWbb, TegWbb)
                End If
                '雛型設定「数字入力」番号<2>
                wMY = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(wMY) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(wMY, TegWbb, TegWbb)
                End If
                '雛型設定「数字入力」番号<3>
                wMY = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(wMY) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(wMY, TegWbb, TegWbb)
                End If
                '雛型設定「数字入力」番号<4>
                wMY = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(wMY) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(wMY, TegWbb, TegWbb)
                End If

                'アプリケーション毎のLock解除番号の取込み
                Time_PASSWORD(3) = ""
                ' レジストリキーを開く
                Dim reg As Microsoft.Win32.RegistryKey =
                    Microsoft.Win32.Registry.CurrentUser
                ' The key is opened read-only under HKEY_CURRENT_USER; when abkTaPw is absent,
                ' Time_PASSWORD(3) stays empty.
                reg = reg.OpenSubKey(abkTaPw)
                'キーが存在しないときは、Nothingが返される
                If reg Is Nothing Then
                Else
                    'レジストリ情報によるTime_PASSWORDの設定
                    wMY = reg.GetValue("ProNo01")
                    ' Same four-character rule as above, now reading ProNo01 to ProNo04 into
                    ' Time_PASSWORD(3). A missing value comes back as Nothing, which has Len 0 and
                    ' is skipped.
                    If Len(wMY) = 4 Then
                        Time_PASSWORD(3) = Mid(wMY, TegWbb, TegWbb)
                    End If
                    wMY = reg.GetValue("ProNo02")
                    If Len(wMY) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(wMY, TegWbb, TegWbb)
                    End If
                    wMY = reg.GetValue("ProNo03")
                    If Len(wMY) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(wMY, TegWbb, TegWbb)
                    End If
                    wMY = reg.GetValue("ProNo04")
                    If Len(wMY) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(wMY, TegWbb, TegWbb)
                    End If
                End If
                'PASSWORD3入力 
                PTypeChk = &H1
                ' PTypeChk was set to &H1 just before this, so the page stays in trial mode unless
                ' PasswordCHK25 sets another code. When PASSWORD1 is empty the routine is not
                ' called at all.
                If PASSWORD1 <> "" Then
                    PasswordCHK25()
                End If
            End If
        End If
        '
        '=============================================================
        '         一般耐震診断／精密耐震診断用      '半面設定
        '=============================================================
        '
        If HeimenBairitu = 1.4 Then
            ' In the wide layout (HeimenBairitu 1.4) the licence is checked again only if PTypeChk
            ' already holds an accepted code. &H333EAFB1 or &H2D48CF0B count on their own;
            ' &H333EAFAC or &H2D48CEFC count only together with TaiShindan = 1.
            If (PTypeChk = &H333EAFB1 Or PTypeChk = &H2D48CF0B) Or
                    ((PTypeChk = &H333EAFAC Or PTypeChk = &H2D48CEFC) And TaiShindan = 1) Then
                ' Same work-file and process check as the first block, repeated here. A checker
                ' that is no longer running, or a date that no longer matches Datechk, now turns
                ' the page to trial.
                If Not (Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe") = "") Or Not (Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe") = "") Then
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then          'ファイルの存在を調べる
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        wPNAME = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        wTDATE = LineInput(fileNO)
                        FileClose(fileNO)
                        If wPNAME = "一般耐震診断" Then
                            For Each pr In Process.GetProcesses
                                If pr.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, wTDATE)) < 1 Then
                                        PTypeChk = &H333EAFAC
                                    Else
                                        PTypeChk = &H1               '時間が合わない場合は、体験版表示。
                                    End If
                                    Exit For
                                End If
                            Next
                            'プロセスが見つからない場合
                            If pr Is Nothing OrElse pr.ProcessName <> "Ta5HspCk1" Then
                                PTypeChk = &H1
                            End If
                        ElseIf wPNAME = "精密耐震診断" Then
                            For Each pr In Process.GetProcesses
                                If pr.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, wTDATE)) < 1 Then
                                        PTypeChk = &H333EAFB1
                                    Else
                                        PTypeChk = &H1               '時間が合わない場合は、体験版表示。
                                    End If
                                    Exit For
                                End If
                            Next
                            'プロセスが見つからない場合
                            If pr Is Nothing OrElse pr.ProcessName <> "Ta5HspCk2" Then
                                PTypeChk = &H1
                            End If
                        Else
                            PTypeChk = &H1
                        End If
                    Else
                        PTypeChk = &H1                  '体験版表示。
                    End If

                Else
                    'PASSWORD5入力
                    '入力されたパスワードをレジストリから読込み
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    ' Same registry route as the first check, but it ends in PasswordCHK26 instead
                    ' of PasswordCHK25.
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    '文字列を Unicode コード値のバイト配列に変換
                    Dim pw1 As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    '結果の格納用
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(pw1)
                    '入力されたパスワードをレジストリから読込み
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")        'PASSWORD3 = 開発者用パスワード
                    If PASSWORD3 = "" Then
                    Else
                        '文字列を Unicode コード値のバイト配列に変換
                        Dim pw3 As Byte() = System.Convert.FromBase64String(PASSWORD3)
                        '結果の格納用
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(pw3)
                    End If

                    '雛型設定「数字入力」番号<___>
                    Time_PASSWORD(0) = ""   '0番に取り込む
                    '雛型設定「数字入力」番号<1>
                    wMY = GetSetting("MineLix", "Settei", "Ktsc01")
                    If Len(wMY) = 4 Then
                        Time_PASSWORD(0) = Mid(wMY, TegWbb, TegWbb)
                    End If
                    '雛型設定「数字入力」番号<2>
                    wMY = GetSetting("MineLix", "Settei", "Ktsc02")
                    If Len(wMY) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(wMY, TegWbb, TegWbb)
                    End If
                    '雛型設定「数字入力」番号<3>
                    wMY = GetSetting("MineLix", "Settei", "Ktsc03")
                    If Len(wMY) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(wMY, TegWbb, TegWbb)
                    End If
                    '雛型設定「数字入力」番号<4>
                    wMY = GetSetting("MineLix", "Settei", "Ktsc04")
                    If Len(wMY) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(wMY, TegWbb, TegWbb)
                    End If

                    'アプリケーション毎のLock解除番号の取込み
                    Time_PASSWORD(3) = ""
                    ' レジストリキーを開く
                    Dim reg As Microsoft.Win32.RegistryKey =
                        Microsoft.Win32.Registry.CurrentUser
                    reg = reg.OpenSubKey(abkTaPw)
                    'キーが存在しないときは、Nothingが返される
                    If reg Is Nothing Then
                    Else
                        'レジストリ情報によるTime_PASSWORDの設定
                        wMY = reg.GetValue("ProNo01")
                        If Len(wMY) = 4 Then
                            Time_PASSWORD(3) = Mid(wMY, TegWbb, TegWbb)
                        End If
                        wMY = reg.GetValue("ProNo02")
                        If Len(wMY) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(wMY, TegWbb, TegWbb)
                        End If
                        wMY = reg.GetValue("ProNo03")
                        If Len(wMY) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(wMY, TegWbb, TegWbb)
                        End If
                        wMY = reg.GetValue("ProNo04")
                        If Len(wMY) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(wMY, TegWbb, TegWbb)
                        End If
                    End If
                    'PASSWORD5入力 
                    PTypeChk = &H1
                    If PASSWORD1 <> "" Then
                        PasswordCHK26()
                    End If
                End If
                'PASSWORD入力
                If (PTypeChk = &H333EAFB1 Or PTypeChk = &H2D48CF0B) Or
                    ((PTypeChk = &H333EAFAC Or PTypeChk = &H2D48CEFC) And TaiShindan = 1) Then
                Else
                    '
                    '               体験版
                    '
                    moji = 72
                    ' The acceptance test was repeated after the recheck; any other PTypeChk value
                    ' gets the trial watermark, 72 pt bold silver text in five rows.
                    myFont = New Font("ＭＳ ゴシック", moji, FontStyle.Bold)
                    W = "体験版　　　体験版"
                    ' A layout width of 5000 keeps the string on one line; the measured size is
                    ' used to centre each row.
                    Dim sizef1 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                    ' Each row is centred across on 205 mm and down on PTop plus 40, 90, 140, 190
                    ' and 240. With PTop 13 the row centres fall at 53, 103, 153, 203 and 253 mm.
                    X = 205 - sizef1.Width / 2
                    Y = PTop + 40 - (sizef1.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, X, Y)
                    '
                    X = 205 - sizef1.Width / 2
                    Y = PTop + 90 - (sizef1.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, X, Y)
                    ' Siyoban5 was cleared at the start of the call, so after the call it is
                    ' non-empty only when a watermark was drawn.
                    Siyoban5 = W
                    '
                    X = 205 - sizef1.Width / 2
                    Y = PTop + 140 - (sizef1.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, X, Y)
                    X = 205 - sizef1.Width / 2
                    Y = PTop + 190 - (sizef1.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, X, Y)
                    X = 205 - sizef1.Width / 2
                    Y = PTop + 240 - (sizef1.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, X, Y)
                    ' These flags get fixed values only on the watermark paths. Because the reset
                    ' block zeroes them at the start of every call, they record for each page
                    ' whether trial output happened.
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
                '
                moji = 72
                ' PTypeChk held no accepted code on entry to the wide layout, so the watermark is
                ' drawn without a recheck.
                myFont = New Font("ＭＳ ゴシック", moji, FontStyle.Bold)
                W = "体験版　　　体験版"
                Dim sizef1 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                X = 205 - sizef1.Width / 2
                Y = PTop + 40 - (sizef1.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, X, Y)
                '
                X = 205 - sizef1.Width / 2
                Y = PTop + 90 - (sizef1.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, X, Y)
                '
                X = 205 - sizef1.Width / 2
                Y = PTop + 140 - (sizef1.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, X, Y)
                Siyoban5 = W
                X = 205 - sizef1.Width / 2
                Y = PTop + 190 - (sizef1.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, X, Y)
                X = 205 - sizef1.Width / 2
                Y = PTop + 240 - (sizef1.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, X, Y)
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
            '
            '=============================================================
            '         一般耐震診断   '全面設定
            '=============================================================
            '
        ElseIf (PTypeChk = &H333EAFB1 Or PTypeChk = &H2D48CF0B) Or
                ((PTypeChk = &H333EAFAC Or PTypeChk = &H2D48CEFC) And TaiShindan = 1) Then
            ' Portrait layout with an accepted code: the same recheck as the wide layout, with the
            ' registry route ending in PasswordCHK27.
            If Not (Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe") = "") Or Not (Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe") = "") Then
                If Dir(TempPath & "Ta5work.DAT") <> "" Then          'ファイルの存在を調べる
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    wPNAME = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    wTDATE = LineInput(fileNO)
                    FileClose(fileNO)
                    If wPNAME = "一般耐震診断" Then
                        For Each pr In Process.GetProcesses
                            If pr.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, wTDATE)) < 1 Then
                                    PTypeChk = &H333EAFAC
                                Else
                                    PTypeChk = &H1               '時間が合わない場合は、体験版表示。
                                End If
                                Exit For
                            End If
                        Next
                        'プロセスが見つからない場合
                        If pr Is Nothing OrElse pr.ProcessName <> "Ta5HspCk1" Then
                            PTypeChk = &H1
                        End If
                    ElseIf wPNAME = "精密耐震診断" Then
                        For Each pr In Process.GetProcesses
                            If pr.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, wTDATE)) < 1 Then
                                    PTypeChk = &H333EAFB1
                                Else
                                    PTypeChk = &H1               '時間が合わない場合は、体験版表示。
                                End If
                                Exit For
                            End If
                        Next
                        'プロセスが見つからない場合
                        If pr Is Nothing OrElse pr.ProcessName <> "Ta5HspCk2" Then
                            PTypeChk = &H1
                        End If
                    Else
                        PTypeChk = &H1
                    End If
                Else
                    PTypeChk = &H1                  '体験版表示。
                End If

            Else
                'PASSWORD3入力
                '入力されたパスワードをレジストリから読込み
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                '文字列を Unicode コード値のバイト配列に変換
                Dim pw1 As Byte() = System.Convert.FromBase64String(PASSWORD1)
                '結果の格納用
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(pw1)
                '入力されたパスワードをレジストリから読込み
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")        'PASSWORD3 = 開発者用パスワード
                If PASSWORD3 = "" Then
                Else
                    '文字列を Unicode コード値のバイト配列に変換
                    Dim pw3 As Byte() = System.Convert.FromBase64String(PASSWORD3)
                    '結果の格納用
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(pw3)
                End If

                '雛型設定「数字入力」番号<___>
                Time_PASSWORD(0) = ""   '0番に取り込む
                '雛型設定「数字入力」番号<1>
                wMY = GetSetting("MineLix", "Settei", "Ktsc01")
                If Len(wMY) = 4 Then
                    Time_PASSWORD(0) = Mid(wMY, TegWbb, TegWbb)
                End If
                '雛型設定「数字入力」番号<2>
                wMY = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(wMY) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(wMY, TegWbb, TegWbb)
                End If
                '雛型設定「数字入力」番号<3>
                wMY = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(wMY) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(wMY, TegWbb, TegWbb)
                End If
                '雛型設定「数字入力」番号<4>
                wMY = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(wMY) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(wMY, TegWbb, TegWbb)
                End If

                'アプリケーション毎のLock解除番号の取込み
                Time_PASSWORD(3) = ""
                ' レジストリキーを開く
                Dim reg As Microsoft.Win32.RegistryKey =
                    Microsoft.Win32.Registry.CurrentUser
                reg = reg.OpenSubKey(abkTaPw)
                'キーが存在しないときは、Nothingが返される
                If reg Is Nothing Then
                Else
                    'レジストリ情報によるTime_PASSWORDの設定
                    wMY = reg.GetValue("ProNo01")
                    If Len(wMY) = 4 Then
                        Time_PASSWORD(3) = Mid(wMY, TegWbb, TegWbb)
                    End If
                    wMY = reg.GetValue("ProNo02")
                    If Len(wMY) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(wMY, TegWbb, TegWbb)
                    End If
                    wMY = reg.GetValue("ProNo03")
                    If Len(wMY) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(wMY, TegWbb, TegWbb)
                    End If
                    wMY = reg.GetValue("ProNo04")
                    If Len(wMY) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(wMY, TegWbb, TegWbb)
                    End If
                End If
                'PASSWORD3入力 
                PTypeChk = &H1
                If PASSWORD1 <> "" Then
                    PasswordCHK27()
                End If
            End If
            'PASSWORD入力
            If (PTypeChk = &H333EAFB1 Or PTypeChk = &H2D48CF0B) Or
                ((PTypeChk = &H333EAFAC Or PTypeChk = &H2D48CEFC) And TaiShindan = 1) Then
            Else
                '
                '               体験版
                '
                moji = 72
                ' The portrait watermark has one word per row, centred on 105 mm, and uses the
                ' same five row heights as the wide layout.
                myFont = New Font("ＭＳ ゴシック", moji, FontStyle.Bold)
                W = "体験版"
                Dim sizef1 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                X = 105 - sizef1.Width / 2
                Y = PTop + 40 - (sizef1.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, X, Y)
                ' Siyoban5 records the portrait watermark text the same way.
                Siyoban5 = W
                '
                X = 105 - sizef1.Width / 2
                Y = PTop + 90 - (sizef1.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, X, Y)
                '
                X = 105 - sizef1.Width / 2
                Y = PTop + 140 - (sizef1.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, X, Y)
                X = 105 - sizef1.Width / 2
                Y = PTop + 190 - (sizef1.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, X, Y)
                X = 105 - sizef1.Width / 2
                Y = PTop + 240 - (sizef1.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, X, Y)
                ' Same fixed flag values as the wide-layout watermark.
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
            '
            moji = 72
            ' PTypeChk held no accepted code, so the portrait watermark is drawn straight away.
            myFont = New Font("ＭＳ ゴシック", moji, FontStyle.Bold)
            W = "体験版"
            Dim sizef1 As SizeF = g.MeasureString(W, myFont, 5000, sf)
            X = 105 - sizef1.Width / 2
            Y = PTop + 40 - (sizef1.Height / 2)
            g.DrawString(W, myFont, Brushes.Silver, X, Y)
            '
            X = 105 - sizef1.Width / 2
            Y = PTop + 90 - (sizef1.Height / 2)
            g.DrawString(W, myFont, Brushes.Silver, X, Y)
            Siyoban5 = W
            '
            X = 105 - sizef1.Width / 2
            Y = PTop + 140 - (sizef1.Height / 2)
            g.DrawString(W, myFont, Brushes.Silver, X, Y)
            X = 105 - sizef1.Width / 2
            Y = PTop + 190 - (sizef1.Height / 2)
            g.DrawString(W, myFont, Brushes.Silver, X, Y)
            X = 105 - sizef1.Width / 2
            Y = PTop + 240 - (sizef1.Height / 2)
            g.DrawString(W, myFont, Brushes.Silver, X, Y)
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

        ' The page number uses the chosen print font at 10.5 pt.
        moji = 10.5
        myFont = New Font(InsatuFont, moji, FontStyle.Regular)

        If Checkページ印刷.Checked Then
            ' In VB, + binds tighter than &, so W gets the summed page number. Print job 31 jumps
            ' the counter forward only when the recorded page is larger than PrintMaisu: with
            ' PrintMaisu 3 and PageKiroku(5) 7, W is "- 8" and PrintMaisu becomes 8 before the
            ' increment below.
            If (INSATUNO = 31 And Check平面図.Checked And (PageKiroku(5) + 1) > 0 And (PageKiroku(5) + 1) > PrintMaisu) Then
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
            ElseIf (INSATUNO = 32 And Check金物一覧表.Checked And Check平面図金物.Checked And (PageKiroku(17) + Kaidate + 1) > 0 And (PageKiroku(17) + Kaidate + 1) > PrintMaisu) Then
                W = "- " & PageKiroku(17) + Kaidate + 1
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf (INSATUNO = 32 And Not Check金物一覧表.Checked And Check平面図金物.Checked And (PageKiroku(17) + 1) > 0 And (PageKiroku(17) + 1) > PrintMaisu) Then
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1
            ElseIf Check表紙.Checked Then
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " & PrintMaisu
            Else
                ' Otherwise the count is offset by the start number: PrintMaisu 2 with start 10
                ' gives "- 11". Fix drops any fraction of the entered value.
                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
            End If
            ' This runs once per header drawn, so each call uses up one page number.
            PrintMaisu = PrintMaisu + 1
            If Check頁印刷中央下.Checked Then
                ' Centre-bottom style adds a closing dash, e.g. "- 8 -". It is centred at PLeft +
                ' 90 mm, or + 180 mm for any HeimenBairitu other than exactly 1, and its bottom
                ' edge sits at PTop + 275 mm.
                W = W & " -"
                Dim sizef1 As SizeF = g.MeasureString(W, myFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    X = PLeft + 90 - sizef1.Width / 2
                Else
                    X = PLeft + 180 - sizef1.Width / 2
                End If
                Y = PTop + 275 - sizef1.Height
                g.DrawString(W, myFont, Brushes.Black, X, Y)
            Else
                ' Otherwise the number is right-aligned to end at PLeft + 175 mm, or + 385 mm for
                ' any HeimenBairitu other than 1, at the same top Y as the version line.
                Dim sizef1 As SizeF = g.MeasureString(W, myFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    X = PLeft + 175 - sizef1.Width
                Else
                    X = PLeft + 385 - sizef1.Width
                End If
                Y = PTop - 10
                g.DrawString(W, myFont, Brushes.Black, X, Y)
            End If
        End If
        ' Required: without it, control would fall into the reset block, whose GoTo returns to
        ' goto_start and would redraw the header endlessly.
        Exit Sub

goto_sindan:
        ' Reached only through the first GoTo. Zeroing these flags and clearing Siyoban5 before
        ' any drawing means only the watermark paths leave them set.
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
        ' Returns to the start of the drawing code; the reset runs exactly once per call.
        GoTo goto_start

    End Sub

End Class
