' Draws the fixed header of each printed page onto the supplied Graphics, then the trial watermark
' when the licence check fails, then the page number. Margins PLeft and PTop are set first from
' the printer offsets, and every later position is measured from them in millimetres. A one-pass
' While True block decides the licence mode in PTypeChk, either from a helper process plus a work
' file or from registry values, and leaves early when the mode is in the licensed set. Otherwise
' it draws a silver watermark and sets Siyoban5 and the PrintkakuninChk fields. The page label
' then advances the shared counter PrintMaisu, so calls must come in page order.
Imports Microsoft.VisualBasic.PowerPacks

Imports Microsoft.Win32    'レジストリー関連

Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws on g, which is switched to millimetre units below. Apart from g, it reads and writes
    ''' form fields such as W, PLeft, PTop, PTypeChk and PrintMaisu, so its effects outlast the
    ''' call.
    ''' </summary>
    Private Sub ヘッダー31作図(ByVal g As Graphics)

        Dim pn As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim br As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fontSize As Single = 9
        ' myFont is replaced several times in this method. Each replacement disposes the previous
        ' font first, so only one font is live at a time, and the last one is disposed at the end.
        Dim myFont As New Font(InsatuFont, fontSize, FontStyle.Regular)
        Dim STR As String
        Dim prc As Process
        Dim Datechk2 As Date
        Dim posX As Single
        Dim posY As Single
        Dim sf As New StringFormat()

        ' These ten fields and Siyoban5 are cleared on every call. They become nonzero or
        ' non-empty again only on the watermark paths below, so after the call they show whether
        ' this page got the watermark.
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

        ' The loop body runs once, because every path ends in Exit While. Licensed outcomes use
        ' this to jump past the watermark drawing straight to the page-number code.
        While True

            ' All coordinates and sizes that follow, including MeasureString results, are in
            ' millimetres.
            g.PageUnit = GraphicsUnit.Millimeter


            'プリンター種類選択
            If PrOffsetX <= 5 Then
                ' For offsets up to 5 mm, PLeft + PrOffsetX stays at 20. For example, an offset of
                ' 3 gives PLeft = 17. Above 5 mm a fixed 15 is used instead.
                PLeft = 20 - PrOffsetX
            Else
                PLeft = 15
            End If
            If PrOffsetY <= 5 Then
                ' The same rule applies with a 15 mm target: PrOffsetY = 4 gives PTop = 11, and
                ' anything above 5 gives 10.
                PTop = 15 - PrOffsetY
            Else
                PTop = 10
            End If
            ' When page numbers are centred at the bottom, the whole layout moves 4 mm left. Every
            ' later x position built from PLeft moves with it.
            If Check頁印刷中央下.Checked = True Then
                PLeft = PLeft - 4
            End If

            ' Val returns 0 for an empty or non-numeric DATEprint. In that case the line carries
            ' only the program label and VERSION, with no date in front.
            If Val(DATEprint) = 0 Then
                W = "/耐震Check5 " & VERSION & "/"
            Else
                W = DATEprint & "  /耐震Check5 " & VERSION & "/"
            End If
            ' The first header line uses 8 pt. The font is chosen from InsatuFont: the gothic
            ' setting maps to its proportional gothic form, and any other setting maps to the
            ' proportional mincho font.
            fontSize = 8
            myFont.Dispose()
            If InsatuFont = "ＭＳ ゴシック" Then
                myFont = New Font("ＭＳ Ｐゴシック", fontSize, FontStyle.Regular)
            Else
                myFont = New Font("ＭＳ Ｐ明朝", fontSize, FontStyle.Regular)
            End If

            posX = PLeft
            ' This line sits 10 mm above PTop, over the body area. The applicant line below sits 3
            ' mm lower, at PTop − 7.
            posY = PTop - 10
            g.DrawString(W, myFont, Brushes.Black, posX, posY)

            myFont.Dispose()
            ' fontSize is still 8 here, so the applicant line uses InsatuFont at the same size as
            ' the version line.
            myFont = New Font(InsatuFont, fontSize, FontStyle.Regular)
            '文字列作成

            If SindanNaiyoChk = 0 Then '一般診断
                W = "診断申込者：" & EhimeSyosiki(3) & "様"
            ElseIf SindanNaiyoChk = 1 Then '改修補強前
                W = "診断申込者：" & EhimeSyosiki(3) & "様　　改修補強前"
            ElseIf SindanNaiyoChk = 2 Then '改修補強後
                W = "診断申込者：" & EhimeSyosiki(3) & "様　　改修補強後"
            ElseIf SindanNaiyoChk = 3 Then '耐震診断時
                W = "診断申込者：" & EhimeSyosiki(3) & "様　　耐震診断時"
            ElseIf SindanNaiyoChk = 4 Then '改修耐震診断時
                W = "診断申込者：" & EhimeSyosiki(3) & "様　　改修耐震診断時"
            ElseIf SindanNaiyoChk = 5 Then '改修工事完了時
                W = "診断申込者：" & EhimeSyosiki(3) & "様　　改修工事完了時"
            End If

            posX = PLeft
            posY = PTop - 7
            g.DrawString(W, myFont, Brushes.Black, posX, posY)

            '体験版表示

            If PTypeChk <> 1 Then

                ' If either helper executable sits in the application folder, the mode comes from
                ' the work file and the running processes. If neither is there, the mode comes
                ' from registry values.
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                        ' The work file is read as three lines: a mode label, the USB ID stored in
                        ' USBID, and a date converted into Datechk2. A missing line makes
                        ' LineInput throw, and a third line that is not a date makes the Date
                        ' conversion throw.
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        STR = LineInput(fileNO)
                        USBID = LineInput(fileNO) 'USB-ID
                        Datechk2 = LineInput(fileNO) 'PC認証日付
                        FileClose(fileNO)

                        ' The label decides which helper process must be running. Any label other
                        ' than the two tested gives mode 1.
                        If STR = "一般耐震診断" Then
                            Dim myProcess() As Process
                            myProcess = System.Diagnostics.Process.GetProcesses()
                            While True
                                For Each prc In myProcess
                                    If prc.ProcessName = "Ta5HspCk1" Then
                                        ' DateDiff with "d" counts calendar-day boundaries. A
                                        ' Datechk2 on the same day as Datechk gives 0 and passes.
                                        ' The next day gives 1, and because of Math.Abs it fails
                                        ' in either direction.
                                        If Math.Abs(DateDiff("d", Datechk, Datechk2)) < 1 Then
                                            PTypeChk = 859746220 '一般診断
                                            Exit While
                                        Else
                                            PTypeChk = 1 '体験
                                            Exit While
                                        End If
                                    End If
                                Next prc
                                PTypeChk = 1 '体験
                                Exit While
                            End While
                        ElseIf STR = "精密耐震診断" Then
                            Dim myProcess() As Process
                            myProcess = System.Diagnostics.Process.GetProcesses()
                            ' This repeats the logic above for the other label and the other
                            ' process name, with its own assigned value on success.
                            While True
                                For Each prc In myProcess
                                    If prc.ProcessName = "Ta5HspCk2" Then

                                        If Math.Abs(DateDiff("d", Datechk, Datechk2)) < 1 Then
                                            PTypeChk = 859746225 '精密精密
                                            Exit While
                                        Else
                                            PTypeChk = 1 '体験
                                            Exit While
                                        End If

                                    End If
                                Next prc
                                PTypeChk = 1 '体験
                                Exit While
                            End While
                        Else

                            PTypeChk = 1 '体験

                        End If

                    Else
                        PTypeChk = 1 '体験
                    End If

                Else
                    ' Close() does not return from this method, so the decoding below still runs
                    ' even when the setting is empty. A stored value that is not valid Base64
                    ' makes FromBase64String throw.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    ' デコード (Base64形式のデータ → バイト配列)
                    Dim enc1 As Byte() = Convert.FromBase64String(PASSWORD1)
                    ' デコード (バイト配列 → 文字列)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(enc1)
                    ' PASSWORD3 is optional and is decoded only when the registry actually holds a
                    ' value.
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then

                    Else
                        ' デコード (Base64形式のデータ → バイト配列)
                        Dim enc3 As Byte() = Convert.FromBase64String(PASSWORD3)
                        ' デコード (バイト配列 → 文字列)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(enc3)
                    End If
                    ' Time_PASSWORD(0) is concatenated from up to four registry values. Only
                    ' values exactly four characters long contribute, and each contributes
                    ' Mid(STR, TegWbb, TegWbb), that is, TegWbb characters starting at position
                    ' TegWbb. With a start and length of 2 that is the middle two characters; with
                    ' 3 it is the last two.
                    Time_PASSWORD(0) = "" 'パスワード認証された3ヶ月
                    'システムパスワード読込み
                    STR = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(STR) = 4 Then Time_PASSWORD(0) = Mid(STR, TegWbb, TegWbb)
                    STR = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(STR) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(STR, TegWbb, TegWbb)
                    STR = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(STR) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(STR, TegWbb, TegWbb)
                    STR = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(STR) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(STR, TegWbb, TegWbb)
                    Time_PASSWORD(3) = "" 'プロダクトキー認証日付
                    ' A missing subkey leaves Time_PASSWORD(3) empty. A missing value name returns
                    ' Nothing, whose Len is 0, so it is skipped like a value of the wrong length.
                    Dim myReg1 As RegistryKey = Registry.CurrentUser
                    myReg1 = myReg1.OpenSubKey(abkTaPw)
                    If myReg1 Is Nothing Then
                    Else
                        STR = myReg1.GetValue("ProNo01")
                        If Len(STR) = 4 Then Time_PASSWORD(3) = Mid(STR, TegWbb, TegWbb)
                        STR = myReg1.GetValue("ProNo02")
                        If Len(STR) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(STR, TegWbb, TegWbb)
                        STR = myReg1.GetValue("ProNo03")
                        If Len(STR) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(STR, TegWbb, TegWbb)
                        STR = myReg1.GetValue("ProNo04")
                        If Len(STR) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(STR, TegWbb, TegWbb)
                    End If
                    ' PTypeChk is set to 1 first. It can end up different only if PasswordCHK19,
                    ' called only when PASSWORD1 is non-empty, assigns another value.
                    PTypeChk = 1 '体験

                    '半年以内の診断か確認
                    If PASSWORD1 <> "" Then
                        PasswordCHK19()
                    End If

                End If


            End If
            ' At this HeimenBairitu the watermark is the doubled text centred on x = 205 mm. Other
            ' values use the single text centred on x = 105 mm.
            If HeimenBairitu = 1.4 Then
                ' The licensed set has two values that count on their own and two that count only
                ' when TaiShindan = 1. Any PTypeChk outside this set goes to the Else at the end
                ' of this branch and gets the watermark without a re-check.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                    ' This re-check mirrors the one above step for step. The only difference is
                    ' that the registry path finishes with PasswordCHK20, so both checks can run
                    ' on the same page.
                    If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                        If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                            fileNO = FreeFile()
                            FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                            STR = LineInput(fileNO)
                            USBID = LineInput(fileNO) 'USB-ID
                            Datechk2 = LineInput(fileNO) 'PC認証日付
                            FileClose(fileNO)

                            If STR = "一般耐震診断" Then
                                Dim myProcess() As Process
                                myProcess = System.Diagnostics.Process.GetProcesses()
                                While True
                                    For Each prc In myProcess
                                        If prc.ProcessName = "Ta5HspCk1" Then
                                            If Math.Abs(DateDiff("d", Datechk, Datechk2)) < 1 Then
                                                PTypeChk = 859746220 '一般診断
                                                Exit While
                                            Else
                                                PTypeChk = 1 '体験
                                                Exit While
                                            End If
                                        End If
                                    Next prc
                                    PTypeChk = 1 '体験
                                    Exit While
                                End While
                            ElseIf STR = "精密耐震診断" Then
                                Dim myProcess() As Process
                                myProcess = System.Diagnostics.Process.GetProcesses()
                                While True
                                    For Each prc In myProcess
                                        If prc.ProcessName = "Ta5HspCk2" Then

                                            If Math.Abs(DateDiff("d", Datechk, Datechk2)) < 1 Then
                                                PTypeChk = 859746225 '精密精密
                                                Exit While
                                            Else
                                                PTypeChk = 1 '体験
                                                Exit While
                                            End If

                                        End If
                                    Next prc
                                    PTypeChk = 1 '体験
                                    Exit While
                                End While
                            Else

                                PTypeChk = 1 '体験

                            End If

                        Else
                            PTypeChk = 1 '体験
                        End If

                    Else
                        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                        If PASSWORD1 = "" Then
                            Close()
                        End If
                        ' デコード (Base64形式のデータ → バイト配列)
                        Dim enc1 As Byte() = Convert.FromBase64String(PASSWORD1)
                        ' デコード (バイト配列 → 文字列)
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(enc1)
                        PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                        If PASSWORD3 = "" Then

                        Else
                            ' デコード (Base64形式のデータ → バイト配列)
                            Dim enc3 As Byte() = Convert.FromBase64String(PASSWORD3)
                            ' デコード (バイト配列 → 文字列)
                            PASSWORD3 = System.Text.Encoding.UTF8.GetString(enc3)
                        End If
                        Time_PASSWORD(0) = "" 'パスワード認証された3ヶ月
                        'システムパスワード読込み
                        STR = GetSetting("MineLix", "Settei", "Ktsc01", "")
                        If Len(STR) = 4 Then Time_PASSWORD(0) = Mid(STR, TegWbb, TegWbb)
                        STR = GetSetting("MineLix", "Settei", "Ktsc02", "")
                        If Len(STR) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(STR, TegWbb, TegWbb)
                        STR = GetSetting("MineLix", "Settei", "Ktsc03", "")
                        If Len(STR) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(STR, TegWbb, TegWbb)
                        STR = GetSetting("MineLix", "Settei", "Ktsc04", "")
                        If Len(STR) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(STR, TegWbb, TegWbb)
                        Time_PASSWORD(3) = "" 'プロダクトキー認証日付
                        Dim myReg1 As RegistryKey = Registry.CurrentUser
                        myReg1 = myReg1.OpenSubKey(abkTaPw)
                        If myReg1 Is Nothing Then
                        Else
                            STR = myReg1.GetValue("ProNo01")
                            If Len(STR) = 4 Then Time_PASSWORD(3) = Mid(STR, TegWbb, TegWbb)
                            STR = myReg1.GetValue("ProNo02")
                            If Len(STR) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(STR, TegWbb, TegWbb)
                            STR = myReg1.GetValue("ProNo03")
                            If Len(STR) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(STR, TegWbb, TegWbb)
                            STR = myReg1.GetValue("ProNo04")
                            If Len(STR) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(STR, TegWbb, TegWbb)
                        End If
                        PTypeChk = 1 '体験

                        '半年以内の診断か確認
                        If PASSWORD1 <> "" Then
                            PasswordCHK20()
                        End If

                    End If


                    ' The set is tested again after the re-check. A licensed result leaves the
                    ' block and skips the watermark; anything else falls through to draw it.
                    If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

                        Exit While

                    Else

                        ' The watermark uses 72 pt bold, measured with a 5000 width limit. It is
                        ' drawn five times at PTop + 40, 90, 140, 190 and 240, each copy centred
                        ' on that y and on x = 205. For example, a measured width of 180 mm gives
                        ' posX = 115.
                        fontSize = 72
                        myFont.Dispose()
                        myFont = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)
                        W = "体験版　　　体験版"
                        Dim ms As SizeF
                        'サイズを測る 
                        ms = g.MeasureString(W, myFont, 5000, sf)
                        posX = 205 - ms.Width / 2
                        posY = PTop + 40 - (ms.Height / 2)
                        g.DrawString(W, myFont, Brushes.Silver, posX, posY)
                        posX = 205 - ms.Width / 2
                        posY = PTop + 90 - (ms.Height / 2)
                        g.DrawString(W, myFont, Brushes.Silver, posX, posY)
                        Siyoban5 = W
                        posX = 205 - ms.Width / 2
                        posY = PTop + 140 - (ms.Height / 2)
                        g.DrawString(W, myFont, Brushes.Silver, posX, posY)
                        posX = 205 - ms.Width / 2
                        posY = PTop + 190 - (ms.Height / 2)
                        g.DrawString(W, myFont, Brushes.Silver, posX, posY)
                        posX = 205 - ms.Width / 2
                        posY = PTop + 240 - (ms.Height / 2)
                        g.DrawString(W, myFont, Brushes.Silver, posX, posY)
                        ' Every watermark path assigns these same fixed values. They are set only
                        ' here and in the matching blocks below.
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

                    ' This is reached when PTypeChk was outside the licensed set before any
                    ' re-check, for example already 1. It draws the same doubled watermark
                    ' directly.
                    fontSize = 72
                    myFont.Dispose()
                    myFont = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)
                    W = "体験版　　　体験版"
                    Dim ms As SizeF
                    'サイズを測る 
                    ms = g.MeasureString(W, myFont, 5000, sf)
                    posX = 205 - ms.Width / 2
                    posY = PTop + 40 - (ms.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, posX, posY)
                    posX = 205 - ms.Width / 2
                    posY = PTop + 90 - (ms.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, posX, posY)
                    posX = 205 - ms.Width / 2
                    posY = PTop + 140 - (ms.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, posX, posY)
                    Siyoban5 = W
                    posX = 205 - ms.Width / 2
                    posY = PTop + 190 - (ms.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, posX, posY)
                    posX = 205 - ms.Width / 2
                    posY = PTop + 240 - (ms.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, posX, posY)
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

                Exit While


            ElseIf PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                ' For other layouts, a PTypeChk in the licensed set is re-checked the same way.
                ' The registry path finishes with PasswordCHK21.
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        STR = LineInput(fileNO)
                        USBID = LineInput(fileNO) 'USB-ID
                        Datechk2 = LineInput(fileNO) 'PC認証日付
                        FileClose(fileNO)

                        If STR = "一般耐震診断" Then
                            Dim myProcess() As Process
                            myProcess = System.Diagnostics.Process.GetProcesses()
                            While True
                                For Each prc In myProcess
                                    If prc.ProcessName = "Ta5HspCk1" Then
                                        If Math.Abs(DateDiff("d", Datechk, Datechk2)) < 1 Then
                                            PTypeChk = 859746220 '一般診断
                                            Exit While
                                        Else
                                            PTypeChk = 1 '体験
                                            Exit While
                                        End If
                                    End If
                                Next prc
                                PTypeChk = 1 '体験
                                Exit While
                            End While
                        ElseIf STR = "精密耐震診断" Then
                            Dim myProcess() As Process
                            myProcess = System.Diagnostics.Process.GetProcesses()
                            While True
                                For Each prc In myProcess
                                    If prc.ProcessName = "Ta5HspCk2" Then

                                        If Math.Abs(DateDiff("d", Datechk, Datechk2)) < 1 Then
                                            PTypeChk = 859746225 '精密精密
                                            Exit While
                                        Else
                                            PTypeChk = 1 '体験
                                            Exit While
                                        End If

                                    End If
                                Next prc
                                PTypeChk = 1 '体験
                                Exit While
                            End While
                        Else

                            PTypeChk = 1 '体験

                        End If

                    Else
                        PTypeChk = 1 '体験
                    End If

                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    ' デコード (Base64形式のデータ → バイト配列)
                    Dim enc1 As Byte() = Convert.FromBase64String(PASSWORD1)
                    ' デコード (バイト配列 → 文字列)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(enc1)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then

                    Else
                        ' デコード (Base64形式のデータ → バイト配列)
                        Dim enc3 As Byte() = Convert.FromBase64String(PASSWORD3)
                        ' デコード (バイト配列 → 文字列)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(enc3)
                    End If
                    Time_PASSWORD(0) = "" 'パスワード認証された3ヶ月
                    'システムパスワード読込み
                    STR = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(STR) = 4 Then Time_PASSWORD(0) = Mid(STR, TegWbb, TegWbb)
                    STR = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(STR) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(STR, TegWbb, TegWbb)
                    STR = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(STR) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(STR, TegWbb, TegWbb)
                    STR = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(STR) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(STR, TegWbb, TegWbb)
                    Time_PASSWORD(3) = "" 'プロダクトキー認証日付
                    Dim myReg1 As RegistryKey = Registry.CurrentUser
                    myReg1 = myReg1.OpenSubKey(abkTaPw)
                    If myReg1 Is Nothing Then
                    Else
                        STR = myReg1.GetValue("ProNo01")
                        If Len(STR) = 4 Then Time_PASSWORD(3) = Mid(STR, TegWbb, TegWbb)
                        STR = myReg1.GetValue("ProNo02")
                        If Len(STR) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(STR, TegWbb, TegWbb)
                        STR = myReg1.GetValue("ProNo03")
                        If Len(STR) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(STR, TegWbb, TegWbb)
                        STR = myReg1.GetValue("ProNo04")
                        If Len(STR) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(STR, TegWbb, TegWbb)
                    End If
                    PTypeChk = 1 '体験

                    '半年以内の診断か確認
                    If PASSWORD1 <> "" Then
                        PasswordCHK21()
                    End If

                End If

                ' A licensed result skips the watermark. Otherwise the single-word watermark is
                ' drawn.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

                    Exit While

                Else

                    fontSize = 72
                    myFont.Dispose()
                    myFont = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)
                    ' There is one word per row here, centred on x = 105 instead of 205. The rows
                    ' use the same five heights as the other layout.
                    W = "体験版"
                    Dim ms As SizeF
                    'サイズを測る 
                    ms = g.MeasureString(W, myFont, 5000, sf)
                    posX = 105 - ms.Width / 2
                    posY = PTop + 40 - (ms.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, posX, posY)
                    Siyoban5 = W
                    posX = 105 - ms.Width / 2
                    posY = PTop + 90 - (ms.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, posX, posY)
                    posX = 105 - ms.Width / 2
                    posY = PTop + 140 - (ms.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, posX, posY)
                    posX = 105 - ms.Width / 2
                    posY = PTop + 190 - (ms.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, posX, posY)
                    posX = 105 - ms.Width / 2
                    posY = PTop + 240 - (ms.Height / 2)
                    g.DrawString(W, myFont, Brushes.Silver, posX, posY)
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

                ' Values outside the licensed set, including 1 and the conditional values when
                ' TaiShindan is not 1, get the watermark without a re-check.
                fontSize = 72
                myFont.Dispose()
                myFont = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)
                W = "体験版"
                Dim ms As SizeF
                'サイズを測る 
                ms = g.MeasureString(W, myFont, 5000, sf)
                posX = 105 - ms.Width / 2
                posY = PTop + 40 - (ms.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, posX, posY)
                posX = 105 - ms.Width / 2
                posY = PTop + 90 - (ms.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, posX, posY)
                Siyoban5 = W
                posX = 105 - ms.Width / 2
                posY = PTop + 140 - (ms.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, posX, posY)
                posX = 105 - ms.Width / 2
                posY = PTop + 190 - (ms.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, posX, posY)
                posX = 105 - ms.Width / 2
                posY = PTop + 240 - (ms.Height / 2)
                g.DrawString(W, myFont, Brushes.Silver, posX, posY)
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

            ' This closes the single pass for the ElseIf and Else paths, so execution continues to
            ' the page number.
            Exit While
        End While

        ' The page number is drawn at 10.5 pt in InsatuFont, whatever watermark font was used
        ' above.
        fontSize = 10.5
        myFont.Dispose()
        myFont = New Font(InsatuFont, fontSize, FontStyle.Regular)

        If Checkページ印刷.Checked = True Then
            ' For INSATUNO 31 the label jumps forward to PageKiroku(5) + 1 only when that exceeds
            ' the counter, and the counter is moved there. For example, PageKiroku(5) = 6 with
            ' PrintMaisu = 3 gives "- 7", and the counter then ends at 8. Later pages fall to the
            ' branches below.
            If INSATUNO = 31 And Check平面図.Checked = True And (PageKiroku(5) + 1) > 0 And (PageKiroku(5) + 1) > PrintMaisu Then
                W = "- " & (PageKiroku(5) + 1)
                PrintMaisu = (PageKiroku(5) + 1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And (PageKiroku(17) + Kaidate + 1) > 0 And (PageKiroku(17) + Kaidate + 1) > PrintMaisu Then
                W = "- " & (PageKiroku(17) + Kaidate + 1)
                PrintMaisu = (PageKiroku(17) + Kaidate + 1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And (PageKiroku(17) + 1) > 0 And (PageKiroku(17) + 1) > PrintMaisu Then
                W = "- " & (PageKiroku(17) + 1)
                PrintMaisu = (PageKiroku(17) + 1)
            ElseIf Check表紙.Checked = True Then
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " & PrintMaisu
            Else
                ' The start number shifts only the label, never PrintMaisu, so the offset is
                ' applied again on every page. Start 5 with PrintMaisu 1 gives "- 5", and the next
                ' page gives "- 6".
                W = "- " & (PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1)

            End If
            PrintMaisu = PrintMaisu + 1
            If Check頁印刷中央下.Checked = True Then
                ' The centred form reads "- n -". It is centred on PLeft + 90 when HeimenBairitu =
                ' 1 and on PLeft + 180 otherwise.
                W = W & " -"
                Dim ms As SizeF
                'サイズを測る 
                ms = g.MeasureString(W, myFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    posX = PLeft + 90 - (ms.Width / 2)
                Else
                    posX = PLeft + 180 - (ms.Width / 2)
                End If
                ' Subtracting the full measured height puts the bottom of the text at PTop + 275.
                ' For example, a 4 mm text height with PTop = 11 gives posY = 282.
                posY = PTop + 275 - (ms.Height)

                g.DrawString(W, myFont, Brushes.Black, posX, posY)
            Else
                Dim ms As SizeF
                'サイズを測る 
                ms = g.MeasureString(W, myFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    ' The right-aligned form ends at PLeft + 175 (or PLeft + 385 when
                    ' HeimenBairitu is not 1). It sits on the same row as the version line, at
                    ' PTop − 10.
                    posX = PLeft + 175 - (ms.Width)
                Else
                    posX = PLeft + 385 - (ms.Width)
                End If

                posY = PTop - 10
                g.DrawString(W, myFont, Brushes.Black, posX, posY)
            End If
        End If

        ' The last font created, whichever branch created it, is disposed here together with the
        ' pen, brush and format objects made at the start.
        myFont.Dispose()
        pn.Dispose()
        br.Dispose()
        sf.Dispose()

    End Sub


End Class
