Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the page header onto g, in millimetres. It draws the version and date line, then the
    ''' applicant line, then refreshes PTypeChk to decide whether the silver watermark is drawn, and
    ''' then adds the page number. It works through shared fields: PLeft and PTop are set here and
    ''' used for every position; W is reused as the text buffer for each string; PrintMaisu carries
    ''' the running page count between calls; Siyoban5 and the ten PrintkakuninChk values record
    ''' whether this page got the watermark. Font is replaced several times, and each replacement
    ''' disposes the one before.
    ''' </summary>
    Private Sub ヘッダー02作図(ByVal g As System.Drawing.Graphics)

        ' aaa receives the first line of the work file, the diagnosis type text that picks which
        ' helper process is looked for.
        Dim aaa As String
        '****************************************
        '**  　処理名  :　ヘッダー作図処理　　　***
        '****************************************
        Dim p As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim MojiBlack As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim SIZE As Single

        Dim Font As System.Drawing.Font
        SIZE = 9
        'フォント
        Font = New Font(InsatuFont, SIZE, FontStyle.Regular)
        '行末の出力
        Dim sf As New System.Drawing.StringFormat
        ' Because PageUnit is millimetres, MeasureString gives ansize in millimetres, so the sizes
        ' can be mixed directly with PLeft and PTop.
        Dim ansize As SizeF
        Dim Ptimey As Single
        Dim Ptimex As Single
        Dim pp As Process
        Dim WW As String
        ' The third line of the work file is assigned to this DateTime by implicit conversion, so
        ' a line that cannot be read as a date raises a conversion error here.
        Dim dInitOpen As DateTime
        ' This first holds the CurrentUser root and is then replaced by the subkey opened from it,
        ' or by Nothing when that subkey does not exist.
        Dim MyRegistry1 As RegistryKey
        '****************************************
        PrintkakuninChk1 = 0
        ' Every call resets all ten values to 0, whichever layout or branch follows.
        PrintkakuninChk2 = 0
        PrintkakuninChk3 = 0
        PrintkakuninChk4 = 0
        PrintkakuninChk5 = 0
        PrintkakuninChk6 = 0
        PrintkakuninChk7 = 0
        PrintkakuninChk8 = 0
        PrintkakuninChk9 = 0
        PrintkakuninChk0 = 0
        ' Siyoban5 is cleared on each call so that text from an earlier page cannot remain when
        ' this page gets no watermark.
        Siyoban5 = ""
        ' This loop always runs exactly once. It exists so that Exit Do can skip the page number
        ' when page printing is off; the final Exit Do ends it in every other case.
        Do Until 1 = 0
            '1面印刷（表紙）
            g.PageUnit = GraphicsUnit.Millimeter
            '印刷ヘッダー
            If PrOffsetX <= 5 Then
                ' A printer offset of up to 5 mm is subtracted from 20 mm, so the header keeps the
                ' same place on the paper. For example, an offset of 4 gives PLeft 16. Offsets
                ' above 5 use a fixed 15, and an offset of exactly 5 also gives 15, so the two
                ' cases meet.
                PLeft = 20 - PrOffsetX
            Else
                PLeft = 15
            End If
            If PrOffsetY <= 5 Then
                ' The same rule applies vertically. An offset of 3 gives PTop 12, and any offset
                ' above 5 gives 10.
                PTop = 15 - PrOffsetY
            Else
                PTop = 10
            End If
            ' With the page number at the bottom centre, the whole header shifts 4 mm left.
            If Check頁印刷中央下.Checked = True Then
                ' For example, PLeft 16 becomes 12 here. The version line, the applicant line and
                ' the page number all use this shifted value.
                PLeft = PLeft - 4
            End If
            ' A DATEprint that Val reads as 0 leaves the date off, and only the version is
            ' printed.
            If Val(DATEprint) = 0 Then
                ' W is a shared field and is overwritten for each string drawn. Whatever it holds
                ' after a later step is what that step draws.
                W = "/耐震Check5 " & VERSION & "/"
            Else
                W = DATEprint & "  /耐震Check5 " & VERSION & "/"
            End If
            SIZE = 8
            ' The version line uses a proportional 8 pt face. A Gothic InsatuFont gets the
            ' proportional Gothic, and any other InsatuFont value gets the proportional Mincho.
            Font.Dispose()
            If InsatuFont = "ＭＳ ゴシック" Then
                Font = New Font("ＭＳ Ｐゴシック", SIZE, FontStyle.Regular)
            Else
                Font = New Font("ＭＳ Ｐ明朝", SIZE, FontStyle.Regular)
            End If
            ' The version line sits 10 mm above PTop. With PTop 12, it is drawn at y = 2 mm.
            Ptimex = CSng(PLeft) : Ptimey = CSng(PTop - 10)
            g.DrawString(W, Font, Brushes.Black, Ptimex, Ptimey)
            'フォント
            Font.Dispose()
            ' The applicant line goes back to InsatuFont but keeps the 8 pt size set above.
            Font = New Font(InsatuFont, SIZE, FontStyle.Regular)

            ' Values of SindanNaiyoChk outside 0 to 5 leave W holding the version line text.
            If SindanNaiyoChk = 0 Then
                ' EhimeSyosiki(3) supplies the name text placed before 様. Each case below appends
                ' its own stage label after it.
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
            ' The applicant line is drawn 3 mm below the version line, at PTop - 7. With PTop 12,
            ' that is y = 5 mm.
            Ptimex = CSng(PLeft) : Ptimey = CSng(PTop - 7)
            g.DrawString(W, Font, Brushes.Black, Ptimex, Ptimey)
            ' When PTypeChk is 1, the earlier result stands and nothing is re-read. Any other
            ' value is re-checked here. If the helper executables are present, the work file and a
            ' running helper decide. Otherwise the registry values and PasswordCHK14 decide.
            If PTypeChk <> 1 Then
                ' Dir$ returns an empty string when no file matches, so finding either helper
                ' executable beside the program is enough to take the work-file path.
                If Dir$(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" _
                 Or Dir$(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                    ' The work file must hold three lines in this order: the diagnosis type text,
                    ' USBID and the open date. A missing file or an unknown type text leaves
                    ' PTypeChk at 1.
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                        'ファイルあり
                        fileNO = FreeFile()
                        'オープン
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        '                作業ファイル　　　
                        'aaa = "一般耐震診断"     一般診断のみ　アクティブの場合はプロダクト2
                        'aaa = "精密耐震診断"   精密診断＝プロダクト３
                        aaa = LineInput(fileNO)
                        'USBID
                        USBID = LineInput(fileNO)
                        'オープン日
                        dInitOpen = LineInput(fileNO)
                        ' The work file is closed before the process scan, so the handle is
                        ' released before the loop can leave early with Exit Do.
                        FileClose(fileNO)
                        ' The type text must match exactly. Any other first line falls to the Else
                        ' below and gives PTypeChk 1.
                        If aaa = "一般耐震診断" Then
                            ' The loop runs once. Exit Do leaves on the first process named
                            ' Ta5HspCk1, so that process alone decides the result. If no process
                            ' has that name, the loop ends and PTypeChk falls to 1.
                            Do
                                ' Process.GetProcesses returns a snapshot of the running
                                ' processes. ProcessName holds the name without the .exe
                                ' extension, which is why it is compared with the bare name.
                                For Each pp In Process.GetProcesses()
                                    If pp.ProcessName = "Ta5HspCk1" Then
                                        ' DateDiff with "d" counts day boundaries crossed, so an
                                        ' absolute value below 1 means the open date in the work
                                        ' file is the same calendar day as Datechk.
                                        If Math.Abs(DateDiff("d", Datechk, dInitOpen)) < 1 Then
                                            'オープンしている
                                            PTypeChk = &H333EAFAC
                                            ' Exit Do jumps past the PTypeChk = 1 that follows
                                            ' Next, so the value set on this line is the one that
                                            ' stays.
                                            Exit Do
                                        Else
                                            ' A matching process whose work-file date is a
                                            ' different calendar day also ends the search at once,
                                            ' with PTypeChk 1.
                                            PTypeChk = 1
                                            Exit Do
                                        End If
                                    Else
                                    End If
                                Next
                                'クローズ済み
                                PTypeChk = 1
                            Loop Until True
                        ElseIf aaa = "精密耐震診断" Then
                            ' This block repeats the one above for the other type text. Only the
                            ' process name looked for and the value stored on a same-day match
                            ' differ.
                            Do
                                For Each pp In Process.GetProcesses()
                                    If pp.ProcessName = "Ta5HspCk2" Then
                                        ' This is the same calendar-day test as above. For
                                        ' example, a work-file date one day earlier than Datechk
                                        ' gives DateDiff -1, whose absolute value 1 fails the
                                        ' test.
                                        If Math.Abs(DateDiff("d", Datechk, dInitOpen)) < 1 Then
                                            'オープンしている
                                            PTypeChk = &H333EAFB1
                                            Exit Do
                                        Else
                                            PTypeChk = 1
                                            Exit Do
                                        End If
                                    End If
                                Next
                                'クローズ済み
                                PTypeChk = 1
                            Loop Until True
                        Else : PTypeChk = 1
                        End If
                    Else
                        'データファイルなし
                        PTypeChk = 1
                    End If
                Else
                    ' GetSetting reads from the per-user Visual Basic program settings and returns
                    ' the given default "" when the key or value is missing.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        ' Me.Close does not return from this Sub, so the decoding and checks below
                        ' still run in this call.
                        Me.Close()
                    End If
                    'バイナリーデータ
                    Dim pb() As Byte
                    '変換1
                    pb = System.Convert.FromBase64String(PASSWORD1)
                    '変換2
                    '展開
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(pb)
                    ' PASSWORD3 is decoded from Base64 only when the setting is non-empty. An
                    ' empty value is kept as the empty string.
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        Dim p3() As Byte
                        ' A stored value that is not valid Base64 makes FromBase64String throw,
                        ' and that exception leaves this method before anything else is drawn.
                        p3 = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(p3)
                    End If
                    ' Time_PASSWORD(0) is rebuilt from scratch on each pass from the four Ktsc
                    ' settings, read in the order 01 to 04.
                    Time_PASSWORD(0) = ""
                    WW = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    ' A setting contributes to Time_PASSWORD(0) only when it is exactly 4
                    ' characters long. Mid$ then takes TegWbb characters starting at position
                    ' TegWbb. Missing or wrongly sized settings are skipped, not padded.
                    If Len(WW) = 4 Then
                        ' For example, if TegWbb is 2, a stored value ABCD contributes BC. Four
                        ' valid settings then join into one 8-character string.
                        Time_PASSWORD(0) = Mid$(WW, TegWbb, TegWbb)
                    End If
                    WW = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(WW) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(WW, TegWbb, TegWbb)
                    End If
                    WW = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(WW) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(WW, TegWbb, TegWbb)
                    End If
                    WW = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(WW) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(WW, TegWbb, TegWbb)
                    End If

                    Time_PASSWORD(3) = ""
                    ' If the abkTaPw key is absent under CurrentUser, Time_PASSWORD(3) stays
                    ' empty. A missing value makes GetValue return Nothing, whose Len is 0, so
                    ' that part is skipped.
                    MyRegistry1 = Registry.CurrentUser
                    ' OpenSubKey opens the key read-only and returns Nothing when the path is
                    ' absent, which the test below relies on.
                    MyRegistry1 = MyRegistry1.OpenSubKey(abkTaPw)
                    If MyRegistry1 Is Nothing Then
                    Else
                        ' GetValue returns an Object, and the assignment converts it to String. A
                        ' numeric registry value therefore arrives as its digit text and is tested
                        ' by that text's length.
                        WW = MyRegistry1.GetValue("ProNo01")
                        If Len(WW) = 4 Then
                            Time_PASSWORD(3) = Mid$(WW, TegWbb, TegWbb)
                        End If
                        WW = MyRegistry1.GetValue("ProNo02")
                        If Len(WW) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(WW, TegWbb, TegWbb)
                        End If
                        WW = MyRegistry1.GetValue("ProNo03")
                        If Len(WW) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(WW, TegWbb, TegWbb)
                        End If
                        WW = MyRegistry1.GetValue("ProNo04")
                        If Len(WW) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(WW, TegWbb, TegWbb)
                        End If
                    End If
                    ' PTypeChk is reset to 1 before the check, so an empty PASSWORD1 leaves it at
                    ' 1 and the watermark below is drawn.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        ' PasswordCHK14 is called only when the decoded PASSWORD1 is non-empty.
                        ' The tests below read PTypeChk as it stands after this call.
                        PasswordCHK14()
                    End If
                End If
            End If

            ' This is an exact comparison with 1.4. Scale 1.4 selects the wide layout, whose
            ' two-word watermark is centred on x = 205 mm. Every other scale uses the single
            ' watermark word centred on x = 105 mm.
            If HeimenBairitu = 1.4 Then
                ' VB gives And higher precedence than Or, so TaiShindan = 1 is required only for
                ' the two values in parentheses; &H333EAFB1 or &H2D48CF0B pass on their own. The
                ' same grouping recurs in the later checks.
                If PTypeChk = &H333EAFB1 Or PTypeChk = &H2D48CF0B Or _
                  (PTypeChk = &H333EAFAC Or PTypeChk = &H2D48CEFC) And _
                   TaiShindan = 1 Then

                    ' When the first test passes, the state is read again in the same order as
                    ' above. The helper executables, work file and process decide as before, but
                    ' the fallback path calls PasswordCHK15.
                    If Dir$(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" _
                         Or Dir$(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                        If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                            'ファイルあり
                            fileNO = FreeFile()
                            'オープン
                            FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                            '                作業ファイル　　　
                            'aaa = "一般耐震診断"     一般診断のみ　アクティブの場合はプロダクト2
                            'aaa = "精密耐震診断"   精密診断＝プロダクト３
                            aaa = LineInput(fileNO)
                            'USBID
                            USBID = LineInput(fileNO)
                            'オープン日
                            dInitOpen = LineInput(fileNO)
                            FileClose(fileNO)
                            If aaa = "一般耐震診断" Then
                                Do
                                    For Each pp In Process.GetProcesses()
                                        If pp.ProcessName = "Ta5HspCk1" Then
                                            If Math.Abs(DateDiff("d", Datechk, dInitOpen)) < 1 Then
                                                'オープンしている
                                                PTypeChk = &H333EAFAC
                                                Exit Do
                                            Else
                                                PTypeChk = 1
                                                Exit Do
                                            End If
                                        Else
                                        End If
                                    Next
                                    'クローズ済み
                                    PTypeChk = 1
                                Loop Until True
                            ElseIf aaa = "精密耐震診断" Then
                                Do
                                    For Each pp In Process.GetProcesses()
                                        If pp.ProcessName = "Ta5HspCk2" Then
                                            If Math.Abs(DateDiff("d", Datechk, dInitOpen)) < 1 Then
                                                'オープンしている
                                                PTypeChk = &H333EAFB1
                                                Exit Do
                                            Else
                                                PTypeChk = 1
                                                Exit Do
                                            End If
                                        End If
                                    Next
                                    'クローズ済み
                                    PTypeChk = 1
                                Loop Until True
                            Else : PTypeChk = 1
                            End If
                        Else
                            'データファイルなし
                            PTypeChk = 1
                        End If
                    Else
                        ' This fallback repeats the earlier registry and settings reads step by
                        ' step. Only the check called at the end differs.
                        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                        If PASSWORD1 = "" Then
                            Me.Close()
                        End If
                        'バイナリーデータ
                        Dim pb() As Byte
                        '変換1
                        pb = System.Convert.FromBase64String(PASSWORD1)
                        '変換2
                        '展開
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(pb)
                        PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                        If PASSWORD3 = "" Then
                        Else
                            Dim p3() As Byte
                            p3 = System.Convert.FromBase64String(PASSWORD3)
                            PASSWORD3 = System.Text.Encoding.UTF8.GetString(p3)
                        End If
                        Time_PASSWORD(0) = ""
                        WW = GetSetting("MineLix", "Settei", "Ktsc01", "")
                        If Len(WW) = 4 Then
                            Time_PASSWORD(0) = Mid$(WW, TegWbb, TegWbb)
                        End If
                        WW = GetSetting("MineLix", "Settei", "Ktsc02", "")
                        If Len(WW) = 4 Then
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(WW, TegWbb, TegWbb)
                        End If
                        WW = GetSetting("MineLix", "Settei", "Ktsc03", "")
                        If Len(WW) = 4 Then
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(WW, TegWbb, TegWbb)
                        End If
                        WW = GetSetting("MineLix", "Settei", "Ktsc04", "")
                        If Len(WW) = 4 Then
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(WW, TegWbb, TegWbb)
                        End If

                        Time_PASSWORD(3) = ""
                        MyRegistry1 = Registry.CurrentUser
                        MyRegistry1 = MyRegistry1.OpenSubKey(abkTaPw)
                        If MyRegistry1 Is Nothing Then
                        Else
                            WW = MyRegistry1.GetValue("ProNo01")
                            If Len(WW) = 4 Then
                                Time_PASSWORD(3) = Mid$(WW, TegWbb, TegWbb)
                            End If
                            WW = MyRegistry1.GetValue("ProNo02")
                            If Len(WW) = 4 Then
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(WW, TegWbb, TegWbb)
                            End If
                            WW = MyRegistry1.GetValue("ProNo03")
                            If Len(WW) = 4 Then
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(WW, TegWbb, TegWbb)
                            End If
                            WW = MyRegistry1.GetValue("ProNo04")
                            If Len(WW) = 4 Then
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(WW, TegWbb, TegWbb)
                            End If
                        End If
                        PTypeChk = 1
                        If PASSWORD1 <> "" Then
                            ' PasswordCHK15 belongs to the wide layout, and PasswordCHK16 below
                            ' belongs to the other layouts. The same fields are prepared before
                            ' each of them.
                            PasswordCHK15()
                        End If
                    End If
                    ' This repeats the test after PasswordCHK15 or the process check. Only a
                    ' result that still passes leaves the page without the watermark.
                    If PTypeChk = &H333EAFB1 Or PTypeChk = &H2D48CF0B Or _
                      (PTypeChk = &H333EAFAC Or PTypeChk = &H2D48CEFC) And _
                       TaiShindan = 1 Then
                    Else
                        ' The watermark is drawn five times, in silver, 50 mm apart, starting 40
                        ' mm below PTop. Each copy is centred on x = 205 mm. For example, a text
                        ' 180 mm wide starts at 205 - 90 = 115 mm.
                        SIZE = 72
                        Font.Dispose()
                        Font = New Font("ＭＳ ゴシック", SIZE, FontStyle.Bold)
                        W = "体験版　　　体験版"
                        ' The 5000 mm layout width keeps the watermark on one line, so the
                        ' measured width gives a true centre.
                        ansize = g.MeasureString(W, Font, 5000, sf)
                        ' Each copy uses the same x. Only y changes, by 50 mm per copy.
                        Ptimex = CSng(205) - CSng(ansize.Width / 2)
                        ' The copy is centred vertically on PTop + 40. With PTop 12 and a text 25
                        ' mm tall, it starts at 52 - 12.5 = 39.5 mm.
                        Ptimey = CSng(PTop + 40 - ansize.Height / 2)
                        g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)

                        Ptimex = CSng(205) - CSng(ansize.Width / 2)
                        Ptimey = CSng(PTop + 90 - ansize.Height / 2)
                        g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)
                        ' Siyoban5 keeps the watermark text, so it is non-empty only on pages that
                        ' carry the watermark.
                        Siyoban5 = W
                        Ptimex = CSng(205) - CSng(ansize.Width / 2)
                        Ptimey = CSng(PTop + 140 - ansize.Height / 2)
                        g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)

                        Ptimex = CSng(205) - CSng(ansize.Width / 2)
                        Ptimey = CSng(PTop + 190 - ansize.Height / 2)
                        g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)
                        Ptimex = CSng(205) - CSng(ansize.Width / 2)
                        Ptimey = CSng(PTop + 240 - ansize.Height / 2)
                        g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)
                        ' These ten values are set only when the watermark is drawn. The start of
                        ' the method zeroes them, so a page without the watermark leaves all of
                        ' them at 0.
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
                    ' When the first test fails, the watermark is drawn at once, with no re-read
                    ' of the work file or registry. The text, spacing and recorded values match
                    ' the re-checked Else branch above.
                    SIZE = 72
                    Font.Dispose()
                    Font = New Font("ＭＳ ゴシック", SIZE, FontStyle.Bold)
                    W = "体験版　　　体験版"
                    ansize = g.MeasureString(W, Font, 5000, sf)
                    Ptimex = CSng(205) - CSng(ansize.Width / 2)
                    Ptimey = CSng(PTop + 40 - ansize.Height / 2)
                    g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)

                    Ptimex = CSng(205) - CSng(ansize.Width / 2)
                    Ptimey = CSng(PTop + 90 - ansize.Height / 2)
                    g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)

                    Ptimex = CSng(205) - CSng(ansize.Width / 2)
                    Ptimey = CSng(PTop + 140 - ansize.Height / 2)
                    g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)
                    ' Siyoban5 is assigned after the third copy. By the end of this branch it
                    ' holds the same text as in every other watermark branch.
                    Siyoban5 = W

                    Ptimex = CSng(205) - CSng(ansize.Width / 2)
                    Ptimey = CSng(PTop + 190 - ansize.Height / 2)
                    g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)

                    Ptimex = CSng(205) - CSng(ansize.Width / 2)
                    Ptimey = CSng(PTop + 240 - ansize.Height / 2)
                    g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)
                    ' This sets the same ten values as the re-checked branch, so later code sees
                    ' no difference between the two routes to the watermark.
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
                ' Outside the 1.4 scale the same two-stage test is used: a pass is re-checked, and
                ' a fail draws the watermark at once.
                If PTypeChk = &H333EAFB1 Or PTypeChk = &H2D48CF0B Or _
                   (PTypeChk = &H333EAFAC Or PTypeChk = &H2D48CEFC) And _
                    TaiShindan = 1 Then

                    If Dir$(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" _
                                             Or Dir$(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                        ' This work-file branch repeats the one under scale 1.4 line for line.
                        If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                            'ファイルあり
                            fileNO = FreeFile()
                            'オープン
                            FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                            '                作業ファイル　　　
                            'aaa = "一般耐震診断"     一般診断のみ　アクティブの場合はプロダクト2
                            'aaa = "精密耐震診断"   精密診断＝プロダクト３
                            aaa = LineInput(fileNO)
                            'USBID
                            USBID = LineInput(fileNO)
                            'オープン日
                            dInitOpen = LineInput(fileNO)
                            FileClose(fileNO)
                            If aaa = "一般耐震診断" Then
                                Do
                                    For Each pp In Process.GetProcesses()
                                        If pp.ProcessName = "Ta5HspCk1" Then
                                            If Math.Abs(DateDiff("d", Datechk, dInitOpen)) < 1 Then
                                                'オープンしている
                                                PTypeChk = &H333EAFAC
                                                Exit Do
                                            Else
                                                PTypeChk = 1
                                                Exit Do
                                            End If
                                        Else
                                        End If
                                    Next
                                    'クローズ済み
                                    PTypeChk = 1
                                Loop Until True
                            ElseIf aaa = "精密耐震診断" Then
                                Do
                                    For Each pp In Process.GetProcesses()
                                        If pp.ProcessName = "Ta5HspCk2" Then
                                            If Math.Abs(DateDiff("d", Datechk, dInitOpen)) < 1 Then
                                                'オープンしている
                                                PTypeChk = &H333EAFB1
                                                Exit Do
                                            Else
                                                PTypeChk = 1
                                                Exit Do
                                            End If
                                        End If
                                    Next
                                    'クローズ済み
                                    PTypeChk = 1
                                Loop Until True
                            Else : PTypeChk = 1
                            End If
                        Else
                            'データファイルなし
                            PTypeChk = 1
                        End If
                    Else
                        ' This fallback mirrors the earlier ones and ends with PasswordCHK16.
                        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                        If PASSWORD1 = "" Then
                            Me.Close()
                        End If
                        'バイナリーデータ
                        Dim pb() As Byte
                        '変換1
                        pb = System.Convert.FromBase64String(PASSWORD1)
                        '変換2
                        '展開
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(pb)
                        PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                        If PASSWORD3 = "" Then
                        Else
                            Dim p3() As Byte
                            p3 = System.Convert.FromBase64String(PASSWORD3)
                            PASSWORD3 = System.Text.Encoding.UTF8.GetString(p3)
                        End If
                        Time_PASSWORD(0) = ""
                        WW = GetSetting("MineLix", "Settei", "Ktsc01", "")
                        If Len(WW) = 4 Then
                            Time_PASSWORD(0) = Mid$(WW, TegWbb, TegWbb)
                        End If
                        WW = GetSetting("MineLix", "Settei", "Ktsc02", "")
                        If Len(WW) = 4 Then
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(WW, TegWbb, TegWbb)
                        End If
                        WW = GetSetting("MineLix", "Settei", "Ktsc03", "")
                        If Len(WW) = 4 Then
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(WW, TegWbb, TegWbb)
                        End If
                        WW = GetSetting("MineLix", "Settei", "Ktsc04", "")
                        If Len(WW) = 4 Then
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(WW, TegWbb, TegWbb)
                        End If

                        Time_PASSWORD(3) = ""
                        MyRegistry1 = Registry.CurrentUser
                        MyRegistry1 = MyRegistry1.OpenSubKey(abkTaPw)
                        If MyRegistry1 Is Nothing Then
                        Else
                            WW = MyRegistry1.GetValue("ProNo01")
                            If Len(WW) = 4 Then
                                Time_PASSWORD(3) = Mid$(WW, TegWbb, TegWbb)
                            End If
                            WW = MyRegistry1.GetValue("ProNo02")
                            If Len(WW) = 4 Then
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(WW, TegWbb, TegWbb)
                            End If
                            WW = MyRegistry1.GetValue("ProNo03")
                            If Len(WW) = 4 Then
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(WW, TegWbb, TegWbb)
                            End If
                            WW = MyRegistry1.GetValue("ProNo04")
                            If Len(WW) = 4 Then
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(WW, TegWbb, TegWbb)
                            End If
                        End If
                        PTypeChk = 1
                        If PASSWORD1 <> "" Then
                            PasswordCHK16()
                        End If
                    End If
                    ' This is the final test for the narrow layout. A result that still passes
                    ' here is the only way this layout avoids the watermark.
                    If PTypeChk = &H333EAFB1 Or PTypeChk = &H2D48CF0B Or _
                     (PTypeChk = &H333EAFAC Or PTypeChk = &H2D48CEFC) And _
                      TaiShindan = 1 Then
                    Else
                        SIZE = 72
                        Font.Dispose()
                        Font = New Font("ＭＳ ゴシック", SIZE, FontStyle.Bold)
                        ' The narrow layout uses a single watermark word centred on x = 105 mm.
                        ' For example, a text 60 mm wide starts at 105 - 30 = 75 mm.
                        W = "体験版"
                        ansize = g.MeasureString(W, Font, 5000, sf)
                        Ptimex = CSng(105) - CSng(ansize.Width / 2)
                        Ptimey = CSng(PTop + 40 - ansize.Height / 2)
                        g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)
                        ' Here Siyoban5 is set after the first copy rather than the third. It
                        ' still holds the watermark text by the time the method ends.
                        Siyoban5 = W

                        Ptimex = CSng(105) - CSng(ansize.Width / 2)
                        Ptimey = CSng(PTop + 90 - ansize.Height / 2)
                        g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)
                        Ptimex = CSng(105) - CSng(ansize.Width / 2)
                        Ptimey = CSng(PTop + 140 - ansize.Height / 2)
                        g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)

                        Ptimex = CSng(105) - CSng(ansize.Width / 2)
                        Ptimey = CSng(PTop + 190 - ansize.Height / 2)
                        g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)
                        Ptimex = CSng(105) - CSng(ansize.Width / 2)
                        Ptimey = CSng(PTop + 240 - ansize.Height / 2)
                        g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)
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
                    ' When the first test fails outside the 1.4 scale, the narrow watermark is
                    ' drawn without any re-check.
                    SIZE = 72
                    Font.Dispose()
                    Font = New Font("ＭＳ ゴシック", SIZE, FontStyle.Bold)
                    W = "体験版"
                    ansize = g.MeasureString(W, Font, 5000, sf)
                    Ptimex = CSng(105) - CSng(ansize.Width / 2)
                    Ptimey = CSng(PTop + 40 - ansize.Height / 2)
                    g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)

                    Ptimex = CSng(105) - CSng(ansize.Width / 2)
                    Ptimey = CSng(PTop + 90 - ansize.Height / 2)
                    g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)
                    Siyoban5 = W
                    Ptimex = CSng(105) - CSng(ansize.Width / 2)
                    Ptimey = CSng(PTop + 140 - ansize.Height / 2)
                    g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)

                    Ptimex = CSng(105) - CSng(ansize.Width / 2)
                    Ptimey = CSng(PTop + 190 - ansize.Height / 2)
                    g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)
                    Ptimex = CSng(105) - CSng(ansize.Width / 2)
                    Ptimey = CSng(PTop + 240 - ansize.Height / 2)
                    g.DrawString(W, Font, Brushes.Silver, Ptimex, Ptimey)
                    ' The recorded values are the same ten as in every other watermark branch.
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
            '縦サイズ　
            SIZE = 10.5 '中間ポイントは小数点が入る
            'フォント
            Font.Dispose()
            ' The page number is drawn in InsatuFont at 10.5 pt, whichever font the watermark
            ' used.
            Font = New Font(InsatuFont, SIZE, FontStyle.Regular)
            ' PrintMaisu only advances when page numbers are printed, because the Exit Do below
            ' skips the increment.
            If Checkページ印刷.Checked = True Then
                '通し頁に計算された開始頁を加算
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
                    ' With a cover page, the start number box is ignored and the running count is
                    ' printed as is.
                    If Check表紙.Checked = True Then
                        W = "- " & PrintMaisu
                    Else
                        ' A start number that is blank, non-numeric or not above 0 is ignored.
                        ' Otherwise it offsets the count. For example, start 5 with PrintMaisu 1
                        ' prints "- 5".
                        If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                            W = "- " & PrintMaisu
                        Else
                            ' With PrintMaisu 3 and a start number of 5, the page shows "- 7". Fix
                            ' drops any fraction, so 5.9 counts as 5.
                            W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                        End If
                    End If
                End If
            Else
                ' Leaving here skips the increment and the drawing, so the running count stays as
                ' it was when page numbers are off.
                Exit Do
            End If
            ' The count moves forward after W is built, so the next call numbers the following
            ' page. A jump made above is therefore followed by one more.
            PrintMaisu = PrintMaisu + 1
            If Check頁印刷中央下.Checked = True Then
                ' The centred form gets a trailing dash, so "- 5" becomes "- 5 -". The top-right
                ' form keeps only the leading dash.
                W = W & " -"
                ' The 1000 mm layout width keeps the number on one line, so the measured width is
                ' its true width.
                ansize = g.MeasureString(W, Font, 1000, sf)
                ' The page number centre is PLeft + 90 mm at scale 1 and PLeft + 180 mm otherwise.
                ' For example, PLeft 13 and a text 8 mm wide give x = 13 + 90 - 4 = 99.
                If HeimenBairitu = 1 Then
                    ' At scale 1 the centre is PLeft + 90 mm. Every other scale, 1.4 included,
                    ' uses PLeft + 180 mm.
                    Ptimex = CSng(PLeft + 90 - ansize.Width / 2)
                Else
                    Ptimex = CSng(PLeft + 180 - ansize.Width / 2)
                End If
                ' The text's bottom edge sits at PTop + 275 mm. With PTop 11, the bottom is at 286
                ' mm.
                Ptimey = CSng(PTop + 275 - ansize.Height)
                g.DrawString(W, Font, Brushes.Black, Ptimex, Ptimey)
            Else
                ' The number is measured without the trailing dash, so the right-aligned width
                ' matches what is drawn.
                ansize = g.MeasureString(W, Font, 1000, sf)
                If HeimenBairitu = 1 Then
                    ' The top-right number is right-aligned to PLeft + 175 mm, or PLeft + 385 mm
                    ' at other scales. It sits on the same line as the version text.
                    Ptimex = CSng(PLeft + 175 - ansize.Width)
                Else
                    ' For example, PLeft 15 and a text 10 mm wide give x = 15 + 385 - 10 = 390 mm.
                    Ptimex = CSng(PLeft + 385 - ansize.Width)
                End If
                Ptimey = CSng(PTop - 10)
                g.DrawString(W, Font, Brushes.Black, Ptimex, Ptimey)
            End If
            ' This final Exit Do ends the single pass, so the code after the loop runs once in
            ' every case.
            Exit Do
        Loop
        ' Only the last Font created is disposed here, because each earlier one was disposed as it
        ' was replaced.
        Font.Dispose()
        sf.Dispose()
        MojiBlack.Dispose()
        p.Dispose()
    End Sub

End Class
